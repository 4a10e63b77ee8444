Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class WorldTexts
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TimerDuo.WorldTexts", GetType(WorldTexts).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property aaa_text() As String
            Get
                Return ResourceManager.GetString("aaa-text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcTimer() As String
            Get
                Return ResourceManager.GetString("wttdUcTimer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_Repeat() As String
            Get
                Return ResourceManager.GetString("wttdUc_Repeat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_On() As String
            Get
                Return ResourceManager.GetString("wttdUc_On", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_Off() As String
            Get
                Return ResourceManager.GetString("wttdUc_Off", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcWor_kTimeOptions() As String
            Get
                Return ResourceManager.GetString("wttdUcWor_kTimeOptions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdLcMin() As String
            Get
                Return ResourceManager.GetString("wttdLcMin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_Message() As String
            Get
                Return ResourceManager.GetString("wttdUc_Message", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_Sound() As String
            Get
                Return ResourceManager.GetString("wttdUc_Sound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcSetMinutEnterToStart() As String
            Get
                Return ResourceManager.GetString("wttdUcSetMinutEnterToStart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_LockSessiOnPause() As String
            Get
                Return ResourceManager.GetString("wttdUc_LockSessiOnPause", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcStartS_creSaverOnPauseWin7() As String
            Get
                Return ResourceManager.GetString("wttdUcStartS_creSaverOnPauseWin7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcP_auseTimeOptions() As String
            Get
                Return ResourceManager.GetString("wttdUcP_auseTimeOptions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdLcIn() As String
            Get
                Return ResourceManager.GetString("wttdLcIn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdLcSec() As String
            Get
                Return ResourceManager.GetString("wttdLcSec", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdLcCyclesAPauseOf() As String
            Get
                Return ResourceManager.GetString("wttdLcCyclesAPauseOf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_Every() As String
            Get
                Return ResourceManager.GetString("wttdUc_Every", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcRestart() As String
            Get
                Return ResourceManager.GetString("wttdUcRestart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_P() As String
            Get
                Return ResourceManager.GetString("wttdUc_P", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_W() As String
            Get
                Return ResourceManager.GetString("wttdUc_W", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcMi_nimizeToTaskbNotifArea() As String
            Get
                Return ResourceManager.GetString("wttdUcMi_nimizeToTaskbNotifArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcDonate() As String
            Get
                Return ResourceManager.GetString("wttdUcDonate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUc_UseTaskbMessages() As String
            Get
                Return ResourceManager.GetString("wttdUc_UseTaskbMessages", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcShowProgrOn_Taskbar() As String
            Get
                Return ResourceManager.GetString("wttdUcShowProgrOn_Taskbar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcRelaxYourVisioUsing_BoldInExplorer() As String
            Get
                Return ResourceManager.GetString("wttdUcRelaxYourVisioUsing_BoldInExplorer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcSessionRestaNeeded() As String
            Get
                Return ResourceManager.GetString("wttdUcSessionRestaNeeded", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttdUcRunAtSess_Start() As String
            Get
                Return ResourceManager.GetString("wttdUcRunAtSess_Start", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcAlt() As String
            Get
                Return ResourceManager.GetString("wttUcAlt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcShift() As String
            Get
                Return ResourceManager.GetString("wttUcShift", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcCtrl() As String
            Get
                Return ResourceManager.GetString("wttUcCtrl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcClick() As String
            Get
                Return ResourceManager.GetString("wttUcClick", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcEasyTimer() As String
            Get
                Return ResourceManager.GetString("wttUcEasyTimer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcWorkTime() As String
            Get
                Return ResourceManager.GetString("wttUcWorkTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcPauseTime() As String
            Get
                Return ResourceManager.GetString("wttUcPauseTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcHaveAGoodWork() As String
            Get
                Return ResourceManager.GetString("wttUcHaveAGoodWork", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcDoSomeExerc() As String
            Get
                Return ResourceManager.GetString("wttUcDoSomeExerc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcRestartWorkTime() As String
            Get
                Return ResourceManager.GetString("wttUcRestartWorkTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcJust() As String
            Get
                Return ResourceManager.GetString("wttUcJust", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcStartAPauseTime() As String
            Get
                Return ResourceManager.GetString("wttUcStartAPauseTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcPause() As String
            Get
                Return ResourceManager.GetString("wttUcPause", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcRestartPauseTime() As String
            Get
                Return ResourceManager.GetString("wttUcRestartPauseTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcStartAWorkTime() As String
            Get
                Return ResourceManager.GetString("wttUcStartAWorkTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcTurnOff() As String
            Get
                Return ResourceManager.GetString("wttUcTurnOff", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcTurnOn() As String
            Get
                Return ResourceManager.GetString("wttUcTurnOn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcStartJust() As String
            Get
                Return ResourceManager.GetString("wttUcStartJust", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttLcOfWorkTime() As String
            Get
                Return ResourceManager.GetString("wttLcOfWorkTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcResetAllDefauSettings() As String
            Get
                Return ResourceManager.GetString("wttUcResetAllDefauSettings", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcStartTheAlterPause() As String
            Get
                Return ResourceManager.GetString("wttUcStartTheAlterPause", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcOptions() As String
            Get
                Return ResourceManager.GetString("wttUcOptions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcInformation() As String
            Get
                Return ResourceManager.GetString("wttUcInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcWarning() As String
            Get
                Return ResourceManager.GetString("wttUcWarning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcCritical() As String
            Get
                Return ResourceManager.GetString("wttUcCritical", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcBeep() As String
            Get
                Return ResourceManager.GetString("wttUcBeep", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttLcTime() As String
            Get
                Return ResourceManager.GetString("wttLcTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttLcTimes() As String
            Get
                Return ResourceManager.GetString("wttLcTimes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttLcSec() As String
            Get
                Return ResourceManager.GetString("wttLcSec", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttLcSecs() As String
            Get
                Return ResourceManager.GetString("wttLcSecs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcWork_PauseTimesConcluded() As String
            Get
                Return ResourceManager.GetString("wttUcWork_PauseTimesConcluded", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcWorkTimeConcluded() As String
            Get
                Return ResourceManager.GetString("wttUcWorkTimeConcluded", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcPauseTimeConcluded() As String
            Get
                Return ResourceManager.GetString("wttUcPauseTimeConcluded", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property wttUcWork() As String
            Get
                Return ResourceManager.GetString("wttUcWork", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
