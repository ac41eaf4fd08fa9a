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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.AttemptTextBox = New System.Windows.Forms.TextBox
        Me.ResponseTextBox = New System.Windows.Forms.TextBox
        Me.ReprogramProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BSLVTextBox = New System.Windows.Forms.TextBox
        Me.oldMinorVTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.oldMajorVTextBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.newMinorVTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.newMajorVTextBox = New System.Windows.Forms.TextBox
        Me.InstrumentTypeTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.FileNameTextBox = New System.Windows.Forms.TextBox
        Me.Instruments = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PortTextBox = New System.Windows.Forms.TextBox
        Me.ConnectButton = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.InstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Instruments.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AttemptTextBox)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ResponseTextBox)
        Me.GroupBox2.Controls.Add(Me.ReprogramProgressBar)
        Me.GroupBox2.Location = New System.Drawing.Point(28, 233)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 93)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Programming Status"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(230, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "of 5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(153, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Attempt :"
        '
        'AttemptTextBox
        '
        Me.AttemptTextBox.Location = New System.Drawing.Point(202, 12)
        Me.AttemptTextBox.Name = "AttemptTextBox"
        Me.AttemptTextBox.ReadOnly = True
        Me.AttemptTextBox.Size = New System.Drawing.Size(27, 20)
        Me.AttemptTextBox.TabIndex = 15
        Me.AttemptTextBox.TabStop = False
        Me.AttemptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ResponseTextBox
        '
        Me.ResponseTextBox.Location = New System.Drawing.Point(14, 38)
        Me.ResponseTextBox.Multiline = True
        Me.ResponseTextBox.Name = "ResponseTextBox"
        Me.ResponseTextBox.ReadOnly = True
        Me.ResponseTextBox.Size = New System.Drawing.Size(241, 20)
        Me.ResponseTextBox.TabIndex = 0
        Me.ResponseTextBox.TabStop = False
        Me.ResponseTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ReprogramProgressBar
        '
        Me.ReprogramProgressBar.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ReprogramProgressBar.Enabled = False
        Me.ReprogramProgressBar.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ReprogramProgressBar.Location = New System.Drawing.Point(14, 64)
        Me.ReprogramProgressBar.Maximum = 115
        Me.ReprogramProgressBar.Minimum = 1
        Me.ReprogramProgressBar.Name = "ReprogramProgressBar"
        Me.ReprogramProgressBar.Size = New System.Drawing.Size(241, 23)
        Me.ReprogramProgressBar.Step = 1
        Me.ReprogramProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ReprogramProgressBar.TabIndex = 0
        Me.ReprogramProgressBar.Value = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.BSLVTextBox)
        Me.GroupBox1.Controls.Add(Me.oldMinorVTextBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.oldMajorVTextBox)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.newMinorVTextBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.newMajorVTextBox)
        Me.GroupBox1.Controls.Add(Me.InstrumentTypeTextBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.FileNameTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 81)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 146)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Upgrade Information"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(192, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "BSL Version"
        '
        'BSLVTextBox
        '
        Me.BSLVTextBox.Location = New System.Drawing.Point(193, 57)
        Me.BSLVTextBox.Name = "BSLVTextBox"
        Me.BSLVTextBox.ReadOnly = True
        Me.BSLVTextBox.Size = New System.Drawing.Size(62, 20)
        Me.BSLVTextBox.TabIndex = 13
        Me.BSLVTextBox.TabStop = False
        Me.BSLVTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'oldMinorVTextBox
        '
        Me.oldMinorVTextBox.Location = New System.Drawing.Point(193, 119)
        Me.oldMinorVTextBox.Name = "oldMinorVTextBox"
        Me.oldMinorVTextBox.ReadOnly = True
        Me.oldMinorVTextBox.Size = New System.Drawing.Size(62, 20)
        Me.oldMinorVTextBox.TabIndex = 12
        Me.oldMinorVTextBox.TabStop = False
        Me.oldMinorVTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Old Version"
        '
        'oldMajorVTextBox
        '
        Me.oldMajorVTextBox.Location = New System.Drawing.Point(116, 119)
        Me.oldMajorVTextBox.Name = "oldMajorVTextBox"
        Me.oldMajorVTextBox.ReadOnly = True
        Me.oldMajorVTextBox.Size = New System.Drawing.Size(62, 20)
        Me.oldMajorVTextBox.TabIndex = 10
        Me.oldMajorVTextBox.TabStop = False
        Me.oldMajorVTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(208, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Minor"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(131, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Major"
        '
        'newMinorVTextBox
        '
        Me.newMinorVTextBox.Location = New System.Drawing.Point(193, 94)
        Me.newMinorVTextBox.Name = "newMinorVTextBox"
        Me.newMinorVTextBox.ReadOnly = True
        Me.newMinorVTextBox.Size = New System.Drawing.Size(62, 20)
        Me.newMinorVTextBox.TabIndex = 7
        Me.newMinorVTextBox.TabStop = False
        Me.newMinorVTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(47, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "New Version"
        '
        'newMajorVTextBox
        '
        Me.newMajorVTextBox.Location = New System.Drawing.Point(116, 94)
        Me.newMajorVTextBox.Name = "newMajorVTextBox"
        Me.newMajorVTextBox.ReadOnly = True
        Me.newMajorVTextBox.Size = New System.Drawing.Size(62, 20)
        Me.newMajorVTextBox.TabIndex = 5
        Me.newMajorVTextBox.TabStop = False
        Me.newMajorVTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InstrumentTypeTextBox
        '
        Me.InstrumentTypeTextBox.Location = New System.Drawing.Point(14, 19)
        Me.InstrumentTypeTextBox.Name = "InstrumentTypeTextBox"
        Me.InstrumentTypeTextBox.ReadOnly = True
        Me.InstrumentTypeTextBox.Size = New System.Drawing.Size(241, 20)
        Me.InstrumentTypeTextBox.TabIndex = 3
        Me.InstrumentTypeTextBox.TabStop = False
        Me.InstrumentTypeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(69, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Image File"
        '
        'FileNameTextBox
        '
        Me.FileNameTextBox.Location = New System.Drawing.Point(14, 57)
        Me.FileNameTextBox.Name = "FileNameTextBox"
        Me.FileNameTextBox.ReadOnly = True
        Me.FileNameTextBox.Size = New System.Drawing.Size(164, 20)
        Me.FileNameTextBox.TabIndex = 1
        Me.FileNameTextBox.TabStop = False
        Me.FileNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Instruments
        '
        Me.Instruments.Controls.Add(Me.Label1)
        Me.Instruments.Controls.Add(Me.PortTextBox)
        Me.Instruments.Controls.Add(Me.ConnectButton)
        Me.Instruments.Location = New System.Drawing.Point(28, 27)
        Me.Instruments.Name = "Instruments"
        Me.Instruments.Size = New System.Drawing.Size(268, 47)
        Me.Instruments.TabIndex = 1
        Me.Instruments.TabStop = False
        Me.Instruments.Text = "Communications Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Port Name"
        '
        'PortTextBox
        '
        Me.PortTextBox.Location = New System.Drawing.Point(76, 18)
        Me.PortTextBox.Name = "PortTextBox"
        Me.PortTextBox.Size = New System.Drawing.Size(59, 20)
        Me.PortTextBox.TabIndex = 1
        Me.PortTextBox.Text = "COM5"
        Me.PortTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(180, 17)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(75, 23)
        Me.ConnectButton.TabIndex = 2
        Me.ConnectButton.Text = "Connect"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Gainsboro
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstructionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(324, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'InstructionsToolStripMenuItem
        '
        Me.InstructionsToolStripMenuItem.Name = "InstructionsToolStripMenuItem"
        Me.InstructionsToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.InstructionsToolStripMenuItem.Text = "Instructions"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(324, 330)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Instruments)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "DALSALIN Technology : Programmer"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Instruments.ResumeLayout(False)
        Me.Instruments.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ResponseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Instruments As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents ReprogramProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FileNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents InstructionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstrumentTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents newMinorVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents newMajorVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents oldMinorVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents oldMajorVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BSLVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AttemptTextBox As System.Windows.Forms.TextBox

End Class
