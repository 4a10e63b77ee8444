' Fills Form1's translatable string fields from the WorldTexts resources. reloadAppLocalization
' sets the thread's CurrentUICulture and then calls localizeTextsDesigner and localizeTexts, so
' each resource lookup returns that culture's text. reloadTextsDesigner, FillOptsCombos and
' updateTaskBarToolbar then carry the new fields onto the controls, since neither method here
' touches a control.
Partial Public Class Form1

#Region "Localize Controls Designer strings"

    ''' <summary>
    ''' Each ttd field takes the resource named after it with a w prefix. A control caption changes
    ''' only when reloadTextsDesigner runs afterwards.
    ''' </summary>
    Friend Sub localizeTextsDesigner()

        Me.ttdUcTimer = My.Resources.WorldTexts.wttdUcTimer
        Me.ttdUc_Repeat = My.Resources.WorldTexts.wttdUc_Repeat
        Me.ttdUc_On = My.Resources.WorldTexts.wttdUc_On
        Me.ttdUc_Off = My.Resources.WorldTexts.wttdUc_Off
        Me.ttdUcWor_kTimeOptions = My.Resources.WorldTexts.wttdUcWor_kTimeOptions
        Me.ttdLcMin = My.Resources.WorldTexts.wttdLcMin
        Me.ttdUc_Message = My.Resources.WorldTexts.wttdUc_Message
        Me.ttdUc_Sound = My.Resources.WorldTexts.wttdUc_Sound
        Me.ttdUcSetMinutEnterToStart = My.Resources.WorldTexts.wttdUcSetMinutEnterToStart
        Me.ttdUc_LockSessiOnPause = My.Resources.WorldTexts.wttdUc_LockSessiOnPause
        Me.ttdUcStartS_creSaverOnPauseWin7 = My.Resources.WorldTexts.wttdUcStartS_creSaverOnPauseWin7
        Me.ttdUcP_auseTimeOptions = My.Resources.WorldTexts.wttdUcP_auseTimeOptions
        Me.ttdLcIn = My.Resources.WorldTexts.wttdLcIn
        Me.ttdLcSec = My.Resources.WorldTexts.wttdLcSec
        Me.ttdLcCyclesAPauseOf = My.Resources.WorldTexts.wttdLcCyclesAPauseOf
        Me.ttdUc_Every = My.Resources.WorldTexts.wttdUc_Every
        Me.ttdUcRestart = My.Resources.WorldTexts.wttdUcRestart
        Me.ttdUc_P = My.Resources.WorldTexts.wttdUc_P
        Me.ttdUc_W = My.Resources.WorldTexts.wttdUc_W
        Me.ttdUcMi_nimizeToTaskbNotifArea = My.Resources.WorldTexts.wttdUcMi_nimizeToTaskbNotifArea
        Me.ttdUcDonate = My.Resources.WorldTexts.wttdUcDonate
        Me.ttdUc_UseTaskbMessages = My.Resources.WorldTexts.wttdUc_UseTaskbMessages
        Me.ttdUcShowProgrOn_Taskbar = My.Resources.WorldTexts.wttdUcShowProgrOn_Taskbar
        Me.ttdUcRelaxYourVisioUsing_BoldInExplorer = My.Resources.WorldTexts.wttdUcRelaxYourVisioUsing_BoldInExplorer
        Me.ttdUcSessionRestaNeeded = My.Resources.WorldTexts.wttdUcSessionRestaNeeded
        Me.ttdUcRunAtSess_Start = My.Resources.WorldTexts.wttdUcRunAtSess_Start
    End Sub

#End Region


#Region "localize all other"

    Friend Sub localizeTexts()

        ' Translation Strings


        kAlt = My.Resources.WorldTexts.wttUcAlt
        ' The modifier and click names only appear in the shortcut tooltips that
        ' updateTaskBarToolbar builds.
        kShift = My.Resources.WorldTexts.wttUcShift
        kCtrl = My.Resources.WorldTexts.wttUcCtrl
        mClick = My.Resources.WorldTexts.wttUcClick
        ' progName is set to the fixed English name rather than a translation, so the Off caption,
        ' the message box title and the Run registry value name stay the same in every language.
        progName = "Easy Work Timer"
        progNameCompact = My.Resources.WorldTexts.wttUcEasyTimer
        'Messages strings(start of work / pause)
        defaultWorkMsg = "- " & My.Resources.WorldTexts.wttUcWorkTime & " -"
        defaultPauseMsg = "- " & My.Resources.WorldTexts.wttUcPauseTime & " -"
        defaultWorkAdvice = My.Resources.WorldTexts.wttUcHaveAGoodWork
        defaultPauseAdvice = My.Resources.WorldTexts.wttUcDoSomeExerc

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
        CulturesNamesIdioms = New Dictionary(Of String, String) From {
                             {"de-DE", "Deutsch"},
                             {"en-US", "English"},
                             {"es-ES", "Español"},
                             {"fr-FR", "Français"},
                             {"it-IT", "Italiano"},
                             {"pt-PT", "Português"},
                             {"pt-BR", "Português (Br)"}}
        NeutralCulturesNamesIdioms = New Dictionary(Of String, String) From {
                             {"de", "Deutsch"},
                             {"en", "English"},
                             {"es", "Español"},
                             {"fr", "Français"},
                             {"it", "Italiano"},
                             {"pt", "Português"}}

        Me.ttUcRestartWorkTime = My.Resources.WorldTexts.wttUcRestartWorkTime
        Me.ttUcJust = My.Resources.WorldTexts.wttUcJust
        Me.ttUcStartAPauseTime = My.Resources.WorldTexts.wttUcStartAPauseTime
        Me.ttUcPause = My.Resources.WorldTexts.wttUcPause
        Me.ttUcRestartPauseTime = My.Resources.WorldTexts.wttUcRestartPauseTime
        Me.ttUcStartAWorkTime = My.Resources.WorldTexts.wttUcStartAWorkTime
        Me.ttUcTurnOff = My.Resources.WorldTexts.wttUcTurnOff
        Me.ttUcTurnOn = My.Resources.WorldTexts.wttUcTurnOn
        Me.ttUcStartJust = My.Resources.WorldTexts.wttUcStartJust
        Me.ttLcOfWorkTime = My.Resources.WorldTexts.wttLcOfWorkTime
        Me.ttUcResetAllDefauSettings = My.Resources.WorldTexts.wttUcResetAllDefauSettings
        Me.ttUcStartTheAlterPause = My.Resources.WorldTexts.wttUcStartTheAlterPause
        Me.ttUcOptions = My.Resources.WorldTexts.wttUcOptions

        ' The combo item texts show up only once FillOptsCombos rebuilds the combos from them.
        Me.ttUcInformation = My.Resources.WorldTexts.wttUcInformation
        Me.ttUcWarning = My.Resources.WorldTexts.wttUcWarning
        Me.ttUcCritical = My.Resources.WorldTexts.wttUcCritical
        Me.ttUcBeep = My.Resources.WorldTexts.wttUcBeep
        Me.ttLcTime = My.Resources.WorldTexts.wttLcTime
        Me.ttLcTimes = My.Resources.WorldTexts.wttLcTimes
        Me.ttLcSec = My.Resources.WorldTexts.wttLcSec
        Me.ttLcSecs = My.Resources.WorldTexts.wttLcSecs

        Me.ttUcWork_PauseTimesConcluded = My.Resources.WorldTexts.wttUcWork_PauseTimesConcluded
        Me.ttUcWorkTimeConcluded = My.Resources.WorldTexts.wttUcWorkTimeConcluded
        Me.ttUcPauseTimeConcluded = My.Resources.WorldTexts.wttUcPauseTimeConcluded

        Me.ttUcWork = My.Resources.WorldTexts.wttUcWork
    End Sub

#End Region

End Class
