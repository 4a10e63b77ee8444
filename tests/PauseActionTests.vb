Public Class PauseActionTests
    Implements IDisposable
    ReadOnly host As New FormHost

    <Fact>
    Public Sub LockRunsOnTheLastTickOfTheDelay()
        Dim form = host.Start()
        form.CheckBoxLock.Checked = True
        form.TextBoxLockDelay.Text = "3"
        form.ButtonResetPause.PerformClick()
        Dim timer As Timer = host.Value("PauseActionTimer")
        Assert.Equal("", host.Output(Sub() host.Tick("PauseActionTimer", 2)))
        Assert.True(timer.Enabled)
        Assert.Contains("LockWorkStation", host.Output(Sub() host.Tick("PauseActionTimer")))
        Assert.False(timer.Enabled)
    End Sub

    <Fact>
    Public Sub NothingRunsWhenWorkHasBegun()
        Dim form = host.Start()
        form.CheckBoxLock.Checked = True
        form.TextBoxLockDelay.Text = "2"
        form.ButtonResetPause.PerformClick()
        form.ButtonResetWork.PerformClick()
        Assert.DoesNotContain("user32", host.Output(Sub() host.Tick("PauseActionTimer", 2)))
        Assert.False(DirectCast(host.Value("PauseActionTimer"), Timer).Enabled)
    End Sub

    <Fact>
    Public Sub LockAndScreenSaverExcludeEachOther()
        Dim form = host.Start()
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

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub
End Class
