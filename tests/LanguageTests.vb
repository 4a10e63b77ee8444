Public Class LanguageTests
    Implements IDisposable
    ReadOnly host As New FormHost

    <Fact>
    Public Sub PickingDeutschSwitchesTheWindowAndIsKept()
        Dim form = host.Start()
        form.ComboIdiomsList.SelectedItem = "Deutsch"
        FormHost.Raise(form.ComboIdiomsList, "OnDropDownClosed")
        Assert.Equal(" Arbeits&zeit-Optionen ", form.GroupBoxWork.Text)
        Assert.Equal("&Wiederh.", form.CheckBoxRepeat.Text)
        Assert.Equal("Warnung", form.ComboBoxPauseType.SelectedItem)
        Assert.Equal("1 Mal", form.ComboBoxWorkTimes.SelectedItem)
        Assert.StartsWith("Eine Pause starten", form.ToolTip1.GetToolTip(form.ButtonResetPause))
        Assert.Equal("40' Arbeit  -  Einfacher Timer", form.Text)

        form = host.Restart()
        Assert.Contains("[AppCultureFromUser]" & Environment.NewLine & "True", IO.File.ReadAllText(host.SettingsFile))
        Assert.Equal("Deutsch", form.ComboIdiomsList.SelectedItem)
        Assert.Equal("40' Arbeit  -  Einfacher Timer", form.Text)
    End Sub

    <Theory>
    <InlineData("fr-FR", "Français", "40' Travail  -  Minuteur Facile")>
    <InlineData("fr-CA", "Français", "40' Travail  -  Minuteur Facile")>
    <InlineData("pt-AO", "Português", "40' Trabalho  -  Temporizador Fácil")>
    <InlineData("ja-JP", "English", "40' Work  -  Easy Timer")>
    Public Sub StartCultureIsExactThenPrefixThenEnglish(culture As String, idiom As String, caption As String)
        host.Start().Close()
        host.SetSetting("[AppCultureFromUser]", "True")
        host.SetSetting("[AppCultureNameFromUser]", culture)
        Dim form = host.Start()
        Assert.Equal(idiom, form.ComboIdiomsList.SelectedItem)
        Assert.Equal(caption, form.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub
End Class
