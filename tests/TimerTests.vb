''' <summary>
''' Drives the work and pause cycle through MainTimer ticks, each worth one minute, and through the
''' W and P buttons, Enter and leaving a box. After each step the tests read the caption "N' Work"
''' or "N' Pause". Running and Value read private timers and fields by reflection. Enter and Raise
''' call the controls' protected raisers. The tests also cover the rules that enable and disable
''' options, and the sound repeats driven by SoundRepTimer.
''' </summary>
Public Class TimerTests
    Inherits FormHost
    ''' <summary>
    ''' When the timer is off, the caption is this text alone, without a period or the "  -  Easy
    ''' Timer" suffix.
    ''' </summary>
    Const Off = "Easy Work Timer"

    Private ReadOnly Property Running(name As String) As Boolean
        Get
            Return DirectCast(Value(name), Timer).Enabled
        End Get
    End Property

    <Fact>
    Public Sub OffAndOnAgainSwitchingFromADisabledPeriod()
        Dim form = Start()
        form.RadioButtonOff.PerformClick()
        Assert.Equal(Off, form.Text)
        Assert.False(Running("MainTimer"))
        form.RadioButtonOn.PerformClick()
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        Assert.True(Running("MainTimer"))

        form.RadioButtonOff.PerformClick()
        ' With work unchecked, turning on starts in the 5-minute pause.
        form.CheckBoxWork.Checked = False
        form.RadioButtonOn.PerformClick()
        Assert.Equal("5' Pause  -  Easy Timer", form.Text)
    End Sub

    <Fact>
    Public Sub EachTickTakesAMinuteAndZeroSwitchesWithTheChosenSound()
        Dim form = Start()
        Tick("MainTimer")
        Assert.Equal("39' Work  -  Easy Timer", form.Text)
        form.CheckBoxPauseSound.Checked = True
        form.ComboBoxPauseTimes.SelectedIndex = 2
        form.ComboBoxPauseDelay.SelectedIndex = 1
        ' Enter makes the current work period 1 minute, so the next tick ends it and starts the
        ' pause.
        Enter(form.TextBoxWork, "1")
        Tick("MainTimer")
        Assert.Equal("5' Pause  -  Easy Timer", form.Text)
        Assert.True(Running("SoundRepTimer"))
        ' Delay index 1 gives 2000 ms here, and index 2 gives 3000 ms in the preview test.
        Assert.Equal(2000, DirectCast(Value("SoundRepTimer"), Timer).Interval)
        ' Times index 2: after two repeat ticks the timer still runs, and the third stops it.
        Tick("SoundRepTimer", 2)
        Assert.True(Running("SoundRepTimer"))
        Tick("SoundRepTimer")
        Assert.False(Running("SoundRepTimer"))
        ' Five ticks use up the 5-minute pause, and work then restarts at the 1 minute entered.
        Tick("MainTimer", 5)
        Assert.Equal("1' Work  -  Easy Timer", form.Text)
    End Sub

    <Fact>
    Public Sub EveryNCyclesTheNthPauseIsTheLongOne()
        Dim form = Start()
        ' Pause lengths are set without Enter, so they only take effect at the next switch.
        form.TextBoxPause.Text = "1"
        form.TextBoxAlterPause.Text = "3"
        Enter(form.TextBoxCycles, "2")
        Enter(form.TextBoxWork, "1")
        Dim captions As New List(Of String)
        For i = 1 To 6
            Tick("MainTimer")
            captions.Add(form.Text.Split(" "c)(0) & form.Text.Split(" "c)(1))
        Next
        ' Cycles 2 makes every second pause the long one, so the run is 1' work, then 1' pause, 1'
        ' work, 3' pause counting down 2 and 1, then work again.
        Assert.Equal({"1'Pause", "1'Work", "3'Pause", "2'Pause", "1'Pause", "1'Work"}, captions)
    End Sub

    <Fact>
    Public Sub WithoutRepeatTheRunStopsAfterThePause()
        Dim form = Start()
        form.CheckBoxRepeat.Checked = False
        ' Entering a pause length starts a 1-minute pause at once, so one tick ends it.
        Enter(form.TextBoxPause, "1")
        Tick("MainTimer")
        Assert.True(form.RadioButtonOff.Checked)
        Assert.Equal(Off, form.Text)
        Assert.False(Running("MainTimer"))
    End Sub

    <Fact>
    Public Sub WithoutPauseWorkFollowsWork()
        Dim form = Start()
        form.CheckBoxPause.Checked = False
        Enter(form.TextBoxWork, "2")
        ' With no pause, work counts down from 2 to 0 and then starts again at 2.
        Tick("MainTimer")
        Assert.Equal("1' Work  -  Easy Timer", form.Text)
        Tick("MainTimer")
        Assert.Equal("2' Work  -  Easy Timer", form.Text)
    End Sub

    <Fact>
    Public Sub WButtonStartsWorkShiftTheShortOneCtrlTheDefaults()
        Dim form = Start()
        form.ButtonResetPause.PerformClick()
        form.ButtonResetWork.PerformClick()
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
        ' Shift gives the short work period, 5 minutes.
        Holding("shift", Sub() form.ButtonResetWork.PerformClick())
        Assert.Equal("5' Work  -  Easy Timer", form.Text)
        form.TextBoxWork.Text = "25"
        form.CheckBoxRepeat.Checked = False
        form.RadioButtonOff.PerformClick()
        ' Ctrl restores the defaults, work 40 and repeat on, and shows a 40-minute work caption
        ' even though the timer was off.
        Holding("ctrl", Sub() form.ButtonResetWork.PerformClick())
        Assert.Equal("40", form.TextBoxWork.Text)
        Assert.True(form.CheckBoxRepeat.Checked)
        Assert.Equal("40' Work  -  Easy Timer", form.Text)
    End Sub

    <Fact>
    Public Sub PButtonStartsAPauseShiftTheAlternativeOneRestartingTheCycles()
        Dim form = Start()
        form.ButtonResetPause.PerformClick()
        Assert.Equal("5' Pause  -  Easy Timer", form.Text)
        Assert.Equal(4, Value("curCycle"))
        ' Shift gives the 10-minute alternative pause and sets curCycle to 1, where a plain pause
        ' sets 4.
        Holding("shift", Sub() form.ButtonResetPause.PerformClick())
        Assert.Equal("10' Pause  -  Easy Timer", form.Text)
        Assert.Equal(1, Value("curCycle"))
    End Sub

    <Fact>
    Public Sub EnterAppliesABoxAtOnce()
        Dim form = Start()
        Enter(form.TextBoxPause, "7")
        Assert.Equal("7' Pause  -  Easy Timer", form.Text)
        Enter(form.TextBoxWork, "30")
        Assert.Equal("30' Work  -  Easy Timer", form.Text)
        SetValue("curCycle", 1)
        ' Entering cycles sets curCycle to the new count without touching the running period.
        Enter(form.TextBoxCycles, "6")
        Assert.Equal(6, Value("curCycle"))
        Assert.Equal("30' Work  -  Easy Timer", form.Text)
    End Sub

    <Theory>
    <InlineData("TextBoxWork", "", "40")>
    <InlineData("TextBoxPause", "0", "5")>
    <InlineData("TextBoxAlterPause", "-3", "10")>
    <InlineData("TextBoxLockDelay", "abc", "30")>
    <InlineData("TextBoxWork", "12abc", "12")>
    <InlineData("TextBoxCycles", "1", "2")>
    Public Sub LeavingABoxNormalizesIt(box As String, typed As String, kept As String)
        Dim form = Start()
        ' Find searches nested controls, since the boxes sit inside group boxes.
        Dim b As TextBox = form.Controls.Find(box, True).Single()
        b.Text = typed
        Raise(b, "OnLeave")
        ' Leaving a box cleans what was typed: empty, 0, negative or non-numeric input falls back
        ' to that box's default, "12abc" keeps its leading 12, and cycles 1 becomes 2.
        Assert.Equal(kept, b.Text)
    End Sub

    <Fact>
    Public Sub WhileOffEditingTheCurrentPeriodChangesTheCaption()
        Dim form = Start()
        form.RadioButtonOff.PerformClick()
        form.TextBoxPause.Text = "9"
        ' While off, a pause edit leaves the plain caption, but a work edit shows 25' Work,
        ' because the current period is work; the timer stays stopped.
        Raise(form.TextBoxPause, "OnLeave")
        Assert.Equal(Off, form.Text)
        form.TextBoxWork.Text = "25"
        Raise(form.TextBoxWork, "OnLeave")
        Assert.Equal("25' Work  -  Easy Timer", form.Text)
        Assert.False(Running("MainTimer"))
    End Sub

    <Fact>
    Public Sub WhileOffClosingASoundComboPreviewsIt()
        Dim form = Start()
        form.CheckBoxWorkSound.Checked = True
        form.ComboBoxWorkTimes.SelectedIndex = 1
        ' While on, closing a sound list plays no preview.
        Raise(form.ComboBoxWorkTimes, "OnDropDownClosed")
        Assert.False(Running("SoundRepTimer"))
        form.RadioButtonOff.PerformClick()
        form.ComboBoxWorkType.SelectedIndex = 2
        ' The type list records soundIndex but starts no repeat; the delay list does start one,
        ' and a single tick ends it.
        Raise(form.ComboBoxWorkType, "OnDropDownClosed")
        Assert.Equal(2, Value("soundIndex"))
        Assert.False(Running("SoundRepTimer"))
        form.ComboBoxWorkDelay.SelectedIndex = 2
        Raise(form.ComboBoxWorkDelay, "OnDropDownClosed")
        Assert.True(Running("SoundRepTimer"))
        Assert.Equal(3000, DirectCast(Value("SoundRepTimer"), Timer).Interval)
        Tick("SoundRepTimer")
        Assert.False(Running("SoundRepTimer"))
    End Sub

    <Fact>
    Public Sub OptionRules()
        Dim form = Start()
        ' Work and pause cannot both be off: clearing one keeps the other checked and disables its
        ' reset button.
        form.CheckBoxWork.Checked = False
        Assert.True(form.CheckBoxPause.Checked)
        Assert.False(form.ButtonResetWork.Enabled)
        form.CheckBoxPause.Checked = False
        Assert.True(form.CheckBoxWork.Checked)
        Assert.False(form.CheckBoxAlterPause.Enabled)
        form.CheckBoxPause.Checked = True
        Assert.True(form.TextBoxCycles.Enabled)
        ' Without repeat, the long pause and its cycle count are disabled.
        form.CheckBoxRepeat.Checked = False
        Assert.False(form.CheckBoxAlterPause.Enabled)
        Assert.False(form.TextBoxCycles.Enabled)

        ' The sound lists follow their check boxes: the times list is off until sound is checked,
        ' and the type list stays enabled while either the message or the sound is checked.
        Assert.False(form.ComboBoxWorkTimes.Enabled)
        Assert.True(form.ComboBoxWorkType.Enabled)
        form.CheckBoxWorkMsg.Checked = False
        Assert.False(form.ComboBoxWorkType.Enabled)
        form.CheckBoxWorkSound.Checked = True
        Assert.True(form.ComboBoxWorkType.Enabled)
        Assert.True(form.ComboBoxWorkDelay.Enabled)
    End Sub
End Class
