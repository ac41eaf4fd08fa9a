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

    ''' <summary>Each stand-in's serial number ends in the number of its port, /dev/ttyUSB0 or 1.</summary>
    <Fact>
    Public Sub PickingAnotherInstrumentSwitchesToIt()
        Attach("--serial", "SN0000000")
        AttachAt("/dev/ttyUSB1", "--serial", "SN0000001")
        SelectTab(0)
        Dim serials() As String = Listed()
        Assert.Equal({"SN0000000", "SN0000001"}, serials.OrderBy(Function(serial) serial))
        Dim pick = Sub(index As Integer)
                       Ui.Run(Sub() CType(Member(Main, "AttachedInstrumentsListBox"), ListBox).SelectedIndex = index)
                       Click("AttachedInstrumentsListBox")
                   End Sub

        ' The last instrument found is selected; the first click on the other one switches.
        Assert.Equal(1, Ui.Run(Function() CType(Member(Main, "AttachedInstrumentsListBox"), ListBox).SelectedIndex))
        pick(0)
        Assert.Equal(serials(0), Shown("SerialNumberTextBox"))
        Assert.Equal(serials(0), ReadString(12))

        ' Picking one that was unplugged drops it from the list and stays with the one in use.
        PullPlug("/dev/ttyUSB" & serials(1).Last())
        pick(1)
        Assert.Equal({serials(0)}, Listed())
        Assert.Equal(serials(0), ReadString(12))
    End Sub

End Class
