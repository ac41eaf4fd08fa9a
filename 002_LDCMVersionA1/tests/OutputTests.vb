Imports System.ComponentModel

Public Class OutputTests
    Inherits SessionTest

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The order follows the toggles below: the laser flips the first flag, the internal TEC the
    ''' second and the case TEC the third.
    ''' </summary>
    Private Function Outputs() As Boolean()
        Return {ReadFlag(48), ReadFlag(107), ReadFlag(205)}
    End Function

    <Fact>
    Public Sub ButtonsAndInstrumentMenuSwitchTheOutputs()
        Attach()
        SelectTab(2)
        Click("GeneralTecStateButton")
        Click("GeneralLaserStateButton")
        Click("GeneralCaseTecStateButton")
        Assert.Equal({True, True, True}, Outputs())

        Click("ToggleLaserOutputToolStripMenuItem")
        Assert.Equal({False, True, True}, Outputs())
        ' Switching the internal TEC off asks nothing, whereas the case TEC asks for OK, so that
        ' answer is queued before its click.
        Click("ToggleInternalTECStateToolStripMenuItem")
        Dialogs.Answer(DialogResult.OK)
        Click("ToggleCaseTECStateToolStripMenuItem")
        Assert.Equal({False, False, False}, Outputs())
        Assert.Equal({"Select OK to Disable Case TEC Output"}, Dialogs.Messages)

        Click("AllOutputsONToolStripMenuItem2")
        Assert.Equal({True, True, True}, Outputs())
        Click("AllOutputsOFFToolStripMenuItem2")
        Assert.Equal({False, False, False}, Outputs())
    End Sub

    <Fact>
    Public Sub LaserOnIsCheckedForInterlockPowerAndTheTec()
        SelectTab(2)
        ' The tab is already on Operate, so each attach, which disconnects and reconnects, lands
        ' there ready for the button presses.
        Attach("--interlock")
        Click("GeneralLaserStateButton")
        ' Over USB power the instrument refuses both laser-on and TEC-on, so all three outputs
        ' stay off.
        Attach("--usb")
        Click("GeneralLaserStateButton")
        Click("GeneralTecStateButton")
        Assert.Equal({"Interlock Is ON - Check front panel keyswitch",
                      "External Power - Laser ON requires external power",
                      "External Power - TEC ON requires external power"}, Dialogs.Messages)
        Assert.Equal({False, False, False}, Outputs())

        ' With TEC-before-laser set, the laser button offers to switch the TEC on first.
        Attach()
        SelectTab(1)
        Click("TecOnBeforeLaserCheckBox")
        SelectTab(2)
        ' Clearing drops the three refusals above, so only the question from this press remains.
        Dialogs.Clear()
        Dialogs.Answer(DialogResult.OK)
        Click("GeneralLaserStateButton")
        Assert.Equal({"TEC OFF - Instrument set to require TEC On before Turning Laser On, Continue?"}, Dialogs.Messages)
        ' OK turns the TEC on first and then the laser, while the case TEC stays off.
        Assert.Equal({True, True, False}, Outputs())
    End Sub

    ''' <summary>With flashing on, a limit the laser reaches flashes its button LED red.</summary>
    <Fact>
    Public Sub LimitReachedFlashesTheLaserButton()
        Attach()
        SelectTab(0)
        Click("FlashLimitOnCheckBox")
        SelectTab(2)
        ' Enter is used so the key handler sends the new setpoint.
        Enter("SetpointLaserIPTextBox", "150")
        Click("GeneralLaserStateButton")
        ' One refresh lets the program read the limit state before the LED is sampled.
        Refreshes(1)
        Assert.True(ReadFlag(43))
        Dim seen As New HashSet(Of String)
        ' Twelve samples 150 ms apart, about 1.8 s, catch both the red and the off image of the
        ' flash.
        For sample As Integer = 1 To 12
            seen.Add(Path.GetFileName(Ui.Run(Function() CType(Member(Main, "LaserButtonLedPictureBox"), PictureBox).ImageLocation)))
            Threading.Thread.Sleep(150)
        Next
        Assert.Contains("ButtonLEDRed.jpg", seen)
        Assert.Contains("ButtonLEDOff.jpg", seen)
        ' A second click turns flashing back off for the tests that share the session.
        Click("FlashLimitOnCheckBox")
    End Sub

    ''' <summary>Closing with the laser on offers to switch everything off; Yes does.</summary>
    <Fact>
    Public Sub ClosingOffersToSwitchTheOutputsOff()
        Attach()
        SelectTab(2)
        Click("AllOutputsONToolStripMenuItem2")
        ' The Yes is queued before the handler runs, since it asks whether to switch the outputs
        ' off.
        Dialogs.Answer(DialogResult.Yes)
        ' The handler disposes the shared timers and the port as the program ends; stand-ins take
        ' the timers' place so that this session goes on.
        Dim timers() As String = {"measureTimer", "msgTimer", "flashButtonTimer"}
        ' The running timers are kept so that they can be put back after the handler disposes the
        ' replacements.
        Dim running() As Object = Ui.Run(Function() timers.Select(Function(timer) Member(Main, timer)).ToArray())
        Ui.Run(Sub()
                   SetMember(Main, "measureTimer", New Timer())
                   SetMember(Main, "msgTimer", New Timer())
                   SetMember(Main, "flashButtonTimer", New Timers.Timer())
                   ' The handler is called directly, with arguments that do not cancel, so the
                   ' form stays open.
                   CallMember(Main, "MainForm_Closing", Main, New CancelEventArgs())
                   For index As Integer = 0 To 2
                       SetMember(Main, timers(index), running(index))
                   Next
                   SetMember(Main, "mySerialPort", New IO.Ports.SerialPort())
               End Sub)
        Assert.Equal({"Turn OFF Laser Outputs?"}, Dialogs.Messages)

        ' Connecting again reads the switched-off unit.
        Disconnect()
        ' The button reconnects, so the flags below are read fresh from the instrument after the
        ' close switched it off.
        Click("DisconnectButton")
        Assert.Equal({False, False, False}, Outputs())
    End Sub

End Class
