Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MaskedTextBox10.Location = New System.Drawing.Point(77, 12)
        Me.MaskedTextBox10.Name = "MaskedTextBox10"
        Me.MaskedTextBox10.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox10.TabIndex = 1
        Me.GroupBox16.Controls.Add(Me.CheckBox4)
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(308, 82)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox16.Size = New System.Drawing.Size(208, 56)
        Me.GroupBox16.TabIndex = 4
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "TEC Operational State"
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.CheckBox4.Location = New System.Drawing.Point(16, 25)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox4.TabIndex = 1
        Me.CheckBox4.Text = "TEC Auto On"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.GroupBox24.Controls.Add(Me.CheckBox9)
        Me.GroupBox24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox24.Location = New System.Drawing.Point(309, 68)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox24.Size = New System.Drawing.Size(209, 39)
        Me.GroupBox24.TabIndex = 4
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Case TEC Operational State"
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Enabled = False
        Me.CheckBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.CheckBox9.Location = New System.Drawing.Point(15, 18)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(116, 17)
        Me.CheckBox9.TabIndex = 1
        Me.CheckBox9.Text = "Case TEC Auto On"
        Me.CheckBox9.UseVisualStyleBackColor = True
        Me.GroupBox25.Controls.Add(Me.Label100)
        Me.GroupBox25.Controls.Add(Me.Label101)
        Me.GroupBox25.Controls.Add(Me.Label102)
        Me.GroupBox25.Controls.Add(Me.MaskedTextBox24)
        Me.GroupBox25.Controls.Add(Me.NumericUpDown6)
        Me.GroupBox25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GroupBox25.Location = New System.Drawing.Point(7, 17)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox25.Size = New System.Drawing.Size(296, 51)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Case TEC Temperature Setpoint"
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(171, 28)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(21, 13)
        Me.Label100.TabIndex = 0
        Me.Label100.Text = "° C"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(216, 10)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(65, 13)
        Me.Label101.TabIndex = 3
        Me.Label101.Text = "DAC Counts"
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(4, 28)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(67, 13)
        Me.Label102.TabIndex = 2
        Me.Label102.Text = "Temperature"
        Me.MaskedTextBox24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MaskedTextBox24.Enabled = False
        Me.MaskedTextBox24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.MaskedTextBox24.Location = New System.Drawing.Point(77, 24)
        Me.MaskedTextBox24.Name = "MaskedTextBox24"
        Me.MaskedTextBox24.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox24.TabIndex = 1
        Me.NumericUpDown6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NumericUpDown6.Enabled = False
        Me.NumericUpDown6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.NumericUpDown6.Location = New System.Drawing.Point(210, 24)
        Me.NumericUpDown6.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(77, 20)
        Me.NumericUpDown6.TabIndex = 2
        Me.NumericUpDown6.ThousandsSeparator = True
        Me.GroupBox26.Controls.Add(Me.CheckBox10)
        Me.GroupBox26.Controls.Add(Me.CheckBox11)
        Me.GroupBox26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox26.Location = New System.Drawing.Point(7, 68)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox26.Size = New System.Drawing.Size(296, 39)
        Me.GroupBox26.TabIndex = 2
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Case TEC Auto Output OFF Conditions"
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Enabled = False
        Me.CheckBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CheckBox10.Location = New System.Drawing.Point(198, 18)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox10.TabIndex = 2
        Me.CheckBox10.Text = "Control Error"
        Me.CheckBox10.UseVisualStyleBackColor = True
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Enabled = False
        Me.CheckBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CheckBox11.Location = New System.Drawing.Point(16, 18)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox11.TabIndex = 1
        Me.CheckBox11.Text = "Temperature Limit"
        Me.CheckBox11.UseVisualStyleBackColor = True
        Me.GroupBox34.Controls.Add(Me.Label103)
        Me.GroupBox34.Controls.Add(Me.Label104)
        Me.GroupBox34.Controls.Add(Me.MaskedTextBox25)
        Me.GroupBox34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.GroupBox34.Location = New System.Drawing.Point(309, 17)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox34.Size = New System.Drawing.Size(208, 51)
        Me.GroupBox34.TabIndex = 3
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Case TEC Limits"
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(172, 28)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(21, 13)
        Me.Label103.TabIndex = 0
        Me.Label103.Text = "° C"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(6, 28)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(67, 13)
        Me.Label104.TabIndex = 2
        Me.Label104.Text = "Temperature"
        Me.MaskedTextBox25.BackColor = System.Drawing.Color.Gainsboro
        Me.MaskedTextBox25.Enabled = False
        Me.MaskedTextBox25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.MaskedTextBox25.Location = New System.Drawing.Point(77, 24)
        Me.MaskedTextBox25.Name = "MaskedTextBox25"
        Me.MaskedTextBox25.Size = New System.Drawing.Size(93, 20)
        Me.MaskedTextBox25.TabIndex = 1
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.Logo2
        Me.PictureBox1.Location = New System.Drawing.Point(472, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(270, 42)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        Me.LaserModPercentNumericTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LaserModPercentNumericTextBox.Enabled = False
        Me.LaserModPercentNumericTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.LaserModPercentNumericTextBox.Location = New System.Drawing.Point(130, 40)
        Me.LaserModPercentNumericTextBox.Name = "LaserModPercentNumericTextBox"
        Me.LaserModPercentNumericTextBox.Size = New System.Drawing.Size(70, 20)
        Me.LaserModPercentNumericTextBox.TabIndex = 3
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(64, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 13)
        Me.Label26.TabIndex = 12
        Me.Label26.Text = "Percentage :"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(743, 565)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LdcmTabControl)
        Me.Controls.Add(Me.LDCMMenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.LDCMMenuStrip
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "DALSALIN Technology LDCM-4371 : Controller Program"
        Me.LdcmTabControl.ResumeLayout(False)
        Me.GeneralTabPage.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveRecallGroupBox.ResumeLayout(False)
        Me.SaveRecallGroupBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.RefreshRateUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ErrorsGroupBox.ResumeLayout(False)
        Me.ErrorsGroupBox.PerformLayout()
        Me.UserDescriptionGroupBox.ResumeLayout(False)
        Me.UserDescriptionGroupBox.PerformLayout()
        Me.VersionGroupBox.ResumeLayout(False)
        Me.VersionGroupBox.PerformLayout()
        Me.SystemOperationalStatesGroupBox.ResumeLayout(False)
        Me.SystemOperationalStatesGroupBox.PerformLayout()
        Me.USBCommunicationsGroupBox.ResumeLayout(False)
        Me.USBCommunicationsGroupBox.PerformLayout()
        Me.ConfigTabPage.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        CType(Me.CaseTecTSetDACNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.TecTSetDACNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.LaserISetpointGroupBox.ResumeLayout(False)
        Me.LaserISetpointGroupBox.PerformLayout()
        Me.LaserILimitGroupBox.ResumeLayout(False)
        Me.LaserILimitGroupBox.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.LaserModeSetGroupBox.ResumeLayout(False)
        Me.LaserModeSetGroupBox.PerformLayout()
        Me.LaserOutOffLimitGroupBox.ResumeLayout(False)
        Me.LaserOutOffLimitGroupBox.PerformLayout()
        Me.LaserPSetpointGroupBox.ResumeLayout(False)
        Me.LaserPSetpointGroupBox.PerformLayout()
        Me.LaserOperationalStatesGroupBox.ResumeLayout(False)
        Me.LaserOperationalStatesGroupBox.PerformLayout()
        Me.LaserModSetpointGroupBox.ResumeLayout(False)
        Me.LaserModSetpointGroupBox.PerformLayout()
        CType(Me.LaserModSetDACNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OperationTabPage.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.CaseButtonLEDPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MeasuredCaseTecOperationsGroupBox.ResumeLayout(False)
        Me.MeasuredCaseTecOperationsGroupBox.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.CaseHCPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaseTLimitPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaseCntrlErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.TECButtonLEDPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MeasuredTecOperationsGroupBox.ResumeLayout(False)
        Me.MeasuredTecOperationsGroupBox.PerformLayout()
        Me.StatusTecOperationsGroupBox.ResumeLayout(False)
        Me.StatusTecOperationsGroupBox.PerformLayout()
        CType(Me.TECHCPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TECTLimitPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TECVLimitPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TECCntrlErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LimitTecOperationsGroupBox.ResumeLayout(False)
        Me.LimitTecOperationsGroupBox.PerformLayout()
        Me.SetpointTecOperationsGroupBox.ResumeLayout(False)
        Me.SetpointTecOperationsGroupBox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.LaserButtonLedPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MeasuredLaserOperationsGroupBox.ResumeLayout(False)
        Me.MeasuredLaserOperationsGroupBox.PerformLayout()
        Me.StatusLaserOperationsGroupBox.ResumeLayout(False)
        Me.StatusLaserOperationsGroupBox.PerformLayout()
        CType(Me.LDILimitPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDVLimitPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDPLimitPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModulationPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LimitLaserOperationsGroupBox.ResumeLayout(False)
        Me.LimitLaserOperationsGroupBox.PerformLayout()
        Me.SetpointLaserOperationsGroupBox.ResumeLayout(False)
        Me.SetpointLaserOperationsGroupBox.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LDCMMenuStrip.ResumeLayout(False)
        Me.LDCMMenuStrip.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
