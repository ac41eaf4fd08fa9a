Public Class MeasurementTests
    Inherits SessionTest

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
    End Sub

    <Fact>
    Public Sub RefreshesShowTheInstrumentsMeasurementsAtTheChosenRate()
        Attach()
        SelectTab(0)
        Ui.Run(Sub() CType(Member(Main, "RefreshRateUpDown"), NumericUpDown).Value = 3)
        Assert.Equal(3000, Ui.Run(Function() CType(Member(Main, "measureTimer"), Timer).Interval))
        Ui.Run(Sub() CType(Member(Main, "RefreshRateUpDown"), NumericUpDown).Value = 2)

        ' The General tab's refresh reads the power source and the instrument's temperature.
        Ui.Run(Sub()
                   Member(Main, "PwrSourceTextBox").Text = ""
                   Member(Main, "InstrumentTempTextBox").Text = ""
               End Sub)
        Refreshes(1)
        Assert.Equal({"External", "30.0"}, {Shown("PwrSourceTextBox"), Shown("InstrumentTempTextBox")})

        ' The Operate tab's refresh shows the outputs; the TEC warms toward its 25 C setpoint.
        SelectTab(2)
        Click("GeneralTecStateButton")
        Click("GeneralLaserStateButton")
        Refreshes(1)
        Assert.Equal({"20.000", "2.000", "1.40"}, {Shown("MeasuredLaserITextBox"), Shown("MeasuredLaserPTextBox"), Shown("MeasuredLaserVTextBox")})
        Dim first As Double = CDbl(Shown("MeasuredTecTTextBox"))
        Refreshes(1)
        Dim second As Double = CDbl(Shown("MeasuredTecTTextBox"))
        Assert.InRange(first, 22.01, 24.99)
        Assert.InRange(second, first + 0.01, 25.0)
        Assert.Equal({"Heat", "22.00", "0.00"}, {Shown("TECLabel"), Shown("MeasuredCaseTecTTextBox"), Shown("MeasuredCaseTecVTextBox")})

        ' A refresh that loses the instrument ends, and the rate can still be changed.
        SelectTab(0)
        PullPlug("/dev/ttyUSB0")
        Assert.True(Ui.WaitFor(Function() Not CBool(Member(Main, "instrumentAttached"))))
        Ui.Run(Sub() CType(Member(Main, "RefreshRateUpDown"), NumericUpDown).Value = 3, 10)
        Ui.Run(Sub() CType(Member(Main, "RefreshRateUpDown"), NumericUpDown).Value = 2)
    End Sub

End Class
