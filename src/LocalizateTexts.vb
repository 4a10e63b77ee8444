Partial Public Class Form1

#Region "Localize Controls Designer strings"

    ''' <summary>
    ''' Loads the control texts for the current UI culture into the ttd* fields.
    ''' reloadAppLocalization must set CurrentUICulture before this call and run reloadTextsDesigner
    ''' after it.
    ''' </summary>
    Friend Sub localizeTextsDesigner()

        ' Each local shadows the field of the same name. The Me. assignments below are what update
        ' the form.
        Dim ttdUcTimer As String = My.Resources.WorldTexts.wttdUcTimer
        Dim ttdUc_Repeat As String = My.Resources.WorldTexts.wttdUc_Repeat
        Dim ttdUc_On As String = My.Resources.WorldTexts.wttdUc_On
        Dim ttdUc_Off As String = My.Resources.WorldTexts.wttdUc_Off
        Dim ttdUcWor_kTimeOptions As String = My.Resources.WorldTexts.wttdUcWor_kTimeOptions
        Dim ttdLcMin As String = My.Resources.WorldTexts.wttdLcMin
        Dim ttdUc_Message As String = My.Resources.WorldTexts.wttdUc_Message
        Dim ttdUc_Sound As String = My.Resources.WorldTexts.wttdUc_Sound
        Dim ttdUcSetMinutEnterToStart As String = My.Resources.WorldTexts.wttdUcSetMinutEnterToStart
        Dim ttdUc_LockSessiOnPause As String = My.Resources.WorldTexts.wttdUc_LockSessiOnPause
        Dim ttdUcStartS_creSaverOnPauseWin7 As String = My.Resources.WorldTexts.wttdUcStartS_creSaverOnPauseWin7
        Dim ttdUcP_auseTimeOptions As String = My.Resources.WorldTexts.wttdUcP_auseTimeOptions
        Dim ttdLcIn As String = My.Resources.WorldTexts.wttdLcIn
        Dim ttdLcSec As String = My.Resources.WorldTexts.wttdLcSec
        Dim ttdLcCyclesAPauseOf As String = My.Resources.WorldTexts.wttdLcCyclesAPauseOf
        Dim ttdUc_Every As String = My.Resources.WorldTexts.wttdUc_Every
        Dim ttdUcRestart As String = My.Resources.WorldTexts.wttdUcRestart
        Dim ttdUc_P As String = My.Resources.WorldTexts.wttdUc_P
        Dim ttdUc_W As String = My.Resources.WorldTexts.wttdUc_W
        Dim ttdUcMi_nimizeToTaskbNotifArea As String = My.Resources.WorldTexts.wttdUcMi_nimizeToTaskbNotifArea
        Dim ttdUcDonate As String = My.Resources.WorldTexts.wttdUcDonate
        Dim ttdUc_UseTaskbMessages As String = My.Resources.WorldTexts.wttdUc_UseTaskbMessages
        Dim ttdUcShowProgrOn_Taskbar As String = My.Resources.WorldTexts.wttdUcShowProgrOn_Taskbar
        Dim ttdUcRelaxYourVisioUsing_BoldInExplorer As String = My.Resources.WorldTexts.wttdUcRelaxYourVisioUsing_BoldInExplorer
        Dim ttdUcSessionRestaNeeded As String = My.Resources.WorldTexts.wttdUcSessionRestaNeeded
        Dim ttdUcRunAtSess_Start As String = My.Resources.WorldTexts.wttdUcRunAtSess_Start

        ' Only the fields change here. The controls keep their old text until reloadTextsDesigner
        ' runs.
        Me.ttdUcTimer = ttdUcTimer
        Me.ttdUc_Repeat = ttdUc_Repeat
        Me.ttdUc_On = ttdUc_On
        Me.ttdUc_Off = ttdUc_Off
        Me.ttdUcWor_kTimeOptions = ttdUcWor_kTimeOptions
        Me.ttdLcMin = ttdLcMin
        Me.ttdUc_Message = ttdUc_Message
        Me.ttdUc_Sound = ttdUc_Sound
        Me.ttdUcSetMinutEnterToStart = ttdUcSetMinutEnterToStart
        Me.ttdUc_LockSessiOnPause = ttdUc_LockSessiOnPause
        Me.ttdUcStartS_creSaverOnPauseWin7 = ttdUcStartS_creSaverOnPauseWin7
        Me.ttdUcP_auseTimeOptions = ttdUcP_auseTimeOptions
        Me.ttdLcIn = ttdLcIn
        Me.ttdLcSec = ttdLcSec
        Me.ttdLcCyclesAPauseOf = ttdLcCyclesAPauseOf
        Me.ttdUc_Every = ttdUc_Every
        Me.ttdUcRestart = ttdUcRestart
        Me.ttdUc_P = ttdUc_P
        Me.ttdUc_W = ttdUc_W
        Me.ttdUcMi_nimizeToTaskbNotifArea = ttdUcMi_nimizeToTaskbNotifArea
        Me.ttdUcDonate = ttdUcDonate
        Me.ttdUc_UseTaskbMessages = ttdUc_UseTaskbMessages
        Me.ttdUcShowProgrOn_Taskbar = ttdUcShowProgrOn_Taskbar
        Me.ttdUcRelaxYourVisioUsing_BoldInExplorer = ttdUcRelaxYourVisioUsing_BoldInExplorer
        Me.ttdUcSessionRestaNeeded = ttdUcSessionRestaNeeded
        Me.ttdUcRunAtSess_Start = ttdUcRunAtSess_Start
    End Sub

#End Region


#Region "localize all other"

    Friend Sub localizeTexts()

        ' Translation Strings

        Dim ttUcAlt As String = My.Resources.WorldTexts.wttUcAlt
        ' Every WorldTexts entry read here must exist in the neutral resources, because lookups
        ' for listed cultures fall back to them.
        Dim ttUcShift As String = My.Resources.WorldTexts.wttUcShift
        Dim ttUcCtrl As String = My.Resources.WorldTexts.wttUcCtrl
        Dim ttUcClick As String = My.Resources.WorldTexts.wttUcClick
        Dim ttUcEasyTimer As String = My.Resources.WorldTexts.wttUcEasyTimer
        Dim ttUcWorkTime As String = My.Resources.WorldTexts.wttUcWorkTime
        Dim ttUcPauseTime As String = My.Resources.WorldTexts.wttUcPauseTime
        Dim ttUcHaveAGoodWork As String = My.Resources.WorldTexts.wttUcHaveAGoodWork
        Dim ttUcDoSomeExerc As String = My.Resources.WorldTexts.wttUcDoSomeExerc

        Dim ttUcRestartWorkTime As String = My.Resources.WorldTexts.wttUcRestartWorkTime
        Dim ttUcJust As String = My.Resources.WorldTexts.wttUcJust
        Dim ttUcStartAPauseTime As String = My.Resources.WorldTexts.wttUcStartAPauseTime
        Dim ttUcPause As String = My.Resources.WorldTexts.wttUcPause
        Dim ttUcRestartPauseTime As String = My.Resources.WorldTexts.wttUcRestartPauseTime
        Dim ttUcStartAWorkTime As String = My.Resources.WorldTexts.wttUcStartAWorkTime
        Dim ttUcTurnOff As String = My.Resources.WorldTexts.wttUcTurnOff
        Dim ttUcTurnOn As String = My.Resources.WorldTexts.wttUcTurnOn
        Dim ttUcStartJust As String = My.Resources.WorldTexts.wttUcStartJust
        Dim ttLcOfWorkTime As String = My.Resources.WorldTexts.wttLcOfWorkTime
        Dim ttUcResetAllDefauSettings As String = My.Resources.WorldTexts.wttUcResetAllDefauSettings
        Dim ttUcStartTheAlterPause As String = My.Resources.WorldTexts.wttUcStartTheAlterPause
        Dim ttUcOptions As String = My.Resources.WorldTexts.wttUcOptions

        Dim ttUcInformation As String = My.Resources.WorldTexts.wttUcInformation
        Dim ttUcWarning As String = My.Resources.WorldTexts.wttUcWarning
        Dim ttUcCritical As String = My.Resources.WorldTexts.wttUcCritical
        Dim ttUcBeep As String = My.Resources.WorldTexts.wttUcBeep
        Dim ttLcTime As String = My.Resources.WorldTexts.wttLcTime
        Dim ttLcTimes As String = My.Resources.WorldTexts.wttLcTimes
        Dim ttLcSec As String = My.Resources.WorldTexts.wttLcSec
        Dim ttLcSecs As String = My.Resources.WorldTexts.wttLcSecs

        Dim ttUcWork_PauseTimesConcluded As String = My.Resources.WorldTexts.wttUcWork_PauseTimesConcluded
        Dim ttUcWorkTimeConcluded As String = My.Resources.WorldTexts.wttUcWorkTimeConcluded
        Dim ttUcPauseTimeConcluded As String = My.Resources.WorldTexts.wttUcPauseTimeConcluded

        Dim ttUcWork As String = My.Resources.WorldTexts.wttUcWork

        ' Key and mouse names reach the tooltips only after updateTaskBarToolbar runs again.
        kAlt = ttUcAlt
        kShift = ttUcShift
        kCtrl = ttUcCtrl
        mClick = ttUcClick
        ' Kept untranslated. It is the Off caption that updateTaskbarProgress compares against,
        ' and the MsgBox title.
        progName = "Easy Work Timer"
        progNameCompact = ttUcEasyTimer
        'Messages strings(start of work / pause)
        defaultWorkMsg = "- " & ttUcWorkTime & " -"
        ' The "- " and " -" framing matches the English field defaults.
        defaultPauseMsg = "- " & ttUcPauseTime & " -"
        defaultWorkAdvice = ttUcHaveAGoodWork
        defaultPauseAdvice = ttUcDoSomeExerc

        ' these are not to translate
        ' Idioms and their related cultures
        IdiomsCulturesNames = New Dictionary(Of String, String) From {
                             {"Deutsch", "de-DE"},
                             {"English", "en-US"},
                             {"Español", "es-ES"},
                             {"Français", "fr-FR"},
                             {"Italiano", "it-IT"},
                             {"Português", "pt-PT"},
                             {"Português (Br)", "pt-BR"}}
        ' Same content as the field initializers in Form1.vb. Both copies must change together,
        ' and the keys must match the ComboIdiomsList items filled in Form1_Load.
        CulturesNamesIdioms = New Dictionary(Of String, String) From {
                             {"de-DE", "Deutsch"},
                             {"en-US", "English"},
                             {"es-ES", "Español"},
                             {"fr-FR", "Français"},
                             {"it-IT", "Italiano"},
                             {"pt-PT", "Português"},
                             {"pt-BR", "Português (Br)"}}
        ' Only languages listed here can be reached from a culture prefix in localizeApplication.
        NeutralCulturesNamesIdioms = New Dictionary(Of String, String) From {
                             {"de", "Deutsch"},
                             {"en", "English"},
                             {"es", "Español"},
                             {"fr", "Français"},
                             {"it", "Italiano"},
                             {"pt", "Português"}}

        ' The combos, tooltips and caption show the new texts only after FillOptsCombos,
        ' updateTaskBarToolbar and mainCaptionTextIcon run.
        Me.ttUcRestartWorkTime = ttUcRestartWorkTime
        Me.ttUcJust = ttUcJust
        Me.ttUcStartAPauseTime = ttUcStartAPauseTime
        Me.ttUcPause = ttUcPause
        Me.ttUcRestartPauseTime = ttUcRestartPauseTime
        Me.ttUcStartAWorkTime = ttUcStartAWorkTime
        Me.ttUcTurnOff = ttUcTurnOff
        Me.ttUcTurnOn = ttUcTurnOn
        Me.ttUcStartJust = ttUcStartJust
        Me.ttLcOfWorkTime = ttLcOfWorkTime
        Me.ttUcResetAllDefauSettings = ttUcResetAllDefauSettings
        Me.ttUcStartTheAlterPause = ttUcStartTheAlterPause
        Me.ttUcOptions = ttUcOptions

        Me.ttUcInformation = ttUcInformation
        Me.ttUcWarning = ttUcWarning
        Me.ttUcCritical = ttUcCritical
        Me.ttUcBeep = ttUcBeep
        Me.ttLcTime = ttLcTime
        Me.ttLcTimes = ttLcTimes
        Me.ttLcSec = ttLcSec
        Me.ttLcSecs = ttLcSecs

        Me.ttUcWork_PauseTimesConcluded = ttUcWork_PauseTimesConcluded
        Me.ttUcWorkTimeConcluded = ttUcWorkTimeConcluded
        Me.ttUcPauseTimeConcluded = ttUcPauseTimeConcluded

        ' Used by mainCaptionTextIcon. Pause mode uses ttUcPause, which also serves the toolbar
        ' tooltips.
        Me.ttUcWork = ttUcWork
    End Sub

#End Region

End Class
