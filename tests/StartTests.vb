<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    Implements IDisposable
    ReadOnly host As New FormHost

    <Fact>
    Public Sub StartsWithDefaultsAndRuns()
        Dim form = host.Start()
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        Assert.Equal("40", form.TextBoxWork.Text)
        Assert.True(form.RadioButtonOn.Checked)
        Assert.True(DirectCast(host.Value("MainTimer"), Timer).Enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub
End Class
