Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'ChangeInstrumentProgressBar
        '
        Me.ChangeInstrumentProgressBar.Name = "ChangeInstrumentProgressBar"
        Me.ChangeInstrumentProgressBar.Size = New System.Drawing.Size(123, 18)
        Me.ChangeInstrumentProgressBar.TabIndex = 100
        '
        'PortRadioButton
        '
        Me.PortRadioButton.AutoSize = True
        Me.PortRadioButton.Enabled = False
        Me.PortRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.PortRadioButton.Location = New System.Drawing.Point(173, 76)
        Me.PortRadioButton.Name = "PortRadioButton"
        Me.PortRadioButton.Size = New System.Drawing.Size(44, 17)
        Me.PortRadioButton.TabIndex = 4
        Me.PortRadioButton.TabStop = True
        Me.PortRadioButton.Text = "Port"
        Me.PortRadioButton.UseVisualStyleBackColor = True
        '
        'AttachedInstrumentsListBox
        '
        Me.AttachedInstrumentsListBox.AllowDrop = True
        Me.AttachedInstrumentsListBox.BackColor = System.Drawing.Color.Gainsboro
        Me.AttachedInstrumentsListBox.Enabled = False
        Me.AttachedInstrumentsListBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.AttachedInstrumentsListBox.FormattingEnabled = True
        Me.AttachedInstrumentsListBox.Items.AddRange(New Object() {"No Instruments Detected"})
        Me.AttachedInstrumentsListBox.Location = New System.Drawing.Point(7, 15)
        Me.AttachedInstrumentsListBox.Name = "AttachedInstrumentsListBox"
        Me.AttachedInstrumentsListBox.ScrollAlwaysVisible = True
        Me.AttachedInstrumentsListBox.Size = New System.Drawing.Size(202, 56)
        Me.AttachedInstrumentsListBox.TabIndex = 1
        '
        'DescriptionRadioButton
        '
        Me.DescriptionRadioButton.AutoSize = True
        Me.DescriptionRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.DescriptionRadioButton.Location = New System.Drawing.Point(95, 76)
        Me.DescriptionRadioButton.Name = "DescriptionRadioButton"
        Me.DescriptionRadioButton.Size = New System.Drawing.Size(78, 17)
        Me.DescriptionRadioButton.TabIndex = 3
        Me.DescriptionRadioButton.TabStop = True
        Me.DescriptionRadioButton.Text = "Description"
        Me.DescriptionRadioButton.UseVisualStyleBackColor = True
        '
        'SerialNumberRadioButton
        '
        Me.SerialNumberRadioButton.AutoSize = True
        Me.SerialNumberRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.SerialNumberRadioButton.Location = New System.Drawing.Point(4, 76)
        Me.SerialNumberRadioButton.Name = "SerialNumberRadioButton"
        Me.SerialNumberRadioButton.Size = New System.Drawing.Size(91, 17)
        Me.SerialNumberRadioButton.TabIndex = 2
        Me.SerialNumberRadioButton.TabStop = True
        Me.SerialNumberRadioButton.Text = "Serial Number"
        Me.SerialNumberRadioButton.UseVisualStyleBackColor = True
        ' 
        'ConfigTabPage
        '
        Me.ConfigTabPage.BackColor = System.Drawing.Color.Transparent
        Me.ConfigTabPage.BackgroundImage = My.Resources.Resources.BrushedSilver
        Me.ConfigTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ConfigTabPage.Controls.Add(Me.Panel8)
        Me.ConfigTabPage.Controls.Add(Me.Panel7)
        Me.ConfigTabPage.Controls.Add(Me.Panel4)
        Me.ConfigTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ConfigTabPage.Name = "ConfigTabPage"
        Me.ConfigTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ConfigTabPage.Size = New System.Drawing.Size(735, 515)
        Me.ConfigTabPage.TabIndex = 1
        Me.ConfigTabPage.Text = "Configure"
        Me.ConfigTabPage.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BackgroundImage = My.Resources.Resources.CaseConfigureBox5
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.GroupBox35)
        Me.Panel8.Controls.Add(Me.GroupBox36)
        Me.Panel8.Controls.Add(Me.GroupBox37)
        Me.Panel8.Controls.Add(Me.GroupBox38)
        Me.Panel8.Location = New System.Drawing.Point(14, 393)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(705, 112)
        Me.Panel8.TabIndex = 14
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.CaseTecAutoOnCheckBox)
        Me.GroupBox35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox35.Location = New System.Drawing.Point(278, 65)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox35.Size = New System.Drawing.Size(190, 39)
        Me.GroupBox35.TabIndex = 4
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Operational State"
        '
        'CaseTecAutoOnCheckBox
        '
        Me.CaseTecAutoOnCheckBox.AutoSize = True
        Me.CaseTecAutoOnCheckBox.Enabled = False
        Me.CaseTecAutoOnCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.CaseTecAutoOnCheckBox.Location = New System.Drawing.Point(7, 18)
        Me.CaseTecAutoOnCheckBox.Name = "CaseTecAutoOnCheckBox"
        Me.CaseTecAutoOnCheckBox.Size = New System.Drawing.Size(116, 17)
        Me.CaseTecAutoOnCheckBox.TabIndex = 1
        Me.CaseTecAutoOnCheckBox.Text = "Case TEC Auto On"
        Me.CaseTecAutoOnCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Label105)
        Me.GroupBox36.Controls.Add(Me.Label106)
        Me.GroupBox36.Controls.Add(Me.Label107)
        Me.GroupBox36.Controls.Add(Me.CaseTecTSetpointTextBox)
        Me.GroupBox36.Controls.Add(Me.CaseTecTSetDACNumericUpDown)
        Me.GroupBox36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GroupBox36.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox36.Size = New System.Drawing.Size(266, 51)
        Me.GroupBox36.TabIndex = 1
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Temperature Setpoint"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(148, 28)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(21, 13)
        Me.Label105.TabIndex = 0
        Me.Label105.Text = "° C"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(180, 10)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(65, 13)
        Me.Label106.TabIndex = 3
        Me.Label106.Text = "DAC Counts"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(4, 28)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(67, 13)
        Me.Label107.TabIndex = 2
        Me.Label107.Text = "Temperature"
        '
        'CaseTecTSetpointTextBox
        '
        Me.CaseTecTSetpointTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CaseTecTSetpointTextBox.Enabled = False
        Me.CaseTecTSetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CaseTecTSetpointTextBox.Location = New System.Drawing.Point(77, 24)
        Me.CaseTecTSetpointTextBox.Name = "CaseTecTSetpointTextBox"
        Me.CaseTecTSetpointTextBox.Size = New System.Drawing.Size(70, 20)
        Me.CaseTecTSetpointTextBox.TabIndex = 1
        '
        'CaseTecTSetDACNumericUpDown
        '
        Me.CaseTecTSetDACNumericUpDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CaseTecTSetDACNumericUpDown.Enabled = False
        Me.CaseTecTSetDACNumericUpDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CaseTecTSetDACNumericUpDown.Location = New System.Drawing.Point(174, 24)
        Me.CaseTecTSetDACNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.CaseTecTSetDACNumericUpDown.Name = "CaseTecTSetDACNumericUpDown"
        Me.CaseTecTSetDACNumericUpDown.Size = New System.Drawing.Size(77, 20)
        Me.CaseTecTSetDACNumericUpDown.TabIndex = 2
        Me.CaseTecTSetDACNumericUpDown.ThousandsSeparator = True
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.CaseTecOffCntrlErrorCheckBox)
        Me.GroupBox37.Controls.Add(Me.CaseTecOffTLimitCheckBox)
        Me.GroupBox37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox37.Location = New System.Drawing.Point(8, 65)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox37.Size = New System.Drawing.Size(266, 39)
        Me.GroupBox37.TabIndex = 2
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Auto Output OFF Conditions"
        '
        'CaseTecOffCntrlErrorCheckBox
        '
        Me.CaseTecOffCntrlErrorCheckBox.AutoSize = True
        Me.CaseTecOffCntrlErrorCheckBox.Enabled = False
        Me.CaseTecOffCntrlErrorCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CaseTecOffCntrlErrorCheckBox.Location = New System.Drawing.Point(167, 18)
        Me.CaseTecOffCntrlErrorCheckBox.Name = "CaseTecOffCntrlErrorCheckBox"
        Me.CaseTecOffCntrlErrorCheckBox.Size = New System.Drawing.Size(84, 17)
        Me.CaseTecOffCntrlErrorCheckBox.TabIndex = 2
        Me.CaseTecOffCntrlErrorCheckBox.Text = "Control Error"
        Me.CaseTecOffCntrlErrorCheckBox.UseVisualStyleBackColor = True
        '
        'CaseTecOffTLimitCheckBox
        '
        Me.CaseTecOffTLimitCheckBox.AutoSize = True
        Me.CaseTecOffTLimitCheckBox.Enabled = False
        Me.CaseTecOffTLimitCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CaseTecOffTLimitCheckBox.Location = New System.Drawing.Point(16, 18)
        Me.CaseTecOffTLimitCheckBox.Name = "CaseTecOffTLimitCheckBox"
        Me.CaseTecOffTLimitCheckBox.Size = New System.Drawing.Size(110, 17)
        Me.CaseTecOffTLimitCheckBox.TabIndex = 1
        Me.CaseTecOffTLimitCheckBox.Text = "Temperature Limit"
        Me.CaseTecOffTLimitCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.CaseTecTLimitTextBox)
        Me.GroupBox38.Controls.Add(Me.Label108)
        Me.GroupBox38.Controls.Add(Me.Label109)
        Me.GroupBox38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox38.Location = New System.Drawing.Point(278, 14)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox38.Size = New System.Drawing.Size(190, 51)
        Me.GroupBox38.TabIndex = 3
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "TEC Limits"
        '
        'CaseTecTLimitTextBox
        '
        Me.CaseTecTLimitTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.CaseTecTLimitTextBox.Enabled = False
        Me.CaseTecTLimitTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CaseTecTLimitTextBox.Location = New System.Drawing.Point(77, 24)
        Me.CaseTecTLimitTextBox.Name = "CaseTecTLimitTextBox"
        Me.CaseTecTLimitTextBox.Size = New System.Drawing.Size(76, 20)
        Me.CaseTecTLimitTextBox.TabIndex = 1
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(162, 28)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(21, 13)
        Me.Label108.TabIndex = 0
        Me.Label108.Text = "° C"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(6, 28)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(67, 13)
        Me.Label109.TabIndex = 2
        Me.Label109.Text = "Temperature"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BackgroundImage = My.Resources.Resources.TECConfigureBox3
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel7.Controls.Add(Me.GroupBox17)
        Me.Panel7.Controls.Add(Me.GroupBox18)
        Me.Panel7.Controls.Add(Me.GroupBox19)
        Me.Panel7.Controls.Add(Me.GroupBox21)
        Me.Panel7.Controls.Add(Me.GroupBox22)
        Me.Panel7.Controls.Add(Me.GroupBox23)
        Me.Panel7.Location = New System.Drawing.Point(14, 242)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(705, 146)
        Me.Panel7.TabIndex = 13
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label89)
        Me.GroupBox17.Controls.Add(Me.Label90)
        Me.GroupBox17.Controls.Add(Me.Label91)
        Me.GroupBox17.Controls.Add(Me.TecTSetpointTextBox)
        Me.GroupBox17.Controls.Add(Me.TecTSetDACNumericUpDown)
        Me.GroupBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GroupBox17.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox17.Size = New System.Drawing.Size(265, 65)
        Me.GroupBox17.TabIndex = 1
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Temperature Setpoint"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(148, 32)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(21, 13)
        Me.Label89.TabIndex = 0
        Me.Label89.Text = "° C"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(180, 14)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(65, 13)
        Me.Label90.TabIndex = 3
        Me.Label90.Text = "DAC Counts"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(4, 32)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(67, 13)
        Me.Label91.TabIndex = 2
        Me.Label91.Text = "Temperature"
        '
        'TecTSetpointTextBox
        '
        Me.TecTSetpointTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TecTSetpointTextBox.Enabled = False
        Me.TecTSetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TecTSetpointTextBox.Location = New System.Drawing.Point(77, 28)
        Me.TecTSetpointTextBox.Name = "TecTSetpointTextBox"
        Me.TecTSetpointTextBox.Size = New System.Drawing.Size(70, 20)
        Me.TecTSetpointTextBox.TabIndex = 1
        '
        'TecTSetDACNumericUpDown
        '
        Me.TecTSetDACNumericUpDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TecTSetDACNumericUpDown.Enabled = False
        Me.TecTSetDACNumericUpDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TecTSetDACNumericUpDown.Location = New System.Drawing.Point(174, 28)
        Me.TecTSetDACNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.TecTSetDACNumericUpDown.Name = "TecTSetDACNumericUpDown"
        Me.TecTSetDACNumericUpDown.Size = New System.Drawing.Size(77, 20)
        Me.TecTSetDACNumericUpDown.TabIndex = 2
        Me.TecTSetDACNumericUpDown.ThousandsSeparator = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label92)
        Me.GroupBox18.Controls.Add(Me.TecGainSetpointTextBox)
        Me.GroupBox18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox18.Location = New System.Drawing.Point(473, 97)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox18.Size = New System.Drawing.Size(223, 39)
        Me.GroupBox18.TabIndex = 6
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Control Loop Gain"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(41, 18)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(29, 13)
        Me.Label92.TabIndex = 2
        Me.Label92.Text = "Gain"
        '
        'TecGainSetpointTextBox
        '
        Me.TecGainSetpointTextBox.BackColor = System.Drawing.Color.LightGray
        Me.TecGainSetpointTextBox.Enabled = False
        Me.TecGainSetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.TecGainSetpointTextBox.Location = New System.Drawing.Point(74, 14)
        Me.TecGainSetpointTextBox.Name = "TecGainSetpointTextBox"
        Me.TecGainSetpointTextBox.Size = New System.Drawing.Size(105, 20)
        Me.TecGainSetpointTextBox.TabIndex = 1
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.tecCntrlErrorCheckBox)
        Me.GroupBox19.Controls.Add(Me.TecOffVLimitCheckBox)
        Me.GroupBox19.Controls.Add(Me.TecOffTLimitCheckBox)
        Me.GroupBox19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox19.Location = New System.Drawing.Point(8, 79)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox19.Size = New System.Drawing.Size(265, 56)
        Me.GroupBox19.TabIndex = 2
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Auto Output OFF Conditions"
        '
        'tecCntrlErrorCheckBox
        '
        Me.tecCntrlErrorCheckBox.AutoSize = True
        Me.tecCntrlErrorCheckBox.Enabled = False
        Me.tecCntrlErrorCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.tecCntrlErrorCheckBox.Location = New System.Drawing.Point(167, 15)
        Me.tecCntrlErrorCheckBox.Name = "tecCntrlErrorCheckBox"
        Me.tecCntrlErrorCheckBox.Size = New System.Drawing.Size(84, 17)
        Me.tecCntrlErrorCheckBox.TabIndex = 2
        Me.tecCntrlErrorCheckBox.Text = "Control Error"
        Me.tecCntrlErrorCheckBox.UseVisualStyleBackColor = True
        '
        'TecOffVLimitCheckBox
        '
        Me.TecOffVLimitCheckBox.AutoSize = True
        Me.TecOffVLimitCheckBox.Enabled = False
        Me.TecOffVLimitCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.TecOffVLimitCheckBox.Location = New System.Drawing.Point(16, 37)
        Me.TecOffVLimitCheckBox.Name = "TecOffVLimitCheckBox"
        Me.TecOffVLimitCheckBox.Size = New System.Drawing.Size(76, 17)
        Me.TecOffVLimitCheckBox.TabIndex = 3
        Me.TecOffVLimitCheckBox.Text = "Voltage Limit"
        Me.TecOffVLimitCheckBox.UseVisualStyleBackColor = True
        '
        'TecOffTLimitCheckBox
        '
        Me.TecOffTLimitCheckBox.AutoSize = True
        Me.TecOffTLimitCheckBox.Enabled = False
        Me.TecOffTLimitCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.TecOffTLimitCheckBox.Location = New System.Drawing.Point(16, 15)
        Me.TecOffTLimitCheckBox.Name = "TecOffTLimitCheckBox"
        Me.TecOffTLimitCheckBox.Size = New System.Drawing.Size(110, 17)
        Me.TecOffTLimitCheckBox.TabIndex = 1
        Me.TecOffTLimitCheckBox.Text = "Temperature Limit"
        Me.TecOffTLimitCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label93)
        Me.GroupBox21.Controls.Add(Me.Label94)
        Me.GroupBox21.Controls.Add(Me.SHSCCTextBox)
        Me.GroupBox21.Controls.Add(Me.SHSCBTextBox)
        Me.GroupBox21.Controls.Add(Me.Label95)
        Me.GroupBox21.Controls.Add(Me.SHSCATextBox)
        Me.GroupBox21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox21.Location = New System.Drawing.Point(473, 14)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox21.Size = New System.Drawing.Size(223, 82)
        Me.GroupBox21.TabIndex = 5
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Steinhart-Hart Constants"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label93.Location = New System.Drawing.Point(41, 61)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(14, 13)
        Me.Label93.TabIndex = 8
        Me.Label93.Text = "C"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(41, 39)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(14, 13)
        Me.Label94.TabIndex = 7
        Me.Label94.Text = "B"
        '
        'SHSCCTextBox
        '
        Me.SHSCCTextBox.BackColor = System.Drawing.Color.LightGray
        Me.SHSCCTextBox.Enabled = False
        Me.SHSCCTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.SHSCCTextBox.Location = New System.Drawing.Point(59, 57)
        Me.SHSCCTextBox.Name = "SHSCCTextBox"
        Me.SHSCCTextBox.Size = New System.Drawing.Size(120, 20)
        Me.SHSCCTextBox.TabIndex = 3
        '
        'SHSCBTextBox
        '
        Me.SHSCBTextBox.BackColor = System.Drawing.Color.LightGray
        Me.SHSCBTextBox.Enabled = False
        Me.SHSCBTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.SHSCBTextBox.Location = New System.Drawing.Point(59, 35)
        Me.SHSCBTextBox.Name = "SHSCBTextBox"
        Me.SHSCBTextBox.Size = New System.Drawing.Size(120, 20)
        Me.SHSCBTextBox.TabIndex = 2
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label95.Location = New System.Drawing.Point(41, 18)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(14, 13)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "A"
        '
        'SHSCATextBox
        '
        Me.SHSCATextBox.BackColor = System.Drawing.Color.LightGray
        Me.SHSCATextBox.Enabled = False
        Me.SHSCATextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.SHSCATextBox.Location = New System.Drawing.Point(59, 14)
        Me.SHSCATextBox.Name = "SHSCATextBox"
        Me.SHSCATextBox.Size = New System.Drawing.Size(120, 20)
        Me.SHSCATextBox.TabIndex = 1
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.TecTLimitTextBox)
        Me.GroupBox22.Controls.Add(Me.Label96)
        Me.GroupBox22.Controls.Add(Me.Label97)
        Me.GroupBox22.Controls.Add(Me.Label98)
        Me.GroupBox22.Controls.Add(Me.TecVLimitTextBox)
        Me.GroupBox22.Controls.Add(Me.Label99)
        Me.GroupBox22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox22.Location = New System.Drawing.Point(278, 14)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox22.Size = New System.Drawing.Size(190, 65)
        Me.GroupBox22.TabIndex = 3
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Limits"
        '
        'TecTLimitTextBox
        '
        Me.TecTLimitTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.TecTLimitTextBox.Enabled = False
        Me.TecTLimitTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.TecTLimitTextBox.Location = New System.Drawing.Point(77, 12)
        Me.TecTLimitTextBox.Name = "TecTLimitTextBox"
        Me.TecTLimitTextBox.Size = New System.Drawing.Size(76, 20)
        Me.TecTLimitTextBox.TabIndex = 1
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(166, 42)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(14, 13)
        Me.Label96.TabIndex = 0
        Me.Label96.Text = "V"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(30, 42)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(43, 13)
        Me.Label97.TabIndex = 2
        Me.Label97.Text = "Voltage"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(162, 16)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(21, 13)
        Me.Label98.TabIndex = 0
        Me.Label98.Text = "° C"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TecVLimitTextBox
        '
        Me.TecVLimitTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.TecVLimitTextBox.Enabled = False
        Me.TecVLimitTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.TecVLimitTextBox.Location = New System.Drawing.Point(77, 38)
        Me.TecVLimitTextBox.Name = "TecVLimitTextBox"
        Me.TecVLimitTextBox.Size = New System.Drawing.Size(76, 20)
        Me.TecVLimitTextBox.TabIndex = 2
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(6, 16)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(67, 13)
        Me.Label99.TabIndex = 2
        Me.Label99.Text = "Temperature"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.TecAutoOnCheckBox)
        Me.GroupBox23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox23.Location = New System.Drawing.Point(278, 79)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox23.Size = New System.Drawing.Size(190, 56)
        Me.GroupBox23.TabIndex = 4
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Operational State"
        '
        'TecAutoOnCheckBox
        '
        Me.TecAutoOnCheckBox.AutoSize = True
        Me.TecAutoOnCheckBox.Enabled = False
        Me.TecAutoOnCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.TecAutoOnCheckBox.Location = New System.Drawing.Point(7, 25)
        Me.TecAutoOnCheckBox.Name = "TecAutoOnCheckBox"
        Me.TecAutoOnCheckBox.Size = New System.Drawing.Size(100, 17)
        Me.TecAutoOnCheckBox.TabIndex = 1
        Me.TecAutoOnCheckBox.Text = "TEC Auto On"
        Me.TecAutoOnCheckBox.UseVisualStyleBackColor = True
        ' 
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.LaserConfigureBox
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.LaserISetpointGroupBox)
        Me.Panel4.Controls.Add(Me.LaserILimitGroupBox)
        Me.Panel4.Controls.Add(Me.GroupBox8)
        Me.Panel4.Controls.Add(Me.LaserModeSetGroupBox)
        Me.Panel4.Controls.Add(Me.LaserOutOffLimitGroupBox)
        Me.Panel4.Controls.Add(Me.LaserPSetpointGroupBox)
        Me.Panel4.Controls.Add(Me.LaserOperationalStatesGroupBox)
        Me.Panel4.Controls.Add(Me.LaserModSetpointGroupBox)
        Me.Panel4.Location = New System.Drawing.Point(14, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(705, 232)
        Me.Panel4.TabIndex = 12
        '
        'LaserISetpointGroupBox
        '
        Me.LaserISetpointGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserISetpointGroupBox.Controls.Add(Me.LaserISetpointTextBox)
        Me.LaserISetpointGroupBox.Controls.Add(Me.Label19)
        Me.LaserISetpointGroupBox.Controls.Add(Me.LaserISetpointLabel)
        Me.LaserISetpointGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserISetpointGroupBox.Location = New System.Drawing.Point(8, 12)
        Me.LaserISetpointGroupBox.Name = "LaserISetpointGroupBox"
        Me.LaserISetpointGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserISetpointGroupBox.Size = New System.Drawing.Size(265, 50)
        Me.LaserISetpointGroupBox.TabIndex = 3
        Me.LaserISetpointGroupBox.TabStop = False
        Me.LaserISetpointGroupBox.Text = "Current Setpoint"
        '
        'LaserISetpointTextBox
        '
        Me.LaserISetpointTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LaserISetpointTextBox.Enabled = False
        Me.LaserISetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserISetpointTextBox.Location = New System.Drawing.Point(45, 20)
        Me.LaserISetpointTextBox.Name = "LaserISetpointTextBox"
        Me.LaserISetpointTextBox.Size = New System.Drawing.Size(70, 20)
        Me.LaserISetpointTextBox.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(117, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "mA"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LaserISetpointLabel
        '
        Me.LaserISetpointLabel.AutoSize = True
        Me.LaserISetpointLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserISetpointLabel.Location = New System.Drawing.Point(4, 23)
        Me.LaserISetpointLabel.Name = "LaserISetpointLabel"
        Me.LaserISetpointLabel.Size = New System.Drawing.Size(41, 13)
        Me.LaserISetpointLabel.TabIndex = 2
        Me.LaserISetpointLabel.Text = "Current"
        '
        'LaserILimitGroupBox
        '
        Me.LaserILimitGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserILimitGroupBox.Controls.Add(Me.Label24)
        Me.LaserILimitGroupBox.Controls.Add(Me.Label23)
        Me.LaserILimitGroupBox.Controls.Add(Me.LaserVLimitLabel)
        Me.LaserILimitGroupBox.Controls.Add(Me.Label22)
        Me.LaserILimitGroupBox.Controls.Add(Me.LaserVLimitTextBox)
        Me.LaserILimitGroupBox.Controls.Add(Me.LaserPLimitLabel)
        Me.LaserILimitGroupBox.Controls.Add(Me.LaserILimitLabel)
        Me.LaserILimitGroupBox.Controls.Add(Me.LaserPLimitTextBox)
        Me.LaserILimitGroupBox.Controls.Add(Me.LaserILimitTextBox)
        Me.LaserILimitGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserILimitGroupBox.Location = New System.Drawing.Point(278, 12)
        Me.LaserILimitGroupBox.Name = "LaserILimitGroupBox"
        Me.LaserILimitGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserILimitGroupBox.Size = New System.Drawing.Size(190, 93)
        Me.LaserILimitGroupBox.TabIndex = 6
        Me.LaserILimitGroupBox.TabStop = False
        Me.LaserILimitGroupBox.Text = "Limits"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(158, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "V"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(158, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(26, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "mW"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LaserVLimitLabel
        '
        Me.LaserVLimitLabel.AutoSize = True
        Me.LaserVLimitLabel.Location = New System.Drawing.Point(2, 71)
        Me.LaserVLimitLabel.Name = "LaserVLimitLabel"
        Me.LaserVLimitLabel.Size = New System.Drawing.Size(67, 13)
        Me.LaserVLimitLabel.TabIndex = 2
        Me.LaserVLimitLabel.Text = "Voltage Limit"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(158, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "mA"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LaserVLimitTextBox
        '
        Me.LaserVLimitTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LaserVLimitTextBox.Enabled = False
        Me.LaserVLimitTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserVLimitTextBox.Location = New System.Drawing.Point(69, 67)
        Me.LaserVLimitTextBox.Name = "LaserVLimitTextBox"
        Me.LaserVLimitTextBox.Size = New System.Drawing.Size(76, 20)
        Me.LaserVLimitTextBox.TabIndex = 3
        '
        'LaserPLimitLabel
        '
        Me.LaserPLimitLabel.AutoSize = True
        Me.LaserPLimitLabel.Location = New System.Drawing.Point(8, 45)
        Me.LaserPLimitLabel.Name = "LaserPLimitLabel"
        Me.LaserPLimitLabel.Size = New System.Drawing.Size(61, 13)
        Me.LaserPLimitLabel.TabIndex = 2
        Me.LaserPLimitLabel.Text = "Power Limit"
        '
        'LaserILimitLabel
        '
        Me.LaserILimitLabel.AutoSize = True
        Me.LaserILimitLabel.Location = New System.Drawing.Point(6, 19)
        Me.LaserILimitLabel.Name = "LaserILimitLabel"
        Me.LaserILimitLabel.Size = New System.Drawing.Size(63, 13)
        Me.LaserILimitLabel.TabIndex = 2
        Me.LaserILimitLabel.Text = "Current Limt"
        '
        'LaserPLimitTextBox
        '
        Me.LaserPLimitTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LaserPLimitTextBox.Enabled = False
        Me.LaserPLimitTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserPLimitTextBox.Location = New System.Drawing.Point(69, 41)
        Me.LaserPLimitTextBox.Name = "LaserPLimitTextBox"
        Me.LaserPLimitTextBox.Size = New System.Drawing.Size(76, 20)
        Me.LaserPLimitTextBox.TabIndex = 2
        '
        'LaserILimitTextBox
        '
        Me.LaserILimitTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LaserILimitTextBox.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.LaserILimitTextBox.Enabled = False
        Me.LaserILimitTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserILimitTextBox.HideSelection = False
        Me.LaserILimitTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LaserILimitTextBox.Location = New System.Drawing.Point(69, 15)
        Me.LaserILimitTextBox.Name = "LaserILimitTextBox"
        Me.LaserILimitTextBox.Size = New System.Drawing.Size(76, 20)
        Me.LaserILimitTextBox.TabIndex = 1
        Me.LaserILimitTextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Cathode12RadioButton)
        Me.GroupBox8.Controls.Add(Me.Cathode3RadioButton)
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(473, 168)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox8.Size = New System.Drawing.Size(223, 55)
        Me.GroupBox8.TabIndex = 10
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Cathode Configuration"
        '
        'Cathode12RadioButton
        '
        Me.Cathode12RadioButton.AutoSize = True
        Me.Cathode12RadioButton.Checked = True
        Me.Cathode12RadioButton.Enabled = False
        Me.Cathode12RadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Cathode12RadioButton.Location = New System.Drawing.Point(28, 24)
        Me.Cathode12RadioButton.Name = "Cathode12RadioButton"
        Me.Cathode12RadioButton.Size = New System.Drawing.Size(55, 17)
        Me.Cathode12RadioButton.TabIndex = 1
        Me.Cathode12RadioButton.TabStop = True
        Me.Cathode12RadioButton.Text = "Pin 12"
        Me.Cathode12RadioButton.UseVisualStyleBackColor = True
        '
        'Cathode3RadioButton
        '
        Me.Cathode3RadioButton.AutoSize = True
        Me.Cathode3RadioButton.Enabled = False
        Me.Cathode3RadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Cathode3RadioButton.Location = New System.Drawing.Point(145, 24)
        Me.Cathode3RadioButton.Name = "Cathode3RadioButton"
        Me.Cathode3RadioButton.Size = New System.Drawing.Size(49, 17)
        Me.Cathode3RadioButton.TabIndex = 2
        Me.Cathode3RadioButton.TabStop = True
        Me.Cathode3RadioButton.Text = "Pin 3"
        Me.Cathode3RadioButton.UseVisualStyleBackColor = True
        '
        'LaserModeSetGroupBox
        '
        Me.LaserModeSetGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserModeSetGroupBox.Controls.Add(Me.SetLaserModeCCRadioButton)
        Me.LaserModeSetGroupBox.Controls.Add(Me.SetLaserModeCPRadioButton)
        Me.LaserModeSetGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserModeSetGroupBox.Location = New System.Drawing.Point(8, 168)
        Me.LaserModeSetGroupBox.Name = "LaserModeSetGroupBox"
        Me.LaserModeSetGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserModeSetGroupBox.Size = New System.Drawing.Size(265, 55)
        Me.LaserModeSetGroupBox.TabIndex = 8
        Me.LaserModeSetGroupBox.TabStop = False
        Me.LaserModeSetGroupBox.Text = "Control Mode"
        '
        'SetLaserModeCCRadioButton
        '
        Me.SetLaserModeCCRadioButton.AutoSize = True
        Me.SetLaserModeCCRadioButton.Checked = True
        Me.SetLaserModeCCRadioButton.Enabled = False
        Me.SetLaserModeCCRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.SetLaserModeCCRadioButton.Location = New System.Drawing.Point(16, 17)
        Me.SetLaserModeCCRadioButton.Name = "SetLaserModeCCRadioButton"
        Me.SetLaserModeCCRadioButton.Size = New System.Drawing.Size(67, 30)
        Me.SetLaserModeCCRadioButton.TabIndex = 1
        Me.SetLaserModeCCRadioButton.TabStop = True
        Me.SetLaserModeCCRadioButton.Text = "Constant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current"
        Me.SetLaserModeCCRadioButton.UseVisualStyleBackColor = True
        '
        'SetLaserModeCPRadioButton
        '
        Me.SetLaserModeCPRadioButton.AutoSize = True
        Me.SetLaserModeCPRadioButton.Enabled = False
        Me.SetLaserModeCPRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.SetLaserModeCPRadioButton.Location = New System.Drawing.Point(167, 17)
        Me.SetLaserModeCPRadioButton.Name = "SetLaserModeCPRadioButton"
        Me.SetLaserModeCPRadioButton.Size = New System.Drawing.Size(67, 30)
        Me.SetLaserModeCPRadioButton.TabIndex = 2
        Me.SetLaserModeCPRadioButton.Text = "Constant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Power"
        Me.SetLaserModeCPRadioButton.UseVisualStyleBackColor = True
        '
        'LaserOutOffLimitGroupBox
        '
        Me.LaserOutOffLimitGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserOutOffLimitGroupBox.Controls.Add(Me.LaserOffVLimitCheckBox)
        Me.LaserOutOffLimitGroupBox.Controls.Add(Me.LaserOffPLimitCheckBox)
        Me.LaserOutOffLimitGroupBox.Controls.Add(Me.LaserOffILimitCheckBox)
        Me.LaserOutOffLimitGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserOutOffLimitGroupBox.Location = New System.Drawing.Point(278, 109)
        Me.LaserOutOffLimitGroupBox.Name = "LaserOutOffLimitGroupBox"
        Me.LaserOutOffLimitGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserOutOffLimitGroupBox.Size = New System.Drawing.Size(190, 57)
        Me.LaserOutOffLimitGroupBox.TabIndex = 5
        Me.LaserOutOffLimitGroupBox.TabStop = False
        Me.LaserOutOffLimitGroupBox.Text = "Output Auto OFF Conditions"
        '
        'LaserOffVLimitCheckBox
        '
        Me.LaserOffVLimitCheckBox.AutoSize = True
        Me.LaserOffVLimitCheckBox.Enabled = False
        Me.LaserOffVLimitCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserOffVLimitCheckBox.Location = New System.Drawing.Point(7, 36)
        Me.LaserOffVLimitCheckBox.Name = "LaserOffVLimitCheckBox"
        Me.LaserOffVLimitCheckBox.Size = New System.Drawing.Size(76, 17)
        Me.LaserOffVLimitCheckBox.TabIndex = 3
        Me.LaserOffVLimitCheckBox.Text = "Voltage Limit"
        Me.LaserOffVLimitCheckBox.UseVisualStyleBackColor = True
        '
        'LaserOffPLimitCheckBox
        '
        Me.LaserOffPLimitCheckBox.AutoSize = True
        Me.LaserOffPLimitCheckBox.Enabled = False
        Me.LaserOffPLimitCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserOffPLimitCheckBox.Location = New System.Drawing.Point(103, 15)
        Me.LaserOffPLimitCheckBox.Name = "LaserOffPLimitCheckBox"
        Me.LaserOffPLimitCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.LaserOffPLimitCheckBox.TabIndex = 2
        Me.LaserOffPLimitCheckBox.Text = "Power Limit"
        Me.LaserOffPLimitCheckBox.UseVisualStyleBackColor = True
        '
        'LaserOffILimitCheckBox
        '
        Me.LaserOffILimitCheckBox.AutoSize = True
        Me.LaserOffILimitCheckBox.Enabled = False
        Me.LaserOffILimitCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserOffILimitCheckBox.Location = New System.Drawing.Point(7, 15)
        Me.LaserOffILimitCheckBox.Name = "LaserOffILimitCheckBox"
        Me.LaserOffILimitCheckBox.Size = New System.Drawing.Size(84, 17)
        Me.LaserOffILimitCheckBox.TabIndex = 1
        Me.LaserOffILimitCheckBox.Text = "Current Limit"
        Me.LaserOffILimitCheckBox.UseVisualStyleBackColor = True
        '
        'LaserPSetpointGroupBox
        '
        Me.LaserPSetpointGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserPSetpointGroupBox.Controls.Add(Me.Label72)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.MonitorPDBiasVButton)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.Label68)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.Label13)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.MDResponsivityMaskedTextBox)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.Label20)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.LaserPSetpointLabel)
        Me.LaserPSetpointGroupBox.Controls.Add(Me.LaserPSetpointTextBox)
        Me.LaserPSetpointGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserPSetpointGroupBox.Location = New System.Drawing.Point(8, 64)
        Me.LaserPSetpointGroupBox.Name = "LaserPSetpointGroupBox"
        Me.LaserPSetpointGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserPSetpointGroupBox.Size = New System.Drawing.Size(265, 102)
        Me.LaserPSetpointGroupBox.TabIndex = 4
        Me.LaserPSetpointGroupBox.TabStop = False
        Me.LaserPSetpointGroupBox.Text = "Power Setpoint"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(45, 77)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(141, 13)
        Me.Label72.TabIndex = 13
        Me.Label72.Text = "Monitor Diode Bias Voltage :"
        '
        'MonitorPDBiasVButton
        '
        Me.MonitorPDBiasVButton.Image = My.Resources.Resources.SmallButtonOff
        Me.MonitorPDBiasVButton.Location = New System.Drawing.Point(186, 72)
        Me.MonitorPDBiasVButton.Name = "MonitorPDBiasVButton"
        Me.MonitorPDBiasVButton.Size = New System.Drawing.Size(71, 23)
        Me.MonitorPDBiasVButton.TabIndex = 12
        Me.MonitorPDBiasVButton.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(176, 39)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(44, 13)
        Me.Label68.TabIndex = 6
        Me.Label68.Text = "uA/mW"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(149, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 26)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Monitor Diode" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Responsivity"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MDResponsivityMaskedTextBox
        '
        Me.MDResponsivityMaskedTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.MDResponsivityMaskedTextBox.Enabled = False
        Me.MDResponsivityMaskedTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.MDResponsivityMaskedTextBox.Location = New System.Drawing.Point(148, 36)
        Me.MDResponsivityMaskedTextBox.Name = "MDResponsivityMaskedTextBox"
        Me.MDResponsivityMaskedTextBox.Size = New System.Drawing.Size(70, 20)
        Me.MDResponsivityMaskedTextBox.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(117, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "mW"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LaserPSetpointLabel
        '
        Me.LaserPSetpointLabel.AutoSize = True
        Me.LaserPSetpointLabel.Location = New System.Drawing.Point(4, 37)
        Me.LaserPSetpointLabel.Name = "LaserPSetpointLabel"
        Me.LaserPSetpointLabel.Size = New System.Drawing.Size(37, 13)
        Me.LaserPSetpointLabel.TabIndex = 2
        Me.LaserPSetpointLabel.Text = "Power"
        '
        'LaserPSetpointTextBox
        '
        Me.LaserPSetpointTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LaserPSetpointTextBox.Enabled = False
        Me.LaserPSetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserPSetpointTextBox.Location = New System.Drawing.Point(45, 35)
        Me.LaserPSetpointTextBox.Name = "LaserPSetpointTextBox"
        Me.LaserPSetpointTextBox.Size = New System.Drawing.Size(70, 20)
        Me.LaserPSetpointTextBox.TabIndex = 1
        '
        'LaserOperationalStatesGroupBox
        '
        Me.LaserOperationalStatesGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserOperationalStatesGroupBox.Controls.Add(Me.TecOnBeforeLaserCheckBox)
        Me.LaserOperationalStatesGroupBox.Controls.Add(Me.LaserAutoOnCheckBox)
        Me.LaserOperationalStatesGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.LaserOperationalStatesGroupBox.Location = New System.Drawing.Point(278, 168)
        Me.LaserOperationalStatesGroupBox.Name = "LaserOperationalStatesGroupBox"
        Me.LaserOperationalStatesGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserOperationalStatesGroupBox.Size = New System.Drawing.Size(190, 55)
        Me.LaserOperationalStatesGroupBox.TabIndex = 7
        Me.LaserOperationalStatesGroupBox.TabStop = False
        Me.LaserOperationalStatesGroupBox.Text = "Operational States"
        '
        'TecOnBeforeLaserCheckBox
        '
        Me.TecOnBeforeLaserCheckBox.AutoSize = True
        Me.TecOnBeforeLaserCheckBox.Enabled = False
        Me.TecOnBeforeLaserCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.TecOnBeforeLaserCheckBox.Location = New System.Drawing.Point(7, 14)
        Me.TecOnBeforeLaserCheckBox.Name = "TecOnBeforeLaserCheckBox"
        Me.TecOnBeforeLaserCheckBox.Size = New System.Drawing.Size(148, 17)
        Me.TecOnBeforeLaserCheckBox.TabIndex = 1
        Me.TecOnBeforeLaserCheckBox.Text = "TEC ON Before Laser ON"
        Me.TecOnBeforeLaserCheckBox.UseVisualStyleBackColor = True
        '
        'LaserAutoOnCheckBox
        '
        Me.LaserAutoOnCheckBox.AutoSize = True
        Me.LaserAutoOnCheckBox.Enabled = False
        Me.LaserAutoOnCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.LaserAutoOnCheckBox.Location = New System.Drawing.Point(7, 35)
        Me.LaserAutoOnCheckBox.Name = "LaserAutoOnCheckBox"
        Me.LaserAutoOnCheckBox.Size = New System.Drawing.Size(94, 17)
        Me.LaserAutoOnCheckBox.TabIndex = 2
        Me.LaserAutoOnCheckBox.Text = "Laser Auto On"
        Me.LaserAutoOnCheckBox.UseVisualStyleBackColor = True
        '
        'LaserModSetpointGroupBox
        '
        Me.LaserModSetpointGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserModSetpointGroupBox.Controls.Add(Me.LaserModPercentNumericTextBox)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.Label26)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.ModulationStateButton)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.LaserModSetDACNumericUpDown)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.Label2)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.LaserModISetpointTextBox)
    End Sub

End Class
