<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogMeasurements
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogMeasurements))
        Me.InternalTempCheckBox = New System.Windows.Forms.CheckBox
        Me.LDICheckBox = New System.Windows.Forms.CheckBox
        Me.LDVCheckBox = New System.Windows.Forms.CheckBox
        Me.LDPCheckBox = New System.Windows.Forms.CheckBox
        Me.TecTCheckBox = New System.Windows.Forms.CheckBox
        Me.TecVCheckBox = New System.Windows.Forms.CheckBox
        Me.TecICheckBox = New System.Windows.Forms.CheckBox
        Me.CaseTCheckBox = New System.Windows.Forms.CheckBox
        Me.CaseVCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.saveFileButton = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'InternalTempCheckBox
        '
        Me.InternalTempCheckBox.AutoSize = True
        Me.InternalTempCheckBox.Checked = True
        Me.InternalTempCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InternalTempCheckBox.Location = New System.Drawing.Point(8, 22)
        Me.InternalTempCheckBox.Name = "InternalTempCheckBox"
        Me.InternalTempCheckBox.Size = New System.Drawing.Size(124, 17)
        Me.InternalTempCheckBox.TabIndex = 1
        Me.InternalTempCheckBox.Text = "Internal Temperature"
        Me.InternalTempCheckBox.UseVisualStyleBackColor = True
        '
        'LDICheckBox
        '
        Me.LDICheckBox.AutoSize = True
        Me.LDICheckBox.Checked = True
        Me.LDICheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LDICheckBox.Location = New System.Drawing.Point(8, 23)
        Me.LDICheckBox.Name = "LDICheckBox"
        Me.LDICheckBox.Size = New System.Drawing.Size(89, 17)
        Me.LDICheckBox.TabIndex = 3
        Me.LDICheckBox.Text = "Laser Current"
        Me.LDICheckBox.UseVisualStyleBackColor = True
        '
        'LDVCheckBox
        '
        Me.LDVCheckBox.AutoSize = True
        Me.LDVCheckBox.Checked = True
        Me.LDVCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LDVCheckBox.Location = New System.Drawing.Point(118, 23)
        Me.LDVCheckBox.Name = "LDVCheckBox"
        Me.LDVCheckBox.Size = New System.Drawing.Size(91, 17)
        Me.LDVCheckBox.TabIndex = 4
        Me.LDVCheckBox.Text = "Laser Voltage"
        Me.LDVCheckBox.UseVisualStyleBackColor = True
        '
        'LDPCheckBox
        '
        Me.LDPCheckBox.AutoSize = True
        Me.LDPCheckBox.Checked = True
        Me.LDPCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LDPCheckBox.Location = New System.Drawing.Point(209, 23)
        Me.LDPCheckBox.Name = "LDPCheckBox"
        Me.LDPCheckBox.Size = New System.Drawing.Size(85, 17)
        Me.LDPCheckBox.TabIndex = 5
        Me.LDPCheckBox.Text = "Laser Power"
        Me.LDPCheckBox.UseVisualStyleBackColor = True
        '
        'TecTCheckBox
        '
        Me.TecTCheckBox.AutoSize = True
        Me.TecTCheckBox.Checked = True
        Me.TecTCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TecTCheckBox.Location = New System.Drawing.Point(8, 23)
        Me.TecTCheckBox.Name = "TecTCheckBox"
        Me.TecTCheckBox.Size = New System.Drawing.Size(110, 17)
        Me.TecTCheckBox.TabIndex = 6
        Me.TecTCheckBox.Text = "TEC Temperature"
        Me.TecTCheckBox.UseVisualStyleBackColor = True
        '
        'TecVCheckBox
        '
        Me.TecVCheckBox.AutoSize = True
        Me.TecVCheckBox.Checked = True
        Me.TecVCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TecVCheckBox.Location = New System.Drawing.Point(118, 23)
        Me.TecVCheckBox.Name = "TecVCheckBox"
        Me.TecVCheckBox.Size = New System.Drawing.Size(86, 17)
        Me.TecVCheckBox.TabIndex = 7
        Me.TecVCheckBox.Text = "TEC Voltage"
        Me.TecVCheckBox.UseVisualStyleBackColor = True
        '
        'TecICheckBox
        '
        Me.TecICheckBox.AutoSize = True
        Me.TecICheckBox.Checked = True
        Me.TecICheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TecICheckBox.Location = New System.Drawing.Point(209, 23)
        Me.TecICheckBox.Name = "TecICheckBox"
        Me.TecICheckBox.Size = New System.Drawing.Size(84, 17)
        Me.TecICheckBox.TabIndex = 8
        Me.TecICheckBox.Text = "TEC Current"
        Me.TecICheckBox.UseVisualStyleBackColor = True
        '
        'CaseTCheckBox
        '
        Me.CaseTCheckBox.AutoSize = True
        Me.CaseTCheckBox.Checked = True
        Me.CaseTCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CaseTCheckBox.Location = New System.Drawing.Point(8, 22)
        Me.CaseTCheckBox.Name = "CaseTCheckBox"
        Me.CaseTCheckBox.Size = New System.Drawing.Size(113, 17)
        Me.CaseTCheckBox.TabIndex = 9
        Me.CaseTCheckBox.Text = "Case Temperature"
        Me.CaseTCheckBox.UseVisualStyleBackColor = True
        '
        'CaseVCheckBox
        '
        Me.CaseVCheckBox.AutoSize = True
        Me.CaseVCheckBox.Checked = True
        Me.CaseVCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CaseVCheckBox.Location = New System.Drawing.Point(209, 22)
        Me.CaseVCheckBox.Name = "CaseVCheckBox"
        Me.CaseVCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.CaseVCheckBox.TabIndex = 10
        Me.CaseVCheckBox.Text = "Case Voltage"
        Me.CaseVCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.CaseVCheckBox)
        Me.GroupBox1.Controls.Add(Me.CaseTCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 181)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 52)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Case Measurements"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.CadetBlue
        Me.GroupBox2.Controls.Add(Me.TecTCheckBox)
        Me.GroupBox2.Controls.Add(Me.TecVCheckBox)
        Me.GroupBox2.Controls.Add(Me.TecICheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(307, 52)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Internal TEC Measurements"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.GroupBox3.Controls.Add(Me.LDICheckBox)
        Me.GroupBox3.Controls.Add(Me.LDVCheckBox)
        Me.GroupBox3.Controls.Add(Me.LDPCheckBox)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 65)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(307, 52)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Laser Measurements"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox4.Controls.Add(Me.InternalTempCheckBox)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(307, 52)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Internal Instrument Temperature"
        '
        'saveFileButton
        '
        Me.saveFileButton.Location = New System.Drawing.Point(130, 244)
        Me.saveFileButton.Name = "saveFileButton"
        Me.saveFileButton.Size = New System.Drawing.Size(75, 23)
        Me.saveFileButton.TabIndex = 15
        Me.saveFileButton.Text = "Select File"
        Me.saveFileButton.UseVisualStyleBackColor = True
        '
        'LogMeasurements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 277)
        Me.Controls.Add(Me.saveFileButton)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LogMeasurements"
        Me.Text = "Log Measurements"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InternalTempCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LDICheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LDVCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LDPCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TecTCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TecVCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TecICheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaseTCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaseVCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents saveFileButton As System.Windows.Forms.Button
End Class
