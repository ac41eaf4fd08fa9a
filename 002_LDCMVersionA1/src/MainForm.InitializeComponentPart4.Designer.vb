Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(26, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Voltage Limit"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(142, 36)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 13)
        Me.Label56.TabIndex = 13
        Me.Label56.Text = "Modulation"
        '
        'LDPLimitPictureBox
        '
        Me.LDPLimitPictureBox.Image = My.Resources.Resources.StatusLEDOff
        Me.LDPLimitPictureBox.Location = New System.Drawing.Point(122, 14)
        Me.LDPLimitPictureBox.Name = "LDPLimitPictureBox"
        Me.LDPLimitPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.LDPLimitPictureBox.TabIndex = 10
        Me.LDPLimitPictureBox.TabStop = False
        '
        'ModulationPictureBox
        '
        Me.ModulationPictureBox.Image = My.Resources.Resources.StatusLEDOff
        Me.ModulationPictureBox.Location = New System.Drawing.Point(122, 34)
        Me.ModulationPictureBox.Name = "ModulationPictureBox"
        Me.ModulationPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.ModulationPictureBox.TabIndex = 12
        Me.ModulationPictureBox.TabStop = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(142, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(61, 13)
        Me.Label58.TabIndex = 11
        Me.Label58.Text = "Power Limit"
        '
        'LimitLaserOperationsGroupBox
        '
        Me.LimitLaserOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LimitLaserOperationsGroupBox.Controls.Add(Me.Label16)
        Me.LimitLaserOperationsGroupBox.Controls.Add(Me.GeneralLimitIPLabel)
        Me.LimitLaserOperationsGroupBox.Controls.Add(Me.LimitLaserVTextBox)
        Me.LimitLaserOperationsGroupBox.Controls.Add(Me.LimitLaserIPTextBox)
        Me.LimitLaserOperationsGroupBox.Controls.Add(Me.LaserLimitModeLabel)
        Me.LimitLaserOperationsGroupBox.Controls.Add(Me.LimitLaserVoltageLabel)
        Me.LimitLaserOperationsGroupBox.ForeColor = System.Drawing.Color.Black
        Me.LimitLaserOperationsGroupBox.Location = New System.Drawing.Point(238, 58)
        Me.LimitLaserOperationsGroupBox.Name = "LimitLaserOperationsGroupBox"
        Me.LimitLaserOperationsGroupBox.Size = New System.Drawing.Size(195, 70)
        Me.LimitLaserOperationsGroupBox.TabIndex = 5
        Me.LimitLaserOperationsGroupBox.TabStop = False
        Me.LimitLaserOperationsGroupBox.Text = "Limit Settings"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(171, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "V"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GeneralLimitIPLabel
        '
        Me.GeneralLimitIPLabel.AutoSize = True
        Me.GeneralLimitIPLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GeneralLimitIPLabel.Location = New System.Drawing.Point(169, 19)
        Me.GeneralLimitIPLabel.Name = "GeneralLimitIPLabel"
        Me.GeneralLimitIPLabel.Size = New System.Drawing.Size(22, 13)
        Me.GeneralLimitIPLabel.TabIndex = 0
        Me.GeneralLimitIPLabel.Text = "mA"
        Me.GeneralLimitIPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LimitLaserVTextBox
        '
        Me.LimitLaserVTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LimitLaserVTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitLaserVTextBox.Location = New System.Drawing.Point(75, 40)
        Me.LimitLaserVTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LimitLaserVTextBox.Name = "LimitLaserVTextBox"
        Me.LimitLaserVTextBox.Size = New System.Drawing.Size(92, 20)
        Me.LimitLaserVTextBox.TabIndex = 2
        '
        'LimitLaserIPTextBox
        '
        Me.LimitLaserIPTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LimitLaserIPTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitLaserIPTextBox.Location = New System.Drawing.Point(76, 15)
        Me.LimitLaserIPTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LimitLaserIPTextBox.Name = "LimitLaserIPTextBox"
        Me.LimitLaserIPTextBox.Size = New System.Drawing.Size(92, 20)
        Me.LimitLaserIPTextBox.TabIndex = 1
        '
        'LaserLimitModeLabel
        '
        Me.LaserLimitModeLabel.AutoSize = True
        Me.LaserLimitModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserLimitModeLabel.Location = New System.Drawing.Point(32, 19)
        Me.LaserLimitModeLabel.Name = "LaserLimitModeLabel"
        Me.LaserLimitModeLabel.Size = New System.Drawing.Size(41, 13)
        Me.LaserLimitModeLabel.TabIndex = 5
        Me.LaserLimitModeLabel.Text = "Current"
        Me.LaserLimitModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LimitLaserVoltageLabel
        '
        Me.LimitLaserVoltageLabel.AutoSize = True
        Me.LimitLaserVoltageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitLaserVoltageLabel.Location = New System.Drawing.Point(29, 44)
        Me.LimitLaserVoltageLabel.Name = "LimitLaserVoltageLabel"
        Me.LimitLaserVoltageLabel.Size = New System.Drawing.Size(43, 13)
        Me.LimitLaserVoltageLabel.TabIndex = 8
        Me.LimitLaserVoltageLabel.Text = "Voltage"
        '
        'SetpointLaserOperationsGroupBox
        '
        Me.SetpointLaserOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.SetpointLaserOperationsGroupBox.Controls.Add(Me.GeneralSetpointIPLabel)
        Me.SetpointLaserOperationsGroupBox.Controls.Add(Me.SetpointLaserIPTextBox)
        Me.SetpointLaserOperationsGroupBox.Controls.Add(Me.LaserSetpointModeLabel)
        Me.SetpointLaserOperationsGroupBox.ForeColor = System.Drawing.Color.Black
        Me.SetpointLaserOperationsGroupBox.Location = New System.Drawing.Point(238, 12)
        Me.SetpointLaserOperationsGroupBox.Name = "SetpointLaserOperationsGroupBox"
        Me.SetpointLaserOperationsGroupBox.Size = New System.Drawing.Size(195, 42)
        Me.SetpointLaserOperationsGroupBox.TabIndex = 3
        Me.SetpointLaserOperationsGroupBox.TabStop = False
        Me.SetpointLaserOperationsGroupBox.Text = "Control Setpoint"
        '
        'GeneralSetpointIPLabel
        '
        Me.GeneralSetpointIPLabel.AutoSize = True
        Me.GeneralSetpointIPLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GeneralSetpointIPLabel.Location = New System.Drawing.Point(169, 19)
        Me.GeneralSetpointIPLabel.Name = "GeneralSetpointIPLabel"
        Me.GeneralSetpointIPLabel.Size = New System.Drawing.Size(22, 13)
        Me.GeneralSetpointIPLabel.TabIndex = 0
        Me.GeneralSetpointIPLabel.Text = "mA"
        Me.GeneralSetpointIPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetpointLaserIPTextBox
        '
        Me.SetpointLaserIPTextBox.AllowPromptAsInput = False
        Me.SetpointLaserIPTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetpointLaserIPTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.SetpointLaserIPTextBox.HideSelection = False
        Me.SetpointLaserIPTextBox.Location = New System.Drawing.Point(75, 15)
        Me.SetpointLaserIPTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SetpointLaserIPTextBox.Name = "SetpointLaserIPTextBox"
        Me.SetpointLaserIPTextBox.ResetOnPrompt = False
        Me.SetpointLaserIPTextBox.ResetOnSpace = False
        Me.SetpointLaserIPTextBox.Size = New System.Drawing.Size(92, 20)
        Me.SetpointLaserIPTextBox.SkipLiterals = False
        Me.SetpointLaserIPTextBox.TabIndex = 1
        '
        'LaserSetpointModeLabel
        '
        Me.LaserSetpointModeLabel.AutoSize = True
        Me.LaserSetpointModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserSetpointModeLabel.Location = New System.Drawing.Point(32, 19)
        Me.LaserSetpointModeLabel.Name = "LaserSetpointModeLabel"
        Me.LaserSetpointModeLabel.Size = New System.Drawing.Size(41, 13)
        Me.LaserSetpointModeLabel.TabIndex = 0
        Me.LaserSetpointModeLabel.Text = "Current"
        Me.LaserSetpointModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(9, 26)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(104, 17)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Constant Current"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(140, 26)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(100, 17)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.Text = "Constant Power"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(9, 68)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox15.TabIndex = 3
        Me.CheckBox15.Text = "TEC On Before Laser"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(9, 45)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox16.TabIndex = 2
        Me.CheckBox16.Text = "Laser Auto On"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(9, 91)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(160, 17)
        Me.CheckBox17.TabIndex = 1
        Me.CheckBox17.Text = "Monitor PD Bias Voltage ON"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(9, 22)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox18.TabIndex = 0
        Me.CheckBox18.Text = "Modulation ON"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label37)
        Me.GroupBox20.Controls.Add(Me.Label38)
        Me.GroupBox20.Controls.Add(Me.MaskedTextBox13)
        Me.GroupBox20.Controls.Add(Me.NumericUpDown13)
        Me.GroupBox20.Location = New System.Drawing.Point(63, 197)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox20.Size = New System.Drawing.Size(212, 87)
        Me.GroupBox20.TabIndex = 25
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Gain Setpoint"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 51)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 13)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "DAC Counts"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(31, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Setting"
        '
        'MaskedTextBox13
        '
        Me.MaskedTextBox13.Location = New System.Drawing.Point(77, 19)
        Me.MaskedTextBox13.Name = "MaskedTextBox13"
        Me.MaskedTextBox13.Size = New System.Drawing.Size(126, 20)
        Me.MaskedTextBox13.TabIndex = 1
        '
        'NumericUpDown13
        '
        Me.NumericUpDown13.Location = New System.Drawing.Point(77, 49)
        Me.NumericUpDown13.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Size = New System.Drawing.Size(126, 20)
        Me.NumericUpDown13.TabIndex = 0
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(672, 259)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(71, 23)
        Me.Button8.TabIndex = 32
        Me.Button8.Text = "READ"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(568, 259)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(71, 23)
        Me.Button11.TabIndex = 31
        Me.Button11.Text = "SEND"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.CheckBox19)
        Me.GroupBox27.Controls.Add(Me.CheckBox20)
        Me.GroupBox27.Controls.Add(Me.CheckBox21)
        Me.GroupBox27.Location = New System.Drawing.Point(568, 12)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox27.Size = New System.Drawing.Size(136, 86)
        Me.GroupBox27.TabIndex = 30
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "TEC Output OFF Limits"
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(9, 65)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox19.TabIndex = 2
        Me.CheckBox19.Text = "Voltage Limit"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(9, 42)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox20.TabIndex = 1
        Me.CheckBox20.Text = "Current Limit"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(9, 19)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox21.TabIndex = 0
        Me.CheckBox21.Text = "Temperature Limit"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.RadioButton9)
        Me.GroupBox28.Controls.Add(Me.RadioButton10)
        Me.GroupBox28.Location = New System.Drawing.Point(63, 293)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox28.Size = New System.Drawing.Size(212, 79)
        Me.GroupBox28.TabIndex = 28
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "TEC Mode"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Checked = True
        Me.RadioButton9.Location = New System.Drawing.Point(9, 19)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(130, 17)
        Me.RadioButton9.TabIndex = 3
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "Constant Temperature"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(9, 49)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(104, 17)
        Me.RadioButton10.TabIndex = 4
        Me.RadioButton10.Text = "Constant Current"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Label39)
        Me.GroupBox29.Controls.Add(Me.Label40)
        Me.GroupBox29.Controls.Add(Me.MaskedTextBox14)
        Me.GroupBox29.Controls.Add(Me.NumericUpDown14)
        Me.GroupBox29.Location = New System.Drawing.Point(315, 197)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox29.Size = New System.Drawing.Size(212, 85)
        Me.GroupBox29.TabIndex = 27
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "TEC Voltage Limit"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 51)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 13)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "DAC Counts"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(31, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 13)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "Setting"
        '
        'MaskedTextBox14
        '
        Me.MaskedTextBox14.Location = New System.Drawing.Point(77, 19)
        Me.MaskedTextBox14.Name = "MaskedTextBox14"
        Me.MaskedTextBox14.Size = New System.Drawing.Size(126, 20)
        Me.MaskedTextBox14.TabIndex = 1
        '
        'NumericUpDown14
        '
        Me.NumericUpDown14.Location = New System.Drawing.Point(77, 49)
        Me.NumericUpDown14.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Size = New System.Drawing.Size(126, 20)
        Me.NumericUpDown14.TabIndex = 0
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Label41)
        Me.GroupBox30.Controls.Add(Me.Label42)
        Me.GroupBox30.Controls.Add(Me.MaskedTextBox15)
        Me.GroupBox30.Controls.Add(Me.NumericUpDown15)
        Me.GroupBox30.Location = New System.Drawing.Point(315, 104)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox30.Size = New System.Drawing.Size(212, 87)
        Me.GroupBox30.TabIndex = 26
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "TEC Current Limit"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 51)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 13)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "DAC Counts"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(31, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Setting"
        '
        'MaskedTextBox15
        '
        Me.MaskedTextBox15.Location = New System.Drawing.Point(77, 19)
        Me.MaskedTextBox15.Name = "MaskedTextBox15"
        Me.MaskedTextBox15.Size = New System.Drawing.Size(126, 20)
        Me.MaskedTextBox15.TabIndex = 1
        '
        'NumericUpDown15
        '
        Me.NumericUpDown15.Location = New System.Drawing.Point(77, 49)
        Me.NumericUpDown15.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown15.Size = New System.Drawing.Size(126, 20)
        Me.NumericUpDown15.TabIndex = 0
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Label43)
        Me.GroupBox31.Controls.Add(Me.Label44)
        Me.GroupBox31.Controls.Add(Me.MaskedTextBox16)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown16)
        Me.GroupBox31.Location = New System.Drawing.Point(315, 9)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox31.Size = New System.Drawing.Size(212, 89)
        Me.GroupBox31.TabIndex = 24
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "TEC Temperature Limit"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 51)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 13)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "DAC Counts"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(31, 22)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Setting"
        '
        'MaskedTextBox16
        '
        Me.MaskedTextBox16.Location = New System.Drawing.Point(77, 19)
        Me.MaskedTextBox16.Name = "MaskedTextBox16"
        Me.MaskedTextBox16.Size = New System.Drawing.Size(126, 20)
        Me.MaskedTextBox16.TabIndex = 1
        '
        'NumericUpDown16
        '
        Me.NumericUpDown16.Location = New System.Drawing.Point(77, 49)
        Me.NumericUpDown16.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.NumericUpDown16.Size = New System.Drawing.Size(126, 20)
        Me.NumericUpDown16.TabIndex = 0
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Label45)
        Me.GroupBox32.Controls.Add(Me.Label46)
        Me.GroupBox32.Controls.Add(Me.MaskedTextBox17)
        Me.GroupBox32.Controls.Add(Me.NumericUpDown17)
        Me.GroupBox32.Location = New System.Drawing.Point(63, 104)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox32.Size = New System.Drawing.Size(212, 87)
        Me.GroupBox32.TabIndex = 23
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "TEC Current Setpoint"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 51)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 13)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "DAC Counts"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(31, 22)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 13)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Setting"
        '
        'MaskedTextBox17
        '
        Me.MaskedTextBox17.Location = New System.Drawing.Point(77, 19)
        Me.MaskedTextBox17.Name = "MaskedTextBox17"
        Me.MaskedTextBox17.Size = New System.Drawing.Size(126, 20)
        Me.MaskedTextBox17.TabIndex = 1
        '
        'NumericUpDown17
        '
        Me.NumericUpDown17.Location = New System.Drawing.Point(77, 49)
        Me.NumericUpDown17.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown17.Size = New System.Drawing.Size(126, 20)
        Me.NumericUpDown17.TabIndex = 0
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Label47)
        Me.GroupBox33.Controls.Add(Me.Label48)
        Me.GroupBox33.Controls.Add(Me.MaskedTextBox18)
        Me.GroupBox33.Controls.Add(Me.NumericUpDown18)
        Me.GroupBox33.Location = New System.Drawing.Point(63, 9)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox33.Size = New System.Drawing.Size(212, 89)
        Me.GroupBox33.TabIndex = 22
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "TEC Temperature Setpoint"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 51)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 13)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "DAC Counts"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(31, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 13)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Setting"
        '
        'MaskedTextBox18
        '
        Me.MaskedTextBox18.Location = New System.Drawing.Point(77, 19)
        Me.MaskedTextBox18.Name = "MaskedTextBox18"
        Me.MaskedTextBox18.Size = New System.Drawing.Size(126, 20)
        Me.MaskedTextBox18.TabIndex = 1
        '
        'NumericUpDown18
        '
        Me.NumericUpDown18.Location = New System.Drawing.Point(77, 49)
        Me.NumericUpDown18.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.NumericUpDown18.Size = New System.Drawing.Size(126, 20)
        Me.NumericUpDown18.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 73)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "DAC Counts"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 36)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Setting"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Enabled = False
        Me.MaskedTextBox1.Location = New System.Drawing.Point(103, 33)
        Me.MaskedTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.MaskedTextBox1.Mask = "###0.0###"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(167, 20)
        Me.MaskedTextBox1.TabIndex = 1
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Location = New System.Drawing.Point(103, 70)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(167, 20)
        Me.NumericUpDown1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(176, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "° C"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "DAC Counts"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(31, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Setting"
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Enabled = False
        Me.MaskedTextBox2.Location = New System.Drawing.Point(77, 26)
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox2.TabIndex = 1
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Enabled = False
        Me.NumericUpDown2.Location = New System.Drawing.Point(77, 56)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(93, 20)
        Me.NumericUpDown2.TabIndex = 2
        Me.NumericUpDown2.ThousandsSeparator = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(172, 30)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(21, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "° C"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 58)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 13)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "DAC Counts"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(31, 28)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Setting"
        '
        'MaskedTextBox4
        '
        Me.MaskedTextBox4.Enabled = False
        Me.MaskedTextBox4.Location = New System.Drawing.Point(77, 26)
        Me.MaskedTextBox4.Name = "MaskedTextBox4"
        Me.MaskedTextBox4.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox4.TabIndex = 5
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Enabled = False
        Me.NumericUpDown4.Location = New System.Drawing.Point(77, 56)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(93, 20)
        Me.NumericUpDown4.TabIndex = 6
        Me.NumericUpDown4.ThousandsSeparator = True
        '
        'LDCMMenuStrip
        '
        Me.LDCMMenuStrip.AllowDrop = True
        Me.LDCMMenuStrip.BackColor = System.Drawing.SystemColors.Control
        Me.LDCMMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OutputStateToolStripMenuItem2, Me.HelpToolStripMenuItem2})
        Me.LDCMMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.LDCMMenuStrip.Name = "LDCMMenuStrip"
        Me.LDCMMenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.LDCMMenuStrip.Size = New System.Drawing.Size(743, 24)
        Me.LDCMMenuStrip.Stretch = False
        Me.LDCMMenuStrip.TabIndex = 10
        '
        'OutputStateToolStripMenuItem2
        '
        Me.OutputStateToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToggleLaserOutputToolStripMenuItem, Me.ToggleInternalTECStateToolStripMenuItem, Me.ToggleCaseTECStateToolStripMenuItem, Me.AllOutputsONToolStripMenuItem2, Me.AllOutputsOFFToolStripMenuItem2})
        Me.OutputStateToolStripMenuItem2.Name = "OutputStateToolStripMenuItem2"
        Me.OutputStateToolStripMenuItem2.Size = New System.Drawing.Size(82, 20)
        Me.OutputStateToolStripMenuItem2.Text = "Output State"
        '
        'ToggleLaserOutputToolStripMenuItem
        '
        Me.ToggleLaserOutputToolStripMenuItem.Name = "ToggleLaserOutputToolStripMenuItem"
        Me.ToggleLaserOutputToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ToggleLaserOutputToolStripMenuItem.Text = "Toggle Laser State"
        '
        'ToggleInternalTECStateToolStripMenuItem
        '
        Me.ToggleInternalTECStateToolStripMenuItem.Name = "ToggleInternalTECStateToolStripMenuItem"
        Me.ToggleInternalTECStateToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ToggleInternalTECStateToolStripMenuItem.Text = "Toggle Internal TEC State"
        '
        'ToggleCaseTECStateToolStripMenuItem
        '
        Me.ToggleCaseTECStateToolStripMenuItem.Name = "ToggleCaseTECStateToolStripMenuItem"
        Me.ToggleCaseTECStateToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ToggleCaseTECStateToolStripMenuItem.Text = "Toggle Case TEC State"
        '
        'AllOutputsONToolStripMenuItem2
        '
        Me.AllOutputsONToolStripMenuItem2.Name = "AllOutputsONToolStripMenuItem2"
        Me.AllOutputsONToolStripMenuItem2.Size = New System.Drawing.Size(209, 22)
        Me.AllOutputsONToolStripMenuItem2.Text = "All Outputs ON"
        '
        'AllOutputsOFFToolStripMenuItem2
        '
        Me.AllOutputsOFFToolStripMenuItem2.Name = "AllOutputsOFFToolStripMenuItem2"
        Me.AllOutputsOFFToolStripMenuItem2.Size = New System.Drawing.Size(209, 22)
        Me.AllOutputsOFFToolStripMenuItem2.Text = "All Outputs OFF"
        '
        'HelpToolStripMenuItem2
        '
        Me.HelpToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutLDCM4371ToolStripMenuItem1, Me.UsersManualToolStripMenuItem1})
        Me.HelpToolStripMenuItem2.Name = "HelpToolStripMenuItem2"
        Me.HelpToolStripMenuItem2.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem2.Text = "Help"
        '
        'AboutLDCM4371ToolStripMenuItem1
        '
        Me.AboutLDCM4371ToolStripMenuItem1.Name = "AboutLDCM4371ToolStripMenuItem1"
        Me.AboutLDCM4371ToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.AboutLDCM4371ToolStripMenuItem1.Text = "About LDCM-4371"
        '
        'UsersManualToolStripMenuItem1
        '
        Me.UsersManualToolStripMenuItem1.Name = "UsersManualToolStripMenuItem1"
        Me.UsersManualToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.UsersManualToolStripMenuItem1.Text = "User's Manual"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label78)
        Me.GroupBox7.Controls.Add(Me.Label79)
        Me.GroupBox7.Controls.Add(Me.Label80)
        Me.GroupBox7.Controls.Add(Me.MaskedTextBox3)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox7.Size = New System.Drawing.Size(296, 65)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "TEC Temperature Setpoint"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(171, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(21, 13)
        Me.Label78.TabIndex = 0
        Me.Label78.Text = "° C"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(216, 14)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(65, 13)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "DAC Counts"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(4, 32)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(67, 13)
        Me.Label80.TabIndex = 2
        Me.Label80.Text = "Temperature"
        '
        'MaskedTextBox3
        '
        Me.MaskedTextBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MaskedTextBox3.Enabled = False
        Me.MaskedTextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.MaskedTextBox3.Location = New System.Drawing.Point(77, 28)
        Me.MaskedTextBox3.Name = "MaskedTextBox3"
        Me.MaskedTextBox3.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox3.TabIndex = 1
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NumericUpDown3.Enabled = False
        Me.NumericUpDown3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.NumericUpDown3.Location = New System.Drawing.Point(210, 28)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(77, 20)
        Me.NumericUpDown3.TabIndex = 2
        Me.NumericUpDown3.ThousandsSeparator = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label81)
        Me.GroupBox12.Controls.Add(Me.MaskedTextBox5)
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(522, 99)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox12.Size = New System.Drawing.Size(175, 39)
        Me.GroupBox12.TabIndex = 6
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Control Loop Gain"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label81.Location = New System.Drawing.Point(40, 18)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(29, 13)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Gain"
        '
        'MaskedTextBox5
        '
        Me.MaskedTextBox5.BackColor = System.Drawing.Color.LightGray
        Me.MaskedTextBox5.Enabled = False
        Me.MaskedTextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MaskedTextBox5.Location = New System.Drawing.Point(72, 14)
        Me.MaskedTextBox5.Name = "MaskedTextBox5"
        Me.MaskedTextBox5.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox5.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CheckBox1)
        Me.GroupBox13.Controls.Add(Me.CheckBox2)
        Me.GroupBox13.Controls.Add(Me.CheckBox3)
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(6, 82)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox13.Size = New System.Drawing.Size(296, 56)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "TEC Auto Output OFF Conditions"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(198, 15)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Control Error"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(16, 34)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Voltage Limit"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CheckBox3.Location = New System.Drawing.Point(16, 15)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox3.TabIndex = 1
        Me.CheckBox3.Text = "Temperature Limit"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label82)
        Me.GroupBox14.Controls.Add(Me.Label83)
        Me.GroupBox14.Controls.Add(Me.MaskedTextBox6)
        Me.GroupBox14.Controls.Add(Me.MaskedTextBox7)
        Me.GroupBox14.Controls.Add(Me.Label84)
        Me.GroupBox14.Controls.Add(Me.MaskedTextBox8)
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(522, 17)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox14.Size = New System.Drawing.Size(175, 82)
        Me.GroupBox14.TabIndex = 5
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Steinhart-Hart Constants"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(27, 61)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(14, 13)
        Me.Label82.TabIndex = 8
        Me.Label82.Text = "C"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label83.Location = New System.Drawing.Point(27, 39)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(14, 13)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "B"
        '
        'MaskedTextBox6
        '
        Me.MaskedTextBox6.BackColor = System.Drawing.Color.LightGray
        Me.MaskedTextBox6.Enabled = False
        Me.MaskedTextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MaskedTextBox6.Location = New System.Drawing.Point(45, 57)
        Me.MaskedTextBox6.Name = "MaskedTextBox6"
        Me.MaskedTextBox6.Size = New System.Drawing.Size(120, 20)
        Me.MaskedTextBox6.TabIndex = 3
        '
        'MaskedTextBox7
        '
        Me.MaskedTextBox7.BackColor = System.Drawing.Color.LightGray
        Me.MaskedTextBox7.Enabled = False
        Me.MaskedTextBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MaskedTextBox7.Location = New System.Drawing.Point(45, 35)
        Me.MaskedTextBox7.Name = "MaskedTextBox7"
        Me.MaskedTextBox7.Size = New System.Drawing.Size(120, 20)
        Me.MaskedTextBox7.TabIndex = 2
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(27, 18)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(14, 13)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "A"
        '
        'MaskedTextBox8
        '
        Me.MaskedTextBox8.BackColor = System.Drawing.Color.LightGray
        Me.MaskedTextBox8.Enabled = False
        Me.MaskedTextBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MaskedTextBox8.Location = New System.Drawing.Point(45, 14)
        Me.MaskedTextBox8.Name = "MaskedTextBox8"
        Me.MaskedTextBox8.Size = New System.Drawing.Size(120, 20)
        Me.MaskedTextBox8.TabIndex = 1
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label85)
        Me.GroupBox15.Controls.Add(Me.Label86)
        Me.GroupBox15.Controls.Add(Me.Label87)
        Me.GroupBox15.Controls.Add(Me.MaskedTextBox9)
        Me.GroupBox15.Controls.Add(Me.Label88)
        Me.GroupBox15.Controls.Add(Me.MaskedTextBox10)
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(308, 17)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox15.Size = New System.Drawing.Size(208, 65)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "TEC Limits"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(176, 42)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(14, 13)
        Me.Label85.TabIndex = 0
        Me.Label85.Text = "V"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(30, 42)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(43, 13)
        Me.Label86.TabIndex = 2
        Me.Label86.Text = "Voltage"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(172, 16)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(21, 13)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "° C"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaskedTextBox9
        '
        Me.MaskedTextBox9.BackColor = System.Drawing.Color.Gainsboro
        Me.MaskedTextBox9.Enabled = False
        Me.MaskedTextBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.MaskedTextBox9.Location = New System.Drawing.Point(77, 38)
        Me.MaskedTextBox9.Name = "MaskedTextBox9"
        Me.MaskedTextBox9.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox9.TabIndex = 2
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(6, 16)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(67, 13)
        Me.Label88.TabIndex = 2
        Me.Label88.Text = "Temperature"
        '
        'MaskedTextBox10
        '
        Me.MaskedTextBox10.BackColor = System.Drawing.Color.Gainsboro
        Me.MaskedTextBox10.Enabled = False
        Me.MaskedTextBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
    End Sub

End Class
