Imports Microsoft.Win32

''' <summary>
''' Mono raises neither SystemEvents.SessionSwitch nor PowerModeChanged, so these tests do Windows'
''' part: they call the handler that Form1_Load joins to the event, with Windows' arguments.
''' </summary>
Public Class SessionTests
    Inherits FormHost

    ''' <summary>
    ''' This calls the private handler by name, with the form as sender, as the event would.
    ''' </summary>
    Private Sub Windows(handler As String, e As EventArgs)
        GetType(TimerDuo.Form1).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form, {Form, e})
    End Sub

    <Fact>
    Public Sub WhileLockedOnlyPauseMinutesCountAndNoScreenSaverStarts()
        Dim form = Start()
        ' While the session is locked, a tick leaves work at 40 minutes.
        Windows("SessionSwitch_Event", New SessionSwitchEventArgs(SessionSwitchReason.SessionLock))
        Tick("MainTimer")
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        form.CheckBoxScreenSaver.Checked = True
        form.TextBoxLockDelay.Text = "1"
        form.ButtonResetPause.PerformClick()
        ' A pause tick still counts, 5 down to 4, but with a delay of 1 the screen saver sends
        ' nothing while the session is locked.
        Assert.DoesNotContain("SendMessage", Output(Sub()
                                                        Tick("MainTimer")
                                                        Tick("PauseActionTimer")
                                                    End Sub))
        Assert.Equal("4' Pause  -  Easy Timer", form.Text)
        Windows("SessionSwitch_Event", New SessionSwitchEventArgs(SessionSwitchReason.SessionUnlock))
        ' After unlock, the next MainTimer tick prints the SendMessage line.
        Assert.Contains("SendMessage", Output(Sub() Tick("MainTimer")))
        ' Work minutes count again: a reset followed by one tick gives 39.
        form.ButtonResetWork.PerformClick()
        Tick("MainTimer")
        Assert.Equal("39' Work  -  Easy Timer", form.Text)
    End Sub

    <Fact>
    Public Sub AResumeStartsAFullWorkPeriodAndTheCycleCount()
        Dim form = Start()
        Tick("MainTimer", 3)
        ' Three ticks, then a Shift pause, give the 10-minute alternative pause, which is at 9
        ' after one tick.
        Holding("shift", Sub() form.ButtonResetPause.PerformClick())
        Tick("MainTimer")
        Assert.Equal("9' Pause  -  Easy Timer", form.Text)
        ' Resume restarts a full 40-minute work period and sets curCycle to 4, the value a plain P
        ' click also sets.
        Windows("SystemEvents_PowerModeChanged", New PowerModeChangedEventArgs(PowerModes.Resume))
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        Assert.Equal(4, Value("curCycle"))
    End Sub
End Class
