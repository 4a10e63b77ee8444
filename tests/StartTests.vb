<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    Inherits FormHost

    ''' <summary>
    ''' With a fresh appdata folder the form starts with 40 minutes of work, On selected and
    ''' MainTimer running right after Show.
    ''' </summary>
    <Fact>
    Public Sub StartsWithDefaultsAndRuns()
        Dim form = Start()
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        Assert.Equal("40", form.TextBoxWork.Text)
        Assert.True(form.RadioButtonOn.Checked)
        Assert.True(DirectCast(Value("MainTimer"), Timer).Enabled)
    End Sub
End Class
