''' <summary>
''' Checks the arrow button that folds the settings. Folding shows ↓, cuts the client area to 4
''' pixels below GroupBoxState and disables the setting groups, links and language list. Opening
''' shows ↑ and brings back the first height and the controls. The folded state survives a restart.
''' Ctrl+Alt, raised as one OnKeyDown with Menu, toggles the same way, but not when Shift is added.
''' </summary>
Public Class SettingsPanelTests
    Inherits FormHost

    <Fact>
    Public Sub ArrowButtonFoldsAndOpensAndTheStateIsKept()
        Dim form = Start()
        Dim firstHeight = form.Height
        form.ButtonSettings.PerformClick()
        Assert.Equal("↓", form.ButtonSettings.Text)
        Assert.Equal(form.GroupBoxState.Bottom + 4, form.ClientSize.Height)
        Assert.False(form.GroupBoxWork.Enabled)
        Assert.False(form.ComboIdiomsList.Enabled)
        form.ButtonSettings.PerformClick()
        Assert.Equal("↑", form.ButtonSettings.Text)
        Assert.Equal(firstHeight, form.Height)
        Assert.True(form.GroupBoxPause.Enabled)
        Assert.True(form.LinkLabelDonate.Enabled)

        form.ButtonSettings.PerformClick()
        form = Restart()
        Assert.Equal("↓", form.ButtonSettings.Text)
        Assert.False(form.GroupBoxWork.Enabled)
    End Sub

    <Fact>
    Public Sub CtrlAltTogglesButNotWithShift()
        Dim form = Start()
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Menu Or Keys.Control Or Keys.Alt))
        Assert.Equal("↓", form.ButtonSettings.Text)
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Menu Or Keys.Control Or Keys.Alt Or Keys.Shift))
        Assert.Equal("↓", form.ButtonSettings.Text)
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Menu Or Keys.Control Or Keys.Alt))
        Assert.Equal("↑", form.ButtonSettings.Text)
    End Sub
End Class
