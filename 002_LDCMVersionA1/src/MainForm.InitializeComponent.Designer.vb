Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OutputStateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeLaserOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeInternalTECOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeCaseTECOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllOutputsONToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AllOutputsOFFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutLDCM4371ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsersManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OutputStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LaserOutputOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InternalLaserTECOutputOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CaseTECOutputOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllOutputsOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllOutputsOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutHelpStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LdcmTabControl = New System.Windows.Forms.TabControl
        Me.GeneralTabPage = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.SaveRecallGroupBox = New System.Windows.Forms.GroupBox
        Me.FactoryDefaultCheckBox = New System.Windows.Forms.CheckBox
        Me.SRRecallButton = New System.Windows.Forms.Button
        Me.SRSaveButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LogDataCheckBox = New System.Windows.Forms.CheckBox
        Me.RefreshRateUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.ErrorsGroupBox = New System.Windows.Forms.GroupBox
        Me.ErrorsClearButton = New System.Windows.Forms.Button
        Me.ErrorsTextBox = New System.Windows.Forms.TextBox
        Me.UserDescriptionGroupBox = New System.Windows.Forms.GroupBox
        Me.UserDescriptionTextBox = New System.Windows.Forms.TextBox
        Me.VersionGroupBox = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PwrSourceTextBox = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.InstrumentTempTextBox = New System.Windows.Forms.TextBox
        Me.SerialNumberTextBox = New System.Windows.Forms.TextBox
        Me.HardwareVersionTextBox = New System.Windows.Forms.TextBox
        Me.SerialNumberLabel = New System.Windows.Forms.Label
        Me.HardwareVersionLabel = New System.Windows.Forms.Label
        Me.FirmwareVersionLabel = New System.Windows.Forms.Label
        Me.FirmwareVersionTextBox = New System.Windows.Forms.TextBox
        Me.SystemOperationalStatesGroupBox = New System.Windows.Forms.GroupBox
        Me.ButtonLockoutCheckBox = New System.Windows.Forms.CheckBox
        Me.FlashLimitOnCheckBox = New System.Windows.Forms.CheckBox
        Me.USBCommunicationsGroupBox = New System.Windows.Forms.GroupBox
        Me.DisconnectButton = New System.Windows.Forms.Button
        Me.ChangeInstrumentProgressBar = New System.Windows.Forms.ProgressBar
        Me.PortRadioButton = New System.Windows.Forms.RadioButton
        Me.AttachedInstrumentsListBox = New System.Windows.Forms.ListBox
        Me.DescriptionRadioButton = New System.Windows.Forms.RadioButton
        Me.SerialNumberRadioButton = New System.Windows.Forms.RadioButton
        Me.ConfigTabPage = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.CaseTecAutoOnCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.CaseTecTSetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.CaseTecTSetDACNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.CaseTecOffCntrlErrorCheckBox = New System.Windows.Forms.CheckBox
        Me.CaseTecOffTLimitCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.CaseTecTLimitTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.TecTSetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.TecTSetDACNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.TecGainSetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.tecCntrlErrorCheckBox = New System.Windows.Forms.CheckBox
        Me.TecOffVLimitCheckBox = New System.Windows.Forms.CheckBox
        Me.TecOffTLimitCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.SHSCCTextBox = New System.Windows.Forms.MaskedTextBox
        Me.SHSCBTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.SHSCATextBox = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.TecTLimitTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.TecVLimitTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.TecAutoOnCheckBox = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LaserISetpointGroupBox = New System.Windows.Forms.GroupBox
        Me.LaserISetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.LaserISetpointLabel = New System.Windows.Forms.Label
        Me.LaserILimitGroupBox = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LaserVLimitLabel = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.LaserVLimitTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LaserPLimitLabel = New System.Windows.Forms.Label
        Me.LaserILimitLabel = New System.Windows.Forms.Label
        Me.LaserPLimitTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LaserILimitTextBox = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Cathode12RadioButton = New System.Windows.Forms.RadioButton
        Me.Cathode3RadioButton = New System.Windows.Forms.RadioButton
        Me.LaserModeSetGroupBox = New System.Windows.Forms.GroupBox
        Me.SetLaserModeCCRadioButton = New System.Windows.Forms.RadioButton
        Me.SetLaserModeCPRadioButton = New System.Windows.Forms.RadioButton
        Me.LaserOutOffLimitGroupBox = New System.Windows.Forms.GroupBox
        Me.LaserOffVLimitCheckBox = New System.Windows.Forms.CheckBox
        Me.LaserOffPLimitCheckBox = New System.Windows.Forms.CheckBox
        Me.LaserOffILimitCheckBox = New System.Windows.Forms.CheckBox
        Me.LaserPSetpointGroupBox = New System.Windows.Forms.GroupBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.MonitorPDBiasVButton = New System.Windows.Forms.Button
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.MDResponsivityMaskedTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.LaserPSetpointLabel = New System.Windows.Forms.Label
        Me.LaserPSetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LaserOperationalStatesGroupBox = New System.Windows.Forms.GroupBox
        Me.TecOnBeforeLaserCheckBox = New System.Windows.Forms.CheckBox
        Me.LaserAutoOnCheckBox = New System.Windows.Forms.CheckBox
        Me.LaserModSetpointGroupBox = New System.Windows.Forms.GroupBox
        Me.ModulationStateButton = New System.Windows.Forms.Button
        Me.LaserModSetDACNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.LaserModISetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LaserModVSetpointTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.LaserModSetDACLabel = New System.Windows.Forms.Label
        Me.LaserModSetpointLabel = New System.Windows.Forms.Label
        Me.OperationTabPage = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CaseButtonLEDPictureBox = New System.Windows.Forms.PictureBox
        Me.MeasuredCaseTecOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.MeasuredCaseTecVTextBox = New System.Windows.Forms.TextBox
        Me.MeasuredCaseTecTTextBox = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.CaseHCPictureBox = New System.Windows.Forms.PictureBox
        Me.CaseLabel = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.CaseTLimitPictureBox = New System.Windows.Forms.PictureBox
        Me.CaseCntrlErrorPictureBox = New System.Windows.Forms.PictureBox
        Me.GeneralCaseTecStateButton = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.LimitCaseTecTTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.SetpointCaseTecTTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TECButtonLEDPictureBox = New System.Windows.Forms.PictureBox
        Me.MeasuredTecOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.MeasuredTecTTextBox = New System.Windows.Forms.TextBox
        Me.MeasuredTecModeLabel = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.MeasuredTecVoltageLabel = New System.Windows.Forms.Label
        Me.MeasuredTecVTextBox = New System.Windows.Forms.TextBox
        Me.MeasuredTecITextBox = New System.Windows.Forms.TextBox
        Me.GeneralTecStateButton = New System.Windows.Forms.Button
        Me.StatusTecOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.TECHCPictureBox = New System.Windows.Forms.PictureBox
        Me.TECTLimitPictureBox = New System.Windows.Forms.PictureBox
        Me.TECLabel = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.TECVLimitPictureBox = New System.Windows.Forms.PictureBox
        Me.TECCntrlErrorPictureBox = New System.Windows.Forms.PictureBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.LimitTecOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LimitTecVTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LimitTecTTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LimitTecModeLabel = New System.Windows.Forms.Label
        Me.LimitTecVoltageLabel = New System.Windows.Forms.Label
        Me.SetpointTecOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.SetpointTecTTextBox = New System.Windows.Forms.MaskedTextBox
        Me.SetpointTecModeLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LaserButtonLedPictureBox = New System.Windows.Forms.PictureBox
        Me.MeasuredLaserOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.MeasuredLaserVTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GeneralMeasuredIPLabel = New System.Windows.Forms.Label
        Me.MeasuredLaserITextBox = New System.Windows.Forms.TextBox
        Me.LaserMeasuredModeLabel = New System.Windows.Forms.Label
        Me.MeasuredLaserVoltageLabel = New System.Windows.Forms.Label
        Me.MeasuredLaserPTextBox = New System.Windows.Forms.TextBox
        Me.GeneralLaserStateButton = New System.Windows.Forms.Button
        Me.StatusLaserOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.LDILimitPictureBox = New System.Windows.Forms.PictureBox
        Me.LDVLimitPictureBox = New System.Windows.Forms.PictureBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.LDPLimitPictureBox = New System.Windows.Forms.PictureBox
        Me.ModulationPictureBox = New System.Windows.Forms.PictureBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.LimitLaserOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GeneralLimitIPLabel = New System.Windows.Forms.Label
        Me.LimitLaserVTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LimitLaserIPTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LaserLimitModeLabel = New System.Windows.Forms.Label
        Me.LimitLaserVoltageLabel = New System.Windows.Forms.Label
        Me.SetpointLaserOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.GeneralSetpointIPLabel = New System.Windows.Forms.Label
        Me.SetpointLaserIPTextBox = New System.Windows.Forms.MaskedTextBox
        Me.LaserSetpointModeLabel = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.MaskedTextBox13 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.MaskedTextBox14 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.MaskedTextBox15 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown15 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.MaskedTextBox16 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown16 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.MaskedTextBox17 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown17 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.MaskedTextBox18 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown18 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.MaskedTextBox4 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.LDCMMenuStrip = New System.Windows.Forms.MenuStrip
        Me.OutputStateToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToggleLaserOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToggleInternalTECStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToggleCaseTECStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllOutputsONToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AllOutputsOFFToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutLDCM4371ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UsersManualToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.MaskedTextBox3 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.MaskedTextBox5 = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.MaskedTextBox6 = New System.Windows.Forms.MaskedTextBox
        Me.MaskedTextBox7 = New System.Windows.Forms.MaskedTextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.MaskedTextBox8 = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.MaskedTextBox9 = New System.Windows.Forms.MaskedTextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.MaskedTextBox10 = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.MaskedTextBox24 = New System.Windows.Forms.MaskedTextBox
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.MaskedTextBox25 = New System.Windows.Forms.MaskedTextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LaserModPercentNumericTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.LdcmTabControl.SuspendLayout()
        Me.GeneralTabPage.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveRecallGroupBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.RefreshRateUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ErrorsGroupBox.SuspendLayout()
        Me.UserDescriptionGroupBox.SuspendLayout()
        Me.VersionGroupBox.SuspendLayout()
        Me.SystemOperationalStatesGroupBox.SuspendLayout()
        Me.USBCommunicationsGroupBox.SuspendLayout()
        Me.ConfigTabPage.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        CType(Me.CaseTecTSetDACNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.TecTSetDACNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.LaserISetpointGroupBox.SuspendLayout()
        Me.LaserILimitGroupBox.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.LaserModeSetGroupBox.SuspendLayout()
        Me.LaserOutOffLimitGroupBox.SuspendLayout()
        Me.LaserPSetpointGroupBox.SuspendLayout()
        Me.LaserOperationalStatesGroupBox.SuspendLayout()
        Me.LaserModSetpointGroupBox.SuspendLayout()
        CType(Me.LaserModSetDACNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OperationTabPage.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.CaseButtonLEDPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MeasuredCaseTecOperationsGroupBox.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.CaseHCPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaseTLimitPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaseCntrlErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.TECButtonLEDPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MeasuredTecOperationsGroupBox.SuspendLayout()
        Me.StatusTecOperationsGroupBox.SuspendLayout()
        CType(Me.TECHCPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TECTLimitPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TECVLimitPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TECCntrlErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LimitTecOperationsGroupBox.SuspendLayout()
        Me.SetpointTecOperationsGroupBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.LaserButtonLedPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MeasuredLaserOperationsGroupBox.SuspendLayout()
        Me.StatusLaserOperationsGroupBox.SuspendLayout()
        CType(Me.LDILimitPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDVLimitPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDPLimitPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModulationPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LimitLaserOperationsGroupBox.SuspendLayout()
        Me.SetpointLaserOperationsGroupBox.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox31.SuspendLayout()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox32.SuspendLayout()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox33.SuspendLayout()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LDCMMenuStrip.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OutputStateToolStripMenuItem1
        '
        Me.OutputStateToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeLaserOutputToolStripMenuItem, Me.ChangeInternalTECOutputToolStripMenuItem, Me.ChangeCaseTECOutputToolStripMenuItem, Me.AllOutputsONToolStripMenuItem1, Me.AllOutputsOFFToolStripMenuItem1})
        Me.OutputStateToolStripMenuItem1.Name = "OutputStateToolStripMenuItem1"
        Me.OutputStateToolStripMenuItem1.Size = New System.Drawing.Size(82, 20)
        Me.OutputStateToolStripMenuItem1.Text = "Output State"
        '
        'ChangeLaserOutputToolStripMenuItem
        '
        Me.ChangeLaserOutputToolStripMenuItem.Name = "ChangeLaserOutputToolStripMenuItem"
        Me.ChangeLaserOutputToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ChangeLaserOutputToolStripMenuItem.Text = "Change Laser Output"
        '
        'ChangeInternalTECOutputToolStripMenuItem
        '
        Me.ChangeInternalTECOutputToolStripMenuItem.Name = "ChangeInternalTECOutputToolStripMenuItem"
        Me.ChangeInternalTECOutputToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ChangeInternalTECOutputToolStripMenuItem.Text = "Change Internal TEC Output"
        '
        'ChangeCaseTECOutputToolStripMenuItem
        '
        Me.ChangeCaseTECOutputToolStripMenuItem.Name = "ChangeCaseTECOutputToolStripMenuItem"
        Me.ChangeCaseTECOutputToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ChangeCaseTECOutputToolStripMenuItem.Text = "Change Case TEC Output"
        '
        'AllOutputsONToolStripMenuItem1
        '
        Me.AllOutputsONToolStripMenuItem1.Name = "AllOutputsONToolStripMenuItem1"
        Me.AllOutputsONToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.AllOutputsONToolStripMenuItem1.Text = "All Outputs ON"
        '
        'AllOutputsOFFToolStripMenuItem1
        '
        Me.AllOutputsOFFToolStripMenuItem1.Name = "AllOutputsOFFToolStripMenuItem1"
        Me.AllOutputsOFFToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.AllOutputsOFFToolStripMenuItem1.Text = "All Outputs OFF"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutLDCM4371ToolStripMenuItem, Me.UsersManualToolStripMenuItem})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutLDCM4371ToolStripMenuItem
        '
        Me.AboutLDCM4371ToolStripMenuItem.Name = "AboutLDCM4371ToolStripMenuItem"
        Me.AboutLDCM4371ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AboutLDCM4371ToolStripMenuItem.Text = "About LDCM-4371"
        '
        'UsersManualToolStripMenuItem
        '
        Me.UsersManualToolStripMenuItem.Name = "UsersManualToolStripMenuItem"
        Me.UsersManualToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.UsersManualToolStripMenuItem.Text = "User's Manual"
        '
        'OutputStateToolStripMenuItem
        '
        Me.OutputStateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LaserOutputOffToolStripMenuItem, Me.InternalLaserTECOutputOffToolStripMenuItem, Me.CaseTECOutputOffToolStripMenuItem, Me.AllOutputsOnToolStripMenuItem, Me.AllOutputsOffToolStripMenuItem})
        Me.OutputStateToolStripMenuItem.Name = "OutputStateToolStripMenuItem"
        Me.OutputStateToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.OutputStateToolStripMenuItem.Text = "Output State"
        '
        'LaserOutputOffToolStripMenuItem
        '
        Me.LaserOutputOffToolStripMenuItem.Name = "LaserOutputOffToolStripMenuItem"
        Me.LaserOutputOffToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.LaserOutputOffToolStripMenuItem.Text = "Change Laser Output"
        '
        'InternalLaserTECOutputOffToolStripMenuItem
        '
        Me.InternalLaserTECOutputOffToolStripMenuItem.Name = "InternalLaserTECOutputOffToolStripMenuItem"
        Me.InternalLaserTECOutputOffToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.InternalLaserTECOutputOffToolStripMenuItem.Text = "Change Internal TEC Output"
        '
        'CaseTECOutputOffToolStripMenuItem
        '
        Me.CaseTECOutputOffToolStripMenuItem.Name = "CaseTECOutputOffToolStripMenuItem"
        Me.CaseTECOutputOffToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CaseTECOutputOffToolStripMenuItem.Text = "Change Case TEC Output"
        '
        'AllOutputsOnToolStripMenuItem
        '
        Me.AllOutputsOnToolStripMenuItem.Name = "AllOutputsOnToolStripMenuItem"
        Me.AllOutputsOnToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AllOutputsOnToolStripMenuItem.Text = "All Outputs On"
        '
        'AllOutputsOffToolStripMenuItem
        '
        Me.AllOutputsOffToolStripMenuItem.Name = "AllOutputsOffToolStripMenuItem"
        Me.AllOutputsOffToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AllOutputsOffToolStripMenuItem.Text = "All Outputs Off"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutHelpStripMenuItem, Me.ManualToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutHelpStripMenuItem
        '
        Me.AboutHelpStripMenuItem.Name = "AboutHelpStripMenuItem"
        Me.AboutHelpStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AboutHelpStripMenuItem.Text = "About LDCM-4371"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ManualToolStripMenuItem.Text = "User Manual"
        '
        'LdcmTabControl
        '
        Me.LdcmTabControl.Controls.Add(Me.GeneralTabPage)
        Me.LdcmTabControl.Controls.Add(Me.ConfigTabPage)
        Me.LdcmTabControl.Controls.Add(Me.OperationTabPage)
        Me.LdcmTabControl.HotTrack = True
        Me.LdcmTabControl.Location = New System.Drawing.Point(0, 24)
        Me.LdcmTabControl.Name = "LdcmTabControl"
        Me.LdcmTabControl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LdcmTabControl.SelectedIndex = tabMenu.General
        Me.LdcmTabControl.Size = New System.Drawing.Size(743, 541)
        Me.LdcmTabControl.TabIndex = 1
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.BackColor = System.Drawing.Color.Transparent
        Me.GeneralTabPage.BackgroundImage = My.Resources.Resources.BrushedSilver
        Me.GeneralTabPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GeneralTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GeneralTabPage.Controls.Add(Me.PictureBox2)
        Me.GeneralTabPage.Controls.Add(Me.SaveRecallGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.GroupBox1)
        Me.GeneralTabPage.Controls.Add(Me.ErrorsGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.UserDescriptionGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.VersionGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.SystemOperationalStatesGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.USBCommunicationsGroupBox)
        Me.GeneralTabPage.Location = New System.Drawing.Point(4, 22)
        Me.GeneralTabPage.Name = "GeneralTabPage"
        Me.GeneralTabPage.Size = New System.Drawing.Size(735, 515)
        Me.GeneralTabPage.TabIndex = 3
        Me.GeneralTabPage.Text = "General"
        Me.GeneralTabPage.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.ProductPhoto3
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(188, 276)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(354, 235)
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'SaveRecallGroupBox
        '
        Me.SaveRecallGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.SaveRecallGroupBox.Controls.Add(Me.FactoryDefaultCheckBox)
        Me.SaveRecallGroupBox.Controls.Add(Me.SRRecallButton)
        Me.SaveRecallGroupBox.Controls.Add(Me.SRSaveButton)
        Me.SaveRecallGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.SaveRecallGroupBox.Location = New System.Drawing.Point(13, 201)
        Me.SaveRecallGroupBox.Name = "SaveRecallGroupBox"
        Me.SaveRecallGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveRecallGroupBox.Size = New System.Drawing.Size(217, 71)
        Me.SaveRecallGroupBox.TabIndex = 5
        Me.SaveRecallGroupBox.TabStop = False
        Me.SaveRecallGroupBox.Text = "Save/Recall Settings"
        '
        'FactoryDefaultCheckBox
        '
        Me.FactoryDefaultCheckBox.AutoSize = True
        Me.FactoryDefaultCheckBox.Location = New System.Drawing.Point(8, 45)
        Me.FactoryDefaultCheckBox.Name = "FactoryDefaultCheckBox"
        Me.FactoryDefaultCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.FactoryDefaultCheckBox.TabIndex = 39
        Me.FactoryDefaultCheckBox.Text = "Factory Defaults ____"
        Me.FactoryDefaultCheckBox.UseVisualStyleBackColor = True
        '
        'SRRecallButton
        '
        Me.SRRecallButton.BackColor = System.Drawing.Color.Transparent
        Me.SRRecallButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.SRRecallButton.Location = New System.Drawing.Point(138, 42)
        Me.SRRecallButton.Name = "SRRecallButton"
        Me.SRRecallButton.Size = New System.Drawing.Size(71, 23)
        Me.SRRecallButton.TabIndex = 3
        Me.SRRecallButton.Text = "RECALL"
        Me.SRRecallButton.UseVisualStyleBackColor = False
        '
        'SRSaveButton
        '
        Me.SRSaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SRSaveButton.Enabled = False
        Me.SRSaveButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.SRSaveButton.Location = New System.Drawing.Point(138, 12)
        Me.SRSaveButton.Name = "SRSaveButton"
        Me.SRSaveButton.Size = New System.Drawing.Size(71, 23)
        Me.SRSaveButton.TabIndex = 1
        Me.SRSaveButton.Text = "SAVE"
        Me.SRSaveButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LogDataCheckBox)
        Me.GroupBox1.Controls.Add(Me.RefreshRateUpDown)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(216, 50)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Measurement Update Frequency"
        '
        'LogDataCheckBox
        '
        Me.LogDataCheckBox.AutoSize = True
        Me.LogDataCheckBox.Location = New System.Drawing.Point(8, 22)
        Me.LogDataCheckBox.Name = "LogDataCheckBox"
        Me.LogDataCheckBox.Size = New System.Drawing.Size(116, 17)
        Me.LogDataCheckBox.TabIndex = 38
        Me.LogDataCheckBox.Text = "Log Measurements"
        Me.LogDataCheckBox.UseVisualStyleBackColor = True
        '
        'RefreshRateUpDown
        '
        Me.RefreshRateUpDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RefreshRateUpDown.Enabled = False
        Me.RefreshRateUpDown.Location = New System.Drawing.Point(122, 20)
        Me.RefreshRateUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.RefreshRateUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.RefreshRateUpDown.Name = "RefreshRateUpDown"
        Me.RefreshRateUpDown.Size = New System.Drawing.Size(41, 20)
        Me.RefreshRateUpDown.TabIndex = 2
        Me.RefreshRateUpDown.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(165, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Seconds"
        '
        'ErrorsGroupBox
        '
        Me.ErrorsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ErrorsGroupBox.Controls.Add(Me.ErrorsClearButton)
        Me.ErrorsGroupBox.Controls.Add(Me.ErrorsTextBox)
        Me.ErrorsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ErrorsGroupBox.Location = New System.Drawing.Point(468, 4)
        Me.ErrorsGroupBox.Name = "ErrorsGroupBox"
        Me.ErrorsGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ErrorsGroupBox.Size = New System.Drawing.Size(251, 268)
        Me.ErrorsGroupBox.TabIndex = 10
        Me.ErrorsGroupBox.TabStop = False
        Me.ErrorsGroupBox.Text = "Error Queue"
        '
        'ErrorsClearButton
        '
        Me.ErrorsClearButton.BackColor = System.Drawing.Color.Transparent
        Me.ErrorsClearButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ErrorsClearButton.Location = New System.Drawing.Point(90, 239)
        Me.ErrorsClearButton.Name = "ErrorsClearButton"
        Me.ErrorsClearButton.Size = New System.Drawing.Size(71, 23)
        Me.ErrorsClearButton.TabIndex = 2
        Me.ErrorsClearButton.Text = "CLEAR"
        Me.ErrorsClearButton.UseVisualStyleBackColor = False
        '
        'ErrorsTextBox
        '
        Me.ErrorsTextBox.BackColor = System.Drawing.Color.Silver
        Me.ErrorsTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ErrorsTextBox.Location = New System.Drawing.Point(5, 19)
        Me.ErrorsTextBox.MaxLength = 40
        Me.ErrorsTextBox.Multiline = True
        Me.ErrorsTextBox.Name = "ErrorsTextBox"
        Me.ErrorsTextBox.ReadOnly = True
        Me.ErrorsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.ErrorsTextBox.Size = New System.Drawing.Size(240, 214)
        Me.ErrorsTextBox.TabIndex = 1
        Me.ErrorsTextBox.WordWrap = False
        '
        'UserDescriptionGroupBox
        '
        Me.UserDescriptionGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.UserDescriptionGroupBox.Controls.Add(Me.UserDescriptionTextBox)
        Me.UserDescriptionGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.UserDescriptionGroupBox.Location = New System.Drawing.Point(236, 161)
        Me.UserDescriptionGroupBox.Name = "UserDescriptionGroupBox"
        Me.UserDescriptionGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserDescriptionGroupBox.Size = New System.Drawing.Size(226, 61)
        Me.UserDescriptionGroupBox.TabIndex = 7
        Me.UserDescriptionGroupBox.TabStop = False
        Me.UserDescriptionGroupBox.Text = "User Description"
        '
        'UserDescriptionTextBox
        '
        Me.UserDescriptionTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UserDescriptionTextBox.Enabled = False
        Me.UserDescriptionTextBox.Location = New System.Drawing.Point(5, 24)
        Me.UserDescriptionTextBox.MaxLength = 39
        Me.UserDescriptionTextBox.Name = "UserDescriptionTextBox"
        Me.UserDescriptionTextBox.Size = New System.Drawing.Size(215, 20)
        Me.UserDescriptionTextBox.TabIndex = 1
        Me.UserDescriptionTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VersionGroupBox
        '
        Me.VersionGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.VersionGroupBox.Controls.Add(Me.Label8)
        Me.VersionGroupBox.Controls.Add(Me.PwrSourceTextBox)
        Me.VersionGroupBox.Controls.Add(Me.Label27)
        Me.VersionGroupBox.Controls.Add(Me.Label15)
        Me.VersionGroupBox.Controls.Add(Me.InstrumentTempTextBox)
        Me.VersionGroupBox.Controls.Add(Me.SerialNumberTextBox)
        Me.VersionGroupBox.Controls.Add(Me.HardwareVersionTextBox)
        Me.VersionGroupBox.Controls.Add(Me.SerialNumberLabel)
        Me.VersionGroupBox.Controls.Add(Me.HardwareVersionLabel)
        Me.VersionGroupBox.Controls.Add(Me.FirmwareVersionLabel)
        Me.VersionGroupBox.Controls.Add(Me.FirmwareVersionTextBox)
        Me.VersionGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.VersionGroupBox.Location = New System.Drawing.Point(236, 4)
        Me.VersionGroupBox.Name = "VersionGroupBox"
        Me.VersionGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VersionGroupBox.Size = New System.Drawing.Size(226, 151)
        Me.VersionGroupBox.TabIndex = 6
        Me.VersionGroupBox.TabStop = False
        Me.VersionGroupBox.Text = "About Instrument"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(13, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Internal Temperature :"
        '
        'PwrSourceTextBox
        '
        Me.PwrSourceTextBox.BackColor = System.Drawing.Color.Silver
        Me.PwrSourceTextBox.Enabled = False
        Me.PwrSourceTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.PwrSourceTextBox.Location = New System.Drawing.Point(124, 94)
        Me.PwrSourceTextBox.Name = "PwrSourceTextBox"
        Me.PwrSourceTextBox.ReadOnly = True
        Me.PwrSourceTextBox.Size = New System.Drawing.Size(86, 20)
        Me.PwrSourceTextBox.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(165, 124)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "° C"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(44, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Power Source :"
        '
        'InstrumentTempTextBox
        '
        Me.InstrumentTempTextBox.BackColor = System.Drawing.Color.Silver
        Me.InstrumentTempTextBox.Enabled = False
        Me.InstrumentTempTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.InstrumentTempTextBox.Location = New System.Drawing.Point(124, 120)
        Me.InstrumentTempTextBox.Name = "InstrumentTempTextBox"
        Me.InstrumentTempTextBox.ReadOnly = True
        Me.InstrumentTempTextBox.Size = New System.Drawing.Size(41, 20)
        Me.InstrumentTempTextBox.TabIndex = 1
        Me.InstrumentTempTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SerialNumberTextBox
        '
        Me.SerialNumberTextBox.BackColor = System.Drawing.Color.Silver
        Me.SerialNumberTextBox.Enabled = False
        Me.SerialNumberTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.SerialNumberTextBox.Location = New System.Drawing.Point(125, 18)
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        Me.SerialNumberTextBox.ReadOnly = True
        Me.SerialNumberTextBox.Size = New System.Drawing.Size(86, 20)
        Me.SerialNumberTextBox.TabIndex = 1
        '
        'HardwareVersionTextBox
        '
        Me.HardwareVersionTextBox.BackColor = System.Drawing.Color.Silver
        Me.HardwareVersionTextBox.Enabled = False
        Me.HardwareVersionTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.HardwareVersionTextBox.Location = New System.Drawing.Point(125, 68)
        Me.HardwareVersionTextBox.Name = "HardwareVersionTextBox"
        Me.HardwareVersionTextBox.ReadOnly = True
        Me.HardwareVersionTextBox.Size = New System.Drawing.Size(86, 20)
        Me.HardwareVersionTextBox.TabIndex = 3
        '
        'SerialNumberLabel
        '
        Me.SerialNumberLabel.AutoSize = True
        Me.SerialNumberLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.SerialNumberLabel.Location = New System.Drawing.Point(45, 22)
        Me.SerialNumberLabel.Name = "SerialNumberLabel"
        Me.SerialNumberLabel.Size = New System.Drawing.Size(79, 13)
        Me.SerialNumberLabel.TabIndex = 3
        Me.SerialNumberLabel.Text = "Serial Number :"
        '
        'HardwareVersionLabel
        '
        Me.HardwareVersionLabel.AutoSize = True
        Me.HardwareVersionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.HardwareVersionLabel.Location = New System.Drawing.Point(27, 72)
        Me.HardwareVersionLabel.Name = "HardwareVersionLabel"
        Me.HardwareVersionLabel.Size = New System.Drawing.Size(97, 13)
        Me.HardwareVersionLabel.TabIndex = 2
        Me.HardwareVersionLabel.Text = "Hardware Version :"
        '
        'FirmwareVersionLabel
        '
        Me.FirmwareVersionLabel.AutoSize = True
        Me.FirmwareVersionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.FirmwareVersionLabel.Location = New System.Drawing.Point(31, 47)
        Me.FirmwareVersionLabel.Name = "FirmwareVersionLabel"
        Me.FirmwareVersionLabel.Size = New System.Drawing.Size(93, 13)
        Me.FirmwareVersionLabel.TabIndex = 1
        Me.FirmwareVersionLabel.Text = "Firmware Version :"
        '
        'FirmwareVersionTextBox
        '
        Me.FirmwareVersionTextBox.BackColor = System.Drawing.Color.Silver
        Me.FirmwareVersionTextBox.Enabled = False
        Me.FirmwareVersionTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.FirmwareVersionTextBox.Location = New System.Drawing.Point(125, 43)
        Me.FirmwareVersionTextBox.Name = "FirmwareVersionTextBox"
        Me.FirmwareVersionTextBox.ReadOnly = True
        Me.FirmwareVersionTextBox.Size = New System.Drawing.Size(86, 20)
        Me.FirmwareVersionTextBox.TabIndex = 2
        '
        'SystemOperationalStatesGroupBox
        '
        Me.SystemOperationalStatesGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.SystemOperationalStatesGroupBox.Controls.Add(Me.ButtonLockoutCheckBox)
        Me.SystemOperationalStatesGroupBox.Controls.Add(Me.FlashLimitOnCheckBox)
        Me.SystemOperationalStatesGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.SystemOperationalStatesGroupBox.Location = New System.Drawing.Point(236, 227)
        Me.SystemOperationalStatesGroupBox.Name = "SystemOperationalStatesGroupBox"
        Me.SystemOperationalStatesGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SystemOperationalStatesGroupBox.Size = New System.Drawing.Size(226, 45)
        Me.SystemOperationalStatesGroupBox.TabIndex = 8
        Me.SystemOperationalStatesGroupBox.TabStop = False
        Me.SystemOperationalStatesGroupBox.Text = "Front Panel Buttons"
        '
        'ButtonLockoutCheckBox
        '
        Me.ButtonLockoutCheckBox.AutoSize = True
        Me.ButtonLockoutCheckBox.Enabled = False
        Me.ButtonLockoutCheckBox.Location = New System.Drawing.Point(140, 19)
        Me.ButtonLockoutCheckBox.Name = "ButtonLockoutCheckBox"
        Me.ButtonLockoutCheckBox.Size = New System.Drawing.Size(70, 17)
        Me.ButtonLockoutCheckBox.TabIndex = 2
        Me.ButtonLockoutCheckBox.Text = "Lock-Out"
        Me.ButtonLockoutCheckBox.UseVisualStyleBackColor = True
        '
        'FlashLimitOnCheckBox
        '
        Me.FlashLimitOnCheckBox.AutoSize = True
        Me.FlashLimitOnCheckBox.Enabled = False
        Me.FlashLimitOnCheckBox.Location = New System.Drawing.Point(17, 19)
        Me.FlashLimitOnCheckBox.Name = "FlashLimitOnCheckBox"
        Me.FlashLimitOnCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.FlashLimitOnCheckBox.TabIndex = 1
        Me.FlashLimitOnCheckBox.Text = "Flash Limits"
        Me.FlashLimitOnCheckBox.UseVisualStyleBackColor = True
        '
        'USBCommunicationsGroupBox
        '
        Me.USBCommunicationsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.USBCommunicationsGroupBox.Controls.Add(Me.DisconnectButton)
        Me.USBCommunicationsGroupBox.Controls.Add(Me.ChangeInstrumentProgressBar)
        Me.USBCommunicationsGroupBox.Controls.Add(Me.PortRadioButton)
        Me.USBCommunicationsGroupBox.Controls.Add(Me.AttachedInstrumentsListBox)
        Me.USBCommunicationsGroupBox.Controls.Add(Me.DescriptionRadioButton)
        Me.USBCommunicationsGroupBox.Controls.Add(Me.SerialNumberRadioButton)
        Me.USBCommunicationsGroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.USBCommunicationsGroupBox.Location = New System.Drawing.Point(14, 4)
        Me.USBCommunicationsGroupBox.Name = "USBCommunicationsGroupBox"
        Me.USBCommunicationsGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.USBCommunicationsGroupBox.Size = New System.Drawing.Size(216, 130)
        Me.USBCommunicationsGroupBox.TabIndex = 3
        Me.USBCommunicationsGroupBox.TabStop = False
        Me.USBCommunicationsGroupBox.Text = "Connect"
        '
        'DisconnectButton
        '
        Me.DisconnectButton.BackColor = System.Drawing.Color.Transparent
        Me.DisconnectButton.BackgroundImage = My.Resources.Resources.ConnectButtonOff
        Me.DisconnectButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.DisconnectButton.Location = New System.Drawing.Point(138, 101)
        Me.DisconnectButton.Name = "DisconnectButton"
        Me.DisconnectButton.Size = New System.Drawing.Size(71, 23)
        Me.DisconnectButton.TabIndex = 1
        Me.DisconnectButton.UseVisualStyleBackColor = False
        '
        'ChangeInstrumentProgressBar
        '
        Me.ChangeInstrumentProgressBar.BackColor = System.Drawing.Color.Silver
        Me.ChangeInstrumentProgressBar.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ChangeInstrumentProgressBar.Location = New System.Drawing.Point(6, 103)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
