<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBoxState = New System.Windows.Forms.GroupBox()
        Me.CheckBoxRepeat = New System.Windows.Forms.CheckBox()
        Me.RadioButtonOn = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOff = New System.Windows.Forms.RadioButton()
        Me.GroupBoxWork = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxWorkDelay = New System.Windows.Forms.ComboBox()
        Me.ComboBoxWorkTimes = New System.Windows.Forms.ComboBox()
        Me.ComboBoxWorkType = New System.Windows.Forms.ComboBox()
        Me.CheckBoxWorkMsg = New System.Windows.Forms.CheckBox()
        Me.CheckBoxWorkSound = New System.Windows.Forms.CheckBox()
        Me.TextBoxWork = New System.Windows.Forms.TextBox()
        Me.CheckBoxWork = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLock = New System.Windows.Forms.CheckBox()
        Me.CheckBoxScreenSaver = New System.Windows.Forms.CheckBox()
        Me.GroupBoxPause = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1LockDelay = New System.Windows.Forms.Label()
        Me.Label2LockDelay = New System.Windows.Forms.Label()
        Me.Label2AlterPause = New System.Windows.Forms.Label()
        Me.TextBoxLockDelay = New System.Windows.Forms.TextBox()
        Me.TextBoxAlterPause = New System.Windows.Forms.TextBox()
        Me.Label1AlterPause = New System.Windows.Forms.Label()
        Me.TextBoxCycles = New System.Windows.Forms.TextBox()
        Me.CheckBoxAlterPause = New System.Windows.Forms.CheckBox()
        Me.ComboBoxPauseDelay = New System.Windows.Forms.ComboBox()
        Me.ComboBoxPauseTimes = New System.Windows.Forms.ComboBox()
        Me.ComboBoxPauseType = New System.Windows.Forms.ComboBox()
        Me.CheckBoxPauseMsg = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPauseSound = New System.Windows.Forms.CheckBox()
        Me.TextBoxPause = New System.Windows.Forms.TextBox()
        Me.CheckBoxPause = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxReset = New System.Windows.Forms.GroupBox()
        Me.ButtonResetPause = New System.Windows.Forms.Button()
        Me.ButtonResetWork = New System.Windows.Forms.Button()
        Me.ButtonSettings = New System.Windows.Forms.Button()
        Me.CheckBoxMinToNotifArea = New System.Windows.Forms.CheckBox()
        Me.LinkLabelHome = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelDonate = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxUseNotifMsgs = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTaskBarProgress = New System.Windows.Forms.CheckBox()
        Me.ComboIdiomsList = New System.Windows.Forms.ComboBox()
        Me.LabelSep = New System.Windows.Forms.Label()
        Me.CheckBoxIconFontIsBold = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRunAtStartup = New System.Windows.Forms.CheckBox()
        Me.GroupBoxState.SuspendLayout()
        Me.GroupBoxWork.SuspendLayout()
        Me.GroupBoxPause.SuspendLayout()
        Me.GroupBoxReset.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxState
        '
        Me.GroupBoxState.Controls.Add(Me.CheckBoxRepeat)
        Me.GroupBoxState.Controls.Add(Me.RadioButtonOn)
        Me.GroupBoxState.Controls.Add(Me.RadioButtonOff)
        Me.GroupBoxState.Location = New System.Drawing.Point(12, 4)
        Me.GroupBoxState.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBoxState.Name = "GroupBoxState"
        Me.GroupBoxState.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBoxState.Size = New System.Drawing.Size(228, 60)
        Me.GroupBoxState.TabIndex = 0
        Me.GroupBoxState.TabStop = False
        Me.GroupBoxState.Text = " " & Me.ttdUcTimer & " "
        '
        'CheckBoxRepeat
        '
        Me.CheckBoxRepeat.AutoSize = True
        Me.CheckBoxRepeat.Location = New System.Drawing.Point(132, 25)
        Me.CheckBoxRepeat.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxRepeat.Name = "CheckBoxRepeat"
        Me.CheckBoxRepeat.Size = New System.Drawing.Size(78, 24)
        Me.CheckBoxRepeat.TabIndex = 2
        Me.CheckBoxRepeat.Text = Me.ttdUc_Repeat
        Me.CheckBoxRepeat.UseVisualStyleBackColor = True
        '
        'RadioButtonOn
        '
        Me.RadioButtonOn.AutoSize = True
        Me.RadioButtonOn.Location = New System.Drawing.Point(70, 24)
        Me.RadioButtonOn.Margin = New System.Windows.Forms.Padding(1)
        Me.RadioButtonOn.Name = "RadioButtonOn"
        Me.RadioButtonOn.Size = New System.Drawing.Size(49, 24)
        Me.RadioButtonOn.TabIndex = 1
        Me.RadioButtonOn.TabStop = True
        Me.RadioButtonOn.Text = Me.ttdUc_On
        Me.RadioButtonOn.UseVisualStyleBackColor = True
        '
        'RadioButtonOff
        '
        Me.RadioButtonOff.AutoSize = True
        Me.RadioButtonOff.Location = New System.Drawing.Point(10, 24)
        Me.RadioButtonOff.Margin = New System.Windows.Forms.Padding(1)
        Me.RadioButtonOff.Name = "RadioButtonOff"
        Me.RadioButtonOff.Size = New System.Drawing.Size(51, 24)
        Me.RadioButtonOff.TabIndex = 0
        Me.RadioButtonOff.TabStop = True
        Me.RadioButtonOff.Text = Me.ttdUc_Off
        Me.RadioButtonOff.UseVisualStyleBackColor = True
        '
        'GroupBoxWork
        '
        Me.GroupBoxWork.Controls.Add(Me.Label2)
        Me.GroupBoxWork.Controls.Add(Me.Label1)
        Me.GroupBoxWork.Controls.Add(Me.ComboBoxWorkDelay)
        Me.GroupBoxWork.Controls.Add(Me.ComboBoxWorkTimes)
        Me.GroupBoxWork.Controls.Add(Me.ComboBoxWorkType)
        Me.GroupBoxWork.Controls.Add(Me.CheckBoxWorkMsg)
        Me.GroupBoxWork.Controls.Add(Me.CheckBoxWorkSound)
        Me.GroupBoxWork.Controls.Add(Me.TextBoxWork)
        Me.GroupBoxWork.Controls.Add(Me.CheckBoxWork)
        Me.GroupBoxWork.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBoxWork.Location = New System.Drawing.Point(12, 65)
        Me.GroupBoxWork.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBoxWork.Name = "GroupBoxWork"
        Me.GroupBoxWork.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBoxWork.Size = New System.Drawing.Size(380, 92)
        Me.GroupBoxWork.TabIndex = 3
        Me.GroupBoxWork.TabStop = False
        Me.GroupBoxWork.Text = " " & Me.ttdUcWor_kTimeOptions & " "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(94, 27)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 20)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = Me.ttdLcMin
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(99, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 20)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = Me.ttdLcMin
        '
        'ComboBoxWorkDelay
        '
        Me.ComboBoxWorkDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWorkDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxWorkDelay.FormattingEnabled = True
        Me.ComboBoxWorkDelay.Location = New System.Drawing.Point(248, 58)
        Me.ComboBoxWorkDelay.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBoxWorkDelay.Name = "ComboBoxWorkDelay"
        Me.ComboBoxWorkDelay.Size = New System.Drawing.Size(94, 28)
        Me.ComboBoxWorkDelay.TabIndex = 6
        '
        'ComboBoxWorkTimes
        '
        Me.ComboBoxWorkTimes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWorkTimes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxWorkTimes.FormattingEnabled = True
        Me.ComboBoxWorkTimes.Location = New System.Drawing.Point(133, 58)
        Me.ComboBoxWorkTimes.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBoxWorkTimes.Name = "ComboBoxWorkTimes"
        Me.ComboBoxWorkTimes.Size = New System.Drawing.Size(108, 28)
        Me.ComboBoxWorkTimes.TabIndex = 5
        '
        'ComboBoxWorkType
        '
        Me.ComboBoxWorkType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWorkType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxWorkType.FormattingEnabled = True
        Me.ComboBoxWorkType.Location = New System.Drawing.Point(248, 24)
        Me.ComboBoxWorkType.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBoxWorkType.Name = "ComboBoxWorkType"
        Me.ComboBoxWorkType.Size = New System.Drawing.Size(124, 28)
        Me.ComboBoxWorkType.TabIndex = 3
        '
        'CheckBoxWorkMsg
        '
        Me.CheckBoxWorkMsg.AutoSize = True
        Me.CheckBoxWorkMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxWorkMsg.Location = New System.Drawing.Point(138, 26)
        Me.CheckBoxWorkMsg.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxWorkMsg.Name = "CheckBoxWorkMsg"
        Me.CheckBoxWorkMsg.Size = New System.Drawing.Size(89, 24)
        Me.CheckBoxWorkMsg.TabIndex = 2
        Me.CheckBoxWorkMsg.Text = Me.ttdUc_Message
        Me.CheckBoxWorkMsg.UseVisualStyleBackColor = True
        '
        'CheckBoxWorkSound
        '
        Me.CheckBoxWorkSound.AutoSize = True
        Me.CheckBoxWorkSound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxWorkSound.Location = New System.Drawing.Point(40, 60)
        Me.CheckBoxWorkSound.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxWorkSound.Name = "CheckBoxWorkSound"
        Me.CheckBoxWorkSound.Size = New System.Drawing.Size(73, 24)
        Me.CheckBoxWorkSound.TabIndex = 4
        Me.CheckBoxWorkSound.Text = Me.ttdUc_Sound
        Me.CheckBoxWorkSound.UseVisualStyleBackColor = True
        '
        'TextBoxWork
        '
        Me.TextBoxWork.Location = New System.Drawing.Point(40, 24)
        Me.TextBoxWork.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxWork.MaxLength = 3
        Me.TextBoxWork.Name = "TextBoxWork"
        Me.TextBoxWork.Size = New System.Drawing.Size(52, 27)
        Me.TextBoxWork.TabIndex = 1
        Me.TextBoxWork.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxWork, Me.ttdUcSetMinutEnterToStart)
        '
        'CheckBoxWork
        '
        Me.CheckBoxWork.AutoSize = True
        Me.CheckBoxWork.Location = New System.Drawing.Point(15, 30)
        Me.CheckBoxWork.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxWork.Name = "CheckBoxWork"
        Me.CheckBoxWork.Size = New System.Drawing.Size(18, 17)
        Me.CheckBoxWork.TabIndex = 0
        Me.CheckBoxWork.UseVisualStyleBackColor = True
        '
        'CheckBoxLock
        '
        Me.CheckBoxLock.AutoSize = True
        Me.CheckBoxLock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxLock.Location = New System.Drawing.Point(15, 150)
        Me.CheckBoxLock.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxLock.Name = "CheckBoxLock"
        Me.CheckBoxLock.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxLock.TabIndex = 15
        Me.CheckBoxLock.Text = Me.ttdUc_LockSessiOnPause
        Me.CheckBoxLock.UseVisualStyleBackColor = True
        '
        'CheckBoxScreenSaver
        '
        Me.CheckBoxScreenSaver.AutoSize = True
        Me.CheckBoxScreenSaver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxScreenSaver.Location = New System.Drawing.Point(15, 122)
        Me.CheckBoxScreenSaver.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxScreenSaver.Name = "CheckBoxScreenSaver"
        Me.CheckBoxScreenSaver.Size = New System.Drawing.Size(260, 24)
        Me.CheckBoxScreenSaver.TabIndex = 14
        Me.CheckBoxScreenSaver.Text = Me.ttdUcStartS_creSaverOnPauseWin7
        Me.CheckBoxScreenSaver.UseVisualStyleBackColor = True
        '
        'GroupBoxPause
        '
        Me.GroupBoxPause.Controls.Add(Me.Label3)
        Me.GroupBoxPause.Controls.Add(Me.Label1LockDelay)
        Me.GroupBoxPause.Controls.Add(Me.Label2LockDelay)
        Me.GroupBoxPause.Controls.Add(Me.Label2AlterPause)
        Me.GroupBoxPause.Controls.Add(Me.CheckBoxLock)
        Me.GroupBoxPause.Controls.Add(Me.TextBoxLockDelay)
        Me.GroupBoxPause.Controls.Add(Me.TextBoxAlterPause)
        Me.GroupBoxPause.Controls.Add(Me.CheckBoxScreenSaver)
        Me.GroupBoxPause.Controls.Add(Me.Label1AlterPause)
        Me.GroupBoxPause.Controls.Add(Me.TextBoxCycles)
        Me.GroupBoxPause.Controls.Add(Me.CheckBoxAlterPause)
        Me.GroupBoxPause.Controls.Add(Me.ComboBoxPauseDelay)
        Me.GroupBoxPause.Controls.Add(Me.ComboBoxPauseTimes)
        Me.GroupBoxPause.Controls.Add(Me.ComboBoxPauseType)
        Me.GroupBoxPause.Controls.Add(Me.CheckBoxPauseMsg)
        Me.GroupBoxPause.Controls.Add(Me.CheckBoxPauseSound)
        Me.GroupBoxPause.Controls.Add(Me.TextBoxPause)
        Me.GroupBoxPause.Controls.Add(Me.CheckBoxPause)
        Me.GroupBoxPause.ForeColor = System.Drawing.Color.SaddleBrown
        Me.GroupBoxPause.Location = New System.Drawing.Point(12, 160)
        Me.GroupBoxPause.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBoxPause.Name = "GroupBoxPause"
        Me.GroupBoxPause.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBoxPause.Size = New System.Drawing.Size(380, 180)
        Me.GroupBoxPause.TabIndex = 4
        Me.GroupBoxPause.TabStop = False
        Me.GroupBoxPause.Text = " " & Me.ttdUcP_auseTimeOptions & " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(94, 27)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 20)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = Me.ttdLcMin
        '
        'Label1LockDelay
        '
        Me.Label1LockDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1LockDelay.Location = New System.Drawing.Point(240, 150)
        Me.Label1LockDelay.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label1LockDelay.Name = "Label1LockDelay"
        Me.Label1LockDelay.Size = New System.Drawing.Size(42, 17)
        Me.Label1LockDelay.TabIndex = 16
        Me.Label1LockDelay.Text = Me.ttdLcIn
        Me.Label1LockDelay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2LockDelay
        '
        Me.Label2LockDelay.AutoSize = True
        Me.Label2LockDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2LockDelay.Location = New System.Drawing.Point(332, 150)
        Me.Label2LockDelay.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label2LockDelay.Name = "Label2LockDelay"
        Me.Label2LockDelay.Size = New System.Drawing.Size(30, 20)
        Me.Label2LockDelay.TabIndex = 17
        Me.Label2LockDelay.Text = Me.ttdLcSec
        '
        'Label2AlterPause
        '
        Me.Label2AlterPause.AutoSize = True
        Me.Label2AlterPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2AlterPause.Location = New System.Drawing.Point(332, 95)
        Me.Label2AlterPause.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label2AlterPause.Name = "Label2AlterPause"
        Me.Label2AlterPause.Size = New System.Drawing.Size(34, 20)
        Me.Label2AlterPause.TabIndex = 13
        Me.Label2AlterPause.Text = Me.ttdLcMin
        '
        'TextBoxLockDelay
        '
        Me.TextBoxLockDelay.Location = New System.Drawing.Point(290, 146)
        Me.TextBoxLockDelay.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxLockDelay.MaxLength = 3
        Me.TextBoxLockDelay.Name = "TextBoxLockDelay"
        Me.TextBoxLockDelay.Size = New System.Drawing.Size(40, 27)
        Me.TextBoxLockDelay.TabIndex = 17
        Me.TextBoxLockDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAlterPause
        '
        Me.TextBoxAlterPause.Location = New System.Drawing.Point(290, 92)
        Me.TextBoxAlterPause.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxAlterPause.MaxLength = 3
        Me.TextBoxAlterPause.Name = "TextBoxAlterPause"
        Me.TextBoxAlterPause.Size = New System.Drawing.Size(40, 27)
        Me.TextBoxAlterPause.TabIndex = 12
        Me.TextBoxAlterPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1AlterPause
        '
        Me.Label1AlterPause.AutoSize = True
        Me.Label1AlterPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1AlterPause.Location = New System.Drawing.Point(130, 95)
        Me.Label1AlterPause.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label1AlterPause.Name = "Label1AlterPause"
        Me.Label1AlterPause.Size = New System.Drawing.Size(119, 20)
        Me.Label1AlterPause.TabIndex = 11
        Me.Label1AlterPause.Text = Me.ttdLcCyclesAPauseOf
        '
        'TextBoxCycles
        '
        Me.TextBoxCycles.Location = New System.Drawing.Point(94, 92)
        Me.TextBoxCycles.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxCycles.MaxLength = 2
        Me.TextBoxCycles.Name = "TextBoxCycles"
        Me.TextBoxCycles.Size = New System.Drawing.Size(33, 27)
        Me.TextBoxCycles.TabIndex = 10
        Me.TextBoxCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBoxAlterPause
        '
        Me.CheckBoxAlterPause.AutoSize = True
        Me.CheckBoxAlterPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxAlterPause.Location = New System.Drawing.Point(15, 94)
        Me.CheckBoxAlterPause.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxAlterPause.Name = "CheckBoxAlterPause"
        Me.CheckBoxAlterPause.Size = New System.Drawing.Size(66, 24)
        Me.CheckBoxAlterPause.TabIndex = 9
        Me.CheckBoxAlterPause.Text = Me.ttdUc_Every
        Me.CheckBoxAlterPause.UseVisualStyleBackColor = True
        '
        'ComboBoxPauseDelay
        '
        Me.ComboBoxPauseDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPauseDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxPauseDelay.FormattingEnabled = True
        Me.ComboBoxPauseDelay.Location = New System.Drawing.Point(248, 58)
        Me.ComboBoxPauseDelay.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBoxPauseDelay.Name = "ComboBoxPauseDelay"
        Me.ComboBoxPauseDelay.Size = New System.Drawing.Size(94, 28)
        Me.ComboBoxPauseDelay.TabIndex = 6
        '
        'ComboBoxPauseTimes
        '
        Me.ComboBoxPauseTimes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPauseTimes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxPauseTimes.FormattingEnabled = True
        Me.ComboBoxPauseTimes.Location = New System.Drawing.Point(133, 58)
        Me.ComboBoxPauseTimes.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBoxPauseTimes.Name = "ComboBoxPauseTimes"
        Me.ComboBoxPauseTimes.Size = New System.Drawing.Size(108, 28)
        Me.ComboBoxPauseTimes.TabIndex = 5
        '
        'ComboBoxPauseType
        '
        Me.ComboBoxPauseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPauseType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxPauseType.FormattingEnabled = True
        Me.ComboBoxPauseType.Location = New System.Drawing.Point(248, 24)
        Me.ComboBoxPauseType.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBoxPauseType.Name = "ComboBoxPauseType"
        Me.ComboBoxPauseType.Size = New System.Drawing.Size(124, 28)
        Me.ComboBoxPauseType.TabIndex = 3
        '
        'CheckBoxPauseMsg
        '
        Me.CheckBoxPauseMsg.AutoSize = True
        Me.CheckBoxPauseMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxPauseMsg.Location = New System.Drawing.Point(138, 26)
        Me.CheckBoxPauseMsg.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxPauseMsg.Name = "CheckBoxPauseMsg"
        Me.CheckBoxPauseMsg.Size = New System.Drawing.Size(89, 24)
        Me.CheckBoxPauseMsg.TabIndex = 2
        Me.CheckBoxPauseMsg.Text = Me.ttdUc_Message
        Me.CheckBoxPauseMsg.UseVisualStyleBackColor = True
        '
        'CheckBoxPauseSound
        '
        Me.CheckBoxPauseSound.AutoSize = True
        Me.CheckBoxPauseSound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxPauseSound.Location = New System.Drawing.Point(40, 60)
        Me.CheckBoxPauseSound.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxPauseSound.Name = "CheckBoxPauseSound"
        Me.CheckBoxPauseSound.Size = New System.Drawing.Size(73, 24)
        Me.CheckBoxPauseSound.TabIndex = 4
        Me.CheckBoxPauseSound.Text = Me.ttdUc_Sound
        Me.CheckBoxPauseSound.UseVisualStyleBackColor = True
        '
        'TextBoxPause
        '
        Me.TextBoxPause.Location = New System.Drawing.Point(40, 24)
        Me.TextBoxPause.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxPause.MaxLength = 3
        Me.TextBoxPause.Name = "TextBoxPause"
        Me.TextBoxPause.Size = New System.Drawing.Size(52, 27)
        Me.TextBoxPause.TabIndex = 1
        Me.TextBoxPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxPause, Me.ttdUcSetMinutEnterToStart)
        '
        'CheckBoxPause
        '
        Me.CheckBoxPause.AutoSize = True
        Me.CheckBoxPause.Location = New System.Drawing.Point(15, 30)
        Me.CheckBoxPause.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxPause.Name = "CheckBoxPause"
        Me.CheckBoxPause.Size = New System.Drawing.Size(18, 17)
        Me.CheckBoxPause.TabIndex = 0
        Me.CheckBoxPause.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 2000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'GroupBoxReset
        '
        Me.GroupBoxReset.Controls.Add(Me.ButtonResetPause)
        Me.GroupBoxReset.Controls.Add(Me.ButtonResetWork)
        Me.GroupBoxReset.Location = New System.Drawing.Point(244, 4)
        Me.GroupBoxReset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBoxReset.Name = "GroupBoxReset"
        Me.GroupBoxReset.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBoxReset.Size = New System.Drawing.Size(106, 60)
        Me.GroupBoxReset.TabIndex = 1
        Me.GroupBoxReset.TabStop = False
        Me.GroupBoxReset.Text = " " & Me.ttdUcRestart & " "
        '
        'ButtonResetPause
        '
        Me.ButtonResetPause.ForeColor = System.Drawing.Color.SaddleBrown
        Me.ButtonResetPause.Location = New System.Drawing.Point(55, 20)
        Me.ButtonResetPause.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonResetPause.Name = "ButtonResetPause"
        Me.ButtonResetPause.Size = New System.Drawing.Size(42, 32)
        Me.ButtonResetPause.TabIndex = 1
        Me.ButtonResetPause.Text = Me.ttdUc_P
        Me.ButtonResetPause.UseVisualStyleBackColor = False
        '
        'ButtonResetWork
        '
        Me.ButtonResetWork.ForeColor = System.Drawing.Color.DarkGreen
        Me.ButtonResetWork.Location = New System.Drawing.Point(9, 20)
        Me.ButtonResetWork.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonResetWork.Name = "ButtonResetWork"
        Me.ButtonResetWork.Size = New System.Drawing.Size(42, 32)
        Me.ButtonResetWork.TabIndex = 0
        Me.ButtonResetWork.Text = Me.ttdUc_W
        Me.ButtonResetWork.UseVisualStyleBackColor = False
        '
        'ButtonSettings
        '
        Me.ButtonSettings.Location = New System.Drawing.Point(355, 16)
        Me.ButtonSettings.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonSettings.Name = "ButtonSettings"
        Me.ButtonSettings.Size = New System.Drawing.Size(36, 44)
        Me.ButtonSettings.TabIndex = 2
        Me.ButtonSettings.Text = "↑"
        Me.ButtonSettings.UseVisualStyleBackColor = True
        '
        'CheckBoxMinToNotifArea
        '
        Me.CheckBoxMinToNotifArea.AutoSize = True
        Me.CheckBoxMinToNotifArea.Location = New System.Drawing.Point(35, 395)
        Me.CheckBoxMinToNotifArea.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxMinToNotifArea.Name = "CheckBoxMinToNotifArea"
        Me.CheckBoxMinToNotifArea.Size = New System.Drawing.Size(281, 24)
        Me.CheckBoxMinToNotifArea.TabIndex = 7
        Me.CheckBoxMinToNotifArea.Text = Me.ttdUcMi_nimizeToTaskbNotifArea
        Me.CheckBoxMinToNotifArea.UseVisualStyleBackColor = True
        '
        'LinkLabelHome
        '
        Me.LinkLabelHome.AutoSize = True
        Me.LinkLabelHome.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabelHome.Location = New System.Drawing.Point(164, 518)
        Me.LinkLabelHome.Name = "LinkLabelHome"
        Me.LinkLabelHome.Size = New System.Drawing.Size(131, 20)
        Me.LinkLabelHome.TabIndex = 11
        Me.LinkLabelHome.TabStop = True
        Me.LinkLabelHome.Text = "Contoso Software"
        '
        'LinkLabelDonate
        '
        Me.LinkLabelDonate.AutoSize = True
        Me.LinkLabelDonate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabelDonate.Location = New System.Drawing.Point(308, 518)
        Me.LinkLabelDonate.Name = "LinkLabelDonate"
        Me.LinkLabelDonate.Size = New System.Drawing.Size(76, 20)
        Me.LinkLabelDonate.TabIndex = 12
        Me.LinkLabelDonate.TabStop = True
        Me.LinkLabelDonate.Text = Me.ttdUcDonate & "  ♥"
        '
        'CheckBoxUseNotifMsgs
        '
        Me.CheckBoxUseNotifMsgs.AutoSize = True
        Me.CheckBoxUseNotifMsgs.Location = New System.Drawing.Point(35, 370)
        Me.CheckBoxUseNotifMsgs.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxUseNotifMsgs.Name = "CheckBoxUseNotifMsgs"
        Me.CheckBoxUseNotifMsgs.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxUseNotifMsgs.TabIndex = 6
        Me.CheckBoxUseNotifMsgs.Text = Me.ttdUc_UseTaskbMessages
        Me.CheckBoxUseNotifMsgs.UseVisualStyleBackColor = True
        '
        'CheckBoxTaskBarProgress
        '
        Me.CheckBoxTaskBarProgress.AutoSize = True
        Me.CheckBoxTaskBarProgress.Location = New System.Drawing.Point(35, 345)
        Me.CheckBoxTaskBarProgress.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxTaskBarProgress.Name = "CheckBoxTaskBarProgress"
        Me.CheckBoxTaskBarProgress.Size = New System.Drawing.Size(201, 24)
        Me.CheckBoxTaskBarProgress.TabIndex = 5
        Me.CheckBoxTaskBarProgress.Text = Me.ttdUcShowProgrOn_Taskbar
        Me.CheckBoxTaskBarProgress.UseVisualStyleBackColor = True
        '
        'ComboIdiomsList
        '
        Me.ComboIdiomsList.DropDownHeight = 145
        Me.ComboIdiomsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIdiomsList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboIdiomsList.FormattingEnabled = True
        Me.ComboIdiomsList.IntegralHeight = False
        Me.ComboIdiomsList.Location = New System.Drawing.Point(22, 516)
        Me.ComboIdiomsList.Name = "ComboIdiomsList"
        Me.ComboIdiomsList.Size = New System.Drawing.Size(124, 28)
        Me.ComboIdiomsList.TabIndex = 10
        '
        'LabelSep
        '
        Me.LabelSep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSep.Location = New System.Drawing.Point(12, 450)
        Me.LabelSep.Name = "LabelSep"
        Me.LabelSep.Size = New System.Drawing.Size(378, 1)
        Me.LabelSep.TabIndex = 8
        '
        'CheckBoxIconFontIsBold
        '
        Me.CheckBoxIconFontIsBold.AutoSize = True
        Me.CheckBoxIconFontIsBold.Location = New System.Drawing.Point(22, 460)
        Me.CheckBoxIconFontIsBold.Name = "CheckBoxIconFontIsBold"
        Me.CheckBoxIconFontIsBold.Size = New System.Drawing.Size(293, 44)
        Me.CheckBoxIconFontIsBold.TabIndex = 9
        Me.CheckBoxIconFontIsBold.Text = Me.ttdUcRelaxYourVisioUsing_BoldInExplorer & Global.Microsoft.VisualBasic.ChrW(10) & Me.ttdUcSessionRestaNeeded
        Me.CheckBoxIconFontIsBold.UseVisualStyleBackColor = True
        '
        'CheckBoxRunAtStartup
        '
        Me.CheckBoxRunAtStartup.AutoSize = True
        Me.CheckBoxRunAtStartup.Location = New System.Drawing.Point(35, 420)
        Me.CheckBoxRunAtStartup.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBoxRunAtStartup.Name = "CheckBoxRunAtStartup"
        Me.CheckBoxRunAtStartup.Size = New System.Drawing.Size(161, 24)
        Me.CheckBoxRunAtStartup.TabIndex = 8
        Me.CheckBoxRunAtStartup.Text = Me.ttdUcRunAtSess_Start
        Me.CheckBoxRunAtStartup.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(402, 556)
        Me.Controls.Add(Me.CheckBoxRunAtStartup)
        Me.Controls.Add(Me.CheckBoxIconFontIsBold)
        Me.Controls.Add(Me.LabelSep)
        Me.Controls.Add(Me.ComboIdiomsList)
        Me.Controls.Add(Me.LinkLabelDonate)
        Me.Controls.Add(Me.LinkLabelHome)
        Me.Controls.Add(Me.CheckBoxUseNotifMsgs)
        Me.Controls.Add(Me.CheckBoxTaskBarProgress)
        Me.Controls.Add(Me.CheckBoxMinToNotifArea)
        Me.Controls.Add(Me.ButtonSettings)
        Me.Controls.Add(Me.GroupBoxReset)
        Me.Controls.Add(Me.GroupBoxPause)
        Me.Controls.Add(Me.GroupBoxWork)
        Me.Controls.Add(Me.GroupBoxState)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Easy Work Timer"
        Me.GroupBoxState.ResumeLayout(False)
        Me.GroupBoxState.PerformLayout()
        Me.GroupBoxWork.ResumeLayout(False)
        Me.GroupBoxWork.PerformLayout()
        Me.GroupBoxPause.ResumeLayout(False)
        Me.GroupBoxPause.PerformLayout()
        Me.GroupBoxReset.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxState As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonOn As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOff As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxWork As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxWorkDelay As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxWorkTimes As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxWorkType As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxWorkMsg As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxWorkSound As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxWork As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxWork As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxPause As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxPauseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPauseTimes As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPauseType As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxPauseMsg As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPauseSound As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxPause As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxPause As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2AlterPause As System.Windows.Forms.Label
    Friend WithEvents TextBoxAlterPause As System.Windows.Forms.TextBox
    Friend WithEvents Label1AlterPause As System.Windows.Forms.Label
    Friend WithEvents TextBoxCycles As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxAlterPause As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLock As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxScreenSaver As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxReset As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonResetPause As System.Windows.Forms.Button
    Friend WithEvents ButtonResetWork As System.Windows.Forms.Button
    Friend WithEvents ButtonSettings As System.Windows.Forms.Button
    Friend WithEvents CheckBoxMinToNotifArea As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabelHome As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelDonate As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxUseNotifMsgs As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTaskBarProgress As System.Windows.Forms.CheckBox
    Friend WithEvents ComboIdiomsList As System.Windows.Forms.ComboBox
    Friend WithEvents Label1LockDelay As System.Windows.Forms.Label
    Friend WithEvents Label2LockDelay As System.Windows.Forms.Label
    Friend WithEvents TextBoxLockDelay As System.Windows.Forms.TextBox
    Friend WithEvents LabelSep As System.Windows.Forms.Label
    Friend WithEvents CheckBoxIconFontIsBold As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRunAtStartup As CheckBox

End Class
