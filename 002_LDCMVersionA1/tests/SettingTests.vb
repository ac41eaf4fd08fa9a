''' <summary>
''' Checks that values typed or clicked on the laser, TEC and operate tabs reach the simulated
''' instrument. Each value is read back at a query header one above the set header under which the
''' instrument stores it. Dialog answers are queued with Dialogs.Answer before the action that
''' raises the prompt, and Dialogs.Messages records every prompt shown. The modulation and
''' temperature tests also cover the reverse path, where setting a DAC spinner changes the setpoint
''' the instrument reports.
''' </summary>
Public Class SettingTests
    Inherits SessionTest

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
    End Sub

    <Fact>
    Public Sub OperateTabSettingsReachTheInstrument()
        Attach()
        SelectTab(2)
        Enter("SetpointLaserIPTextBox", "35")
        Leave("LimitLaserIPTextBox", "90")
        Enter("LimitLaserVTextBox", "2.2")
        Enter("SetpointTecTTextBox", "30")
        Leave("LimitTecTTextBox", "45")
        Enter("LimitTecVTextBox", "3.5")
        Enter("SetpointCaseTecTTextBox", "28")
        Leave("LimitCaseTecTTextBox", "40")
        ' Headers read back: 66 is the current setpoint, 76 and 78 the current and voltage limits,
        ' 117, 125 and 127 the TEC setpoint and limits, and 213 and 217 the case TEC's setpoint
        ' and limit. Temperature setpoints come back through a 16-bit DAC spanning -100 to 100 C,
        ' so they are rounded: 30 C becomes DAC 42598, which reads back as 30.0008.
        Assert.Equal({35.0, 90.0, 2.2, 30.0, 45.0, 3.5, 28.0, 40.0},
                     {ReadFloat(66), ReadFloat(76), ReadFloat(78), Math.Round(ReadFloat(117), 2), ReadFloat(125), ReadFloat(127), Math.Round(ReadFloat(213), 2), ReadFloat(217)})

        ' Out of range: the program offers its limit, and keeps the old value when refused.
        Dialogs.Answer(DialogResult.No)
        Enter("SetpointLaserIPTextBox", "300")
        Assert.Equal({"35.000", "35"}, {Shown("SetpointLaserIPTextBox"), CStr(ReadFloat(66))})
        Dialogs.Answer(DialogResult.Yes)
        Enter("SetpointLaserIPTextBox", "300")
        Assert.Equal(250.0, ReadFloat(66))
        ' Both attempts raised the same prompt, so the record holds it twice.
        Assert.Equal(Enumerable.Repeat("Use Laser Current Setpoint Maximum Value of 250 ?", 2), Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub LaserDetailsReachTheInstrument()
        Attach()
        SelectTab(1)
        Enter("LaserISetpointTextBox", "25")
        Enter("LaserPSetpointTextBox", "3")
        Enter("MDResponsivityMaskedTextBox", "20")
        Enter("LaserILimitTextBox", "80")
        Leave("LaserPLimitTextBox", "8")
        Enter("LaserVLimitTextBox", "2.4")
        Assert.Equal({25.0, 3.0, 20.0, 80.0, 8.0, 2.4}, {ReadFloat(66), ReadFloat(80), ReadFloat(86), ReadFloat(76), ReadFloat(84), ReadFloat(78)})

        ' Modulation: the voltage sets the current's full scale (100 x), the current and the
        ' percentage set the attenuation DAC, and the DAC sets the current.
        Enter("LaserModVSetpointTextBox", "2")
        Enter("LaserModISetpointTextBox", "50")
        ' A 2 V modulation voltage gives a 200 mA full scale, so 50 mA is 50 / 200 x 65535 =
        ' 16383.75, rounded to DAC 16384. Headers 74, 70 and 72 read the voltage, the current and
        ' the DAC.
        Assert.Equal({2.0, 50.0, 16384}, {ReadFloat(74), Math.Round(ReadFloat(70), 2), CDbl(ReadInteger(72))})
        Assert.Equal(16384D, Ui.Run(Function() CType(Member(Main, "LaserModSetDACNumericUpDown"), NumericUpDown).Value))
        Enter("LaserModPercentNumericTextBox", "25")
        ' 25 percent gives 65535 x 0.75 = 49151.25, rounded to 49151.
        Assert.Equal(49151, ReadInteger(72))
        Ui.Run(Sub() CType(Member(Main, "LaserModSetDACNumericUpDown"), NumericUpDown).Value = 32768)
        ' DAC 32768 gives 200 x 32768 / 65535 = 100.0015 mA, which rounds to 100.0 here and shows
        ' as 100.002 in the box.
        Assert.Equal({32768.0, 100.0}, {CDbl(ReadInteger(72)), Math.Round(ReadFloat(70), 2)})
        Assert.Equal("100.002", Shown("LaserModISetpointTextBox"))

        Click("SetLaserModeCPRadioButton")
        Click("Cathode3RadioButton")
        Click("ModulationStateButton")
        Click("MonitorPDBiasVButton")
        Dialogs.Answer(DialogResult.Yes)
        Click("LaserAutoOnCheckBox")
        Click("TecOnBeforeLaserCheckBox")
        Click("LaserOffILimitCheckBox")
        Click("LaserOffPLimitCheckBox")
        Click("LaserOffVLimitCheckBox")
        ' Flags are listed in click order, each read one above its set header: 56 is the mode,
        ' false for constant power. Next come 54 cathode, 50 modulation, 52 photodiode bias, 58
        ' auto-on and 22 TEC-before-laser, then 60, 64 and 62 for laser off at the current, power
        ' and voltage limits.
        Assert.Equal({False, True, True, True, True, True, True, True, True},
                     {ReadFlag(56), ReadFlag(54), ReadFlag(50), ReadFlag(52), ReadFlag(58), ReadFlag(22), ReadFlag(60), ReadFlag(64), ReadFlag(62)})
        Assert.StartsWith("WARNING *** LASER OUTPUT WILL AUTOMATICALLY TURN ON AT POWER-UP", Dialogs.Messages.Single())
    End Sub

    ''' <summary>Mode and cathode change only with the laser off: the program asks, then switches it off.</summary>
    <Fact>
    Public Sub ModeAndCathodeChangesWithTheLaserOnAskFirst()
        Attach()
        SelectTab(2)
        Click("GeneralLaserStateButton")
        SelectTab(1)
        Dialogs.Answer(DialogResult.No)
        Click("Cathode3RadioButton")
        Assert.Equal({True, False}, {ReadFlag(48), ReadFlag(54)})
        Assert.Equal({True, False}, Ui.Run(Function() {CType(Member(Main, "Cathode12RadioButton"), RadioButton).Checked, CType(Member(Main, "Cathode3RadioButton"), RadioButton).Checked}))
        Dialogs.Answer(DialogResult.Yes)
        Click("SetLaserModeCPRadioButton")
        ' The instrument ignores a mode change while the laser is on, so flag 56 reads false only
        ' because the program switched the laser off first.
        Assert.Equal({False, False}, {ReadFlag(48), ReadFlag(56)})
        Assert.Equal({"LASER ON : Do You Want To Change Cathode!", "LASER ON : Do You Want To Change Mode!"}, Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub TecAndCaseTecDetailsReachTheInstrument()
        Attach()
        SelectTab(1)
        Dim spinner = Function(name As String) CType(Member(Main, name), NumericUpDown)

        ' A temperature setpoint moves its DAC, and the DAC its setpoint, on the instrument.
        Enter("TecTSetpointTextBox", "30")
        Assert.Equal(42598D, Ui.Run(Function() spinner("TecTSetDACNumericUpDown").Value))
        Ui.Run(Sub() spinner("TecTSetDACNumericUpDown").Value = 45000)
        ' In reverse, DAC 45000 gives -100 + 45000 x 200 / 65535 = 37.33 C. Forward, 30 C gave (30
        ' + 100) / 200 x 65535 = 42597.75, rounded to 42598.
        Assert.Equal({45000, 37.33}, {CDbl(ReadInteger(119)), Math.Round(ReadFloat(117), 2)})
        Assert.Equal("37.33", Shown("TecTSetpointTextBox"))
        Leave("CaseTecTSetpointTextBox", "28")
        ' 28 C gives 128 / 200 x 65535 = 41942.4, so DAC 41942. DAC 40000 then reads back as 22.07
        ' C.
        Assert.Equal(41942D, Ui.Run(Function() spinner("CaseTecTSetDACNumericUpDown").Value))
        Ui.Run(Sub() spinner("CaseTecTSetDACNumericUpDown").Value = 40000)
        Assert.Equal({40000, 22.07}, {CDbl(ReadInteger(215)), Math.Round(ReadFloat(213), 2)})

        Enter("TecGainSetpointTextBox", "20")
        Leave("TecTLimitTextBox", "60")
        Enter("TecVLimitTextBox", "3")
        Enter("CaseTecTLimitTextBox", "45")
        Assert.Equal({20.0, 60.0, 3.0, 45.0}, {ReadFloat(121), ReadFloat(125), ReadFloat(127), ReadFloat(217)})

        Leave("SHSCATextBox", "1.2E-03")
        Leave("SHSCBTextBox", "2.5E-04")
        Leave("SHSCCTextBox", "9E-08")
        Dim constant = Function(header As Byte)
                           Dim arguments() As Object = {header, 0.0}
                           ' The constant comes back in the array's second element, so it is read
                           ' from the array after the call.
                           Ui.Run(Function() CallMember(Main, "readSteinHartConstant", arguments))
                           Return CDbl(arguments(1))
                       End Function
        Assert.Equal({0.0012, 0.00025, 0.00000009}, {constant(129), constant(131), constant(133)})

        For Each box As String In {"TecOffTLimitCheckBox", "TecOffVLimitCheckBox", "tecCntrlErrorCheckBox", "TecAutoOnCheckBox",
                                   "CaseTecOffTLimitCheckBox", "CaseTecOffCntrlErrorCheckBox", "CaseTecAutoOnCheckBox"}
            Click(box)
        Next
        ' Flags follow the box order: 111, 113 and 115 are the TEC limit and error flags, 109 is
        ' TEC auto-on, and 209, 211 and 207 are the case TEC flags.
        Assert.Equal(Enumerable.Repeat(True, 7), {ReadFlag(111), ReadFlag(113), ReadFlag(115), ReadFlag(109), ReadFlag(209), ReadFlag(211), ReadFlag(207)})
    End Sub

End Class
