Public Class InstrumentListTests
    Inherits SessionTest

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
    End Sub

    Private Function Listed() As String()
        Return Ui.Run(Function() CType(Member(Main, "AttachedInstrumentsListBox"), ListBox).Items.Cast(Of Object).Select(Function(item) CStr(item)).ToArray())
    End Function

    <Fact>
    Public Sub ConnectFindsTheInstrumentAndListsItBySerialDescriptionOrPort()
        SelectTab(0)
        Attach("--serial", "SN7654321", "--description", "Bench")

        Assert.Equal({"SN7654321"}, Listed())
        Assert.Equal("SN7654321", Shown("SerialNumberTextBox"))
        Click("DescriptionRadioButton")
        Assert.Equal({"Bench"}, Listed())
        Click("PortRadioButton")
        Assert.Equal({"/dev/ttyUSB0"}, Listed())
        Click("SerialNumberRadioButton")

        ' Disconnect, then Connect with nothing attached.
        Unplug()
        Assert.Empty(Listed())
        Dialogs.Clear()
        Click("DisconnectButton")
        Assert.True(Ui.WaitFor(Function() Dialogs.Messages.Contains("No Instrument Connection Detected")))
    End Sub

    ''' <summary>
    ''' Silent serial ports listed around the instrument's do not keep the program from talking to
    ''' it: the shared port ends on the instrument's port.
    ''' </summary>
    <Fact>
    Public Sub ScanEndsOnTheInstrumentsPortAmongSilentPorts()
        Using silentBefore As New AttachedInstrument("/dev/ttyACM0", "--blank"), silentAfter As New AttachedInstrument("/dev/ttyUSB9", "--blank")
            Attach("--serial", "SN0000042")
            Assert.Equal({"SN0000042"}, Listed())
            Assert.Equal("SN0000042", ReadString(12))
            Disconnect()
        End Using
    End Sub

    <Fact>
    Public Sub PickingAnotherInstrumentSwitchesToIt()
        Attach("--serial", "SN0000001", "--description", "First")
        Disconnect()
        AttachAt("/dev/ttyUSB1", "--serial", "SN0000002", "--description", "Second")
        SelectTab(0)
        Dim serials() As String = Listed()
        Assert.Equal({"SN0000001", "SN0000002"}, serials.OrderBy(Function(serial) serial))

        ' The last instrument found is selected; the first click on the other one switches.
        Dim other As Integer = Ui.Run(Function() 1 - CType(Member(Main, "AttachedInstrumentsListBox"), ListBox).SelectedIndex)
        Ui.Run(Sub() CType(Member(Main, "AttachedInstrumentsListBox"), ListBox).SelectedIndex = other)
        Click("AttachedInstrumentsListBox")
        Assert.Equal(serials(other), Shown("SerialNumberTextBox"))
        Assert.Equal(serials(other), ReadString(12))
    End Sub

End Class
