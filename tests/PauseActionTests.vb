''' <summary>
''' Checks what follows a pause through PauseActionTimer. With a lock delay of 3, two ticks print
''' nothing, and the third prints the LockWorkStation call and stops the timer. Starting work before
''' the delay runs out leaves the timer stopped, with no user32 call. The lock and screen saver
''' boxes clear each other, and the delay box stays enabled while either one is checked.
''' </summary>
Public Class PauseActionTests
    Inherits FormHost

    <Fact>
    Public Sub LockRunsOnTheLastTickOfTheDelay()
        Dim form = Start()
        form.CheckBoxLock.Checked = True
        form.TextBoxLockDelay.Text = "3"
        form.ButtonResetPause.PerformClick()
        Dim timer As Timer = Value("PauseActionTimer")
        Assert.Equal("", Output(Sub() Tick("PauseActionTimer", 2)))
        Assert.True(timer.Enabled)
        Assert.Contains("LockWorkStation", Output(Sub() Tick("PauseActionTimer")))
        Assert.False(timer.Enabled)
    End Sub

    <Fact>
    Public Sub NothingRunsWhenWorkHasBegun()
        Dim form = Start()
        form.CheckBoxLock.Checked = True
        form.TextBoxLockDelay.Text = "2"
        form.ButtonResetPause.PerformClick()
        form.ButtonResetWork.PerformClick()
        Assert.DoesNotContain("user32", Output(Sub() Tick("PauseActionTimer", 2)))
        Assert.False(DirectCast(Value("PauseActionTimer"), Timer).Enabled)
    End Sub

    <Fact>
    Public Sub LockAndScreenSaverExcludeEachOther()
        Dim form = Start()
        form.CheckBoxLock.Checked = True
        Assert.True(form.TextBoxLockDelay.Enabled)
        form.CheckBoxScreenSaver.Checked = True
        Assert.False(form.CheckBoxLock.Checked)
        Assert.True(form.TextBoxLockDelay.Enabled)
        form.CheckBoxLock.Checked = True
        Assert.False(form.CheckBoxScreenSaver.Checked)
        form.CheckBoxLock.Checked = False
        Assert.False(form.TextBoxLockDelay.Enabled)
    End Sub
End Class
