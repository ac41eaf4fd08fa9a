Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Me.LaserModSetpointGroupBox.Controls.Add(Me.LaserModVSetpointTextBox)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.Label32)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.Label30)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.Label21)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.LaserModSetDACLabel)
        Me.LaserModSetpointGroupBox.Controls.Add(Me.LaserModSetpointLabel)
        Me.LaserModSetpointGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserModSetpointGroupBox.Location = New System.Drawing.Point(473, 13)
        Me.LaserModSetpointGroupBox.Name = "LaserModSetpointGroupBox"
        Me.LaserModSetpointGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaserModSetpointGroupBox.Size = New System.Drawing.Size(223, 153)
        Me.LaserModSetpointGroupBox.TabIndex = 9
        Me.LaserModSetpointGroupBox.TabStop = False
        Me.LaserModSetpointGroupBox.Text = "Modulation"
        '
        'ModulationStateButton
        '
        Me.ModulationStateButton.Image = Global.LDCM_Version_A._1.My.Resources.Resources.SmallButtonOff
        Me.ModulationStateButton.Location = New System.Drawing.Point(6, 16)
        Me.ModulationStateButton.Name = "ModulationStateButton"
        Me.ModulationStateButton.Size = New System.Drawing.Size(71, 23)
        Me.ModulationStateButton.TabIndex = 11
        Me.ModulationStateButton.UseVisualStyleBackColor = True
        '
        'LaserModSetDACNumericUpDown
        '
        Me.LaserModSetDACNumericUpDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LaserModSetDACNumericUpDown.Enabled = False
        Me.LaserModSetDACNumericUpDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserModSetDACNumericUpDown.Location = New System.Drawing.Point(131, 65)
        Me.LaserModSetDACNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.LaserModSetDACNumericUpDown.Name = "LaserModSetDACNumericUpDown"
        Me.LaserModSetDACNumericUpDown.Size = New System.Drawing.Size(69, 20)
        Me.LaserModSetDACNumericUpDown.TabIndex = 3
        Me.LaserModSetDACNumericUpDown.ThousandsSeparator = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(107, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Modulation Attenuation"
        '
        'LaserModISetpointTextBox
        '
        Me.LaserModISetpointTextBox.BackColor = System.Drawing.Color.LightGray
        Me.LaserModISetpointTextBox.Enabled = False
        Me.LaserModISetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.LaserModISetpointTextBox.Location = New System.Drawing.Point(131, 96)
        Me.LaserModISetpointTextBox.Name = "LaserModISetpointTextBox"
        Me.LaserModISetpointTextBox.Size = New System.Drawing.Size(64, 20)
        Me.LaserModISetpointTextBox.TabIndex = 1
        '
        'LaserModVSetpointTextBox
        '
        Me.LaserModVSetpointTextBox.BackColor = System.Drawing.Color.LightGray
        Me.LaserModVSetpointTextBox.Enabled = False
        Me.LaserModVSetpointTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.LaserModVSetpointTextBox.Location = New System.Drawing.Point(131, 122)
        Me.LaserModVSetpointTextBox.Name = "LaserModVSetpointTextBox"
        Me.LaserModVSetpointTextBox.Size = New System.Drawing.Size(64, 20)
        Me.LaserModVSetpointTextBox.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(2, 126)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(130, 13)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "Peak-To-Peak Voltage ± :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(197, 126)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 13)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "V"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(196, 100)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "mA"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LaserModSetDACLabel
        '
        Me.LaserModSetDACLabel.AutoSize = True
        Me.LaserModSetDACLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.LaserModSetDACLabel.Location = New System.Drawing.Point(61, 69)
        Me.LaserModSetDACLabel.Name = "LaserModSetDACLabel"
        Me.LaserModSetDACLabel.Size = New System.Drawing.Size(71, 13)
        Me.LaserModSetDACLabel.TabIndex = 3
        Me.LaserModSetDACLabel.Text = "DAC Counts :"
        '
        'LaserModSetpointLabel
        '
        Me.LaserModSetpointLabel.AutoSize = True
        Me.LaserModSetpointLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.LaserModSetpointLabel.Location = New System.Drawing.Point(85, 100)
        Me.LaserModSetpointLabel.Name = "LaserModSetpointLabel"
        Me.LaserModSetpointLabel.Size = New System.Drawing.Size(47, 13)
        Me.LaserModSetpointLabel.TabIndex = 2
        Me.LaserModSetpointLabel.Text = "Current :"
        '
        'OperationTabPage
        '
        Me.OperationTabPage.BackColor = System.Drawing.Color.Transparent
        Me.OperationTabPage.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.BrushedSilver
        Me.OperationTabPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OperationTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.OperationTabPage.Controls.Add(Me.Panel3)
        Me.OperationTabPage.Controls.Add(Me.Panel2)
        Me.OperationTabPage.Controls.Add(Me.Panel1)
        Me.OperationTabPage.Location = New System.Drawing.Point(4, 22)
        Me.OperationTabPage.Name = "OperationTabPage"
        Me.OperationTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.OperationTabPage.Size = New System.Drawing.Size(735, 515)
        Me.OperationTabPage.TabIndex = 0
        Me.OperationTabPage.Text = "Operate"
        Me.OperationTabPage.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.CaseOperationsBox2
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.CaseButtonLEDPictureBox)
        Me.Panel3.Controls.Add(Me.MeasuredCaseTecOperationsGroupBox)
        Me.Panel3.Controls.Add(Me.GroupBox9)
        Me.Panel3.Controls.Add(Me.GeneralCaseTecStateButton)
        Me.Panel3.Controls.Add(Me.GroupBox10)
        Me.Panel3.Controls.Add(Me.GroupBox11)
        Me.Panel3.Location = New System.Drawing.Point(141, 361)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(448, 148)
        Me.Panel3.TabIndex = 6
        '
        'CaseButtonLEDPictureBox
        '
        Me.CaseButtonLEDPictureBox.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.ButtonLEDOff2
        Me.CaseButtonLEDPictureBox.Location = New System.Drawing.Point(294, 116)
        Me.CaseButtonLEDPictureBox.Name = "CaseButtonLEDPictureBox"
        Me.CaseButtonLEDPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.CaseButtonLEDPictureBox.TabIndex = 8
        Me.CaseButtonLEDPictureBox.TabStop = False
        '
        'MeasuredCaseTecOperationsGroupBox
        '
        Me.MeasuredCaseTecOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.MeasuredCaseTecOperationsGroupBox.Controls.Add(Me.Label71)
        Me.MeasuredCaseTecOperationsGroupBox.Controls.Add(Me.Label73)
        Me.MeasuredCaseTecOperationsGroupBox.Controls.Add(Me.Label74)
        Me.MeasuredCaseTecOperationsGroupBox.Controls.Add(Me.MeasuredCaseTecVTextBox)
        Me.MeasuredCaseTecOperationsGroupBox.Controls.Add(Me.MeasuredCaseTecTTextBox)
        Me.MeasuredCaseTecOperationsGroupBox.Controls.Add(Me.Label75)
        Me.MeasuredCaseTecOperationsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.MeasuredCaseTecOperationsGroupBox.Location = New System.Drawing.Point(16, 14)
        Me.MeasuredCaseTecOperationsGroupBox.Name = "MeasuredCaseTecOperationsGroupBox"
        Me.MeasuredCaseTecOperationsGroupBox.Size = New System.Drawing.Size(216, 68)
        Me.MeasuredCaseTecOperationsGroupBox.TabIndex = 1
        Me.MeasuredCaseTecOperationsGroupBox.TabStop = False
        Me.MeasuredCaseTecOperationsGroupBox.Text = "Measured"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(180, 19)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(21, 13)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "° C"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(184, 45)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(14, 13)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "V"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(30, 43)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(43, 13)
        Me.Label74.TabIndex = 10
        Me.Label74.Text = "Voltage"
        '
        'MeasuredCaseTecVTextBox
        '
        Me.MeasuredCaseTecVTextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredCaseTecVTextBox.Enabled = False
        Me.MeasuredCaseTecVTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredCaseTecVTextBox.Location = New System.Drawing.Point(75, 41)
        Me.MeasuredCaseTecVTextBox.Name = "MeasuredCaseTecVTextBox"
        Me.MeasuredCaseTecVTextBox.ReadOnly = True
        Me.MeasuredCaseTecVTextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredCaseTecVTextBox.TabIndex = 2
        Me.MeasuredCaseTecVTextBox.TabStop = False
        '
        'MeasuredCaseTecTTextBox
        '
        Me.MeasuredCaseTecTTextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredCaseTecTTextBox.Enabled = False
        Me.MeasuredCaseTecTTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredCaseTecTTextBox.Location = New System.Drawing.Point(75, 15)
        Me.MeasuredCaseTecTTextBox.Name = "MeasuredCaseTecTTextBox"
        Me.MeasuredCaseTecTTextBox.ReadOnly = True
        Me.MeasuredCaseTecTTextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredCaseTecTTextBox.TabIndex = 1
        Me.MeasuredCaseTecTTextBox.TabStop = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(6, 17)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(67, 13)
        Me.Label75.TabIndex = 5
        Me.Label75.Text = "Temperature"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.CaseHCPictureBox)
        Me.GroupBox9.Controls.Add(Me.CaseLabel)
        Me.GroupBox9.Controls.Add(Me.Label64)
        Me.GroupBox9.Controls.Add(Me.Label66)
        Me.GroupBox9.Controls.Add(Me.CaseTLimitPictureBox)
        Me.GroupBox9.Controls.Add(Me.CaseCntrlErrorPictureBox)
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(16, 85)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(216, 55)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Status"
        '
        'CaseHCPictureBox
        '
        Me.CaseHCPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.CaseHCPictureBox.Location = New System.Drawing.Point(122, 34)
        Me.CaseHCPictureBox.Name = "CaseHCPictureBox"
        Me.CaseHCPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.CaseHCPictureBox.TabIndex = 21
        Me.CaseHCPictureBox.TabStop = False
        '
        'CaseLabel
        '
        Me.CaseLabel.AutoSize = True
        Me.CaseLabel.BackColor = System.Drawing.Color.Transparent
        Me.CaseLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CaseLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.CaseLabel.Location = New System.Drawing.Point(142, 36)
        Me.CaseLabel.Name = "CaseLabel"
        Me.CaseLabel.Size = New System.Drawing.Size(30, 13)
        Me.CaseLabel.TabIndex = 27
        Me.CaseLabel.Text = "Heat"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(26, 16)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(91, 13)
        Me.Label64.TabIndex = 21
        Me.Label64.Text = "Temperature Limit"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(142, 16)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(65, 13)
        Me.Label66.TabIndex = 23
        Me.Label66.Text = "Control Error"
        '
        'CaseTLimitPictureBox
        '
        Me.CaseTLimitPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.CaseTLimitPictureBox.Location = New System.Drawing.Point(7, 14)
        Me.CaseTLimitPictureBox.Name = "CaseTLimitPictureBox"
        Me.CaseTLimitPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.CaseTLimitPictureBox.TabIndex = 20
        Me.CaseTLimitPictureBox.TabStop = False
        '
        'CaseCntrlErrorPictureBox
        '
        Me.CaseCntrlErrorPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.CaseCntrlErrorPictureBox.Location = New System.Drawing.Point(122, 14)
        Me.CaseCntrlErrorPictureBox.Name = "CaseCntrlErrorPictureBox"
        Me.CaseCntrlErrorPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.CaseCntrlErrorPictureBox.TabIndex = 22
        Me.CaseCntrlErrorPictureBox.TabStop = False
        '
        'GeneralCaseTecStateButton
        '
        Me.GeneralCaseTecStateButton.BackColor = System.Drawing.Color.Transparent
        Me.GeneralCaseTecStateButton.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.OnOffButton
        Me.GeneralCaseTecStateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralCaseTecStateButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GeneralCaseTecStateButton.Location = New System.Drawing.Point(285, 110)
        Me.GeneralCaseTecStateButton.Name = "GeneralCaseTecStateButton"
        Me.GeneralCaseTecStateButton.Size = New System.Drawing.Size(100, 30)
        Me.GeneralCaseTecStateButton.TabIndex = 1
        Me.GeneralCaseTecStateButton.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.Label65)
        Me.GroupBox10.Controls.Add(Me.LimitCaseTecTTextBox)
        Me.GroupBox10.Controls.Add(Me.Label67)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(238, 61)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(195, 42)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Limit Setting"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(169, 19)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(21, 13)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "° C"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LimitCaseTecTTextBox
        '
        Me.LimitCaseTecTTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LimitCaseTecTTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitCaseTecTTextBox.Location = New System.Drawing.Point(74, 15)
        Me.LimitCaseTecTTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LimitCaseTecTTextBox.Name = "LimitCaseTecTTextBox"
        Me.LimitCaseTecTTextBox.Size = New System.Drawing.Size(92, 20)
        Me.LimitCaseTecTTextBox.TabIndex = 1
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(6, 19)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(67, 13)
        Me.Label67.TabIndex = 5
        Me.Label67.Text = "Temperature"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.SetpointCaseTecTTextBox)
        Me.GroupBox11.Controls.Add(Me.Label70)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(238, 15)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(195, 42)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Control Setpoint"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(169, 19)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(21, 13)
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "° C"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetpointCaseTecTTextBox
        '
        Me.SetpointCaseTecTTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetpointCaseTecTTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.SetpointCaseTecTTextBox.Location = New System.Drawing.Point(74, 15)
        Me.SetpointCaseTecTTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SetpointCaseTecTTextBox.Name = "SetpointCaseTecTTextBox"
        Me.SetpointCaseTecTTextBox.Size = New System.Drawing.Size(92, 20)
        Me.SetpointCaseTecTTextBox.TabIndex = 1
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(6, 19)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(67, 13)
        Me.Label70.TabIndex = 5
        Me.Label70.Text = "Temperature"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.TECOperationBox1
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.TECButtonLEDPictureBox)
        Me.Panel2.Controls.Add(Me.MeasuredTecOperationsGroupBox)
        Me.Panel2.Controls.Add(Me.GeneralTecStateButton)
        Me.Panel2.Controls.Add(Me.StatusTecOperationsGroupBox)
        Me.Panel2.Controls.Add(Me.LimitTecOperationsGroupBox)
        Me.Panel2.Controls.Add(Me.SetpointTecOperationsGroupBox)
        Me.Panel2.Location = New System.Drawing.Point(141, 181)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(448, 177)
        Me.Panel2.TabIndex = 4
        '
        'TECButtonLEDPictureBox
        '
        Me.TECButtonLEDPictureBox.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.ButtonLEDOff2
        Me.TECButtonLEDPictureBox.Location = New System.Drawing.Point(294, 144)
        Me.TECButtonLEDPictureBox.Name = "TECButtonLEDPictureBox"
        Me.TECButtonLEDPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.TECButtonLEDPictureBox.TabIndex = 7
        Me.TECButtonLEDPictureBox.TabStop = False
        '
        'MeasuredTecOperationsGroupBox
        '
        Me.MeasuredTecOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.Label12)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.Label11)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.Label10)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.MeasuredTecTTextBox)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.MeasuredTecModeLabel)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.Label5)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.MeasuredTecVoltageLabel)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.MeasuredTecVTextBox)
        Me.MeasuredTecOperationsGroupBox.Controls.Add(Me.MeasuredTecITextBox)
        Me.MeasuredTecOperationsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.MeasuredTecOperationsGroupBox.Location = New System.Drawing.Point(16, 13)
        Me.MeasuredTecOperationsGroupBox.Name = "MeasuredTecOperationsGroupBox"
        Me.MeasuredTecOperationsGroupBox.Size = New System.Drawing.Size(216, 96)
        Me.MeasuredTecOperationsGroupBox.TabIndex = 1
        Me.MeasuredTecOperationsGroupBox.TabStop = False
        Me.MeasuredTecOperationsGroupBox.Text = "Measured"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(180, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "° C"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(184, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "V"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(180, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "mA"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeasuredTecTTextBox
        '
        Me.MeasuredTecTTextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredTecTTextBox.Enabled = False
        Me.MeasuredTecTTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredTecTTextBox.Location = New System.Drawing.Point(74, 14)
        Me.MeasuredTecTTextBox.Name = "MeasuredTecTTextBox"
        Me.MeasuredTecTTextBox.ReadOnly = True
        Me.MeasuredTecTTextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredTecTTextBox.TabIndex = 1
        Me.MeasuredTecTTextBox.TabStop = False
        '
        'MeasuredTecModeLabel
        '
        Me.MeasuredTecModeLabel.AutoSize = True
        Me.MeasuredTecModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredTecModeLabel.Location = New System.Drawing.Point(6, 18)
        Me.MeasuredTecModeLabel.Name = "MeasuredTecModeLabel"
        Me.MeasuredTecModeLabel.Size = New System.Drawing.Size(67, 13)
        Me.MeasuredTecModeLabel.TabIndex = 5
        Me.MeasuredTecModeLabel.Text = "Temperature"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(32, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Current"
        '
        'MeasuredTecVoltageLabel
        '
        Me.MeasuredTecVoltageLabel.AutoSize = True
        Me.MeasuredTecVoltageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredTecVoltageLabel.Location = New System.Drawing.Point(30, 44)
        Me.MeasuredTecVoltageLabel.Name = "MeasuredTecVoltageLabel"
        Me.MeasuredTecVoltageLabel.Size = New System.Drawing.Size(43, 13)
        Me.MeasuredTecVoltageLabel.TabIndex = 8
        Me.MeasuredTecVoltageLabel.Text = "Voltage"
        '
        'MeasuredTecVTextBox
        '
        Me.MeasuredTecVTextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredTecVTextBox.Enabled = False
        Me.MeasuredTecVTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredTecVTextBox.Location = New System.Drawing.Point(74, 40)
        Me.MeasuredTecVTextBox.Name = "MeasuredTecVTextBox"
        Me.MeasuredTecVTextBox.ReadOnly = True
        Me.MeasuredTecVTextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredTecVTextBox.TabIndex = 2
        Me.MeasuredTecVTextBox.TabStop = False
        '
        'MeasuredTecITextBox
        '
        Me.MeasuredTecITextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredTecITextBox.Enabled = False
        Me.MeasuredTecITextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredTecITextBox.Location = New System.Drawing.Point(74, 66)
        Me.MeasuredTecITextBox.Name = "MeasuredTecITextBox"
        Me.MeasuredTecITextBox.ReadOnly = True
        Me.MeasuredTecITextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredTecITextBox.TabIndex = 3
        Me.MeasuredTecITextBox.TabStop = False
        '
        'GeneralTecStateButton
        '
        Me.GeneralTecStateButton.BackColor = System.Drawing.Color.Transparent
        Me.GeneralTecStateButton.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.OnOffButton
        Me.GeneralTecStateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralTecStateButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GeneralTecStateButton.Location = New System.Drawing.Point(285, 138)
        Me.GeneralTecStateButton.Name = "GeneralTecStateButton"
        Me.GeneralTecStateButton.Size = New System.Drawing.Size(100, 30)
        Me.GeneralTecStateButton.TabIndex = 1
        Me.GeneralTecStateButton.UseVisualStyleBackColor = False
        '
        'StatusTecOperationsGroupBox
        '
        Me.StatusTecOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.Label59)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.TECHCPictureBox)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.TECTLimitPictureBox)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.TECLabel)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.Label63)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.TECVLimitPictureBox)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.TECCntrlErrorPictureBox)
        Me.StatusTecOperationsGroupBox.Controls.Add(Me.Label60)
        Me.StatusTecOperationsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.StatusTecOperationsGroupBox.Location = New System.Drawing.Point(16, 113)
        Me.StatusTecOperationsGroupBox.Name = "StatusTecOperationsGroupBox"
        Me.StatusTecOperationsGroupBox.Size = New System.Drawing.Size(216, 55)
        Me.StatusTecOperationsGroupBox.TabIndex = 2
        Me.StatusTecOperationsGroupBox.TabStop = False
        Me.StatusTecOperationsGroupBox.Text = "Status"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(26, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(91, 13)
        Me.Label59.TabIndex = 15
        Me.Label59.Text = "Temperature Limit"
        '
        'TECHCPictureBox
        '
        Me.TECHCPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.TECHCPictureBox.Location = New System.Drawing.Point(122, 34)
        Me.TECHCPictureBox.Name = "TECHCPictureBox"
        Me.TECHCPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.TECHCPictureBox.TabIndex = 20
        Me.TECHCPictureBox.TabStop = False
        '
        'TECTLimitPictureBox
        '
        Me.TECTLimitPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.TECTLimitPictureBox.Location = New System.Drawing.Point(7, 14)
        Me.TECTLimitPictureBox.Name = "TECTLimitPictureBox"
        Me.TECTLimitPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.TECTLimitPictureBox.TabIndex = 14
        Me.TECTLimitPictureBox.TabStop = False
        '
        'TECLabel
        '
        Me.TECLabel.AutoSize = True
        Me.TECLabel.BackColor = System.Drawing.Color.Transparent
        Me.TECLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TECLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.TECLabel.Location = New System.Drawing.Point(142, 36)
        Me.TECLabel.Name = "TECLabel"
        Me.TECLabel.Size = New System.Drawing.Size(30, 13)
        Me.TECLabel.TabIndex = 24
        Me.TECLabel.Text = "Heat"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(142, 16)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(65, 13)
        Me.Label63.TabIndex = 19
        Me.Label63.Text = "Control Error"
        '
        'TECVLimitPictureBox
        '
        Me.TECVLimitPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.TECVLimitPictureBox.Location = New System.Drawing.Point(7, 34)
        Me.TECVLimitPictureBox.Name = "TECVLimitPictureBox"
        Me.TECVLimitPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.TECVLimitPictureBox.TabIndex = 16
        Me.TECVLimitPictureBox.TabStop = False
        '
        'TECCntrlErrorPictureBox
        '
        Me.TECCntrlErrorPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.TECCntrlErrorPictureBox.Location = New System.Drawing.Point(122, 14)
        Me.TECCntrlErrorPictureBox.Name = "TECCntrlErrorPictureBox"
        Me.TECCntrlErrorPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.TECCntrlErrorPictureBox.TabIndex = 18
        Me.TECCntrlErrorPictureBox.TabStop = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(26, 36)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(67, 13)
        Me.Label60.TabIndex = 17
        Me.Label60.Text = "Voltage Limit"
        '
        'LimitTecOperationsGroupBox
        '
        Me.LimitTecOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LimitTecOperationsGroupBox.Controls.Add(Me.Label17)
        Me.LimitTecOperationsGroupBox.Controls.Add(Me.Label18)
        Me.LimitTecOperationsGroupBox.Controls.Add(Me.LimitTecVTextBox)
        Me.LimitTecOperationsGroupBox.Controls.Add(Me.LimitTecTTextBox)
        Me.LimitTecOperationsGroupBox.Controls.Add(Me.LimitTecModeLabel)
        Me.LimitTecOperationsGroupBox.Controls.Add(Me.LimitTecVoltageLabel)
        Me.LimitTecOperationsGroupBox.ForeColor = System.Drawing.Color.Black
        Me.LimitTecOperationsGroupBox.Location = New System.Drawing.Point(238, 60)
        Me.LimitTecOperationsGroupBox.Name = "LimitTecOperationsGroupBox"
        Me.LimitTecOperationsGroupBox.Size = New System.Drawing.Size(195, 70)
        Me.LimitTecOperationsGroupBox.TabIndex = 5
        Me.LimitTecOperationsGroupBox.TabStop = False
        Me.LimitTecOperationsGroupBox.Text = "Limit Settings"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(169, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "° C"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(173, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "V"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LimitTecVTextBox
        '
        Me.LimitTecVTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LimitTecVTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitTecVTextBox.Location = New System.Drawing.Point(74, 40)
        Me.LimitTecVTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LimitTecVTextBox.Name = "LimitTecVTextBox"
        Me.LimitTecVTextBox.Size = New System.Drawing.Size(92, 20)
        Me.LimitTecVTextBox.TabIndex = 2
        '
        'LimitTecTTextBox
        '
        Me.LimitTecTTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.LimitTecTTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitTecTTextBox.Location = New System.Drawing.Point(74, 14)
        Me.LimitTecTTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LimitTecTTextBox.Name = "LimitTecTTextBox"
        Me.LimitTecTTextBox.Size = New System.Drawing.Size(92, 20)
        Me.LimitTecTTextBox.TabIndex = 1
        '
        'LimitTecModeLabel
        '
        Me.LimitTecModeLabel.AutoSize = True
        Me.LimitTecModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitTecModeLabel.Location = New System.Drawing.Point(6, 17)
        Me.LimitTecModeLabel.Name = "LimitTecModeLabel"
        Me.LimitTecModeLabel.Size = New System.Drawing.Size(67, 13)
        Me.LimitTecModeLabel.TabIndex = 5
        Me.LimitTecModeLabel.Text = "Temperature"
        '
        'LimitTecVoltageLabel
        '
        Me.LimitTecVoltageLabel.AutoSize = True
        Me.LimitTecVoltageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LimitTecVoltageLabel.Location = New System.Drawing.Point(30, 44)
        Me.LimitTecVoltageLabel.Name = "LimitTecVoltageLabel"
        Me.LimitTecVoltageLabel.Size = New System.Drawing.Size(43, 13)
        Me.LimitTecVoltageLabel.TabIndex = 8
        Me.LimitTecVoltageLabel.Text = "Voltage"
        '
        'SetpointTecOperationsGroupBox
        '
        Me.SetpointTecOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.SetpointTecOperationsGroupBox.Controls.Add(Me.Label14)
        Me.SetpointTecOperationsGroupBox.Controls.Add(Me.SetpointTecTTextBox)
        Me.SetpointTecOperationsGroupBox.Controls.Add(Me.SetpointTecModeLabel)
        Me.SetpointTecOperationsGroupBox.ForeColor = System.Drawing.Color.Black
        Me.SetpointTecOperationsGroupBox.Location = New System.Drawing.Point(238, 13)
        Me.SetpointTecOperationsGroupBox.Name = "SetpointTecOperationsGroupBox"
        Me.SetpointTecOperationsGroupBox.Size = New System.Drawing.Size(195, 42)
        Me.SetpointTecOperationsGroupBox.TabIndex = 3
        Me.SetpointTecOperationsGroupBox.TabStop = False
        Me.SetpointTecOperationsGroupBox.Text = "Control Setpoint"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(169, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "° C"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetpointTecTTextBox
        '
        Me.SetpointTecTTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetpointTecTTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.SetpointTecTTextBox.Location = New System.Drawing.Point(75, 14)
        Me.SetpointTecTTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SetpointTecTTextBox.Name = "SetpointTecTTextBox"
        Me.SetpointTecTTextBox.Size = New System.Drawing.Size(92, 20)
        Me.SetpointTecTTextBox.TabIndex = 1
        '
        'SetpointTecModeLabel
        '
        Me.SetpointTecModeLabel.AutoSize = True
        Me.SetpointTecModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.SetpointTecModeLabel.Location = New System.Drawing.Point(6, 18)
        Me.SetpointTecModeLabel.Name = "SetpointTecModeLabel"
        Me.SetpointTecModeLabel.Size = New System.Drawing.Size(67, 13)
        Me.SetpointTecModeLabel.TabIndex = 5
        Me.SetpointTecModeLabel.Text = "Temperature"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.LaserOperateBox
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.LaserButtonLedPictureBox)
        Me.Panel1.Controls.Add(Me.MeasuredLaserOperationsGroupBox)
        Me.Panel1.Controls.Add(Me.GeneralLaserStateButton)
        Me.Panel1.Controls.Add(Me.StatusLaserOperationsGroupBox)
        Me.Panel1.Controls.Add(Me.LimitLaserOperationsGroupBox)
        Me.Panel1.Controls.Add(Me.SetpointLaserOperationsGroupBox)
        Me.Panel1.Location = New System.Drawing.Point(141, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(448, 177)
        Me.Panel1.TabIndex = 3
        '
        'LaserButtonLedPictureBox
        '
        Me.LaserButtonLedPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LaserButtonLedPictureBox.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.ButtonLEDOff2
        Me.LaserButtonLedPictureBox.Location = New System.Drawing.Point(294, 143)
        Me.LaserButtonLedPictureBox.Name = "LaserButtonLedPictureBox"
        Me.LaserButtonLedPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.LaserButtonLedPictureBox.TabIndex = 6
        Me.LaserButtonLedPictureBox.TabStop = False
        '
        'MeasuredLaserOperationsGroupBox
        '
        Me.MeasuredLaserOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.Label61)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.Label62)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.MeasuredLaserVTextBox)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.Label9)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.GeneralMeasuredIPLabel)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.MeasuredLaserITextBox)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.LaserMeasuredModeLabel)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.MeasuredLaserVoltageLabel)
        Me.MeasuredLaserOperationsGroupBox.Controls.Add(Me.MeasuredLaserPTextBox)
        Me.MeasuredLaserOperationsGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MeasuredLaserOperationsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.MeasuredLaserOperationsGroupBox.Location = New System.Drawing.Point(16, 12)
        Me.MeasuredLaserOperationsGroupBox.Name = "MeasuredLaserOperationsGroupBox"
        Me.MeasuredLaserOperationsGroupBox.Size = New System.Drawing.Size(216, 96)
        Me.MeasuredLaserOperationsGroupBox.TabIndex = 1
        Me.MeasuredLaserOperationsGroupBox.TabStop = False
        Me.MeasuredLaserOperationsGroupBox.Text = "Measured"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(184, 71)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(14, 13)
        Me.Label61.TabIndex = 10
        Me.Label61.Text = "V"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(30, 71)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(43, 13)
        Me.Label62.TabIndex = 11
        Me.Label62.Text = "Voltage"
        '
        'MeasuredLaserVTextBox
        '
        Me.MeasuredLaserVTextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredLaserVTextBox.Enabled = False
        Me.MeasuredLaserVTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredLaserVTextBox.Location = New System.Drawing.Point(74, 67)
        Me.MeasuredLaserVTextBox.Name = "MeasuredLaserVTextBox"
        Me.MeasuredLaserVTextBox.ReadOnly = True
        Me.MeasuredLaserVTextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredLaserVTextBox.TabIndex = 3
        Me.MeasuredLaserVTextBox.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(180, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "mW"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GeneralMeasuredIPLabel
        '
        Me.GeneralMeasuredIPLabel.AutoSize = True
        Me.GeneralMeasuredIPLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.GeneralMeasuredIPLabel.Location = New System.Drawing.Point(180, 19)
        Me.GeneralMeasuredIPLabel.Name = "GeneralMeasuredIPLabel"
        Me.GeneralMeasuredIPLabel.Size = New System.Drawing.Size(22, 13)
        Me.GeneralMeasuredIPLabel.TabIndex = 0
        Me.GeneralMeasuredIPLabel.Text = "mA"
        Me.GeneralMeasuredIPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeasuredLaserITextBox
        '
        Me.MeasuredLaserITextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredLaserITextBox.Enabled = False
        Me.MeasuredLaserITextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredLaserITextBox.Location = New System.Drawing.Point(74, 15)
        Me.MeasuredLaserITextBox.Name = "MeasuredLaserITextBox"
        Me.MeasuredLaserITextBox.ReadOnly = True
        Me.MeasuredLaserITextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredLaserITextBox.TabIndex = 1
        Me.MeasuredLaserITextBox.TabStop = False
        '
        'LaserMeasuredModeLabel
        '
        Me.LaserMeasuredModeLabel.AutoSize = True
        Me.LaserMeasuredModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.LaserMeasuredModeLabel.Location = New System.Drawing.Point(32, 19)
        Me.LaserMeasuredModeLabel.Name = "LaserMeasuredModeLabel"
        Me.LaserMeasuredModeLabel.Size = New System.Drawing.Size(41, 13)
        Me.LaserMeasuredModeLabel.TabIndex = 5
        Me.LaserMeasuredModeLabel.Text = "Current"
        Me.LaserMeasuredModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeasuredLaserVoltageLabel
        '
        Me.MeasuredLaserVoltageLabel.AutoSize = True
        Me.MeasuredLaserVoltageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredLaserVoltageLabel.Location = New System.Drawing.Point(36, 45)
        Me.MeasuredLaserVoltageLabel.Name = "MeasuredLaserVoltageLabel"
        Me.MeasuredLaserVoltageLabel.Size = New System.Drawing.Size(37, 13)
        Me.MeasuredLaserVoltageLabel.TabIndex = 8
        Me.MeasuredLaserVoltageLabel.Text = "Power"
        '
        'MeasuredLaserPTextBox
        '
        Me.MeasuredLaserPTextBox.BackColor = System.Drawing.Color.Silver
        Me.MeasuredLaserPTextBox.Enabled = False
        Me.MeasuredLaserPTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.MeasuredLaserPTextBox.Location = New System.Drawing.Point(74, 41)
        Me.MeasuredLaserPTextBox.Name = "MeasuredLaserPTextBox"
        Me.MeasuredLaserPTextBox.ReadOnly = True
        Me.MeasuredLaserPTextBox.Size = New System.Drawing.Size(105, 20)
        Me.MeasuredLaserPTextBox.TabIndex = 2
        Me.MeasuredLaserPTextBox.TabStop = False
        '
        'GeneralLaserStateButton
        '
        Me.GeneralLaserStateButton.BackColor = System.Drawing.Color.Transparent
        Me.GeneralLaserStateButton.BackgroundImage = Global.LDCM_Version_A._1.My.Resources.Resources.OnOffButton1
        Me.GeneralLaserStateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralLaserStateButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GeneralLaserStateButton.Location = New System.Drawing.Point(285, 137)
        Me.GeneralLaserStateButton.Name = "GeneralLaserStateButton"
        Me.GeneralLaserStateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GeneralLaserStateButton.Size = New System.Drawing.Size(100, 30)
        Me.GeneralLaserStateButton.TabIndex = 1
        Me.GeneralLaserStateButton.UseVisualStyleBackColor = False
        '
        'StatusLaserOperationsGroupBox
        '
        Me.StatusLaserOperationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.Label25)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.LDILimitPictureBox)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.LDVLimitPictureBox)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.Label29)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.Label56)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.LDPLimitPictureBox)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.ModulationPictureBox)
        Me.StatusLaserOperationsGroupBox.Controls.Add(Me.Label58)
        Me.StatusLaserOperationsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.StatusLaserOperationsGroupBox.Location = New System.Drawing.Point(16, 112)
        Me.StatusLaserOperationsGroupBox.Name = "StatusLaserOperationsGroupBox"
        Me.StatusLaserOperationsGroupBox.Size = New System.Drawing.Size(216, 55)
        Me.StatusLaserOperationsGroupBox.TabIndex = 2
        Me.StatusLaserOperationsGroupBox.TabStop = False
        Me.StatusLaserOperationsGroupBox.Text = "Status"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(26, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 13)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Current Limit"
        '
        'LDILimitPictureBox
        '
        Me.LDILimitPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.LDILimitPictureBox.Location = New System.Drawing.Point(7, 14)
        Me.LDILimitPictureBox.Name = "LDILimitPictureBox"
        Me.LDILimitPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.LDILimitPictureBox.TabIndex = 6
        Me.LDILimitPictureBox.TabStop = False
        '
        'LDVLimitPictureBox
        '
        Me.LDVLimitPictureBox.Image = Global.LDCM_Version_A._1.My.Resources.Resources.StatusLEDOff
        Me.LDVLimitPictureBox.Location = New System.Drawing.Point(7, 34)
        Me.LDVLimitPictureBox.Name = "LDVLimitPictureBox"
        Me.LDVLimitPictureBox.Size = New System.Drawing.Size(17, 17)
        Me.LDVLimitPictureBox.TabIndex = 8
        Me.LDVLimitPictureBox.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
    End Sub

End Class
