' Holds the layout fields, the instrument command codes and the cached instrument state for a form
' that drives a laser and TEC controller. The designer-created controls show and edit values. The
' fields further down keep the last known value of each setting or reading. The byte constants
' name what can be set or queried. Command codes are grouped by range: general settings from 10,
' laser from 40, TEC from 100 and the case from 200. ACK, NAK, the baud rate and the polynomial
' are link-level constants kept apart from the command codes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so methods in any part of this partial class can
    ''' attach to its events with Handles clauses. Assigning a different control to one of these
    ''' fields moves those handlers to the new instance. Generated names such as Label6 or
    ''' MaskedTextBox1 say nothing about their role, so check the designer layout before reusing or
    ''' deleting one.
    ''' </summary>
    Friend WithEvents RefreshRateUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DescriptionRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SerialNumberRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents UserDescriptionTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The setpoint and limit entries are MaskedTextBox controls, so their Mask limits what can be
    ''' typed. Their Text is still a String and has to be parsed into a number before it can be
    ''' compared with a limit or sent.
    ''' </summary>
    Friend WithEvents SetpointLaserIPTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SetpointTecTTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LimitLaserIPTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LimitLaserVTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LimitTecTTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LimitTecVTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GeneralMeasuredIPLabel As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GeneralLimitIPLabel As System.Windows.Forms.Label
    Friend WithEvents GeneralSetpointIPLabel As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LaserModVSetpointTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ButtonLockoutCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    ''' <summary>
    ''' The measured-value boxes are plain TextBox controls, unlike the masked setpoint and limit
    ''' entries, so nothing restricts their text to a numeric pattern.
    ''' </summary>
    Friend WithEvents MeasuredLaserVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MeasuredTecITextBox As System.Windows.Forms.TextBox
    Friend WithEvents MeasuredTecTTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MeasuredTecModeLabel As System.Windows.Forms.Label
    Friend WithEvents MeasuredTecVoltageLabel As System.Windows.Forms.Label
    Friend WithEvents MeasuredTecVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GeneralCaseTecStateButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents SHSCATextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TecVLimitTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents TecTLimitTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents TecAutoOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox9 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox10 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox24 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox25 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LogDataCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FactoryDefaultCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TECLabel As System.Windows.Forms.Label
    Friend WithEvents CaseLabel As System.Windows.Forms.Label
    Friend WithEvents LaserModPercentNumericTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label

    ''' <summary>
    ''' &amp;H8005 is 32773 in decimal. Read as a 16-bit generator with the implied x^16 term, it is
    ''' x^16 + x^15 + x^2 + 1. It is typed Integer, so shift and XOR arithmetic with it has room
    ''' above bit 15 without overflowing a 16-bit type.
    ''' </summary>
    Private Const POLYNOMIAL As Integer = &H8005
    ''' <summary>
    ''' 6 and 21 are the ASCII acknowledge and negative-acknowledge control codes (&amp;H06 and
    ''' &amp;H15). NAK has the same value as SET_TECB4LASER, so the two cannot be told apart by
    ''' value alone.
    ''' </summary>
    Private Const ACK As Byte = 6
    Private Const NAK As Byte = 21
    ''' <summary>
    ''' 460800 is a standard serial rate. If each byte uses a 10-bit frame (start bit, 8 data bits,
    ''' stop bit), that is about 46,080 bytes per second.
    ''' </summary>
    Private Const BAUD_RATE As Integer = 460800
    ''' <summary>
    ''' INFORMATION_TITLE stays Private. WARNING_TITLE and ERROR_TITLE are Public, so other classes
    ''' can title their messages the same way.
    ''' </summary>
    Private Const INFORMATION_TITLE As String = "LDCM-4371 Information Message"
    Public Const WARNING_TITLE As String = "LDCM-4371 Warning Message"
    Public Const ERROR_TITLE As String = "LDCM-4371 Error Message"
    ''' <summary>
    ''' Every SET code except SET_FACTORY_DEFAULTS has its query exactly one above it:
    ''' SET_DESCRIPTION 10 pairs with QUERY_DESCRIPTION 11, and SET_TEC_T 116 with QUERY_TEC_SET_T
    ''' 117. Read-only values such as the serial number (12) and firmware version (13) have only a
    ''' query code. Each code in the whole list is distinct.
    ''' </summary>
    Private Const SET_DESCRIPTION As Byte = 10
    Private Const QUERY_DESCRIPTION As Byte = 11
    Private Const QUERY_SERIAL_NUMBER As Byte = 12
    Private Const QUERY_FW_VERSION As Byte = 13
    Private Const QUERY_HARDWARE_NUMBER As Byte = 14
    Private Const QUERY_INSTRUMENT_TEMP As Byte = 17
    Private Const QUERY_POWER_SOURCE As Byte = 18
    ''' <summary>
    ''' The order is reversed here: CLEAR_ERRORS (20) sits one above QUERY_ERRORS (19).
    ''' </summary>
    Private Const QUERY_ERRORS As Byte = 19
    Private Const CLEAR_ERRORS As Byte = 20
    Private Const SET_TECB4LASER As Byte = 21
    Private Const QUERY_TECB4LASER As Byte = 22
    Private Const SET_FLASH_ON_LIMIT As Byte = 23
    Private Const QUERY_FLASH_ON_LIMIT As Byte = 24
    Private Const SET_BUTTON_LOCKOUT As Byte = 25
    Private Const QUERY_BUTTON_LOCKOUT As Byte = 26
    Private Const SET_FACTORY_DEFAULTS As Byte = 27
    ''' <summary>
    ''' Numbers 67, 68, 81 and 82 are not assigned in this list, so the laser block is not
    ''' contiguous.
    ''' </summary>
    Private Const QUERY_LASER_I As Byte = 40
    Private Const QUERY_LASER_V As Byte = 41
    Private Const QUERY_LASER_P As Byte = 42
    Private Const QUERY_LASER_I_LIMIT_STATE As Byte = 43
    Private Const QUERY_LASER_V_LIMIT_STATE As Byte = 44
    Private Const QUERY_LASER_P_LIMIT_STATE As Byte = 45
    Private Const QUERY_LASER_INTERLOCK As Byte = 46
    Private Const SET_LASER_STATE As Byte = 47
    Private Const QUERY_LASER_STATE As Byte = 48
    Private Const SET_MODULATION_STATE As Byte = 49
    Private Const QUERY_MODULATION_STATE As Byte = 50
    Private Const SET_LASER_BIAS As Byte = 51
    Private Const QUERY_LASER_BIAS As Byte = 52
    ''' <summary>
    ''' The cathode pair, the responsivity pair and the ADC queries are typed Integer rather than
    ''' Byte. Their values (53 to 89, 134 to 136, 218 and 219) all fit in a byte, so narrowing them
    ''' to Byte loses nothing.
    ''' </summary>
    Private Const SET_CATHODE_TYPE As Integer = 53
    Private Const QUERY_CATHODE_TYPE As Integer = 54
    Private Const SET_LASER_MODE As Byte = 55
    Private Const QUERY_LASER_MODE As Byte = 56
    Private Const SET_LASER_AUTO_ON As Byte = 57
    Private Const QUERY_LASER_AUTO_ON As Byte = 58
    ''' <summary>
    ''' The LASER_OFF_ codes carry no SET_ prefix but still follow the pairing rule: 59 with 60, 61
    ''' with 62, 63 with 64. They are separate from the limit-state queries 43 to 45.
    ''' </summary>
    Private Const LASER_OFF_I_LIMIT_STATE As Byte = 59
    Private Const QUERY_LASER_OFF_I_LIMIT_STATE As Byte = 60
    Private Const LASER_OFF_V_LIMIT_STATE As Byte = 61
    Private Const QUERY_LASER_OFF_V_LIMIT_STATE As Byte = 62
    Private Const LASER_OFF_P_LIMIT_STATE As Byte = 63
    Private Const QUERY_LASER_OFF_P_LIMIT_STATE As Byte = 64
    Private Const SET_LASER_I As Byte = 65
    Private Const QUERY_LASER_SET_I As Byte = 66
    Private Const SET_MODULATION_CURRENT As Byte = 69
    Private Const QUERY_MODULATION_CURRENT As Byte = 70
    Private Const SET_MODULATION_ATTEN_DAC As Byte = 71
    Private Const QUERY_MODULATION_ATTEN_DAC As Byte = 72
    Private Const SET_MODULATION_VOLTAGE As Byte = 73
    Private Const QUERY_MODULATION_VOLTAGE As Byte = 74
    Private Const SET_LASER_I_LIMIT As Byte = 75
    Private Const QUERY_LASER_I_LIMIT As Byte = 76
    Private Const SET_LASER_V_LIMIT As Byte = 77
    Private Const QUERY_LASER_V_LIMIT As Byte = 78
    Private Const SET_LASER_P As Byte = 79
    Private Const QUERY_LASER_SET_P As Byte = 80
    Private Const SET_LASER_P_LIMIT As Byte = 83
    Private Const QUERY_LASER_P_LIMIT As Byte = 84
    Private Const SET_MONITOR_RESPONSIVITY As Integer = 85
    Private Const QUERY_MONITOR_RESPONSIVITY As Integer = 86
    Private Const QUERY_LASER_I_ADC As Integer = 87
    Private Const QUERY_LASER_V_ADC As Integer = 88
    Private Const QUERY_LASER_P_ADC As Integer = 89
    Private Const QUERY_TEC_T As Byte = 100
    Private Const QUERY_TEC_V As Byte = 101
    Private Const QUERY_TEC_I As Byte = 102
    Private Const QUERY_TEC_T_LIMIT_STATE As Byte = 103
    Private Const QUERY_TEC_V_LIMIT_STATE As Byte = 104
    Private Const QUERY_TEC_CNTRL_ERROR_STATE As Byte = 105
    Private Const SET_TEC_STATE As Byte = 106
    Private Const QUERY_TEC_STATE As Byte = 107
    Private Const SET_TEC_AUTO_ON As Byte = 108
    Private Const QUERY_TEC_AUTO_ON As Byte = 109
    Private Const TEC_OFF_T_LIMIT_STATE As Byte = 110
    Private Const QUERY_TEC_OFF_T_LIMIT_STATE As Byte = 111
    Private Const TEC_OFF_V_LIMIT_STATE As Byte = 112
    Private Const QUERY_TEC_OFF_V_LIMIT_STATE As Byte = 113
    Private Const TEC_OFF_CNTRL_ERROR_STATE As Byte = 114
    Private Const QUERY_TEC_OFF_CNTRL_ERROR_STATE As Byte = 115
    Private Const SET_TEC_T As Byte = 116
    Private Const QUERY_TEC_SET_T As Byte = 117
    ''' <summary>
    ''' A TEC temperature setpoint has two code pairs: one by value (116/117, matching the Double
    ''' tecT) and one by DAC count (118/119, matching the Integer tecTdac). The case block repeats
    ''' this with 212/213 and 214/215.
    ''' </summary>
    Private Const SET_TEC_T_DAC As Byte = 118
    Private Const QUERY_TEC_T_DAC As Byte = 119
    Private Const SET_TEC_GAIN As Byte = 120
    Private Const QUERY_TEC_GAIN As Byte = 121
    Private Const SET_TEC_T_LIMIT As Byte = 124
    Private Const QUERY_TEC_T_LIMIT As Byte = 125
    Private Const SET_TEC_V_LIMIT As Byte = 126
    Private Const QUERY_TEC_V_LIMIT As Byte = 127
    Private Const SET_STNHRT_HRT_CNST_A As Byte = 128
    Private Const QUERY_STNHRT_HRT_CNST_A As Byte = 129
    Private Const SET_STNHRT_HRT_CNST_B As Byte = 130
    Private Const QUERY_STNHRT_HRT_CNST_B As Byte = 131
    Private Const SET_STNHRT_HRT_CNST_C As Byte = 132
    Private Const QUERY_STNHRT_HRT_CNST_C As Byte = 133
    ''' <summary>
    ''' QUERY_TEC_HC_STATE (141) is listed ahead of 134 to 136, and 122, 123 and 137 to 140 are
    ''' unassigned. In the same way, QUERY_CASE_HC_STATE (222) comes before 218 and 219 further
    ''' down.
    ''' </summary>
    Private Const QUERY_TEC_HC_STATE As Byte = 141
    Private Const QUERY_TEC_T_ADC As Integer = 134
    Private Const QUERY_TEC_V_ADC As Integer = 135
    Private Const QUERY_TEC_I_ADC As Integer = 136
    ''' <summary>
    ''' The case block has no voltage-limit, gain or constant codes. That matches the shorter set of
    ''' case fields below.
    ''' </summary>
    Private Const QUERY_CASE_T As Byte = 200
    Private Const QUERY_CASE_V As Byte = 201
    Private Const QUERY_CASE_T_LIMIT_STATE As Byte = 202
    Private Const QUERY_CASE_CNTRL_ERROR_STATE As Byte = 203
    Private Const SET_CASE_STATE As Byte = 204
    Private Const QUERY_CASE_STATE As Byte = 205
    Private Const SET_CASE_AUTO_ON As Byte = 206
    Private Const QUERY_CASE_AUTO_ON As Byte = 207
    Private Const CASE_OFF_T_LIMIT_STATE As Byte = 208
    Private Const QUERY_CASE_OFF_T_LIMIT_STATE As Byte = 209
    Private Const CASE_OFF_CNTRL_ERROR_STATE As Byte = 210
    Private Const QUERY_CASE_OFF_CNTRL_ERROR_STATE As Byte = 211
    Private Const SET_CASE_T As Byte = 212
    Private Const QUERY_CASE_SET_T As Byte = 213
    Private Const SET_CASE_T_DAC As Byte = 214
    Private Const QUERY_CASE_T_DAC As Byte = 215
    Private Const SET_CASE_T_LIMIT As Byte = 216
    Private Const QUERY_CASE_T_LIMIT As Byte = 217
    Private Const QUERY_CASE_HC_STATE As Byte = 222
    Private Const QUERY_CASE_T_ADC As Integer = 218
    Private Const QUERY_CASE_V_ADC As Integer = 219

    ''' <summary>
    ''' description, serialNumber, firmwareVer and hardwareVer line up with query codes 11 to 14.
    ''' serialNumber is Public, so other classes can read or overwrite it directly.
    ''' </summary>
    Private directory As String
    Private description As String
    Public serialNumber As String
    Private firmwareVer As String
    Private hardwareVer As String

    ''' <summary>
    ''' These two flags line up with the query codes 24 and 26.
    ''' </summary>
    Private flashLimitCondition As Boolean
    Private buttonLockout As Boolean

    Private usbPowerSource As Boolean
    Private instrumentTemp As Double
    Private laserOn As Boolean
    Private laserInterlock As Boolean
    Private laserImode As Boolean

    Private laserModulationOn As Boolean
    ''' <summary>
    ''' A comma list under one As clause gives every name that type, so all three are Boolean. The
    ''' same holds for the other grouped declarations below.
    ''' </summary>
    Private laserAutoOn, tecOnBeforeLaser, monitorPDBiasOn As Boolean
    ''' <summary>
    ''' The limit-state flags match the queries 43 to 45, and the limit-off flags match the
    ''' LASER_OFF_ pairs 59 to 64. They come from separate codes, so keep the two sets separate.
    ''' </summary>
    Private laserIlimitState, laserPlimitState, laserVlimitState As Boolean
    Private laserIlimitOff, laserPlimitOff, laserVlimitOff As Boolean
    Private cathodePinThree As Boolean
    ''' <summary>
    ''' The measuredLaser fields match the readout queries 40 to 42. laserI and laserP are setpoints
    ''' and match the pairs 65/66 and 79/80, so a reading and its setpoint are kept in different
    ''' fields.
    ''' </summary>
    Private measuredLaserI As Double
    Private measuredLaserP As Double
    Private measuredLaserV As Double
    Private laserI As Double
    Private laserP As Double
    Private mdResponsivity As Double
    Private modulationI As Double
    ''' <summary>
    ''' Only the DAC form of the attenuation has command codes (71 and 72). modAttenPercent has no
    ''' code of its own in this list, and LaserModPercentNumericTextBox is the matching percent
    ''' entry on the form.
    ''' </summary>
    Private modAttenPercent As Double
    Private modAttenDac As Integer
    Private modulationV As Double
    Private laserIlimit As Double
    Private laserPlimit As Double
    Private laserVlimit As Double

    Private tecOn As Boolean
    Private tecAutoOn As Boolean
    Private tecHeating As Boolean
    Private tecTlimitState As Boolean
    Private tecCntrlErrorState As Boolean
    Private tecVlimitState As Boolean
    ''' <summary>
    ''' These flags match TEC_OFF_ codes 110 to 115. As with the laser, they are distinct from the
    ''' limit-state and control-error flags above, which match queries 103 to 105.
    ''' </summary>
    Private tecTlimitOff, tecCntrlErrorOff, tecVlimitOff As Boolean
    Private measuredTecT As Double
    Private measuredTecI As Double
    Private measuredTecV As Double
    Private tecT As Double
    Private tecTdac As Integer
    Private tecGain As Double
    Private tecTlimit As Double
    Private tecVlimit As Double
    ''' <summary>
    ''' The three constants are Doubles set and queried through 128 to 133, one SET/QUERY pair per
    ''' constant.
    ''' </summary>
    Private tecStnHrtCnstA As Double
    Private tecStnHrtCnstB As Double
    Private tecStnHrtCnstC As Double

    ''' <summary>
    ''' The case mirrors the TEC fields but has no voltage limit, gain or constants. Its two off
    ''' flags match CASE_OFF_ codes 208 to 211.
    ''' </summary>
    Private caseTecOn As Boolean
    Private caseTecAutoOn As Boolean
    Private caseTecHeating As Boolean
    Private caseTecTlimitState As Boolean
    Private caseTecCntrlErrorState As Boolean
    Private caseTecTlimitOff, caseTecCntrlErrorOff As Boolean
    Private measuredCaseTecT As Double
    Private measuredCaseTecV As Double
    Private caseTecT As Double
    Private caseTecTdac As Integer
    Private caseTecTlimit As Double

    ''' <summary>
    ''' logFile is declared as the abstract TextWriter, so any writer, such as a file StreamWriter
    ''' or a StringWriter, can be assigned to it. It is Nothing until something assigns it. Because
    ''' it is Public, other classes can write to it or close it.
    ''' </summary>
    Public logFile As System.IO.TextWriter
    Private logDataLine As String

End Class
