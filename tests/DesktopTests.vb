Imports Microsoft.Win32
Imports Microsoft.WindowsAPICodePack.Taskbar

''' <summary>
''' Tests the form's ties to the desktop: tray icon, taskbar bar and buttons, settings file,
''' registry, start argument, links and screen saver. FormHost gives each test its own appdata
''' folder, so settings written in one test never reach another.
''' </summary>
Public Class DesktopTests
    Inherits FormHost

    <Fact>
    Public Sub TrayHidesTheMinimizedWindowAndClicksRestoreIt()
        Dim form = Start()
        Dim tray = Value("notifyIcon")
        Dim click = New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        ' xdotool finds the windows whose name matches "Easy Timer", which the caption "40' Work
        ' -  Easy Timer" does, and %@ minimizes every window it found.
        Dim minimize = "search --name ""Easy Timer"" windowminimize %@"
        Xdotool(minimize)
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        ' CheckBoxMinToNotifArea is still unchecked at this point, and the minimized window stays
        ' in the taskbar.
        Assert.True(form.ShowInTaskbar)
        ' OnBalloonTipClicked is the NotifyIcon's protected raiser, so the form's handler runs as
        ' if the balloon had been clicked; Pump lets the restore reach the window.
        Raise(tray, "OnBalloonTipClicked")
        Pump()
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        ' With Shift held, the same click also starts the alternative pause, 10 minutes by
        ' default.
        Holding("shift", Sub() Raise(tray, "OnBalloonTipClicked"))
        Assert.Equal("10' Pause  -  Easy Timer", form.Text)

        Xdotool(minimize)
        form.CheckBoxMinToNotifArea.Checked = True
        ' With the box checked, the tray click on the minimized window registers the thumbnail
        ' buttons, which shows up as the line the taskbar library prints.
        Assert.Contains("taskbar: buttons added", Output(Sub() Raise(tray, "OnMouseClick", click)))
        Pump()
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        Assert.True(form.ShowInTaskbar)
        ' A second tray click, made while the window is normal, takes it out of the taskbar.
        Raise(tray, "OnMouseClick", click)
        Pump()
        Assert.False(form.ShowInTaskbar)
    End Sub

    <Fact>
    Public Sub TaskbarProgressFollowsTheCaption()
        Dim form = Start()
        ' One tick takes work from 40 to 39 minutes, which shows as Normal state and 39 of 40.
        Assert.Equal("taskbar: progress state Normal" & vbLf & "taskbar: progress 39 of 40" & vbLf,
                     Output(Sub() Tick("MainTimer")))
        ' A 5-minute pause shows as Paused and full, 5 of 5.
        Assert.Contains("state Paused" & vbLf & "taskbar: progress 5 of 5", Output(Sub() form.ButtonResetPause.PerformClick()))
        Assert.EndsWith("state NoProgress" & vbLf, Output(Sub() form.RadioButtonOff.PerformClick()))
        form.RadioButtonOn.PerformClick()
        ' Unchecking the box clears the bar once, and after that a tick prints nothing.
        Assert.Equal("taskbar: progress state NoProgress" & vbLf, Output(Sub() form.CheckBoxTaskBarProgress.Checked = False))
        Assert.Equal("", Output(Sub() Tick("MainTimer")))
    End Sub

    ''' <summary>
    ''' Click cannot be raised from outside the button, so this reads the private ClickEvent field
    ''' that Visual Basic makes for the event and invokes its delegate, with the button as sender.
    ''' </summary>
    Private Sub ClickThumbnail(name As String)
        Dim button As ThumbnailToolBarButton = Value(name)
        Dim handler = DirectCast(GetType(ThumbnailToolBarButton).GetField("ClickEvent", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(button), [Delegate])
        handler.DynamicInvoke(button, New ThumbnailButtonClickedEventArgs)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ThumbnailButtonsRestartToggleAndJump()
        Dim form = Start()
        Dim prev As ThumbnailToolBarButton = Value("ToolBarPrev")
        Dim play As ThumbnailToolBarButton = Value("ToolBarPlay")
        ' Three ticks leave 37 minutes, so Prev's restart to 40 can be seen.
        Tick("MainTimer", 3)
        ClickThumbnail("ToolBarPrev")
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        ClickThumbnail("ToolBarNext")
        ' Next jumps to the 5-minute pause, and the Prev tooltip then names the pause.
        Assert.Equal("5' Pause  -  Easy Timer", form.Text)
        Assert.StartsWith("Restart Pause time", prev.Tooltip)
        ClickThumbnail("ToolBarPlay")
        Assert.True(form.RadioButtonOff.Checked)
        Assert.Equal("Turn On", play.Tooltip)
        ClickThumbnail("ToolBarPlay")
        Assert.Equal("Turn Off", play.Tooltip)
        ClickThumbnail("ToolBarNext")
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        Assert.StartsWith("Restart Work time", prev.Tooltip)
    End Sub

    <Fact>
    Public Sub SettingsFileIsWrittenOnCloseAndReadBack()
        Dim form = Start()
        form.TextBoxWork.Text = "25"
        form.CheckBoxRepeat.Checked = False
        form.ComboBoxPauseType.SelectedIndex = 2
        ' Restart closes the form, which writes the file, then reads it back in a new form.
        form = Restart()
        Assert.Equal("25", form.TextBoxWork.Text)
        Assert.False(form.CheckBoxRepeat.Checked)
        Assert.Equal(2, form.ComboBoxPauseType.SelectedIndex)
        Assert.Equal("25' Work  -  Easy Timer", form.Text)

        form.TextBoxWork.Text = "30"
        ' A close with Shift held leaves the file unchanged, so the next start still reads 25
        ' rather than 30.
        Holding("shift", Sub() form.Close())
        Assert.Equal("25", Start().TextBoxWork.Text)
    End Sub

    <Fact>
    Public Sub OnWindows7TheSavedBeepTypesAreReadBack()
        Start().Close()
        SetSetting("[TextBoxWork]", "25")
        SetSetting("[ComboBoxWorkType]", "3")
        SetSetting("[ComboBoxPauseType]", "3")
        ' Start puts OSVersion into OSVer before Show, so the load reads 6.1, and index 3 of both
        ' type lists comes back as "Beep".
        OSVersion = New Version(6, 1)
        Dim form = Start()
        Assert.Equal("25", form.TextBoxWork.Text)
        Assert.Equal("Beep", form.ComboBoxWorkType.Text)
        Assert.Equal("Beep", form.ComboBoxPauseType.Text)
    End Sub

    <Theory>
    <InlineData("[EasyWorkTimer]", "0.9")>
    <InlineData("[ShowSettings]", Nothing)>
    Public Sub AnotherVersionOrABrokenFileGivesTheDefaults(key As String, value As String)
        Dim form = Start()
        form.TextBoxWork.Text = "25"
        form.Close()
        ' With no value, every "True" and "False" line is dropped, so keys and values no longer
        ' line up; either way the start gives 40, not the saved 25.
        If value Is Nothing Then
            IO.File.WriteAllLines(SettingsFile, IO.File.ReadAllLines(SettingsFile).Where(Function(l) l <> "True" And l <> "False"))
        Else
            SetSetting(key, value)
        End If
        Assert.Equal("40", Start().TextBoxWork.Text)
    End Sub

    <Fact>
    Public Sub RunAtSessionStartAndBoldIconFontAreWrittenToTheRegistry()
        Const metrics = "HKEY_CURRENT_USER\Control Panel\Desktop\WindowMetrics"
        Const run = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' This is a 92-byte value with 400 at offset 16; after bold is checked, the test expects
        ' 700 at that offset and 5 at byte 26.
        Dim font(91) As Byte
        BitConverter.GetBytes(400).CopyTo(font, 16)
        Registry.SetValue(metrics, "IconFont", font)
        ' Finally removes both values; passing False lets DeleteValue pass over a Run entry that
        ' is already gone.
        Try
            Dim form = Start()
            Assert.False(form.CheckBoxIconFontIsBold.Checked)
            Assert.False(form.CheckBoxRunAtStartup.Checked)
            form.CheckBoxIconFontIsBold.Checked = True
            form.CheckBoxRunAtStartup.Checked = True
            form = Restart()
            Dim written As Byte() = Registry.GetValue(metrics, "IconFont", Nothing)
            Assert.Equal(700, BitConverter.ToInt32(written, 16))
            Assert.Equal(5, written(26))
            Assert.Equal("""" & Application.ExecutablePath & """ /minimized", Registry.CurrentUser.OpenSubKey(run).GetValue("Easy Work Timer"))
            Assert.True(form.CheckBoxIconFontIsBold.Checked)
            Assert.True(form.CheckBoxRunAtStartup.Checked)

            form.CheckBoxRunAtStartup.Checked = False
            form.Close()
            Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue("Easy Work Timer"))
        Finally
            Registry.CurrentUser.OpenSubKey("Control Panel\Desktop\WindowMetrics", True).DeleteValue("IconFont")
            Registry.CurrentUser.OpenSubKey(run, True).DeleteValue("Easy Work Timer", False)
        End Try
    End Sub

    <Fact>
    Public Sub MinimizedArgumentStartsMinimized()
        ' A capital M is passed here, while the Run entry writes "/minimized".
        Assert.Equal(FormWindowState.Minimized, Start("/Minimized").WindowState)
    End Sub

    <Fact>
    Public Sub DonateExtendsHomeAndBothCarryTheLanguage()
        Dim form = Start()
        Dim home As String = form.LinkLabelHome.Links(0).LinkData
        Dim donate As String = form.LinkLabelDonate.Links(0).LinkData
        Assert.StartsWith(home, donate)
        Assert.True(donate.Length > home.Length)
        Raise(form.LinkLabelHome, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.LinkLabelHome.Links(0)))

        ' The language change runs through OnDropDownClosed, as a user closing the list would, and
        ' both links then carry "/it".
        form.ComboIdiomsList.SelectedItem = "Italiano"
        Raise(form.ComboIdiomsList, "OnDropDownClosed")
        Assert.Equal(home & "/it", form.LinkLabelHome.Links(0).LinkData)
        Assert.StartsWith(home & "/it", CStr(form.LinkLabelDonate.Links(0).LinkData))
    End Sub

    <Fact>
    Public Sub ScreenSaverOnPauseReachesTheDesktopAfterTheDelay()
        Start().Close()
        ' With a delay of 2, the first tick after the pause starts prints nothing, and the second
        ' prints the message.
        SetSetting("[CheckBoxScreenSaver]", "True")
        SetSetting("[TextBoxLockDelay]", "2")
        Dim form = Start()
        form.ButtonResetPause.PerformClick()
        Assert.Equal("", Output(Sub() Tick("PauseActionTimer")))
        Assert.Contains("SendMessage message 0x112 wParam 0xF140", Output(Sub() Tick("PauseActionTimer")))
    End Sub
End Class
