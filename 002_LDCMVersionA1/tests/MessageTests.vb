Imports System.Text

''' <summary>The message rules every job rests on: framing, CRC, NAK, timeouts, decoding, ranges, error names.</summary>
Public Class MessageTests
    Inherits SessionTest

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
    End Sub

    <Fact>
    Public Sub MessagesCarryTheirLengthAndCrcAndRepliesMustFit()
        Attach()
        ' The query is four bytes: the first two are filled in here, and the last two are left
        ' zero for txRxMsg to fill with the CRC.
        Dim query() As Byte = {4, 12, 0, 0}
        ' The reply buffer holds 21 bytes, which is room enough for the 13-byte reply. The
        ' arguments sit in an array so that what txRxMsg writes back into them can be read after
        ' the call.
        Dim arguments() As Object = {query, New Byte(20) {}, True}
        Assert.True(Ui.Run(Function() CBool(CallMember(Main, "txRxMsg", arguments))))
        ' The CRC is taken over the first two bytes and must appear in bytes 2 and 3, low byte
        ' first; for a CRC of 0x1234, the query would end 0x34, 0x12.
        Dim crc As Integer = Instrument.Crc16(query, 2, 0)
        Assert.Equal({CByte(crc And &HFF), CByte(crc >> 8)}, query.Skip(2))
        Dim reply() As Byte = CType(arguments(1), Byte())
        ' The reply begins with 13, its own length, then repeats the query's second byte, 12.
        Assert.Equal({13, 12}, reply.Take(2).Select(Function(b) CInt(b)))
        Assert.Equal("SN0000001", Encoding.ASCII.GetString(reply, 2, 9))
        ' Running the CRC over the whole reply, its two CRC bytes included, gives 0 when the reply
        ' is intact.
        Assert.Equal(0, Instrument.Crc16(reply, 13, 0))

        ' A reply longer than the buffer is dropped.
        arguments = {New Byte() {4, 12, 0, 0}, New Byte(5) {}, True}
        Ui.Run(Function() CallMember(Main, "txRxMsg", arguments))
        ' A six-byte buffer cannot take the 13-byte reply, so nothing is copied and its first byte
        ' stays 0.
        Assert.Equal(0, CType(arguments(1), Byte())(0))

        ' This is the nine-digit check string over all nine bytes.
        Dim check() As Byte = Ui.Run(Function() CType(CallMember(Main, "calcCRC", Encoding.ASCII.GetBytes("123456789"), 9), Byte()))
        Assert.Equal({CByte(&H3D), CByte(&HBB)}, check)
    End Sub

    <Fact>
    Public Sub NotAcknowledgedRepliesAreReported()
        Attach()
        ' The instrument refuses a float for a flag, and a query of a setting's set header.
        Dim flagArguments() As Object = {CByte(65), False}
        ' Each read helper answers True when the read failed, so the two asserts below expect
        ' failure.
        Dim integerArguments() As Object = {CByte(65), 0}
        Ui.Run(Sub()
                   CallMember(Main, "sendFloat", CByte(47), 1.0)
                   CallMember(Main, "sendFlag", CByte(65), True)
                   Assert.True(CBool(CallMember(Main, "readFlag", flagArguments)))
                   Assert.True(CBool(CallMember(Main, "readInteger", integerArguments)))
               End Sub)
        ' The messages come in call order, one for each refused message; the integer read reports
        ' itself as a DAC read.
        Assert.Equal({"Set Float : Not Acknowledge Received", "Set Flag : Not Acknowledge Received",
                      "Read Flag : Not Acknowledge Received", "Read DAC : Not Acknowledge Received"}, Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub FiveTimeoutsInARowDisconnect()
        Attach()
        ' Header 99 is nothing the instrument answers.
        Dim answered As List(Of Boolean) = Ui.Run(Function()
                                                       ' All five calls run in one pass on the UI thread,
                                                       ' so no other message reaches the instrument between
                                                       ' them.
                                                       Dim results As New List(Of Boolean)
                                                       For attempt As Integer = 1 To 5
                                                           results.Add(CBool(CallMember(Main, "txRxMsg", New Byte() {4, 99, 0, 0}, New Byte(5) {}, True)))
                                                       Next
                                                       Return results
                                                   End Function)
        ' The first four timeouts still return True; the fifth in a row returns False, shows the
        ' single message below and drops the connection.
        Assert.Equal({True, True, True, True, False}, answered)
        Assert.Equal({"Timeout Error : Timeout Counter = 5"}, Dialogs.Messages)
        Assert.False(Ui.Run(Function() CBool(Member(Main, "instrumentAttached"))))
    End Sub

    <Fact>
    Public Sub RepliesDecodeIntoTheirTypes()
        ' Over USB, the serial given here must come back unchanged from header 12.
        Attach("--usb", "--serial", "SN1357913")
        Assert.Equal(-999.9, ReadFloat(17))
        Assert.True(ReadFlag(18))
        Assert.False(ReadFlag(48))
        Assert.Equal(40959, ReadInteger(119))
        Assert.Equal("SN1357913", ReadString(12))
        ' readFloat rounds to the digits asked for.
        Assert.Equal(0.001, ReadFloat(129))
    End Sub

    <Fact>
    Public Sub ValidationClampsToTheSettingsRangeOrKeepsTheOldValue()
        ' The answer goes to the message box, where one comes.
        Dim validate = Function(text As String, answer As DialogResult)
                           ' The answer is queued before the call, because the message box opens
                           ' inside validateDoubleValue.
                           If answer <> DialogResult.None Then Dialogs.Answer(answer)
                           Return Ui.Run(Function()
                                             Dim box As MaskedTextBox = CType(Member(Main, "LaserISetpointTextBox"), MaskedTextBox)
                                             box.Text = text
                                             ' The first element is the old value, 20, which
                                             ' validateDoubleValue overwrites with the value it
                                             ' accepts.
                                             Dim arguments() As Object = {20.0, box, 0, "Laser Current Setpoint"}
                                             Dim changed As Boolean = CBool(CallMember(Main, "validateDoubleValue", arguments))
                                             Return String.Join(" ", changed, arguments(0), box.Text)
                                         End Function)
                       End Function
        ' 300 is above the maximum of 250; Yes takes 250, and the box is rewritten with three
        ' decimals.
        Assert.Equal("True 250 250.000", validate("300", DialogResult.Yes))
        ' -5 is below the minimum of 0; No keeps the old 20 and still counts as a change.
        Assert.Equal("True 20 20.000", validate("-5", DialogResult.No))
        ' Text that is not a number asks nothing and falls back to 20.
        Assert.Equal("True 20 20.000", validate("abc", DialogResult.None))
        ' An unchanged value reports no change and leaves the box's text unformatted.
        Assert.Equal("False 20 20", validate("20", DialogResult.None))
        Assert.Equal("True 12.5 12.500", validate("12.5", DialogResult.None))
        Assert.Equal({"Use Laser Current Setpoint Maximum Value of 250 ?", "Use Laser Current Setpoint Minimum Value of 0 ?"}, Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub ErrorCodesAreNamedOrReportedUnknown()
        Dim describe = Function(code As Byte) Ui.Run(Function() CStr(CallMember(Main, "getErrorDescription", code)))
        Assert.Equal("User attempted to enable the laser with the TEC output off", describe(55))
        Assert.Equal("User requested value less than minimum allowed for parameter", describe(53))
        Assert.Equal("Invalid memory access fault detected", describe(106))
        ' 21 has no name in the table, so the fallback text comes back.
        Assert.Equal("Error code not found", describe(21))
    End Sub

End Class
