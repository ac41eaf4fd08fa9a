' Stand-in for the instrument, a device this machine lacks. It serves one simulated unit over its
' standard input and output, which socat joins to a pseudo-terminal (see with-instrument): the
' firmware messages of the control program and the boot-strap loader that the upgrade utilities
' program. Every answer is computed from the simulated state in Device.
Imports System.IO

Public Module Instrument

    Const SYNC_CHAR As Integer = &H80
    Const BSL_ACK As Byte = &H90
    Const BSL_NAK As Byte = &HA0
    ' The longest firmware message: a 41-character description with length, header and CRC.
    Const MAX_MESSAGE As Integer = 45

    Private input As Stream
    Private output As Stream
    Private unit As New Device()

    ''' <summary>
    ''' Options: --serial S (9 characters), --firmware MM.mm, --hardware H, --description D,
    ''' --usb (runs on USB power), --interlock (interlock engaged), --blank (erased flash, so no
    ''' firmware answers), --flash FILE (writes the 64 KiB flash image there at the end).
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        Dim flashFile As String = Nothing
        Dim index As Integer = 0

        While index < args.Length
            Select Case args(index)
                Case "--serial" : index += 1 : unit.serialNumber = args(index)
                Case "--firmware" : index += 1 : unit.firmwareVersion = args(index)
                Case "--hardware" : index += 1 : unit.hardwareNumber = args(index)
                Case "--description" : index += 1 : unit.defaultDescription = args(index)
                Case "--usb" : unit.usbPower = True
                Case "--interlock" : unit.interlock = True
                Case "--blank" : unit.EraseFlash(&H1000, &H10000)
                Case "--flash" : index += 1 : flashFile = args(index)
                Case Else
                    Console.Error.WriteLine("Instrument: unknown option " & args(index))
                    Return 2
            End Select
            index += 1
        End While
        unit.FactoryDefaults()

        input = Console.OpenStandardInput()
        output = Console.OpenStandardOutput()
        Serve()

        If flashFile IsNot Nothing Then File.WriteAllBytes(flashFile, unit.flash)
        Return 0
    End Function

    ''' <summary>
    ''' Reads messages until the line closes. A sync byte enters the boot-strap loader; any other
    ''' byte starts a firmware message, which is the running firmware's again.
    ''' </summary>
    Private Sub Serve()
        Dim first As Integer = input.ReadByte()

        While first >= 0
            If first = SYNC_CHAR Then
                Send(New Byte() {BSL_ACK})
                If Not LoaderFrame() Then Exit Sub
            ElseIf first >= 4 AndAlso first <= MAX_MESSAGE Then
                Dim msg(first - 1) As Byte
                msg(0) = CByte(first)
                If Not ReadFully(msg, 1, first - 1) Then Exit Sub
                FirmwareMessage(msg)
            End If
            first = input.ReadByte()
        End While
    End Sub

    ''' <summary>
    ''' Answers with the CRC variant the request was sent with: start value 0 or &amp;HFFFF. A request
    ''' that checks under neither is not answered, and neither is one the firmware does not know.
    ''' </summary>
    Private Sub FirmwareMessage(ByVal msg() As Byte)
        Dim crcStart As Integer
        If Crc16(msg, msg.Length, 0) = 0 Then
            crcStart = 0
        ElseIf Crc16(msg, msg.Length, &HFFFF) = 0 Then
            crcStart = &HFFFF
        Else
            Exit Sub
        End If

        Dim data(msg.Length - 5) As Byte
        Array.Copy(msg, 2, data, 0, data.Length)
        Dim payload() As Byte = unit.Handle(msg(1), data)
        If payload Is Nothing Then Exit Sub

        Dim reply(payload.Length + 2) As Byte
        reply(0) = CByte(reply.Length)
        Array.Copy(payload, 0, reply, 1, payload.Length)
        Dim crc As Integer = Crc16(reply, reply.Length - 2, crcStart)
        reply(reply.Length - 2) = CByte(crc And &HFF)
        reply(reply.Length - 1) = CByte(crc >> 8)
        Send(reply)
    End Sub

    ''' <summary>
    ''' One loader frame after its sync: 80 CMD L L AL AH LL LH data CKL CKH. Returns False when the
    ''' line closed.
    ''' </summary>
    Private Function LoaderFrame() As Boolean
        Dim head(3) As Byte
        If Not ReadFully(head, 0, 4) Then Return False
        Dim frame(head(2) + 5) As Byte
        Array.Copy(head, frame, 4)
        If Not ReadFully(frame, 4, head(2) + 2) Then Return False

        Dim length As Integer = head(2) + 4
        Dim checksum As Integer = frame(length) Or (CInt(frame(length + 1)) << 8)
        If head(0) <> SYNC_CHAR OrElse head(2) <> head(3) OrElse head(2) < 4 OrElse
           LoaderChecksum(frame, length) <> checksum Then
            Send(New Byte() {BSL_NAK})
            Return True
        End If

        Dim address As Integer = frame(4) Or (CInt(frame(5)) << 8)
        Dim info As Integer = frame(6) Or (CInt(frame(7)) << 8)
        Dim data(head(2) - 5) As Byte
        Array.Copy(frame, 8, data, 0, data.Length)

        Dim answer() As Byte = unit.Loader(head(1), address, info, data)
        If answer Is Nothing Then
            Send(New Byte() {If(unit.loaderRefused, BSL_NAK, BSL_ACK)})
        Else
            Dim crcAt As Integer = answer.Length - 2
            checksum = LoaderChecksum(answer, crcAt)
            answer(crcAt) = CByte(checksum And &HFF)
            answer(crcAt + 1) = CByte(checksum >> 8)
            Send(answer)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reflected CRC-16, polynomial &amp;H8005 (&amp;HA001 reflected), no final XOR. Over a message
    ''' that ends with its own CRC, low byte first, it gives 0.
    ''' </summary>
    Public Function Crc16(ByVal bytes() As Byte, ByVal count As Integer, ByVal start As Integer) As Integer
        Dim crc As Integer = start
        For index As Integer = 0 To count - 1
            crc = crc Xor bytes(index)
            For bit As Integer = 0 To 7
                If (crc And 1) <> 0 Then
                    crc = (crc >> 1) Xor &HA001
                Else
                    crc = crc >> 1
                End If
            Next
        Next
        Return crc
    End Function

    ''' <summary>
    ''' Even-index bytes XOR into the low byte, odd-index bytes into the high byte, all inverted.
    ''' </summary>
    Public Function LoaderChecksum(ByVal bytes() As Byte, ByVal count As Integer) As Integer
        Dim low As Integer = 0
        Dim high As Integer = 0
        For index As Integer = 0 To count - 1
            If index Mod 2 = 0 Then
                low = low Xor bytes(index)
            Else
                high = high Xor bytes(index)
            End If
        Next
        Return ((high << 8) Or low) Xor &HFFFF
    End Function

    Private Function ReadFully(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Boolean
        While count > 0
            Dim got As Integer = input.Read(buffer, offset, count)
            If got <= 0 Then Return False
            offset += got
            count -= got
        End While
        Return True
    End Function

    ' A reply reaches the port in pieces, as over a serial line: its first half, then the rest a
    ' few milliseconds later.
    Private Sub Send(ByVal bytes() As Byte)
        Dim half As Integer = (bytes.Length + 1) \ 2
        output.Write(bytes, 0, half)
        output.Flush()
        If half = bytes.Length Then Return
        Threading.Thread.Sleep(5)
        output.Write(bytes, half, bytes.Length - half)
        output.Flush()
    End Sub

End Module
