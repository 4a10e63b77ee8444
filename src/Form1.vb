' Runs a minute-based work/pause timer on a Windows form. MainTimer counts down curTime once a
' minute. When it reaches zero, MainTimer_Tick picks the next mode, plays sounds through
' SoundRepTimer, shows a balloon or message box, and schedules the screensaver or session lock
' through PauseActionTimer. Every caption change goes through Form1_TextChanged, which updates the
' tray text and the taskbar progress. Settings are read from key/value line pairs under AppData at
' load and written back at close, and the texts switch language through the resource-backed fields
' in LocalizateTexts.vb.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.Win32

Public Class Form1

    '*************************************
    '***  Localizable Strings Options  ***
    '*************************************

    'NE: Not Exactly

#Region "localizable Strings Options"

    'these are the texts for the designer
    Dim ttdUcTimer As String = "Timer"
    ''' <summary>
    ''' The ttd strings are the captions that reloadTextsDesigner writes onto the controls. They
    ''' start in English and localizeTextsDesigner overwrites them whenever the culture changes. An
    ''' ampersand marks the next letter as the control's access key, so "&amp;Repeat" shows Repeat
    ''' with R as its Alt shortcut.
    ''' </summary>
    Dim ttdUc_Repeat As String = "&Repeat"
    Dim ttdUc_On As String = "&On"
    Dim ttdUc_Off As String = "&Off"
    Dim ttdUcWor_kTimeOptions As String = "Wor&k Time Options"
    Dim ttdLcMin As String = "min"
    Dim ttdUc_Message As String = "&Message"
    Dim ttdUc_Sound As String = "&Sound"
    Dim ttdUcSetMinutEnterToStart As String = "Set Minutes, Enter to Start"
    Dim ttdUc_LockSessiOnPause As String = "&Lock Session on Pause"
    Dim ttdUcStartS_creSaverOnPauseWin7 As String = "Start S&creen Saver on Pause (Win7)"
    Dim ttdUcP_auseTimeOptions As String = "P&ause Time Options"
    Dim ttdLcIn As String = "in"
    Dim ttdLcSec As String = "sec"
    Dim ttdLcCyclesAPauseOf As String = "cycles a Pause of"
    Dim ttdUc_Every As String = "&Every"
    Dim ttdUcRestart As String = "Restart"
    Dim ttdUc_P As String = "&P"
    Dim ttdUc_W As String = "&W"
    Dim ttdUcMi_nimizeToTaskbNotifArea As String = "Mi&nimize to Taskbar Notification Area"
    Dim ttdUcDonate As String = "Donate"
    Dim ttdUc_UseTaskbMessages As String = "&Use Taskbar Messages"
    Dim ttdUcShowProgrOn_Taskbar As String = "Show Progress on &Taskbar"
    Dim ttdUcRelaxYourVisioUsing_BoldInExplorer As String = "Relax your Vision using &Bold in Explorer"
    Dim ttdUcSessionRestaNeeded As String = "(Session restart needed)"
    Dim ttdUcRunAtSess_Start As String = "Run at Sess&ion Start"


    ''' <summary>
    ''' kAlt, kShift, kCtrl and mClick only go into the tooltip texts that describe the
    ''' modifier-click shortcuts; localizeTexts replaces them with resource strings.
    ''' </summary>
    Friend kAlt As String = "Alt"            'NE
    Friend kShift As String = "Shift"        'NE
    Friend kCtrl As String = "Ctrl"          'NE
    Friend mClick As String = "Click"

    ''' <summary>
    ''' progName is also the Off caption: RadioButtonOff sets Me.Text to it, and
    ''' updateTaskbarProgress compares the caption with it to decide whether to clear the progress
    ''' bar. It is also the value name used under the Run registry key.
    ''' </summary>
    Dim progName As String = "Easy Work Timer"
    Dim progNameCompact As String = "Easy Timer"
    ''' <summary>
    ''' Title and advice shown when a work or pause period starts; localizeTexts rebuilds the titles
    ''' from resources with the same surrounding dashes.
    ''' </summary>
    Dim defaultWorkMsg As String = "- Work time -"
    Dim defaultPauseMsg As String = "- Pause time -"
    Dim defaultWorkAdvice As String = "Have a Good work !"
    Dim defaultPauseAdvice As String = "Do some Exercise !"

    'these are not to translate
    Friend IdiomsCulturesNames As New Dictionary(Of String, String) From {
                             {"Deutsch", "de-DE"},
                             {"English", "en-US"},
                             {"Español", "es-ES"},
                             {"Français", "fr-FR"},
                             {"Italiano", "it-IT"},
                             {"Português", "pt-PT"},
                             {"Português (Br)", "pt-BR"}}
    ''' <summary>
    ''' Reverse map of IdiomsCulturesNames; localizeApplication looks up an exact specific culture
    ''' name here first and keeps both Portuguese variants apart.
    ''' </summary>
    Friend CulturesNamesIdioms As New Dictionary(Of String, String) From {
                             {"de-DE", "Deutsch"},
                             {"en-US", "English"},
                             {"es-ES", "Español"},
                             {"fr-FR", "Français"},
                             {"it-IT", "Italiano"},
                             {"pt-PT", "Português"},
                             {"pt-BR", "Português (Br)"}}
    ''' <summary>
    ''' Keyed by the part before the dash, so a regional variant such as "de-AT" still resolves to a
    ''' language; "pt" resolves to the European Portuguese entry, whose full culture name then comes
    ''' from IdiomsCulturesNames.
    ''' </summary>
    Friend NeutralCulturesNamesIdioms As New Dictionary(Of String, String) From {
                             {"de", "Deutsch"},
                             {"en", "English"},
                             {"es", "Español"},
                             {"fr", "Français"},
                             {"it", "Italiano"},
                             {"pt", "Português"}}

    ''' <summary>
    ''' The tt strings feed tooltips, combo items, the caption and the concluded messages. Combos
    ''' and toolbar tooltips keep their old text until FillOptsCombos and updateTaskBarToolbar run
    ''' again, which reloadAppLocalization does.
    ''' </summary>
    Dim ttUcRestartWorkTime As String = "Restart Work time"
    Dim ttUcJust As String = "Just"                                 'NE
    Dim ttUcStartAPauseTime As String = "Start a Pause time"
    Dim ttUcPause As String = "Pause"                               'NE
    Dim ttUcRestartPauseTime As String = "Restart Pause time"
    Dim ttUcStartAWorkTime As String = "Start a Work time"
    Dim ttUcTurnOff As String = "Turn Off"
    Dim ttUcTurnOn As String = "Turn On"
    Dim ttUcStartJust As String = "Start just"                      'NE
    ''' <summary>
    ''' Starts with an apostrophe because it follows a minute count, the apostrophe being the
    ''' minutes mark throughout, e.g. "Start just 5' of Work time" in the ResetWork button tooltip.
    ''' </summary>
    Dim ttLcOfWorkTime As String = "' of Work time"                 'NE
    Dim ttUcResetAllDefauSettings As String = "Reset all Default Settings"
    Dim ttUcStartTheAlterPause As String = "Start the Alternative Pause"
    Dim ttUcOptions As String = "Options"                           'NE
    Dim ttUcInformation As String = "Information"
    Dim ttUcWarning As String = "Warning"
    Dim ttUcCritical As String = "Critical"
    ''' <summary>
    ''' Added to the sound-type combos only on systems below version 6.2; its index 3 maps to
    ''' SystemSounds.Beep in PlaySoundSimple and to the information style in ShowMsg.
    ''' </summary>
    Dim ttUcBeep As String = "Beep"                                 'NE
    Dim ttLcTime As String = "time"
    Dim ttLcTimes As String = "times"                               'NE
    Dim ttLcSec As String = "sec"
    Dim ttLcSecs As String = "secs"
    Dim ttUcWork_PauseTimesConcluded As String = "Work & Pause times concluded"
    Dim ttUcWorkTimeConcluded As String = "Work time concluded"
    Dim ttUcPauseTimeConcluded As String = "Pause time concluded"
    Dim ttUcWork As String = "Work"                                 'NE


#End Region


    '*****************************
    '***  Windows API imports  ***
    '*****************************

#Region "windows API imports"

    'get the Handle of the windows' Desktop. To use with SendMesasge:
    <DllImport("user32.dll")>
    Private Shared Function GetDesktopWindow() As IntPtr : End Function
    ''' <summary>
    ''' SC_SCREENSAVE travels in the wParam of WM_SYSCOMMAND; StartScreensaver is the only sender.
    ''' </summary>
    Const WM_SYSCOMMAND As UInteger = &H112
    Const SC_SCREENSAVE As UInteger = &HF140

    'sends the specified message to the desktop window to launch the screensaver.
    <DllImport("User32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr : End Function

    'lock the user session
    <DllImport("user32.dll")>
    Private Shared Sub LockWorkStation() : End Sub

    ' Change form font from bold to normal, from regular to bold
    Private Const FW_NORMAL As Integer = 400
    ''' <summary>
    ''' GDI font weights and the ClearType quality value; setUserIconFont writes one weight and
    ''' CLEARTYPE_QUALITY into the IconFont registry blob.
    ''' </summary>
    Private Const FW_BOLD As Integer = 700
    Private Const CLEARTYPE_QUALITY As Integer = 5
    ''' <summary>
    ''' Only lfWeight is used, as a holder for the value read from the registry. The IconFont blob
    ''' has this layout, so four 4-byte fields put lfWeight at byte offset 16, and the byte fields
    ''' after it put lfQuality at offset 26.
    ''' </summary>
    Private Structure LOGFONT : Public lfHeight As Integer : Public lfWidth As Integer : Public lfEscapement As Integer : Public lfOrientation As Integer : Public lfWeight As Integer : Public lfItalic As Byte : Public lfUnderline As Byte : Public lfStrikeOut As Byte : Public lfCharSet As Byte : Public lfOutPrecision As Byte : Public lfClipPrecision As Byte : Public lfQuality As Byte : Public lfPitchAndFamily As Byte : Public lfFaceName As String : End Structure
    ''' <summary>
    ''' Passing a window handle freezes that window's painting and passing IntPtr.Zero releases it;
    ''' toggleSettings brackets the height change with the two calls.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function LockWindowUpdate(ByVal hWndLock As IntPtr) As Boolean : End Function

#End Region


    '*****************************
    '***  Registry Key Strings ***
    '*****************************


    Const userWindowsMetricsRegistryKey As String = "HKEY_CURRENT_USER\Control Panel\Desktop\WindowMetrics"      ' to change ICON/BAR FONTs
    ''' <summary>
    ''' Registry.GetValue and SetValue need the hive-prefixed path built from this. The delete path
    ''' in setUserRunAtStartup opens the same subkey through Registry.CurrentUser instead.
    ''' </summary>
    Const HKCUser As String = "HKEY_CURRENT_USER\"
    Const RunAtStartupRegistryKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"     ' to get/set RUN-AT-STARTUP value
    ''' <summary>
    ''' Form1_Load compares each lowercased command-line argument with this. The Run value written
    ''' by setUserRunAtStartup appends it, so a session start opens the form minimized.
    ''' </summary>
    Const minimizedArg As String = "/minimized"                                                   ' arg to run the app minimized

    '**********************
    '***  app variables ***
    '**********************

#Region "app variables"
    ' Culture variables
    Friend appIdiom As String = "English"
    ''' <summary>
    ''' appCultureName is the culture in effect, and localizeApplication does nothing when asked for
    ''' that same name. appCultureFromUser turns True once a language is picked in the combo; after
    ''' that, Form1_Load starts with appCultureNameFromUser instead of the installed UI culture.
    ''' </summary>
    Friend appCultureName As String = "en-US"
    Friend appCultureFromUser As Boolean = False
    Friend appCultureNameFromUser As String


    ''' <summary>
    ''' uSv and uDoSuf are stored encoded and used only after passing through abc in
    ''' updateLinksLocalization; uDoTrue receives the decoded donate target.
    ''' </summary>
    Friend uSv As String = "gsrnp7++@\ms:ihkKfebh#Wc`"
    Friend uDoTrue As String
    Friend uDoSuf As String = ".cml^qa*cogf"

    'variables to save/use app preferences
    Dim settingsFilename As String = My.Application.Info.Title.Replace(" ", "") & ".cfg"
    Dim settingsFolder As String = My.Application.Info.CompanyName.Replace(" ", "")
    Dim appDataPath As String
    Dim pDSc As Char = Path.DirectorySeparatorChar

    ''' <summary>
    ''' TextBox_Leave raises any cycles entry below this to this value.
    ''' </summary>
    Dim defaultMinCycles As Integer = 2
    ''' <summary>
    ''' Minutes used instead of the work box value when ResetWork gets useSpecialTime, e.g. on
    ''' Shift+click of the W button.
    ''' </summary>
    Dim specialWorkTime As Integer = 5

    'timers
    Private WithEvents MainTimer As New Timer
    ''' <summary>
    ''' SoundRepTimer repeats the alert sound at the 1 to 3 second spacing set by PlaySound.
    ''' PauseActionTimer counts down the screensaver or lock delay in one-second steps.
    ''' </summary>
    Private WithEvents SoundRepTimer As New Timer
    Private WithEvents PauseActionTimer As New Timer

    ''' <summary>
    ''' The two phases of the cycle; curMode holds the running one.
    ''' </summary>
    Private Enum Mode : Work : Pause : End Enum
    Dim curMode As Mode
    ''' <summary>
    ''' curTime is the minutes left in the current period and totalTime is that period's full
    ''' length. Both are set together whenever a period starts, and updateTaskbarProgress shows
    ''' curTime out of totalTime.
    ''' </summary>
    Dim curTime As Integer
    Dim totalTime As Integer
    ''' <summary>
    ''' curCycle counts down pauses until the alternative pause: it drops by one at each pause end,
    ''' and a pause starting while it equals 1 uses the alternative length.
    ''' </summary>
    Dim curCycle As Integer
    ''' <summary>
    ''' PlaySound copies the selected combo indexes into these. SoundRepTimer_Tick then uses
    ''' soundIndex and decrements timesIndex until it goes negative.
    ''' </summary>
    Dim soundIndex As Integer
    Dim delayIndex As Integer
    Dim timesIndex As Integer

    ' session variables
    Dim sessionLocked As Boolean = False

    ' settings variables
    Dim showSettings As Boolean = True
    ''' <summary>
    ''' showSettings is the live state of the settings panel; showSettingsLast is the state read
    ''' from the file, and Form1_Load toggles once if they differ.
    ''' </summary>
    Dim showSettingsLast As Boolean = True
    ''' <summary>
    ''' Fallback values that TextBox_Leave restores when an entry is zero, negative or not a number;
    ''' Form1_Load assigns them.
    ''' </summary>
    Dim defaultWorkTime As Integer
    Dim defaultPauseTime As Integer
    Dim defaultCycles As Integer
    Dim defaultAlterPauseTime As Integer
    Dim defaultLockDelay As Integer
    ''' <summary>
    ''' Form height with the settings panel shown. Form1_Load captures it before any toggle so
    ''' toggleSettings can restore it.
    ''' </summary>
    Dim initialFormHeight As Integer

    ' windows user variables
    Dim userIconFontByt() As Byte
    ''' <summary>
    ''' userIconFontByt keeps the whole IconFont blob, so setUserIconFont can change just the weight
    ''' and quality bytes and write the rest back. The two Booleans hold the values read at load, so
    ''' the registry is written only when a checkbox differs from them.
    ''' </summary>
    Dim userIconFontIsBold As Boolean
    Dim userRunAtStartup As Boolean

    ' screensaver variables
    Dim nextPauseAction As PauseAction
    ''' <summary>
    ''' The action PauseActionTimer will run, and how many of its one-second ticks remain.
    ''' </summary>
    Dim nextPauseActionDelay As Integer
    Private Enum PauseAction : ScreenSaver : LockSession : End Enum

    ' TaskBarProgress and system trayicon
    ReadOnly OSVer As Version = Environment.OSVersion.Version
    ''' <summary>
    ''' Windows 8 reports version 6.2, so isWin7 is True for any version below that; it enables the
    ''' screensaver option and the Beep sound type.
    ''' </summary>
    ReadOnly Win8ver As New Version(6, 2)
    Dim isWin7 As Boolean
    Private WithEvents notifyIcon As New NotifyIcon
    ''' <summary>
    ''' Assigned only when TaskbarManager.IsPlatformSupported is True; otherwise it stays Nothing,
    ''' which updateTaskbarProgress checks.
    ''' </summary>
    Private TaskBarProgress As TaskbarManager
    ''' <summary>
    ''' Thumbnail toolbar buttons. Prev restarts the current period, Next switches to the other one
    ''' and Play toggles On/Off; updateTaskBarToolbar fills their tooltips.
    ''' </summary>
    Private WithEvents ToolBarPrev As New ThumbnailToolBarButton(My.Resources.TB_Prev, "")
    Private WithEvents ToolBarNext As New ThumbnailToolBarButton(My.Resources.TB_Next, "")
    Private WithEvents ToolBarPlay As New ThumbnailToolBarButton(My.Resources.TB_Play, "")
    ''' <summary>
    ''' False when the taskbar API is not supported; progress and toolbar tooltip updates are then
    ''' skipped.
    ''' </summary>
    Private useTaskbarManager As Boolean

#End Region ' useful (not too important) variables


    '**********************
    '***  Load and Init ***
    '**********************

#Region "load/close"

    ''' <summary>
    ''' Step order matters. isWin7 is set before the combos are filled, because FillOptsCombos adds
    ''' the Beep item by it. The combos are filled before settingUp because readSettings sets their
    ''' SelectedIndex. The enabled states are synced after the values are loaded. Culture comes
    ''' before the language combo is filled, because appIdiom is set by localizeApplication.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' fill ComboBoxes
        ' load user settings
        ' localize app
        ' load user Settings
        ' no WIN7 issues. effective only for Win7
        isWin7 = OSVer.CompareTo(Win8ver) < 0
        FillOptsCombos()
        settingUp()
        ' Called directly because assigning an unchanged Checked value raises no CheckedChanged
        ' event, so the enabled states of dependent controls must be synced by hand after the
        ' settings load.
        CheckBoxWork_CheckedChanged(Me, New System.EventArgs)
        CheckBoxPause_CheckedChanged(Me, New System.EventArgs)

        ' app culture
        Dim newCulture As String
        If appCultureFromUser Then
            newCulture = appCultureNameFromUser
        Else
            newCulture = System.Globalization.CultureInfo.InstalledUICulture.Name    'System culture
        End If
        ' The English texts are already in the field initializers, so only other languages go
        ' through localizeApplication. The links still need their decoded targets, which
        ' updateLinksLocalization sets either here or from reloadAppLocalization.
        If newCulture.Split("-")(0) <> "en" Then
            localizeApplication(newCulture, False)
        Else
            updateLinksLocalization()
        End If
        'populate Lang Combo
        ComboIdiomsList.Items.AddRange(IdiomsCulturesNames.Keys.ToArray)
        ' Selecting by display name works because the combo items are the IdiomsCulturesNames keys
        ' and appIdiom always holds one of them.
        ComboIdiomsList.SelectedItem = appIdiom


        ' check if TaskbarManager can be used
        If TaskbarManager.IsPlatformSupported Then
            Me.useTaskbarManager = True
            Me.TaskBarProgress = TaskbarManager.Instance()
            ' initTaskBarToolbar passes Me.Handle to AddButtons; reading that property creates the
            ' window handle if it does not exist yet.
            initTaskBarToolbar()
        Else
            Me.useTaskbarManager = False
            Me.CheckBoxTaskBarProgress.Enabled = False
        End If

        ' reset variables to default setting
        defaultWorkTime = 40
        defaultPauseTime = 5
        defaultCycles = 4
        defaultAlterPauseTime = 10
        defaultLockDelay = 30

        ' initialise Timers intervals
        MainTimer.Interval = 60000
        ' MainTimer ticks once a minute, which makes curTime a count of minutes; PauseActionTimer
        ' ticks once a second for the screensaver/lock delay.
        PauseActionTimer.Interval = 1000

        ' add event handler for session locking/unlocking/logging off/whatever
        AddHandler SystemEvents.SessionSwitch, AddressOf SessionSwitch_Event

        ' set caption
        Me.Text = progName

        ' set up main time variables
        If CheckBoxWork.Checked Then
            ' Starts in Work unless the work period is disabled; the box texts convert to Integer
            ' implicitly.
            curMode = Mode.Work
            curTime = TextBoxWork.Text
        Else
            curMode = Mode.Pause
            curTime = TextBoxPause.Text
        End If
        totalTime = curTime
        ' curCycle starts full, so the first alternative pause comes only after a full round of
        ' cycles.
        curCycle = TextBoxCycles.Text

        ' get user variables, icon font bold (on/off) and main form's RunAtStartup state
        Try
            ' An exception in the icon font read, such as a missing IconFont value, also skips the
            ' run-at-startup read; both checkboxes then keep their designer state.
            getUserIconFont()
            getUserRunAtStartup()
        Catch
        End Try


        ' start MainTimer if Mode is On
        RadioButtonOn_CheckedChanged(Me, New System.EventArgs)

        ' height variables initialization
        initialFormHeight = Me.Height
        ' initialFormHeight has to be read before this toggle, because collapsing the panel
        ' changes Me.Height.
        If showSettingsLast <> showSettings Then toggleSettings()

        ' screensaver
        Me.CheckBoxScreenSaver.Enabled = isWin7

        ' system tray icon
        notifyIcon.Icon = Me.Icon
        notifyIcon.Visible = True
        ' KeyPreview lets Form1_KeyDown see Ctrl+Alt even while a child control has focus.
        Me.KeyPreview = True

        ' add event handler catch powermode events (Suspend/resume)
        AddHandler SystemEvents.PowerModeChanged, AddressOf SystemEvents_PowerModeChanged

        ' start minimized ?
        For Each s In My.Application.CommandLineArgs
            ' Only the /minimized argument, in any letter case, has an effect; other arguments are
            ' ignored.
            If s.ToLower = minimizedArg Then
                Me.WindowState = FormWindowState.Minimized
                Exit For
            End If
        Next s
    End Sub

    ''' <summary>
    ''' Holding Shift while closing skips both the settings file and the registry writes, so the
    ''' previously saved state stays. An exception in either registry write is ignored, and it also
    ''' skips the other write.
    ''' </summary>
    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Me.notifyIcon.Visible = False
        'write settings
        If Not My.Computer.Keyboard.ShiftKeyDown Then
            writeSettings()
            Try
                setUserIconFont()
                setUserRunAtStartup()
            Catch
            End Try
        End If
        'remove event handler
        RemoveHandler SystemEvents.PowerModeChanged, AddressOf SystemEvents_PowerModeChanged
    End Sub

    ' Handle PowerMode changes
    Private Sub SystemEvents_PowerModeChanged(sender As Object, e As Microsoft.Win32.PowerModeChangedEventArgs)
        ' Both suspend and resume start a fresh work period with a full cycle count, so time spent
        ' asleep never counts toward a period.
        Select Case e.Mode
            ' Ready for a new work;
            Case Microsoft.Win32.PowerModes.Resume, Microsoft.Win32.PowerModes.Suspend
                curCycle = TextBoxCycles.Text
                ResetWork()
        End Select
    End Sub

    ' get user Icon Font registry value
    Private Sub getUserIconFont()
        ' The IconFont value comes back as a byte array; bytes 16 to 19 hold lfWeight as an Int32,
        ' e.g. 700 for bold.
        userIconFontByt = Registry.GetValue(userWindowsMetricsRegistryKey, "IconFont", Nothing)
        Dim iconLogFont As New LOGFONT
        iconLogFont.lfWeight = BitConverter.ToInt32(userIconFontByt, 16)
        ' Only exactly 700 counts as bold; any other weight, such as 600, reads as not bold.
        Me.userIconFontIsBold = (iconLogFont.lfWeight = FW_BOLD)
        Me.CheckBoxIconFontIsBold.Checked = Me.userIconFontIsBold
    End Sub

    ' update Windows user's Icon Font
    Private Sub setUserIconFont()
        ' Writes only when the checkbox differs from the value read at load, so an unchanged
        ' option never touches the registry.
        If Me.userIconFontIsBold <> Me.CheckBoxIconFontIsBold.Checked Then
            Dim userIconFontWeight As Byte()
            If Me.CheckBoxIconFontIsBold.Checked Then
                userIconFontWeight = BitConverter.GetBytes(FW_BOLD)
            Else
                userIconFontWeight = BitConverter.GetBytes(FW_NORMAL)
            End If
            ' Overwrites the four lfWeight bytes at offset 16 and sets lfQuality at offset 26;
            ' every other byte of the saved blob is written back unchanged.
            userIconFontWeight.CopyTo(userIconFontByt, 16)
            userIconFontByt(26) = CLEARTYPE_QUALITY
            Registry.SetValue(userWindowsMetricsRegistryKey, "IconFont", userIconFontByt)
        End If
    End Sub


    ' get user Run-at-startup registry value "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run" 
    Private Sub getUserRunAtStartup()
        ' A missing value yields the default empty string, which never matches the command built
        ' below.
        Dim runValue As String = Registry.GetValue(HKCUser & RunAtStartupRegistryKey, progName, "")

        ' Counts as enabled only when the stored command is exactly the quoted executable path, a
        ' space and /minimized, compared case-insensitively. A value that points to another path
        ' reads as disabled.
        Me.userRunAtStartup = (LCase(runValue) = LCase("""" & Application.ExecutablePath & """ " & minimizedArg))
        Me.CheckBoxRunAtStartup.Checked = Me.userRunAtStartup
    End Sub

    ' update Windows user's Run-at-startup value
    Private Sub setUserRunAtStartup()
        ' Writes or deletes only when the checkbox differs from the state read at load. Enabling
        ' stores the same command format that getUserRunAtStartup checks for.
        If Me.userRunAtStartup <> Me.CheckBoxRunAtStartup.Checked Then
            If Me.CheckBoxRunAtStartup.Checked Then
                Registry.SetValue(HKCUser & RunAtStartupRegistryKey, progName, """" & Application.ExecutablePath & """ " & minimizedArg)
            Else
                ' Disabling opens the Run key writable and removes the value; exceptions raised
                ' here reach the Try in Form1_Closed.
                Dim runKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey(RunAtStartupRegistryKey, True)
                runKey.DeleteValue(progName)
                runKey.Close()
            End If
        End If

    End Sub

    ' Ctrl+Alt toggles the settings
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Needs exactly Ctrl+Alt; with Shift also held, Modifiers holds a different value and
        ' nothing happens.
        If e.Modifiers = (Keys.Control Or Keys.Alt) Then
            toggleSettings()
        End If
    End Sub

#End Region


    '********************
    '***  Translations  ***
    '********************

#Region "localize designer"

    'Translations are in their own module: LocalizateTexts.vb
    Friend Sub reloadTextsDesigner()
        ' Pushes the current ttd strings onto the controls, so localizeTextsDesigner must run
        ' first to load the new language. Group box titles get a space on each side.
        Me.GroupBoxState.Text = " " & Me.ttdUcTimer & " "
        Me.CheckBoxRepeat.Text = Me.ttdUc_Repeat
        Me.RadioButtonOn.Text = Me.ttdUc_On
        Me.RadioButtonOff.Text = Me.ttdUc_Off

        Me.GroupBoxWork.Text = " " & Me.ttdUcWor_kTimeOptions & " "
        Me.Label2.Text = Me.ttdLcMin
        Me.Label1.Text = Me.ttdLcMin
        Me.CheckBoxWorkMsg.Text = Me.ttdUc_Message
        Me.CheckBoxWorkSound.Text = Me.ttdUc_Sound
        Me.ToolTip1.SetToolTip(TextBoxWork, Me.ttdUcSetMinutEnterToStart)
        Me.CheckBoxLock.Text = Me.ttdUc_LockSessiOnPause
        Me.CheckBoxScreenSaver.Text = Me.ttdUcStartS_creSaverOnPauseWin7

        Me.GroupBoxPause.Text = " " & Me.ttdUcP_auseTimeOptions & " "
        Me.Label3.Text = Me.ttdLcMin
        Me.Label1LockDelay.Text = Me.ttdLcIn
        Me.Label2LockDelay.Text = Me.ttdLcSec
        Me.Label2AlterPause.Text = Me.ttdLcMin
        Me.Label1AlterPause.Text = Me.ttdLcCyclesAPauseOf
        Me.CheckBoxAlterPause.Text = Me.ttdUc_Every
        Me.CheckBoxPauseMsg.Text = Me.ttdUc_Message
        Me.CheckBoxPauseSound.Text = Me.ttdUc_Sound
        Me.ToolTip1.SetToolTip(TextBoxPause, Me.ttdUcSetMinutEnterToStart)

        Me.GroupBoxReset.Text = " " & Me.ttdUcRestart & " "
        Me.ButtonResetPause.Text = Me.ttdUc_P
        Me.ButtonResetWork.Text = Me.ttdUc_W
        Me.ButtonSettings.Text = "↑"

        Me.CheckBoxMinToNotifArea.Text = Me.ttdUcMi_nimizeToTaskbNotifArea
        Me.LinkLabelHome.Text = "Contoso Software"
        Me.LinkLabelDonate.Text = Me.ttdUcDonate & "  " & ChrW(9829)  '&#9829;
        Me.CheckBoxUseNotifMsgs.Text = Me.ttdUc_UseTaskbMessages
        Me.CheckBoxTaskBarProgress.Text = Me.ttdUcShowProgrOn_Taskbar
        ' vbLf splits the checkbox caption over two lines, with the session-restart note on the
        ' second.
        Me.CheckBoxIconFontIsBold.Text = Me.ttdUcRelaxYourVisioUsing_BoldInExplorer & vbLf & Me.ttdUcSessionRestaNeeded
        Me.CheckBoxRunAtStartup.Text = Me.ttdUcRunAtSess_Start
    End Sub

#End Region


    '***********************
    '***  Settings Setup ***
    '***********************

#Region "settings setup and reading"

    ''' <summary>
    ''' Builds the settings path under %APPDATA% and creates the folder if it is missing, then reads
    ''' the file or applies defaults. If the folder cannot be created, FileExists returns False and
    ''' the defaults are used.
    ''' </summary>
    Friend Sub settingUp()
        appDataPath = Environment.GetEnvironmentVariable("appdata")

        If FileIO.FileSystem.DirectoryExists(appDataPath & pDSc & settingsFolder) Then
            ' Directory already exists
        Else
            ' Create Directory
            Try
                FileIO.FileSystem.CreateDirectory(appDataPath & pDSc & settingsFolder)
            Catch ex As Exception
                ' No I/O or permission for a settings file. This won't affect program functionality
            End Try
        End If

        If FileIO.FileSystem.FileExists(appDataPath & pDSc & settingsFolder & pDSc & settingsFilename) Then
            'file exists
            Me.readSettings()
        Else
            Me.DefaultSettings()
        End If

    End Sub

    ''' <summary>
    ''' Sets every control to its factory value. Each Checked or Text change raises the control's
    ''' own handler, so RadioButtonOn = True also starts the timer through
    ''' RadioButtonOn_CheckedChanged.
    ''' </summary>
    Private Sub DefaultSettings()
        ' reset variables to default settings
        Me.CheckBoxRepeat.Checked = True
        Me.TextBoxWork.Text = 40
        Me.CheckBoxWork.Checked = True
        Me.CheckBoxWorkMsg.Checked = True
        Me.CheckBoxWorkSound.Checked = False
        Me.ComboBoxWorkType.SelectedIndex = 0
        Me.ComboBoxWorkTimes.SelectedIndex = 0
        Me.ComboBoxWorkDelay.SelectedIndex = 0
        Me.CheckBoxScreenSaver.Checked = False
        Me.CheckBoxLock.Checked = False
        Me.TextBoxPause.Text = 5
        Me.CheckBoxPause.Checked = True
        Me.CheckBoxPauseMsg.Checked = True
        Me.CheckBoxPauseSound.Checked = False
        Me.TextBoxLockDelay.Text = 30
        Me.TextBoxCycles.Text = 4
        Me.TextBoxAlterPause.Text = 10
        Me.CheckBoxAlterPause.Checked = True
        ' The pause sound type defaults to index 1, while the work type and both count and delay
        ' combos start at index 0.
        Me.ComboBoxPauseType.SelectedIndex = 1
        Me.ComboBoxPauseTimes.SelectedIndex = 0
        Me.ComboBoxPauseDelay.SelectedIndex = 0
        Me.RadioButtonOn.Checked = True
        Me.CheckBoxTaskBarProgress.Checked = True
        Me.CheckBoxMinToNotifArea.Checked = False
        Me.CheckBoxUseNotifMsgs.Checked = True
    End Sub

    ''' <summary>
    ''' The file alternates a bracketed key line and a value line, so the loop steps by two and
    ''' unknown keys are skipped. Any exception sets isOK to False and brings in the defaults: a bad
    ''' Boolean, a combo index out of range, or an odd line count that leaves a key without its
    ''' value.
    ''' </summary>
    Private Sub readSettings()

        Dim fullSetFile = appDataPath & pDSc & settingsFolder & pDSc & settingsFilename

        Dim isOK As Boolean = False
        Try

            Dim fileData() As String = System.IO.File.ReadAllLines(fullSetFile)
            Dim recString As String, settValueString As String
            For sr As Integer = 0 To fileData.Count - 1 Step 2
                recString = fileData(sr)
                settValueString = fileData(sr + 1)
                Select Case recString
                    Case "[EasyWorkTimer]"
                        ' The value must equal Major.Minor of the running assembly, e.g. "2.1".
                        ' Otherwise the rest is still read, but DefaultSettings then overwrites
                        ' the controls; a file without this line gets the defaults too.
                        isOK = (settValueString = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                    Case "[AppCultureFromUser]"
                        Me.appCultureFromUser = CBool(settValueString)
                    Case "[AppCultureNameFromUser]"
                        Me.appCultureNameFromUser = settValueString
                        '**********************************
                    Case "[CheckBoxRepeat]"
                        Me.CheckBoxRepeat.Checked = CBool(settValueString)
                    Case "[TextBoxWork]"
                        Me.TextBoxWork.Text = settValueString
                    Case "[CheckBoxWork]"
                        Me.CheckBoxWork.Checked = CBool(settValueString)
                    Case "[CheckBoxWorkMsg]"
                        Me.CheckBoxWorkMsg.Checked = CBool(settValueString)
                    Case "[CheckBoxWorkSound]"
                        Me.CheckBoxWorkSound.Checked = CBool(settValueString)
                    Case "[ComboBoxWorkType]"
                        Me.ComboBoxWorkType.SelectedIndex = CInt(settValueString)
                    Case "[ComboBoxWorkTimes]"
                        Me.ComboBoxWorkTimes.SelectedIndex = CInt(settValueString)
                    Case "[ComboBoxWorkDelay]"
                        Me.ComboBoxWorkDelay.SelectedIndex = CInt(settValueString)
                    Case "[CheckBoxScreenSaver]"
                        Me.CheckBoxScreenSaver.Checked = CBool(settValueString)
                    Case "[CheckBoxLock]"
                        Me.CheckBoxLock.Checked = CBool(settValueString)
                    Case "[TextBoxPause]"
                        Me.TextBoxPause.Text = settValueString
                    Case "[CheckBoxPause]"
                        Me.CheckBoxPause.Checked = CBool(settValueString)
                    Case "[CheckBoxPauseMsg]"
                        Me.CheckBoxPauseMsg.Checked = CBool(settValueString)
                    Case "[CheckBoxPauseSound]"
                        Me.CheckBoxPauseSound.Checked = CBool(settValueString)
                    Case "[TextBoxLockDelay]"
                        Me.TextBoxLockDelay.Text = settValueString
                    Case "[TextBoxCycles]"
                        Me.TextBoxCycles.Text = settValueString
                    Case "[TextBoxAlterPause]"
                        Me.TextBoxAlterPause.Text = settValueString
                    Case "[CheckBoxAlterPause]"
                        Me.CheckBoxAlterPause.Checked = CBool(settValueString)
                    Case "[ComboBoxPauseType]"
                        Me.ComboBoxPauseType.SelectedIndex = CInt(settValueString)
                    Case "[ComboBoxPauseTimes]"
                        Me.ComboBoxPauseTimes.SelectedIndex = CInt(settValueString)
                    Case "[ComboBoxPauseDelay]"
                        Me.ComboBoxPauseDelay.SelectedIndex = CInt(settValueString)
                    Case "[RadioButtonOn]"
                        Me.RadioButtonOn.Checked = CBool(settValueString)
                    Case "[CheckBoxTaskBarProgress]"
                        Me.CheckBoxTaskBarProgress.Checked = CBool(settValueString)
                    Case "[CheckBoxMinToNotifArea]"
                        Me.CheckBoxMinToNotifArea.Checked = CBool(settValueString)
                    Case "[CheckBoxUseNotifMsgs]"
                        Me.CheckBoxUseNotifMsgs.Checked = CBool(settValueString)
                    Case "[ShowSettings]"
                        ' Only stored here; Form1_Load applies it after it has measured the form
                        ' height.
                        Me.showSettingsLast = CBool(settValueString)
                End Select
            Next sr

        Catch
            isOK = False
        End Try

        ' The culture fields read above are not reset by DefaultSettings, so a language choice
        ' survives a version mismatch.
        If Not isOK Then DefaultSettings()

    End Sub

    ''' <summary>
    ''' Writes the key/value line pairs that readSettings parses. Booleans become "True"/"False" and
    ''' indexes their decimal text through implicit conversion, which CBool and CInt read back. A
    ''' write error is ignored and leaves the old file in place.
    ''' </summary>
    Friend Sub writeSettings()

        Dim fullSetFile = appDataPath & pDSc & settingsFolder & pDSc & settingsFilename
        Dim sL As List(Of String) = New List(Of String)

        sL.Add("[EasyWorkTimer]")
        sL.Add(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
        sL.Add("[AppCultureFromUser]")
        sL.Add(Me.appCultureFromUser)
        sL.Add("[AppCultureNameFromUser]")
        ' The culture in effect is stored under the user-culture key, and Form1_Load uses it only
        ' when AppCultureFromUser was saved as True.
        sL.Add(Me.appCultureName)
        '**********************************
        sL.Add("[CheckBoxRepeat]")
        sL.Add(Me.CheckBoxRepeat.Checked)
        sL.Add("[TextBoxWork]")
        sL.Add(Me.TextBoxWork.Text)
        sL.Add("[CheckBoxWork]")
        sL.Add(Me.CheckBoxWork.Checked)
        sL.Add("[CheckBoxWorkMsg]")
        sL.Add(Me.CheckBoxWorkMsg.Checked)
        sL.Add("[CheckBoxWorkSound]")
        sL.Add(Me.CheckBoxWorkSound.Checked)
        sL.Add("[ComboBoxWorkType]")
        sL.Add(ComboBoxWorkType.SelectedIndex)
        sL.Add("[ComboBoxWorkTimes]")
        sL.Add(ComboBoxWorkTimes.SelectedIndex)
        sL.Add("[ComboBoxWorkDelay]")
        sL.Add(ComboBoxWorkDelay.SelectedIndex)
        sL.Add("[CheckBoxScreenSaver]")
        sL.Add(CheckBoxScreenSaver.Checked)
        sL.Add("[CheckBoxLock]")
        sL.Add(CheckBoxLock.Checked)
        sL.Add("[TextBoxPause]")
        sL.Add(Me.TextBoxPause.Text)
        sL.Add("[CheckBoxPause]")
        sL.Add(Me.CheckBoxPause.Checked)
        sL.Add("[CheckBoxPauseMsg]")
        sL.Add(Me.CheckBoxPauseMsg.Checked)
        sL.Add("[CheckBoxPauseSound]")
        sL.Add(Me.CheckBoxPauseSound.Checked)
        sL.Add("[TextBoxLockDelay]")
        sL.Add(Me.TextBoxLockDelay.Text)
        sL.Add("[TextBoxCycles]")
        sL.Add(Me.TextBoxCycles.Text)
        sL.Add("[TextBoxAlterPause]")
        sL.Add(Me.TextBoxAlterPause.Text)
        sL.Add("[CheckBoxAlterPause]")
        sL.Add(Me.CheckBoxAlterPause.Checked)
        sL.Add("[ComboBoxPauseType]")
        sL.Add(Me.ComboBoxPauseType.SelectedIndex)
        sL.Add("[ComboBoxPauseTimes]")
        sL.Add(Me.ComboBoxPauseTimes.SelectedIndex)
        sL.Add("[ComboBoxPauseDelay]")
        sL.Add(Me.ComboBoxPauseDelay.SelectedIndex)
        sL.Add("[RadioButtonOn]")
        sL.Add(Me.RadioButtonOn.Checked)
        sL.Add("[CheckBoxTaskBarProgress]")
        sL.Add(Me.CheckBoxTaskBarProgress.Checked)
        sL.Add("[CheckBoxMinToNotifArea]")
        sL.Add(Me.CheckBoxMinToNotifArea.Checked)
        sL.Add("[CheckBoxUseNotifMsgs]")
        sL.Add(Me.CheckBoxUseNotifMsgs.Checked)
        sL.Add("[ShowSettings]")
        sL.Add(Me.showSettings)

        Try
            System.IO.File.WriteAllLines(fullSetFile, sL)
        Catch
        End Try

    End Sub
#End Region


    '*************************************
    '***  Fill and update option Combos ***
    '*************************************

#Region "update option combos"
    ''' <summary>
    ''' Rebuilds the six option combos in the current language. Each combo keeps its SelectedIndex
    ''' across the Clear, so a language change leaves the selections in place. On the first fill the
    ''' saved index is -1, so nothing is selected until settings are applied.
    ''' </summary>
    Private Sub FillOptsCombos()
        ' Combos Choices

        With ComboBoxWorkType
            Dim s As Integer = .SelectedIndex     'save selectedIndex if the combo was already filled
            .Items.Clear()
            .Items.Add(ttUcInformation)
            .Items.Add(ttUcWarning)
            .Items.Add(ttUcCritical)
            ' Index 3 exists only on systems below version 6.2; PlaySoundSimple and ShowMsg both
            ' handle it by position.
            If Me.isWin7 Then .Items.Add(ttUcBeep) 'The system does not reproduce this sound
            .SelectedIndex = s
        End With
        With ComboBoxWorkTimes
            Dim s As Integer = .SelectedIndex     'save selectedIndex if the combo was already filled
            .Items.Clear()
            ' An item's index is its count minus one: index 2 means three sounds, which is how
            ' PlaySound uses timesIndex.
            .Items.Add("1 " & ttLcTime)
            .Items.Add("2 " & ttLcTimes)
            .Items.Add("3 " & ttLcTimes)
            .Items.Add("4 " & ttLcTimes)
            .Items.Add("5 " & ttLcTimes)
            .SelectedIndex = s
        End With
        With ComboBoxWorkDelay
            Dim s As Integer = .SelectedIndex     'save selectedIndex if the combo was already filled
            .Items.Clear()
            ' Index plus one gives the seconds between repeats, e.g. index 1 gives a 2000 ms
            ' SoundRepTimer interval.
            .Items.Add("1 " & ttLcSec)
            .Items.Add("2 " & ttLcSecs)
            .Items.Add("3 " & ttLcSecs)
            .SelectedIndex = s

        End With
        With ComboBoxPauseType
            Dim s As Integer = .SelectedIndex     'save selectedIndex if the combo was already filled
            .Items.Clear()
            .Items.Add(ttUcInformation)
            .Items.Add(ttUcWarning)
            .Items.Add(ttUcCritical)
            If Me.isWin7 Then .Items.Add(ttUcBeep) 'The system does not reproduce this sound
            .SelectedIndex = s
        End With
        With ComboBoxPauseTimes
            Dim s As Integer = .SelectedIndex     'save selectedIndex if the combo was already filled
            .Items.Clear()
            .Items.Add("1 " & ttLcTime)
            .Items.Add("2 " & ttLcTimes)
            .Items.Add("3 " & ttLcTimes)
            .Items.Add("4 " & ttLcTimes)
            .Items.Add("5 " & ttLcTimes)
            .SelectedIndex = s
        End With
        With ComboBoxPauseDelay
            Dim s As Integer = .SelectedIndex     'save selectedIndex if the combo was already filled
            .Items.Clear()
            .Items.Add("1 " & ttLcSec)
            .Items.Add("2 " & ttLcSecs)
            .Items.Add("3 " & ttLcSecs)
            .SelectedIndex = s
        End With
    End Sub
#End Region



    '******************************
    '***  Session Lock Handling ***
    '******************************

#Region "lock session handling"

    ' when the session is locked, doesn't start the screensaver, even lockscreen
    Private Sub SessionSwitch_Event(ByVal sender As Object, ByVal e As SessionSwitchEventArgs)
        ' The flag stops work minutes from counting in MainTimer_Tick. It also suppresses the
        ' screensaver request, the start message and the Shift keystroke from StopScreensaver
        ' while the lock screen is up. Other switch reasons leave it unchanged.
        If e.Reason = SessionSwitchReason.SessionLock Then Me.sessionLocked = True      ' do not start screensaver when session is locked
        If e.Reason = SessionSwitchReason.SessionUnlock Then Me.sessionLocked = False
    End Sub


    Private Sub Closing_event(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Remove the SessionLock/Unlock handler or it will use CPU as long as the Session is running.
        RemoveHandler SystemEvents.SessionSwitch, AddressOf SessionSwitch_Event
    End Sub

#End Region

    '******************************************
    '***  Button's actions (reset timers etc) *
    '******************************************

#Region "buttons actions"

    Private Sub ButtonResetWork_Click(sender As Object, e As EventArgs) Handles ButtonResetWork.Click
        If My.Computer.Keyboard.ShiftKeyDown Then
            ' shift + mclk - start work time just specialWorkTime
            ResetWork(True)
        ElseIf My.Computer.Keyboard.CtrlKeyDown Then
            ' ctrl + mclk - reset all default settings
            DefaultSettings()
            ' DefaultSettings rewrote the boxes, so the cycle count and the dependent enabled
            ' states are resynced before the restart; the handlers are called directly because
            ' unchanged values raise no event.
            curCycle = TextBoxCycles.Text
            CheckBoxWork_CheckedChanged(Me, New System.EventArgs)
            CheckBoxPause_CheckedChanged(Me, New System.EventArgs)
            ResetWork()
        Else
            ' no special key - start normal work time
            ResetWork()
        End If
    End Sub

    ''' <summary>
    ''' Starts a work period from now and leaves curCycle alone. When already On, stopping and
    ''' starting MainTimer restarts the minute interval, so the first decrement comes a full minute
    ''' later. When Off, checking RadioButtonOn runs its handler, which sets the caption and starts
    ''' the timer.
    ''' </summary>
    Private Sub ResetWork(Optional ByVal useSpecialTime As Boolean = False)
        curMode = Mode.Work
        ' With useSpecialTime the box value is ignored, e.g. a 40-minute setting still gives a
        ' 5-minute period.
        curTime = If(useSpecialTime, Me.specialWorkTime, CInt(TextBoxWork.Text))
        totalTime = curTime
        If RadioButtonOn.Checked Then
            ' restart count (if On)
            MainTimer.Stop()
            Me.Text = mainCaptionTextIcon()
            MainTimer.Start()
        Else
            ' start count (if Off not started)
            RadioButtonOn.Checked = True
        End If
        ' Only the Prev/Next tooltips are refreshed, since the mode may have just switched.
        updateTaskBarToolbar(True, False, False)
    End Sub

    Private Sub ButtonResetPause_Click(sender As Object, e As EventArgs) Handles ButtonResetPause.Click
        ' The Shift state at click time picks the alternative pause.
        ResetPause(My.Computer.Keyboard.ShiftKeyDown)
    End Sub

    ''' <summary>
    ''' Starts a pause now. With alterPause it uses the alternative length and sets curCycle to 1;
    ''' this pause's end then drops the count to 0, which refills it from TextBoxCycles. The
    ''' screensaver or lock is scheduled after the delay, as at any pause start.
    ''' </summary>
    Private Sub ResetPause(Optional ByVal alterPause As Boolean = False)
        curMode = Mode.Pause
        If alterPause Then
            curTime = TextBoxAlterPause.Text
            curCycle = 1
        Else
            curTime = TextBoxPause.Text
        End If
        totalTime = curTime
        If RadioButtonOn.Checked Then
            MainTimer.Stop()    ' restart count (if On)
            Me.Text = mainCaptionTextIcon()
            MainTimer.Start()
        Else
            RadioButtonOn.Checked = True        ' start count (if Off not started)
        End If

        ' launch screensaver/lock
        If CheckBoxScreenSaver.Checked Then launchPauseAction(PauseAction.ScreenSaver)
        If CheckBoxLock.Checked Then launchPauseAction(PauseAction.LockSession)
        updateTaskBarToolbar(True, False, False)
    End Sub

    ' taskbar toolbar buttons
    Private Sub ToolBarPrev_Click(sender As Object, e As ThumbnailButtonClickedEventArgs) Handles ToolBarPrev.Click
        ' Restarts the current period; with Shift held this gives the short work period or the
        ' alternative pause.
        Select Case curMode
            Case Mode.Work
                ResetWork(My.Computer.Keyboard.ShiftKeyDown)
            Case Mode.Pause
                ResetPause(My.Computer.Keyboard.ShiftKeyDown)
        End Select
    End Sub

    Private Sub ToolBarNext_Click(sender As Object, e As ThumbnailButtonClickedEventArgs) Handles ToolBarNext.Click
        ' Switches to the other period; Shift again picks specialWorkTime or the alternative
        ' pause.
        Select Case curMode
            Case Mode.Work
                ResetPause(My.Computer.Keyboard.ShiftKeyDown)
            Case Mode.Pause
                ResetWork(My.Computer.Keyboard.ShiftKeyDown)
        End Select
    End Sub

    Private Sub ToolBarPlay_Click(sender As Object, e As ThumbnailButtonClickedEventArgs) Handles ToolBarPlay.Click
        ' Toggling the radio buttons runs their CheckedChanged handlers, which start or stop
        ' MainTimer and refresh this button's icon and tooltip.
        If RadioButtonOn.Checked Then
            RadioButtonOff.Checked = True
        Else
            RadioButtonOn.Checked = True
        End If
    End Sub

#End Region

    '***********************************
    '***  task bar and taskbar toolbar ***
    '***********************************

#Region "taskbar progress bar (win 7/8/10/etc)"

    Private Sub initTaskBarToolbar()
        ' Tooltips and the Play icon are set before AddButtons puts the three buttons on the
        ' taskbar thumbnail.
        updateTaskBarToolbar(True, True, True)
        TaskbarManager.Instance.ThumbnailToolBars.AddButtons(Me.Handle, ToolBarPrev, ToolBarPlay, ToolBarNext)
    End Sub


    ''' <summary>
    ''' The three flags pick what to refresh: the Prev/Next tooltips for the current mode, the Play
    ''' icon and tooltip for On/Off, and the ToolTip1 texts of the form buttons. The method returns
    ''' before any of them when the taskbar API is unsupported or the taskbar button is hidden.
    ''' </summary>
    Private Sub updateTaskBarToolbar(ByVal tipsToolBar As Boolean, ByVal tipsOnOff As Boolean, ByVal tipsButtons As Boolean)

        ' Yes, this is not the fastest optimized way to do it but only string update happens
        ' There is no too high CPU usage. Each instruction will run 1 time per minute.
        If Not useTaskbarManager Then Exit Sub
        If Not Me.ShowInTaskbar Then Exit Sub

        Try
            If tipsToolBar Then
                Select Case curMode
                    Case Mode.Work
                        ' English example with the defaults: "Restart Work time (+Shift  Just
                        ' 5')". The number after Just is specialWorkTime; in the pause variants it
                        ' is the alternative pause length from TextBoxAlterPause.
                        ToolBarPrev.Tooltip = Me.ttUcRestartWorkTime & " (+" & Me.kShift & "  " & Me.ttUcJust & " " & specialWorkTime & "')"
                        ToolBarNext.Tooltip = Me.ttUcStartAPauseTime & " (+" & Me.kShift & "  " & Me.ttUcPause & " " & CInt(TextBoxAlterPause.Text) & "')"
                    Case Mode.Pause
                        ToolBarPrev.Tooltip = Me.ttUcRestartPauseTime & " (+" & Me.kShift & "  " & Me.ttUcPause & " " & CInt(TextBoxAlterPause.Text) & "')"
                        ToolBarNext.Tooltip = Me.ttUcStartAWorkTime & " (+" & Me.kShift & "  " & Me.ttUcJust & " " & specialWorkTime & "')"
                End Select
            End If

            If tipsOnOff Then
                If RadioButtonOn.Checked Then
                    ToolBarPlay.Tooltip = Me.ttUcTurnOff
                    ' While running, the button shows Stop and offers Turn Off, so it always
                    ' offers the action opposite to the current state.
                    ToolBarPlay.Icon = My.Resources.TB_Stop
                Else
                    ToolBarPlay.Tooltip = Me.ttUcTurnOn
                    ToolBarPlay.Icon = My.Resources.TB_Play
                End If
            End If
        Catch
        End Try

        If tipsButtons Then
            ' buttons tooltips
            ToolTip1.SetToolTip(ButtonResetWork, Me.ttUcStartAWorkTime & vbNewLine & kShift & "+" & Me.mClick & " - " & Me.ttUcStartJust & " " & specialWorkTime & Me.ttLcOfWorkTime & vbNewLine & kCtrl & "+" & Me.mClick & " - " & Me.ttUcResetAllDefauSettings)
            ToolTip1.SetToolTip(ButtonResetPause, Me.ttUcStartAPauseTime & vbNewLine & kShift & "+" & Me.mClick & " - " & Me.ttUcStartTheAlterPause)
            ToolTip1.SetToolTip(ButtonSettings, Me.ttUcOptions & vbNewLine & kCtrl & "+" & kAlt)
        End If
    End Sub

#End Region


    '*************************************
    '***  app localization and LinkURLs  *
    '*************************************

#Region "app localization"

    ''' <summary>
    ''' Maps a culture name to a supported language and reloads only when it differs from the
    ''' current one. An exact match such as "pt-BR" comes first. Next comes the language part, e.g.
    ''' "de-AT" gives "de", then Deutsch, then "de-DE". Anything else ends in English.
    ''' </summary>
    Private Sub localizeApplication(newCultureName As String, refresh As Boolean)

        If newCultureName <> appCultureName Then
            If CulturesNamesIdioms.ContainsKey(newCultureName) Then
                appIdiom = CulturesNamesIdioms(newCultureName)
                appCultureName = newCultureName
                reloadAppLocalization(appCultureName, refresh)
            Else
                Dim neutralCultureName As String = newCultureName.Split("-")(0)
                If NeutralCulturesNamesIdioms.ContainsKey(neutralCultureName) Then
                    appIdiom = NeutralCulturesNamesIdioms(neutralCultureName)
                    appCultureName = IdiomsCulturesNames(appIdiom)
                    reloadAppLocalization(appCultureName, refresh)
                Else
                    'set English
                    appIdiom = "English"
                    appCultureName = IdiomsCulturesNames(appIdiom)
                    reloadAppLocalization(appCultureName, refresh)
                End If
            End If
        End If

    End Sub

    Private Sub reloadAppLocalization(newCultureName As String, refresh As Boolean)
        ' CurrentUICulture is set before the resource lookups in localizeTextsDesigner and
        ' localizeTexts, so they return the new language. Controls, combos, toolbar tooltips and
        ' links are then rebuilt from the refreshed fields.
        Dim newCulture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture(newCultureName)
        System.Threading.Thread.CurrentThread.CurrentUICulture = newCulture

        localizeTextsDesigner()
        localizeTexts()
        reloadTextsDesigner()

        FillOptsCombos()

        updateTaskBarToolbar(True, True, True)

        updateLinksLocalization()

        ' Only rebuilt when On, because the Off caption is progName and has no time in it.
        If RadioButtonOn.Checked Then Me.Text = mainCaptionTextIcon()
    End Sub


    ''' <summary>
    ''' Decodes the stored strings with abc and derives both link targets from the language part of
    ''' appCultureName. English uses the base as it is; other languages append "/" and the code,
    ''' e.g. "fr" for fr-FR. The donate target is that result plus the decoded suffix, and both are
    ''' shown as link tooltips.
    ''' </summary>
    Private Sub updateLinksLocalization()
        Dim uSvTrue As String

        uSvTrue = abc(uSv)
        Dim lng As String = appCultureName.Split("-")(0)
        If lng = "en" Then
            uDoTrue = uSvTrue & abc(uDoSuf)
        Else
            uSvTrue = uSvTrue & "/" & lng
            uDoTrue = uSvTrue & abc(uDoSuf)
        End If

        ' LinkLabel_Click reads the target back from LinkData of the first link.
        Me.LinkLabelHome.Links(0).LinkData = uSvTrue
        Me.LinkLabelDonate.Links(0).LinkData = Me.uDoTrue

        ToolTip1.SetToolTip(Me.LinkLabelHome, uSvTrue)
        ToolTip1.SetToolTip(Me.LinkLabelDonate, uDoTrue)

    End Sub


    Friend Structure parsDefineUrl
        Dim url As String
        Dim isOK As Boolean
    End Structure


#End Region


    '******************************
    '***  MSGS, SOUNDS, ETC       *
    '******************************

#Region "play sounds, show messages, etc"

    ''' <summary>
    ''' Preview while Off: closing the sound-type dropdown plays one sound of the chosen type,
    ''' without repeats.
    ''' </summary>
    Private Sub ComboBoxWorkType_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxWorkType.DropDownClosed
        If RadioButtonOff.Checked Then
            PlaySound(Mode.Work, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Closing the count or delay dropdown plays the whole sequence, so the chosen number of sounds
    ''' and their spacing can be heard.
    ''' </summary>
    Private Sub ComboBoxWork_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxWorkTimes.DropDownClosed, ComboBoxWorkDelay.DropDownClosed
        If RadioButtonOff.Checked Then
            PlaySound(Mode.Work, True, False)
        End If
    End Sub

    ''' <summary>
    ''' The pause combos get the same previews; while the timer is On no preview plays.
    ''' </summary>
    Private Sub ComboBoxPauseType_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxPauseType.DropDownClosed
        If RadioButtonOff.Checked Then
            PlaySound(Mode.Pause, False, False)
        End If
    End Sub

    Private Sub ComboBoxPause_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxPauseTimes.DropDownClosed, ComboBoxPauseDelay.DropDownClosed
        If RadioButtonOff.Checked Then
            PlaySound(Mode.Pause, True, False)
        End If
    End Sub


    ' play sounds main sub
    Private Sub PlaySound(ByVal type As Mode, ByVal full As Boolean, Optional ByVal withDelay As Boolean = False)
        ' Copies the given mode's combo indexes into the shared fields that SoundRepTimer_Tick
        ' uses. Without withDelay one sound plays at once and counts against timesIndex; with it,
        ' all sounds come from the timer. Example with timesIndex 2 and delayIndex 1: one sound
        ' now and two more at 2 s, or, delayed, three at 2 s. With full False nothing repeats, so
        ' a delayed call plays no sound.
        Select Case type
            Case Mode.Work
                soundIndex = ComboBoxWorkType.SelectedIndex
                timesIndex = ComboBoxWorkTimes.SelectedIndex
                delayIndex = ComboBoxWorkDelay.SelectedIndex
            Case Mode.Pause
                soundIndex = ComboBoxPauseType.SelectedIndex
                timesIndex = ComboBoxPauseTimes.SelectedIndex
                delayIndex = ComboBoxPauseDelay.SelectedIndex
        End Select
        If withDelay = False Then
            'play one audio beep now
            PlaySoundSimple()
            timesIndex -= 1
        End If
        ' start sound repeat timer
        If full And timesIndex >= 0 Then
            ' Setting Interval and calling Start on a sequence that is still running restarts it
            ' with the new indexes.
            SoundRepTimer.Interval = 1000 * (delayIndex + 1)
            SoundRepTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Maps the type index to a system sound in combo order; -1, meaning no selection, plays
    ''' nothing.
    ''' </summary>
    Private Sub PlaySoundSimple()
        Select Case soundIndex
            Case 0
                System.Media.SystemSounds.Asterisk.Play()
            Case 1
                System.Media.SystemSounds.Exclamation.Play()
            Case 2
                System.Media.SystemSounds.Hand.Play()
            Case 3
                System.Media.SystemSounds.Beep.Play()
            Case Else
        End Select
    End Sub

    Private Sub SoundRepTimer_Tick(sender As Object, e As EventArgs) Handles SoundRepTimer.Tick
        PlaySoundSimple()
        'decress timesIndex, and test if repeat timer must be stoped
        timesIndex -= 1
        ' Stops once timesIndex goes below zero, so the timer plays timesIndex + 1 sounds in all.
        If timesIndex < 0 Then SoundRepTimer.Stop()
    End Sub


    ' main sub to show msgs
    Private Sub ShowMsg(ByVal type As Mode, Optional ByVal startMsg As Boolean = True, Optional ByVal newPauseTime As Integer = 0)

        ' With startMsg, the title and advice come from the mode's defaults, and the pause advice
        ' adds the new length, e.g. "Do some Exercise !   5'...". Otherwise a concluded title is
        ' picked according to which periods are enabled, with no advice text.
        Dim msgType As Integer
        Dim msgVbStyle As MsgBoxStyle
        Dim msgIcoStyle As System.Windows.Forms.ToolTipIcon
        ' start message or pause/work concluded message ?
        Dim dMsgTitle As String = ""
        Dim dMsgAdvice As String = ""
        If startMsg Then
            ' start, Work or Pause
            Select Case type
                Case Mode.Work
                    msgType = ComboBoxWorkType.SelectedIndex
                    dMsgTitle = Me.defaultWorkMsg
                    dMsgAdvice = Me.defaultWorkAdvice
                Case Mode.Pause
                    msgType = ComboBoxPauseType.SelectedIndex
                    dMsgTitle = Me.defaultPauseMsg
                    dMsgAdvice = Me.defaultPauseAdvice & "   " & newPauseTime & "'..."
            End Select
        Else
            ' concluded, Work and/or Pause?
            If CheckBoxWork.Checked AndAlso CheckBoxPause.Checked Then
                msgType = ComboBoxWorkType.SelectedIndex
                dMsgTitle = "- " & Me.ttUcWork_PauseTimesConcluded & " -"
            ElseIf CheckBoxWork.Checked Then
                msgType = ComboBoxWorkType.SelectedIndex
                dMsgTitle = "- " & Me.ttUcWorkTimeConcluded & " -"
            Else
                msgType = ComboBoxPauseType.SelectedIndex
                dMsgTitle = "- " & Me.ttUcPauseTimeConcluded & " -"
            End If
        End If

        ' The icon style follows the type combo, and index 3 (Beep) shares the information style
        ' with index 0.
        Select Case msgType
            Case 0, 3
                msgVbStyle = MsgBoxStyle.Information
                msgIcoStyle = ToolTipIcon.Info
            Case 1
                msgVbStyle = MsgBoxStyle.Exclamation
                msgIcoStyle = ToolTipIcon.Warning
            Case 2
                msgVbStyle = MsgBoxStyle.Critical
                msgIcoStyle = ToolTipIcon.Error
        End Select
        ' With notifications on, the form and tray icons take the mode's colour and a balloon with
        ' a 3000 ms timeout appears. A concluded message has no advice, so its title becomes the
        ' balloon text under the short program name. Otherwise a modal MsgBox is brought to the
        ' foreground.
        If CheckBoxUseNotifMsgs.Checked Then
            Select Case type
                Case Mode.Work
                    Me.Icon = My.Resources.Clock_Icon_Green
                    notifyIcon.Icon = My.Resources.Clock_Icon_Green
                Case Mode.Pause
                    Me.Icon = My.Resources.Clock_Icon_Orange
                    notifyIcon.Icon = My.Resources.Clock_Icon_Orange
            End Select
            If dMsgAdvice = "" Then
                notifyIcon.ShowBalloonTip(3000, progNameCompact, dMsgTitle, msgIcoStyle)
            Else
                notifyIcon.ShowBalloonTip(3000, dMsgTitle, dMsgAdvice, msgIcoStyle)
            End If
        Else
            ' MsgBox
            Dim msgL As New List(Of String)
            msgL.Add(dMsgTitle)
            msgL.Add(dMsgAdvice)
            ' Both lines are centred in a width ten characters beyond the longer one. For example,
            ' 20 and 14 characters give 30, so the title gets 5+5 spaces and the advice 8+8.
            Dim msgLen As Integer = maxStrLen(msgL) + 10
            MsgBox(centerText(dMsgTitle, msgLen) & If(dMsgAdvice = "", "", vbNewLine & centerText(dMsgAdvice, msgLen)), msgVbStyle Or MsgBoxStyle.MsgBoxSetForeground, progName)
        End If

    End Sub

    ''' <summary>
    ''' Length of the longest string in the list; 0 when the list is empty.
    ''' </summary>
    Private Function maxStrLen(ByVal lstStr As List(Of String)) As Integer
        Dim max As Integer = 0, vl As Integer
        For Each s In lstStr
            vl = s.Length
            If max < vl Then max = vl
        Next s
        Return max
    End Function

    ''' <summary>
    ''' Splits the spare width with the odd space on the right, e.g. 7 spare characters give 3
    ''' before and 4 after.
    ''' </summary>
    Private Function centerText(ByVal text As String, ByVal lineLen As Integer) As String
        Dim spaceLen As Integer = lineLen - text.Length
        Dim sPre As Integer = spaceLen \ 2
        Dim sPost As Integer = spaceLen - sPre
        Return Space(sPre) & text & Space(sPost)
    End Function

#End Region

    '******************************
    '***  RADIO BUTTONS / TIMERS  *
    '******************************

#Region "radio buttons"

    ''' <summary>
    ''' Turning Off stops only MainTimer. curMode and curTime stay, so turning On again resumes the
    ''' same period with the minutes left.
    ''' </summary>
    Private Sub RadioButtonOff_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonOff.CheckedChanged
        If RadioButtonOff.Checked Then
            Me.Text = progName                            ' set caption
            Me.Icon = My.Resources.Clock_Icon_Pink      ' set icon
            notifyIcon.Icon = My.Resources.Clock_Icon_Pink
            MainTimer.Stop()                            ' stop timer, no seconds decrement
            updateTaskBarToolbar(False, True, False)
        End If
    End Sub

    ''' <summary>
    ''' If the current mode was disabled since the period started, turning On switches to the other
    ''' mode at full length before the timer starts, so a disabled period is never counted.
    ''' </summary>
    Private Sub RadioButtonOn_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonOn.CheckedChanged
        If RadioButtonOn.Checked Then
            ' verify if work or Pause time is active
            Select Case curMode
                Case Mode.Work
                    If Not CheckBoxWork.Checked Then
                        curMode = Mode.Pause
                        curTime = TextBoxPause.Text
                        totalTime = curTime
                    End If
                Case Mode.Pause
                    If Not CheckBoxPause.Checked Then
                        curMode = Mode.Work
                        curTime = TextBoxWork.Text
                        totalTime = curTime
                    End If
            End Select

            Me.Text = mainCaptionTextIcon()                       ' set caption and icon
            MainTimer.Start()
            updateTaskBarToolbar(True, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs once a minute. While the session is locked, work minutes are not counted but pause
    ''' minutes are. When curTime reaches 0, it normalizes the boxes, picks the next mode, plays
    ''' sound, shows the start message, schedules the screensaver or lock and starts the new period.
    ''' If the sequence is over, it then turns the timer Off.
    ''' </summary>
    Private Sub MainTimer_Tick(sender As Object, e As EventArgs) Handles MainTimer.Tick
        '
        If sessionLocked Then If curMode = Mode.Work Then Exit Sub
        '
        curTime -= 1
        Me.Text = mainCaptionTextIcon()
        ' During a pause with the screensaver option on, the screensaver is requested again every
        ' minute, so it returns if it was dismissed before the pause ends.
        If curMode = Mode.Pause AndAlso curTime > 0 AndAlso CheckBoxScreenSaver.Checked Then StartScreensaver()
        If curTime = 0 Then
            ' Update all values
            TextBox_Leave(TextBoxWork, New System.EventArgs)
            ' These Leave calls normalize the box texts before they are read below, so an empty or
            ' non-numeric box falls back to its default instead of failing the conversion.
            TextBox_Leave(TextBoxPause, New System.EventArgs)
            TextBox_Leave(TextBoxCycles, New System.EventArgs)
            TextBox_Leave(TextBoxAlterPause, New System.EventArgs)
            TextBox_Leave(TextBoxLockDelay, New System.EventArgs)

            Dim newMode As Mode
            Dim sound As Boolean
            Dim message As Boolean
            Dim screenSaver As Boolean
            Dim lockCmnd As Boolean
            Dim isOver As Boolean
            Dim newTime As Integer

            ' set the newMode -> Switch Work / Pause
            Select Case curMode
                Case Mode.Work
                    If CheckBoxPause.Checked Then
                        newMode = Mode.Pause
                    Else
                        newMode = Mode.Work
                    End If
                    ' At a work end, the sequence is over only when both repeat and pause are off.
                    ' With pause on and repeat off, the pause still runs and ends the sequence
                    ' instead.
                    isOver = Not CheckBoxRepeat.Checked AndAlso Not CheckBoxPause.Checked
                Case Mode.Pause
                    If CheckBoxWork.Checked Then
                        newMode = Mode.Work
                    Else
                        newMode = Mode.Pause
                    End If
                    ' At a pause end, repeat off ends the sequence here.
                    isOver = Not CheckBoxRepeat.Checked
                    If CheckBoxAlterPause.Checked Then
                        ' Counted at each pause end. With 4 cycles, curCycle runs 4, 3, 2, 1, and
                        ' the pause started at 1 uses the alternative length. Its end drops the
                        ' count to 0, which refills it to 4, so every fourth pause is the
                        ' alternative one.
                        curCycle -= 1
                        If curCycle = 0 Then curCycle = TextBoxCycles.Text
                    End If
            End Select

            ' set the newTime / get settings for the newMode
            Select Case newMode
                Case Mode.Work
                    message = CheckBoxWorkMsg.Checked
                    sound = CheckBoxWorkSound.Checked
                    screenSaver = False
                    lockCmnd = False
                    newTime = TextBoxWork.Text
                Case Mode.Pause
                    message = CheckBoxPauseMsg.Checked
                    sound = CheckBoxPauseSound.Checked
                    screenSaver = CheckBoxScreenSaver.Checked
                    lockCmnd = CheckBoxLock.Checked
                    If CheckBoxAlterPause.Checked AndAlso curCycle = 1 Then
                        newTime = TextBoxAlterPause.Text
                    Else
                        newTime = TextBoxPause.Text
                    End If
            End Select

            ' play the sounds anyway
            If sound Then PlaySound(newMode, True, message)

            ' show the message, only if the just-ended timer didn't stopped at the previous tick
            If message AndAlso Not isOver AndAlso Not sessionLocked Then
                ' MainTimer is stopped while the message is up, since a modal MsgBox keeps the
                ' message loop running and ticks would fire behind it; restarting gives the new
                ' period a full first minute after dismissal. Because PlaySound received message
                ' as withDelay, all its sounds come from SoundRepTimer during this time.
                MainTimer.Stop()
                ShowMsg(newMode, True, newTime)
                MainTimer.Start()
            End If

            '' don't start the screensaver if session's locked
            If screenSaver Then
                ' A pause start with the screensaver option schedules it after the delay; any
                ' other switch calls StopScreensaver, which sends a Shift keystroke unless the
                ' session is locked.
                launchPauseAction(PauseAction.ScreenSaver)
            Else
                StopScreensaver()
            End If

            If lockCmnd Then
                launchPauseAction(PauseAction.LockSession)
            Else
                ' When the session is locked and no lock is requested, ShowLogon sends a Ctrl
                ' keystroke.
                If sessionLocked Then ShowLogon()
            End If

            'set the new MODE/TIME
            curMode = newMode
            ' The new period takes its full length, and the caption and Prev/Next tooltips follow
            ' the new mode.
            curTime = newTime
            totalTime = curTime
            Me.Text = mainCaptionTextIcon()
            updateTaskBarToolbar(True, False, False)

            'If the chosen Mode is not repeat, set the timer functionality to Off
            If isOver Then
                ' Select moves focus only when the form is visible. Setting Checked then turns the
                ' timer Off through RadioButtonOff_CheckedChanged, and the concluded message is
                ' shown for the mode just entered.
                If Me.Visible Then RadioButtonOff.Select()
                RadioButtonOff.Checked = True
                'show the concluded message
                ShowMsg(curMode, False)
            End If
        End If
    End Sub

#End Region


    '**************************
    '***  pauseAction Timer   *
    '**************************

#Region "pause action timer"

    'Used to start the ScreenSaver / the LockScreen after a delay
    Private Sub launchPauseAction(ByVal pa As PauseAction)
        ' Each call restarts the countdown from the delay box and replaces any pending action.
        nextPauseActionDelay = TextBoxLockDelay.Text
        nextPauseAction = pa
        PauseActionTimer.Start()
    End Sub

    Private Sub PauseActionTimer_Tick(sender As Object, e As EventArgs) Handles PauseActionTimer.Tick
        ' Example: a 30-second delay fires on the thirtieth tick. The action runs only if the mode
        ' is still Pause, so switching to work during the delay cancels it.
        nextPauseActionDelay -= 1
        If nextPauseActionDelay = 0 Then
            PauseActionTimer.Stop()
            If curMode = Mode.Pause Then
                Select Case nextPauseAction
                    Case PauseAction.ScreenSaver
                        StartScreensaver()
                    Case PauseAction.LockSession
                        LockWorkStation()
                End Select
            End If
        End If
    End Sub

#End Region

    '***********************************
    '***  pseudo-functions for curMode  *
    '***********************************

#Region "a few pseudo-functions to simplify code"

    ' Title / Icon of the Form and Pause/Work msgs title
    Private Function mainCaptionTextIcon() As String
        ' Besides returning the caption, it sets the form and tray icons to green for work and
        ' orange for pause, so callers assign the result to Me.Text to refresh both. Example: 25
        ' minutes left in work gives "25' Work  -  Easy Timer".
        Dim curModeStg As String = ""
        Select Case curMode
            Case Mode.Work
                curModeStg = ttUcWork
                Me.Icon = My.Resources.Clock_Icon_Green
                notifyIcon.Icon = My.Resources.Clock_Icon_Green

            Case Mode.Pause
                curModeStg = ttUcPause
                Me.Icon = My.Resources.Clock_Icon_Orange
                notifyIcon.Icon = My.Resources.Clock_Icon_Orange
        End Select
        Return curTime & "' " & curModeStg & "  -  " & progNameCompact
    End Function


#End Region


    '**************************************
    '***  Start / Stop ScreenSaver / Lock  *
    '**************************************

#Region "start and stop screensaver, lock workstation"


    ' This sub starts the screensaver
    Private Sub StartScreensaver()
        ' Skipped while the session is locked, where the lock screen already covers the desktop.
        If Not sessionLocked Then SendMessage(GetDesktopWindow(), WM_SYSCOMMAND, New IntPtr(SC_SCREENSAVE), IntPtr.Zero)
    End Sub

    ' This sub stops the screensaver
    Private Sub StopScreensaver()
        ' SendKeys "+" sends a Shift keystroke, which counts as user input.
        If Not sessionLocked Then System.Windows.Forms.SendKeys.Send("+")
    End Sub

    ' This sub locks the user session.
    Private Sub LockWorkStationStart()
        LockWorkStation()
    End Sub

    ' This sub displays the default windows' Lock WorkStation Screen
    Private Sub ShowLogon()
        System.Windows.Forms.SendKeys.Send("^") ' this is the Ctrl key send (logon screen). The "+" sendkey is to send shift key.
    End Sub

#End Region

    '*******************************
    '***  Settings Button / Menu   *
    '*******************************

#Region "show/hide the lower part of the form"

    Private Sub ButtonSettings_Click(sender As Object, e As EventArgs) Handles ButtonSettings.Click
        toggleSettings()
    End Sub


    ''' <summary>
    ''' Flips showSettings and resizes. Collapsing sets the client height to just below
    ''' GroupBoxState and disables the settings controls. Expanding restores initialFormHeight, with
    ''' painting frozen during the change.
    ''' </summary>
    Private Sub toggleSettings()
        showSettings = Not showSettings

        If showSettings Then
            LockWindowUpdate(Me.Handle)
            Me.Height = initialFormHeight
            Me.ButtonSettings.Text = "↑"
            changeEnabled(True)
            LockWindowUpdate(IntPtr.Zero)
        Else
            Me.ClientSize = New Size(Me.ClientSize.Width, GroupBoxState.Bottom + 4)
            Me.ButtonSettings.Text = "↓"
            changeEnabled(False)
        End If
    End Sub

    Private Sub changeEnabled(ByVal state As Boolean)
        GroupBoxWork.Enabled = state
        GroupBoxPause.Enabled = state
        ' Enabled only when the panel is shown and the taskbar API exists, which keeps the
        ' Load-time disable in force.
        CheckBoxTaskBarProgress.Enabled = state AndAlso useTaskbarManager
        CheckBoxUseNotifMsgs.Enabled = state
        CheckBoxMinToNotifArea.Enabled = state
        CheckBoxIconFontIsBold.Enabled = state
        ComboIdiomsList.Enabled = state
        LinkLabelHome.Enabled = state
        LinkLabelDonate.Enabled = state
    End Sub

#End Region


    '**************************************
    '***  Hide/Restore form in notify icon*
    '**************************************

#Region "show/hide form in notify icon"

    ' Form1 window state changed
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' With minimize-to-tray on, minimizing removes the taskbar button, leaving only the tray
        ' icon. With it off, the button is kept and its toolbar tooltips are refreshed on every
        ' resize.
        If CheckBoxMinToNotifArea.Checked Then
            If Me.WindowState = FormWindowState.Minimized Then Me.ShowInTaskbar = False
        Else
            Me.ShowInTaskbar = True
            updateTaskBarToolbar(True, False, False)
        End If
    End Sub

    ' Notifyicon click - show/hide window
    Private Sub notifyIcon_MouseClick(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseClick
        ' A tray click minimizes a normal window and restores it otherwise. On restore with
        ' minimize-to-tray on, the taskbar button was removed while minimized, so progress and the
        ' thumbnail buttons are applied to it again; an AddButtons failure is ignored.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.WindowState = FormWindowState.Normal
            Me.ShowInTaskbar = True
            If CheckBoxMinToNotifArea.Checked Then
                If useTaskbarManager AndAlso Me.CheckBoxTaskBarProgress.Checked Then
                    updateTaskbarProgress()
                End If
                Try
                    TaskbarManager.Instance.ThumbnailToolBars.AddButtons(Me.Handle, ToolBarPrev, ToolBarPlay, ToolBarNext)
                Catch
                End Try
                updateTaskBarToolbar(True, False, False)
            End If
        End If
    End Sub

    ' balloons clicks - restore the window and Pause/Start
    Private Sub notifyIcon_BalloonTipClicked(sender As Object, e As EventArgs) Handles notifyIcon.BalloonTipClicked
        ' Shift+click on a balloon jumps to the other period in its short form: the alternative
        ' pause, or a specialWorkTime work period. A plain click restores a minimized window the
        ' same way a tray click does.
        If My.Computer.Keyboard.ShiftKeyDown Then
            Select Case curMode
                Case Mode.Work
                    ResetPause(True)
                Case Mode.Pause
                    ResetWork(True)
            End Select
        Else
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal
                Me.ShowInTaskbar = True
                If CheckBoxMinToNotifArea.Checked Then
                    If useTaskbarManager AndAlso Me.CheckBoxTaskBarProgress.Checked Then
                        updateTaskbarProgress()
                    End If
                    Try
                        TaskbarManager.Instance.ThumbnailToolBars.AddButtons(Me.Handle, ToolBarPrev, ToolBarPlay, ToolBarNext)
                    Catch
                    End Try
                    updateTaskBarToolbar(True, False, False)
                End If
            End If
        End If
    End Sub

    ' Update the notifyicon text
    Private Sub Form1_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' The caption changes whenever mainCaptionTextIcon's result or progName is assigned, so
        ' the tray tooltip and taskbar progress stay current through this handler.
        notifyIcon.Text = Me.Text
        If Me.useTaskbarManager AndAlso Me.CheckBoxTaskBarProgress.Checked Then
            updateTaskbarProgress()
        End If
    End Sub


    ''' <summary>
    ''' The state first follows the mode, Normal for work and Paused for pause. Then the Off caption
    ''' clears the bar; otherwise it shows minutes left of the period, e.g. 30 of 40 fills three
    ''' quarters. Taskbar API errors are ignored.
    ''' </summary>
    Private Sub updateTaskbarProgress()
        If Not TaskBarProgress Is Nothing Then
            Try
                Select Case Me.curMode
                    Case Mode.Work
                        Me.TaskBarProgress.SetProgressState(TaskbarProgressBarState.Normal, Me.Handle)
                    Case Mode.Pause
                        Me.TaskBarProgress.SetProgressState(TaskbarProgressBarState.Paused, Me.Handle)
                End Select
                If Me.Text = progName Then
                    Me.TaskBarProgress.SetProgressState(TaskbarProgressBarState.NoProgress, Me.Handle)
                Else
                    Me.TaskBarProgress.SetProgressValue(curTime, totalTime, Me.Handle)
                End If
            Catch
            End Try
        End If
    End Sub


    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Progress is set again once the form is first shown, with the same checks as
        ' Form1_TextChanged.
        If Me.useTaskbarManager AndAlso Me.CheckBoxTaskBarProgress.Checked Then
            updateTaskbarProgress()
        End If
    End Sub

    ' checkbox toggles taskbarprogress and notificationarea icons
    Private Sub CheckBoxTaskBarProgress_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTaskBarProgress.CheckedChanged
        ' Unchecking clears the bar with NoProgress; checking redraws it from the current time.
        If useTaskbarManager Then
            If Me.CheckBoxTaskBarProgress.Checked Then
                updateTaskbarProgress()
            Else
                If Not TaskBarProgress Is Nothing Then
                    Try
                        TaskBarProgress.SetProgressState(TaskbarProgressBarState.NoProgress, Me.Handle)
                    Catch
                    End Try
                End If
            End If
        End If
    End Sub

#End Region


    '*************************************
    '***  controls enabled handling  *****
    '*************************************

#Region "Controls enabled"

    ''' <summary>
    ''' Enables the work controls to match the checkbox and recomputes the sound combos. At least
    ''' one of work and pause stays enabled: unchecking work checks pause, which runs that
    ''' checkbox's handler in turn.
    ''' </summary>
    Private Sub CheckBoxWork_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxWork.CheckedChanged
        Dim state As Boolean = Me.CheckBoxWork.Checked
        TextBoxWork.Enabled = state
        CheckBoxWorkSound.Enabled = state
        CheckBoxWorkMsg.Enabled = state
        ButtonResetWork.Enabled = state
        CheckBoxWorkSound_CheckedChanged(Me.CheckBoxWork, New System.EventArgs)
        '
        If Not Me.CheckBoxWork.Checked Then
            Me.CheckBoxPause.Checked = True
        End If
        '
    End Sub

    Private Sub CheckBoxPause_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPause.CheckedChanged
        Dim state As Boolean = Me.CheckBoxPause.Checked
        TextBoxPause.Enabled = state
        CheckBoxPauseSound.Enabled = state
        CheckBoxPauseMsg.Enabled = state
        ' The screensaver option also needs a system below version 6.2. The delay box is enabled
        ' only when screensaver or lock is checked as well.
        CheckBoxScreenSaver.Enabled = state AndAlso isWin7     'no Win7 issues. effective only for Win7
        CheckBoxLock.Enabled = state
        Dim stateD As Boolean = state AndAlso (CheckBoxLock.Checked OrElse CheckBoxScreenSaver.Checked)
        Label1LockDelay.Enabled = stateD
        TextBoxLockDelay.Enabled = stateD
        Label2LockDelay.Enabled = stateD
        ButtonResetPause.Enabled = state
        CheckBoxPauseSound_CheckedChanged(Me.CheckBoxPause, New System.EventArgs)
        ' The repeat-dependent controls also depend on pause, so they are recomputed here.
        CheckBoxRepeat_CheckedChanged(Me.CheckBoxPause, New System.EventArgs)
        '
        If Not Me.CheckBoxPause.Checked Then
            Me.CheckBoxWork.Checked = True
        End If
        '

    End Sub

    Private Sub CheckBoxRepeat_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxRepeat.CheckedChanged
        ' The alternative pause needs both repeat and pause, because without repeat the sequence
        ' ends at the first pause end.
        Dim stateR As Boolean = Me.CheckBoxRepeat.Checked And Me.CheckBoxPause.Checked
        CheckBoxAlterPause.Enabled = stateR
        Label1AlterPause.Enabled = stateR
        Label2AlterPause.Enabled = stateR
        CheckBoxAlterPause_CheckedChanged(Me.CheckBoxPause, New System.EventArgs)
    End Sub

    Private Sub CheckBoxWorkSound_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxWorkSound.CheckedChanged, CheckBoxWorkMsg.CheckedChanged
        ' The type combo serves both message and sound, since it also sets the message icon; count
        ' and delay apply to sound only.
        ComboBoxWorkType.Enabled = Me.CheckBoxWork.Checked And (Me.CheckBoxWorkSound.Checked Or Me.CheckBoxWorkMsg.Checked)
        ComboBoxWorkTimes.Enabled = Me.CheckBoxWork.Checked And Me.CheckBoxWorkSound.Checked
        ComboBoxWorkDelay.Enabled = Me.CheckBoxWork.Checked And Me.CheckBoxWorkSound.Checked
    End Sub

    Private Sub CheckBoxPauseSound_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPauseSound.CheckedChanged, CheckBoxPauseMsg.CheckedChanged
        ComboBoxPauseType.Enabled = Me.CheckBoxPause.Checked And (Me.CheckBoxPauseSound.Checked Or Me.CheckBoxPauseMsg.Checked)
        ComboBoxPauseTimes.Enabled = Me.CheckBoxPause.Checked And Me.CheckBoxPauseSound.Checked
        ComboBoxPauseDelay.Enabled = Me.CheckBoxPause.Checked And Me.CheckBoxPauseSound.Checked
    End Sub

    Private Sub CheckBoxAlterPause_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAlterPause.CheckedChanged
        Dim stateAlterPause As Boolean = Me.CheckBoxPause.Checked And Me.CheckBoxAlterPause.Checked And Me.CheckBoxRepeat.Checked
        TextBoxCycles.Enabled = stateAlterPause
        TextBoxAlterPause.Enabled = stateAlterPause
        ' Turning the alternative pause on restarts the pause count from the box.
        If CheckBoxAlterPause.Checked Then curCycle = TextBoxCycles.Text
    End Sub

    Private Sub CheckBoxScreenSaver_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxScreenSaver.CheckedChanged
        ' screen saver and lock session are mutually exclusives, because the lock screen covers the screensaver
        If CheckBoxScreenSaver.Checked Then CheckBoxLock.Checked = False
        ' Unchecking the other box raises that box's handler as well, which recomputes the delay
        ' enabled state the same way.
        Dim stateD As Boolean = CheckBoxLock.Checked OrElse CheckBoxScreenSaver.Checked
        Label1LockDelay.Enabled = stateD
        TextBoxLockDelay.Enabled = stateD
        Label2LockDelay.Enabled = stateD
    End Sub

    Private Sub CheckBoxLock_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLock.CheckedChanged
        ' screen saver and lock session are mutually exclusives, because the lock screen covers the screensaver
        If CheckBoxLock.Checked Then CheckBoxScreenSaver.Checked = False
        Dim stateD As Boolean = CheckBoxLock.Checked OrElse CheckBoxScreenSaver.Checked
        Label1LockDelay.Enabled = stateD
        TextBoxLockDelay.Enabled = stateD
        Label2LockDelay.Enabled = stateD
    End Sub

#End Region


    '*************************
    '***  entered values   ***
    '*************************

#Region "entered values"

    ' select the whole text of the control when entering
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxWork.Enter, TextBoxPause.Enter, TextBoxAlterPause.Enter, TextBoxLockDelay.Enter, TextBoxCycles.Enter
        ' Late-bound through sender, so the one handler serves every box in the Handles clause.
        With sender
            .SelectionStart = 0
            .SelectionLength = Len(sender.Text)
        End With
    End Sub

    ' set time/cycle values when leaving a modified control
    Private Sub TextBox_Leave(sender As Object, e As EventArgs) Handles TextBoxWork.Leave, TextBoxPause.Leave, TextBoxAlterPause.Leave, TextBoxLockDelay.Leave, TextBoxCycles.Leave
        ' Val reads the leading number and ignores the rest, e.g. "12 min" gives 12 and "abc"
        ' gives 0. Zero or negative restores the box's default, cycles are raised to at least 2,
        ' and the box then shows the normalized number.
        Dim entered As Integer = CInt(Val(sender.Text))
        If entered <= 0 Then
            ' retstore the settings if actual is out of range
            Select Case True
                Case sender Is Me.TextBoxWork
                    entered = defaultWorkTime
                Case sender Is Me.TextBoxPause
                    entered = defaultPauseTime
                Case sender Is Me.TextBoxCycles
                    entered = defaultCycles
                Case sender Is Me.TextBoxAlterPause
                    entered = defaultAlterPauseTime
                Case sender Is Me.TextBoxLockDelay
                    entered = defaultLockDelay
            End Select
        End If
        If sender Is TextBoxCycles AndAlso entered < defaultMinCycles Then entered = defaultMinCycles
        sender.Text = entered

        ' If timer is Off, reset displayed time
        If RadioButtonOff.Checked Then
            ' While Off, editing the box of the current mode resets that period's remaining time
            ' and caption. While On, a new value applies at the next period or when Enter is
            ' pressed.
            If sender Is TextBoxWork And curMode = Mode.Work Then
                curTime = entered
                totalTime = curTime
                Me.Text = mainCaptionTextIcon()                       ' set caption and icon
            End If
            If sender Is TextBoxPause And curMode = Mode.Pause Then
                curTime = entered
                totalTime = curTime
                Me.Text = mainCaptionTextIcon()                       ' set caption and icon
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter applies the value at once: moving focus to RadioButtonOn makes TextBox_Leave normalize
    ''' the text first. The cycles box then refreshes curCycle. The work or pause box starts that
    ''' period now, turning the timer On if needed and scheduling the screensaver or lock for a
    ''' pause. SuppressKeyPress stops Enter and Esc from being processed further.
    ''' </summary>
    Private Sub TextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxWork.KeyDown, TextBoxPause.KeyDown, TextBoxAlterPause.KeyDown, TextBoxLockDelay.KeyDown, TextBoxCycles.KeyDown
        ' value entered changes the curTime if Enter is pressed
        ' ESC is suppressed
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                RadioButtonOn.Focus()                       ' this works to propagate the values by TextBox_Leave


                ' reset actual time with entered values
                Select Case True
                    Case sender Is Me.TextBoxCycles
                        curCycle = TextBoxCycles.Text
                    ' The alternative pause and delay values only need normalizing; they are read
                    ' the next time they are used.
                    Case sender Is Me.TextBoxAlterPause, sender Is Me.TextBoxLockDelay
                    Case Else
                        ' reset actual time with entered values
                        Dim restartScreenSaver As Boolean = False
                        Select Case True
                            Case sender Is Me.TextBoxWork
                                curMode = Mode.Work
                                curTime = TextBoxWork.Text
                                totalTime = curTime
                            Case sender Is Me.TextBoxPause
                                curMode = Mode.Pause
                                curTime = TextBoxPause.Text
                                totalTime = curTime
                                restartScreenSaver = True
                        End Select
                        ' timer management
                        If RadioButtonOn.Checked Then           'work if starts as off
                            MainTimer.Stop()
                            Me.Text = mainCaptionTextIcon()
                            MainTimer.Start()
                        Else
                            RadioButtonOn.Checked = True
                        End If

                        If restartScreenSaver Then
                            ' start screensaver / lock session
                            If CheckBoxScreenSaver.Checked Then launchPauseAction(PauseAction.ScreenSaver)
                            If CheckBoxLock.Checked Then launchPauseAction(PauseAction.LockSession)
                        End If

                End Select

            Case Keys.Escape
                e.SuppressKeyPress = True
        End Select

    End Sub
#End Region

    '*************************************
    '***  app localization events        *
    '*************************************

#Region "change language by combo"
    ''' <summary>
    ''' Marks the language as a user choice, so it is saved and used at the next start instead of
    ''' the system culture, then reloads if the culture differs.
    ''' </summary>
    Private Sub changeAppIdiom(ByVal idiom As String)
        Dim newCulture As String = IdiomsCulturesNames(idiom)
        appCultureFromUser = True
        localizeApplication(newCulture, True)
    End Sub

    ''' <summary>
    ''' Runs on both dropdown close and focus loss; when the culture is unchanged,
    ''' localizeApplication ignores the repeated call.
    ''' </summary>
    Private Sub ComboIdiomsList_DropDownClosed(sender As Object, e As EventArgs) Handles ComboIdiomsList.DropDownClosed, ComboIdiomsList.LostFocus
        changeAppIdiom(ComboIdiomsList.Text)
    End Sub

    Private Sub ComboIdiomsList_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboIdiomsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ' Enter closes the dropdown in code and applies the language at once.
            ComboIdiomsList.DroppedDown = False
            changeAppIdiom(ComboIdiomsList.Text)
        End If
    End Sub

#End Region

    '*************************************
    '***  Links click                    *
    '*************************************

#Region "links events"

    ' Using the link in the app
    Private Sub LinkLabel_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHome.LinkClicked, LinkLabelDonate.LinkClicked
        ' gets the link from LinkData
        Dim uLnk As String = e.Link.LinkData
        ' Process.Start opens the target from LinkData with the shell's default handler; any
        ' failure is ignored.
        Try
            System.Diagnostics.Process.Start(uLnk)
        Catch
        End Try

    End Sub


#End Region

#Region "crypting and decrypting..."

    ' decode the stored link strings
    Private Function abc(s As String) As String
        ' Shifts each ASCII byte up by i \ 2 + 1, an amount that grows every two positions:
        ' positions 0 and 1 gain 1, positions 2 and 3 gain 2, and so on. Stored strings must
        ' therefore hold each byte reduced by its position's amount.
        Dim slen As Integer
        Dim btArr As Byte()
        btArr = Encoding.ASCII.GetBytes(s)
        slen = UBound(btArr)
        Dim btRes As Byte()
        ReDim btRes(slen)
        For i As Integer = 0 To slen
            btRes(i) = btArr(i) + (i \ 2 + 1)
        Next i
        Return Encoding.ASCII.GetString(btRes)
    End Function

#End Region

End Class
