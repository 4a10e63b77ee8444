''' <summary>
''' Checks the window's language. Picking an entry and closing the list translates group texts, list
''' items, tooltips and the caption. The choice survives a restart, with [AppCultureFromUser] saved
''' as True. At start, a saved culture picks its exact language first, then one with the same
''' language prefix, as fr-CA gives Français and pt-AO Português, and otherwise English, as ja-JP
''' shows.
''' </summary>
Public Class LanguageTests
    Inherits FormHost

    <Fact>
    Public Sub PickingDeutschSwitchesTheWindowAndIsKept()
        Dim form = Start()
        form.ComboIdiomsList.SelectedItem = "Deutsch"
        Raise(form.ComboIdiomsList, "OnDropDownClosed")
        Assert.Equal(" Arbeits&zeit-Optionen ", form.GroupBoxWork.Text)
        Assert.Equal("&Wiederh.", form.CheckBoxRepeat.Text)
        Assert.Equal("Warnung", form.ComboBoxPauseType.SelectedItem)
        Assert.Equal("1 Mal", form.ComboBoxWorkTimes.SelectedItem)
        Assert.StartsWith("Eine Pause starten", form.ToolTip1.GetToolTip(form.ButtonResetPause))
        Assert.Equal("40' Arbeit  -  Einfacher Timer", form.Text)

        form = Restart()
        Assert.Contains("[AppCultureFromUser]" & Environment.NewLine & "True", IO.File.ReadAllText(SettingsFile))
        Assert.Equal("Deutsch", form.ComboIdiomsList.SelectedItem)
        Assert.Equal("40' Arbeit  -  Einfacher Timer", form.Text)
    End Sub

    <Theory>
    <InlineData("fr-FR", "Français", "40' Travail  -  Minuteur Facile")>
    <InlineData("fr-CA", "Français", "40' Travail  -  Minuteur Facile")>
    <InlineData("pt-AO", "Português", "40' Trabalho  -  Temporizador Fácil")>
    <InlineData("ja-JP", "English", "40' Work  -  Easy Timer")>
    Public Sub StartCultureIsExactThenPrefixThenEnglish(culture As String, idiom As String, caption As String)
        Start().Close()
        SetSetting("[AppCultureFromUser]", "True")
        SetSetting("[AppCultureNameFromUser]", culture)
        Dim form = Start()
        Assert.Equal(idiom, form.ComboIdiomsList.SelectedItem)
        Assert.Equal(caption, form.Text)
    End Sub
End Class
