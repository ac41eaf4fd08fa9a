''' <summary>
''' Checks the system-setup tab against the simulated instrument: description and flags, identity
''' read-backs, the error list, saving and recalling settings, factory defaults and measurement
''' logging. Files go into a per-test temporary folder. Dialog answers and file paths are queued
''' before the click that needs them.
''' </summary>
Public Class SystemSetupTests
    Inherits SessionTest

    ''' <summary>
    ''' Each test instance gets a fresh random folder under the temp path. The constructor creates
    ''' it, and Dispose deletes it with its contents.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
        Directory.CreateDirectory(folder)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub DescriptionFlagsAndIdentityComeFromTheInstrument()
        ' The firmware and hardware options set what the instrument reports for its identity.
        Attach("--firmware", "02.07", "--hardware", "HW-9")
        SelectTab(0)
        Leave("UserDescriptionTextBox", "Lab 3")
        Click("FlashLimitOnCheckBox")
        Click("ButtonLockoutCheckBox")
        Assert.Equal({"Lab 3", "True", "True"}, {ReadString(11), CStr(ReadFlag(24)), CStr(ReadFlag(26))})

        For Each box As String In {"SerialNumberTextBox", "FirmwareVersionTextBox", "HardwareVersionTextBox", "InstrumentTempTextBox"}
            ' Emptying the box first means its text after the click can only come from a fresh
            ' read.
            Ui.Run(Sub() Member(Main, box).Text = "")
            Click(box)
        Next
        ' SN0000001 is the default serial number, and 30.0 is ambient 22 + 8 with the laser off.
        Assert.Equal({"SN0000001", "02.07", "HW-9", "30.0"},
                     {Shown("SerialNumberTextBox"), Shown("FirmwareVersionTextBox"), Shown("HardwareVersionTextBox"), Shown("InstrumentTempTextBox")})
        Click("FlashLimitOnCheckBox")
    End Sub

    <Fact>
    Public Sub InstrumentErrorsAreListedAndCleared()
        Attach("--usb")
        SelectTab(0)
        ' On USB power the instrument refuses outputs and queues why.
        Ui.Run(Sub()
                   CallMember(Main, "sendFlag", CByte(47), True)
                   ' On USB power the instrument queues error 18 for laser-on (header 47) and
                   ' error 19 for TEC-on (header 106) instead of switching them on.
                   CallMember(Main, "sendFlag", CByte(106), True)
               End Sub)
        Click("ErrorsTextBox")
        Assert.Equal("18 = Attempted laser output ON when operating on USB power" & vbCrLf &
                     "19 = Attempted TEC output ON when operating on USB power", Shown("ErrorsTextBox"))
        Click("ErrorsClearButton")
        Assert.Contains("--- Instrument Errors Cleared ---", Shown("ErrorsTextBox"))
        Click("ErrorsTextBox")
        Assert.Contains("--- Instrument Has NO Errors ---", Shown("ErrorsTextBox"))
    End Sub

    <Fact>
    Public Sub SavedSettingsComeBackOnRecallAndFactoryDefaultsRestoreTheInstrument()
        Dim settings As String = Path.Combine(folder, "bench.ldc")
        Attach()
        SelectTab(1)
        Enter("LaserISetpointTextBox", "42")
        Enter("MDResponsivityMaskedTextBox", "20")
        Enter("TecGainSetpointTextBox", "20")
        SelectTab(0)
        Leave("UserDescriptionTextBox", "Saved")
        Dialogs.OpenFile(settings)
        Click("SRSaveButton")
        Assert.True(File.Exists(settings))

        ' Factory defaults, asked for and confirmed, put the instrument back.
        Ui.Run(Sub() CType(Member(Main, "FactoryDefaultCheckBox"), CheckBox).Checked = True)
        Dialogs.Answer(DialogResult.Yes)
        Click("SRRecallButton")
        ' Factory values are a laser current setpoint of 20 and a responsivity and TEC gain of 10,
        ' read at headers 66, 86 and 121.
        Assert.Equal({20.0, 10.0, 10.0}, {ReadFloat(66), ReadFloat(86), ReadFloat(121)})

        ' Cathode pin 3 now; the file says pins 1-2.
        SelectTab(1)
        Click("Cathode3RadioButton")
        SelectTab(0)
        Dialogs.OpenFile(settings)
        Click("SRRecallButton")
        Assert.Equal({42.0, 20.0, 20.0}, {ReadFloat(66), ReadFloat(86), ReadFloat(121)})
        Assert.Equal({"Saved", "False"}, {ReadString(11), CStr(ReadFlag(54))})
        ' The 2.000 power setpoint was never changed in this test.
        Assert.Equal({"20.000", "2.000"}, {Shown("MDResponsivityMaskedTextBox"), Shown("LaserPSetpointTextBox")})
        Assert.Equal({True, False}, Ui.Run(Function() {CType(Member(Main, "Cathode12RadioButton"), RadioButton).Checked, CType(Member(Main, "Cathode3RadioButton"), RadioButton).Checked}))
    End Sub

    <Fact>
    Public Sub LoggingWritesTheHeaderAndALinePerRefreshUntilUnticked()
        Dim log As String = Path.Combine(folder, "log.txt")
        ' Ticks the logging box, then in the window that opens the measurements given, and saves.
        Dim logTo = Sub(file As String, measurements() As String)
                        Click("LogDataCheckBox")
                        ' Single fails unless exactly one form named LogMeasurements is open.
                        Dim logForm As Form = Ui.Run(Function() Application.OpenForms.Cast(Of Form)().Single(Function(open) open.Name = "LogMeasurements"))
                        Ui.Run(Sub()
                                   For Each box As String In {"InternalTempCheckBox", "LDICheckBox", "LDVCheckBox", "LDPCheckBox", "TecTCheckBox",
                                                              "TecVCheckBox", "TecICheckBox", "CaseTCheckBox", "CaseVCheckBox"}
                                       CType(Member(logForm, box), CheckBox).Checked = measurements.Contains(box)
                                   Next
                               End Sub)
                        Dialogs.OpenFile(file)
                        ' Invokes the button's OnClick by reflection, which raises its Click event
                        ' as a user click would.
                        Ui.Run(Sub() CallMember(Member(logForm, "saveFileButton"), "OnClick", EventArgs.Empty))
                    End Sub
        ' Returns true, true only while the box stays ticked and the program holds a log file.
        Dim logging = Function() Ui.Run(Function() {CType(Member(Main, "LogDataCheckBox"), CheckBox).Checked, Member(Main, "logFile") IsNot Nothing})
        Attach()
        SelectTab(0)
        logTo(log, {"InternalTempCheckBox", "LDICheckBox", "TecTCheckBox", "CaseVCheckBox"})
        Refreshes(2)
        Click("LogDataCheckBox")

        Dim lines() As String = File.ReadAllLines(log)
        Assert.Equal("Instrument Serial Number :, SN0000001", lines(0))
        Assert.Equal("Date / Time, Internal Instrument Temperature, Measured Laser Current, Measured TEC Temperature, Measured Case TEC Voltage", lines(1))
        ' The file holds two header lines plus one to three measurement lines, which allows for
        ' the timing of two refreshes.
        Assert.InRange(lines.Length, 3, 5)
        For Each line As String In lines.Skip(2)
            Dim columns() As String = line.Split(New String() {", "}, StringSplitOptions.None)
            ' After the date column come internal 30 C (22 + 8), a laser current of 0 with the
            ' laser off, the TEC at ambient 22 C while off, and a case TEC voltage of 0.
            Assert.Equal({"30", "0", "22", "0"}, columns.Skip(1).Select(Function(value) Math.Round(CDbl(value)).ToString()))
        Next

        ' Measurements go on after logging stops.
        Refreshes(1)
        Ui.Run(Sub() Member(Main, "PwrSourceTextBox").Text = "")
        Refreshes(1)
        Assert.Equal("External", Shown("PwrSourceTextBox"))

        ' With no measurement ticked, or a file that cannot be written, there is no logging.
        logTo(Path.Combine(folder, "none.txt"), {})
        Assert.Equal({False, False}, logging())
        logTo(Path.Combine(folder, "gone", "log.txt"), {"LDICheckBox"})
        Assert.Equal({False, False}, logging())
        ' Only the unwritable path reports a message; the empty selection gives none.
        Assert.StartsWith("Open Log File : ", Dialogs.Messages.Single())
    End Sub

End Class
