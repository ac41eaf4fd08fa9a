' Reprograms an instrument's flash over a serial port, driven from this form. Connect checks the
' COM name and opens the port, then asks for an image file, which validateFile parses into pgmData
' blocks and checks against a CRC trailer. txFile then uses CRC-framed messages (doTxMsg) to read
' the old version and request a password, resets the target into its boot strap loader with DTR
' and RTS, and makes up to five attempts at password, erase and chunked writes through bslTxRx.
' The shared state is mySerialPort, pgmData/totalBlocks, password and fullReset, and crcInit must
' fill crcTable before any calcCRC call.
Imports System.IO.Ports
Imports System.ComponentModel

Public Class Form1
    Public Enum States
        GND
        VCC
    End Enum

    ''' <summary>
    ''' One contiguous block of image data that starts at blockAddress. pgmBytes is allocated with
    ''' 50001 slots per '@' record, and byteCnt is filled in only when the next '@' record or the
    ''' 'q' trailer is read.
    ''' </summary>
    Private Structure pgmStruct
        Public blockAddress As Integer
        Public pgmBytes As Byte()
        Public byteCnt As Integer
    End Structure

    ''' <summary>
    ''' Lookup table for CRC-16 with polynomial &amp;H8005, filled once by crcInit at load and read
    ''' by calcCRC.
    ''' </summary>
    Dim crcTable As Integer() = New Integer(255) {}
    Dim mySerialPort As SerialPort
    Dim pgmFile As IO.StreamReader
    ''' <summary>
    ''' Has 33 slots, but only indices 0 to 31 are filled and writeBSLPassword sends &amp;H20 = 32
    ''' bytes. It defaults to all &amp;HFF and is replaced by the 32 bytes the running firmware
    ''' returns in sendReprogramMsg.
    ''' </summary>
    Public password As Byte() = New Byte(32) {}
    Dim portName As String
    Dim instructionsPath As String

    ''' <summary>
    ''' Has 11 slots (0 to 10), so an image can hold at most 11 '@' blocks; a twelfth throws
    ''' IndexOutOfRangeException inside validateFile.
    ''' </summary>
    Dim pgmData As pgmStruct() = New pgmStruct(10) {}
    Dim totalBlocks As Integer
    ''' <summary>
    ''' Set when a firmware exchange with chkTimeout False throws, or after a failed attempt. When
    ''' True, txFile skips the reprogram request and uses mass erase instead of the segment erase.
    ''' </summary>
    Dim fullReset As Boolean

    Const CHK_ERASE As Boolean = False
    Const POLYNOMIAL As Integer = &H8005
    ''' <summary>
    ''' Applies only to the firmware messages; configBSLCommunications changes parity and rate on
    ''' the same port for the loader phase.
    ''' </summary>
    Const BAUD_RATE As Integer = 460800

    'BSL Command Value
    Const ACK As Byte = &H6
    Const MAX_BUFFER_SIZE As Integer = 250
    ''' <summary>
    ''' New Byte(MAX_FRAME_SIZE) gives 260 slots, exactly 8 header bytes + 250 data bytes + 2
    ''' checksum bytes for the largest frame.
    ''' </summary>
    Const MAX_FRAME_SIZE As Integer = MAX_BUFFER_SIZE + 9
    ''' <summary>
    ''' Loader command codes, placed in txFrame(1) by bslTxRx.
    ''' </summary>
    Const TX_PASSWORD As Integer = &H10
    Const TRANSMIT_BLOCK As Integer = &H12
    Const RECEIVE_BLOCK As Integer = &H14
    Const ERASE_MEMORY As Integer = &H16
    Const MASS_ERASE As Integer = &H18
    Const LOAD_PC As Integer = &H1A
    Const ERASE_CHECK As Integer = &H1C
    Const BSL_VERSION As Integer = &H1E
    Const BSL_BAUDRATE As Integer = &H20

    'BSL Msg Synchronization
    Const SYNC_CHAR As Integer = &H80
    ''' <summary>
    ''' Single byte the loader returns after a sync byte and after an accepted frame. Any other byte
    ''' counts as failure, including the 0 that bslChkAck returns on a timeout.
    ''' </summary>
    Const BSL_ACK As Integer = &H90
    Const BSL_NAK As Integer = &HA0

    'Program Constants
    Const ERROR_TITLE As String = "LDCM-4371 Programmer Error Message"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The guide is looked up in the current working directory, which may differ from the
        ' executable's folder.
        instructionsPath = My.Computer.FileSystem.CurrentDirectory & "/LDCM43xxProgrammerGuide.pdf"
        PortTextBox.Text = My.Settings.LastPortNumber
        ' Must run before any calcCRC call, because calcCRC indexes crcTable.
        crcInit()
        ConnectButton.Enabled = True
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Saved even when no connection was ever made, so the next start shows the last text
        ' typed.
        My.Settings.LastPortNumber = PortTextBox.Text

        Try
            ' mySerialPort stays Nothing until the first Connect; the Catch absorbs the resulting
            ' NullReferenceException.
            If mySerialPort.IsOpen Then mySerialPort.Close()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the MSB-first table: each byte is placed in the top of a 16-bit register and shifted
    ''' 8 times, with the polynomial XORed in whenever the top bit is set. Example: i = 1 gives
    ''' &amp;H0100, reaches &amp;H8000 after 7 shifts, and the 8th shift gives &amp;H10000 Xor
    ''' &amp;H8005 masked to &amp;H8005.
    ''' </summary>
    Private Sub crcInit()
        Dim i As Integer
        Dim j As Integer
        Dim crcRegister As Integer

        For i = 0 To 255
            crcRegister = i << 8
            For j = 0 To 7
                If ((crcRegister And &H8000) <> 0) Then
                    crcRegister = (crcRegister << 1) Xor POLYNOMIAL
                Else
                    crcRegister = crcRegister << 1
                End If
                ' Integer shifts would otherwise let the register grow past 16 bits and corrupt
                ' later entries.
                crcRegister = (crcRegister And &HFFFF)
            Next
            crcTable(i) = crcRegister
        Next
    End Sub

    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        FileNameTextBox.Text = ""
        InstrumentTypeTextBox.Text = ""
        BSLVTextBox.Text = ""
        newMajorVTextBox.Text = ""
        newMinorVTextBox.Text = ""
        oldMajorVTextBox.Text = ""
        oldMinorVTextBox.Text = ""
        ResponseTextBox.BackColor = System.Drawing.SystemColors.Control
        AttemptTextBox.Text = ""
        ReprogramProgressBar.Value = 1
        ResponseTextBox.Text = ""

        ' The whole connect, file and programming sequence runs synchronously on the UI thread, so
        ' the form repaints only where Me.Refresh is called.
        connectInstrument()
    End Sub

    Private Sub connectInstrument()
        portName = Trim(PortTextBox.Text)
        ' InStr returns 1 only when "COM" starts the name. "COM" alone fails the length test and
        ' "COMx" fails IsNumeric.
        If InStr(portName, "COM") = 1 Then
            If Len(portName) > 3 Then
                If IsNumeric(portName.Substring(3)) Then
                    mySerialPort = New IO.Ports.SerialPort(portName, BAUD_RATE, Parity.None, 8, StopBits.One)
                    Try
                        mySerialPort.ReadTimeout = 2000
                        mySerialPort.WriteTimeout = 2000
                        mySerialPort.Open()
                        ' toggleResetPin and toggleTestPin write the inverse of their argument, so
                        ' this matches toggleResetPin(False) and toggleTestPin(True).
                        mySerialPort.DtrEnable = True
                        mySerialPort.RtsEnable = False
                        ' Everything after this point, including file parsing and programming,
                        ' runs inside this Try, so any exception thrown later ends in the "Can't
                        ' Open Port" message and a full UI reset.
                        loadFile()
                    Catch ex As Exception
                        MsgBox("Can't Open Port : " & portName & vbCrLf & ex.Message)
                        resetUI(True)
                    End Try
                Else
                    MsgBox("Invalid Port Name : COM must be followed by a valid number")
                End If
            Else
                MsgBox("Invalid Port Name : COM must be followed by a valid number")
            End If
        Else
            MsgBox("Invalid Port Name : Must start with COM")
        End If
    End Sub

    ''' <summary>
    ''' errorReset True clears every displayed result; False keeps them, which the success path in
    ''' txFile uses. Port and Connect are re-enabled, DTR returns to True, and the port and file are
    ''' closed.
    ''' </summary>
    Private Sub resetUI(ByVal errorReset As Boolean)
        If errorReset Then
            FileNameTextBox.Text = ""
            InstrumentTypeTextBox.Text = ""
            BSLVTextBox.Text = ""
            newMajorVTextBox.Text = ""
            newMinorVTextBox.Text = ""
            oldMajorVTextBox.Text = ""
            oldMinorVTextBox.Text = ""
            ResponseTextBox.BackColor = System.Drawing.SystemColors.Control
            AttemptTextBox.Text = ""
            ReprogramProgressBar.Value = 1
            ResponseTextBox.Text = ""
        End If

        PortTextBox.Enabled = True
        ConnectButton.Enabled = True

        toggleResetPin(False)

        Try
            If mySerialPort.IsOpen Then
                mySerialPort.Close()
            End If
            If pgmFile IsNot Nothing Then pgmFile.Close()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sends a CRC-framed message to the running firmware. txMsg(0) is the full frame length,
    ''' including the two CRC bytes appended here, low byte first. Reads until rxLength bytes or the
    ''' reply's own length have come, and returns True only for exactly rxLength bytes whose CRC
    ''' checks.
    ''' </summary>
    Private Function doTxMsg(ByVal txMsg As Byte(), ByRef rxMsg As Byte(), ByVal rxLength As Integer, ByVal chkTimeout As Boolean) As Boolean
        Dim retCRC As Byte() = New Byte(1) {}
        Dim numBytesRead As Integer

        ' The CRC covers txMsg(0) - 2 bytes and fills the last two. Example: a 4-byte frame gets
        ' the CRC of bytes 0 to 1 written into bytes 2 and 3.
        retCRC = calcCRC(txMsg, txMsg(0) - 2)
        txMsg(txMsg(0) - 2) = retCRC(0)
        txMsg(txMsg(0) - 1) = retCRC(1)

        Try
            mySerialPort.DiscardOutBuffer()
            mySerialPort.DiscardInBuffer()
            mySerialPort.Write(txMsg, 0, txMsg(0))
            ' The first Read returns at least one byte or throws TimeoutException after the 2000
            ' ms ReadTimeout.
            numBytesRead = mySerialPort.Read(rxMsg, 0, rxLength)
            ' Stops once rxLength bytes have come or the count reaches the reply's own length
            ' byte. A reply shorter than rxLength therefore leaves the loop early and fails the
            ' length check below.
            Do While numBytesRead < rxLength And numBytesRead < rxMsg(0)
                numBytesRead += mySerialPort.Read(rxMsg, numBytesRead, rxLength - numBytesRead)
            Loop
            If numBytesRead = rxLength Then
                ' The reply's last two bytes are its CRC, low byte first, so running this
                ' reflected CRC over all rxLength bytes yields zero when the reply is intact.
                retCRC = calcCRC(rxMsg, rxLength)
                If retCRC(0) = 0 And retCRC(1) = 0 Then
                    Return True
                Else
                    MsgBox("Invalid CRC Received: Command = " + CStr(txMsg(1)))
                End If
            Else
                MsgBox("Invalid Received Message Length: Length = " + CStr(rxMsg(0)))
            End If
        Catch ex As Exception
            ' readOldVersion passes False, so a timeout there silently sets fullReset instead of
            ' showing a message, and that steers txFile to the mass-erase path.
            If chkTimeout Then
                MsgBox("Exception on Read/Write : " & ex.Message)
            Else
                fullReset = True
            End If
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Table-driven CRC-16 with initial value 0 and no final XOR. Each input byte is bit-reversed
    ''' before use and the final register is reversed over 16 bits; the result comes back low byte
    ''' first.
    ''' </summary>
    Private Function calcCRC(ByVal msg As Byte(), ByVal length As Integer) As Byte()
        Dim crcRegister As Integer = 0
        Dim crcData As Integer
        Dim idx As Integer
        Dim retCRC As Byte() = New Byte(1) {}
        Dim tableIdx As Byte

        For idx = 0 To length - 1
            ' reflectData with 7 reverses 8 bits, for example &H01 becomes &H80.
            crcData = reflectData(msg(idx), 7)
            ' Both operands are at most 255, because the register is masked to 16 bits, so CByte
            ' cannot overflow.
            tableIdx = CByte(crcData Xor (crcRegister >> 8))
            crcRegister = crcTable(tableIdx) Xor (crcRegister << 8)
            crcRegister = (crcRegister And &HFFFF)
        Next

        crcRegister = reflectData(crcRegister, 15)
        retCRC(0) = CByte(crcRegister And &HFF)
        retCRC(1) = CByte((crcRegister >> 8) And &HFF)
        Return retCRC
    End Function

    ''' <summary>
    ''' Reverses the lowest nBits + 1 bits, because the loop runs 0 To nBits inclusive. Example:
    ''' nBits 7 and data &amp;H03 set bits 7 and 6, giving &amp;HC0.
    ''' </summary>
    Private Function reflectData(ByVal data As Integer, ByVal nBits As Byte) As Integer
        Dim reflection As Integer = 0
        Dim idx As Integer

        For idx = 0 To nBits
            If (data And 1) Then
                reflection = reflection Or (1 << (nBits - idx))
            End If
            data = data >> 1
        Next
        Return reflection
    End Function

    Private Sub loadFile()
        Dim fileDiag As New OpenFileDialog

        fileDiag.Title = "Open DALSALIN Technology Instrument Image File"
        fileDiag.Filter = "DALSALIN image files (*.dalsalin)|*.dalsalin|All files (*.*)|*.*"
        ' Cancelling the dialog resets the UI and closes the port; on OK the chain goes on to
        ' validateFile and then txFile.
        If fileDiag.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The reader stays open until validateFile closes it at the 'q' trailer or resetUI
                ' closes it.
                pgmFile = New IO.StreamReader(fileDiag.FileName)
            Catch ex As Exception
                MsgBox("Error Opening Program File" & vbCrLf & ex.Message)
                resetUI(True)
                Return
            End Try

            If validateFile() Then
                displayFileInfo(fileDiag.SafeFileName)
                ResponseTextBox.BackColor = System.Drawing.SystemColors.Control
                ResponseTextBox.Text = ""
                Me.Refresh()

                txFile()
            Else
                resetUI(True)
            End If
        Else
            resetUI(True)
        End If
    End Sub

    ''' <summary>
    ''' Expects names like PPPMM?mm: a 3-character product code, major at 3-4, minor at 6-7. A
    ''' shorter name shows what it has.
    ''' </summary>
    Private Sub displayFileInfo(ByVal fileName As String)
        Dim product As String

        FileNameTextBox.Text = fileName
        product = Mid(fileName, 1, 3)

        ' Only these two product codes fill the new-version boxes; any other prefix shows N/A and
        ' returns.
        Select Case product
            Case "L71"
                InstrumentTypeTextBox.Text = "LDCM-4371 Laser Diode Controller Mount"
            Case "L81"
                InstrumentTypeTextBox.Text = "LDCM-4381 Laser Diode Controller Mount"
            Case Else
                InstrumentTypeTextBox.Text = "Unknown"
                newMajorVTextBox.Text = "N/A"
                newMinorVTextBox.Text = "N/A"
                oldMajorVTextBox.Text = "N/A"
                oldMinorVTextBox.Text = "N/A"
                Return
        End Select
        newMajorVTextBox.Text = Mid(fileName, 4, 2)
        newMinorVTextBox.Text = Mid(fileName, 7, 2)
    End Sub

    ''' <summary>
    ''' Reads '@' records (an "@" plus 4 hex digits, which starts a block) and data records (up to
    ''' 16 space-separated hex bytes) until a 'q' trailer carrying two hex CRC bytes. It returns
    ''' True only when that trailer's CRC matches; parse exceptions propagate to connectInstrument's
    ''' handler.
    ''' </summary>
    Private Function validateFile() As Boolean
        Dim foundCRC As Boolean = False
        Dim byteCntr As Integer
        Dim inputRecord As String
        Dim crcCompare As String = ""
        Dim calculatedCRC As Byte() = New Byte(1) {}
        Dim pgmCRC As Byte() = New Byte(1) {}
        Dim byteArray As Byte()
        Dim byteList As String()
        Dim byteRcrd As Integer

        totalBlocks = 0
        Do
            inputRecord = pgmFile.ReadLine

            ' A blank line or end of file before the 'q' trailer fails the file.
            If inputRecord Is Nothing OrElse inputRecord.Length = 0 Then
                errorCondition("Invalid File Format Detected (Zero Read)")
                Exit Do
            End If

            If String.Compare(inputRecord.Substring(0, 1), "q") = 0 Then
                crcCompare = crcCompare & "q"
                ' The CRC text is every earlier line joined with no separators, plus "q", encoded
                ' as UTF-16. Passing crcCompare.Length means only the first Length bytes of that
                ' encoding are covered, which is the first half, at two bytes per character.
                byteArray = System.Text.Encoding.Unicode.GetBytes(crcCompare)
                calculatedCRC = calcCRC(byteArray, crcCompare.Length)
                ' The trailer must be exactly 7 characters, with hex at positions 2-3 and 5-6. Any
                ' other length shows the calculated values and returns False.
                If inputRecord.Length = 7 Then
                    pgmCRC(0) = System.Convert.ToByte(inputRecord.Substring(2, 2), 16)
                    pgmCRC(1) = System.Convert.ToByte(inputRecord.Substring(5, 2), 16)
                    If pgmCRC(0) = calculatedCRC(0) And pgmCRC(1) = calculatedCRC(1) Then
                        ' The last block's count is set only here, so a 'q' before any '@' record
                        ' indexes -1 and throws.
                        pgmData(totalBlocks - 1).byteCnt = byteCntr
                        foundCRC = True
                    Else
                        errorCondition("Corrupted File Detected (CRC Mismatch)")
                        MsgBox("CRC Values : Byte(0) = " & Hex(calculatedCRC(0)) & " Byte(1) = " & Hex(calculatedCRC(1)), MsgBoxStyle.Critical, "CALCULATED CRC VALUES")
                    End If
                Else
                    MsgBox("CRC Values : Byte(0) = " & Hex(calculatedCRC(0)) & " Byte(1) = " & Hex(calculatedCRC(1)), MsgBoxStyle.Critical, "CALCULATED CRC VALUES")
                End If
                pgmFile.Close()
                Exit Do
            End If

            If String.Compare(inputRecord.Substring(0, 1), "@") = 0 Then
                If Not (inputRecord.Length = 5) Then
                    errorCondition("Invalid File Format Detected (Address Size)")
                    Exit Do
                End If
                ' Example: "@FE00" gives blockAddress 65024.
                pgmData(totalBlocks).blockAddress = System.Convert.ToInt32(inputRecord.Substring(1, 4), 16)
                pgmData(totalBlocks).pgmBytes = New Byte(50000) {}
                ' A nonzero count converts to True, so this closes out the previous block's byte
                ' count; it is skipped for the first '@' record.
                If (totalBlocks) Then
                    pgmData(totalBlocks - 1).byteCnt = byteCntr
                End If
                byteCntr = 0
                totalBlocks = totalBlocks + 1
            Else
                ' Splits into at most 16 pieces and drops empty ones. A data line before any '@'
                ' record indexes -1 and throws.
                byteList = inputRecord.Split(New [Char]() {" "c}, 16, StringSplitOptions.RemoveEmptyEntries)
                For byteRcrd = 0 To byteList.Count - 1
                    pgmData(totalBlocks - 1).pgmBytes(byteCntr) = System.Convert.ToByte(byteList(byteRcrd), 16)
                    byteCntr = byteCntr + 1
                Next
            End If
            ' '@' lines are also appended, so they are covered by the trailer CRC.
            crcCompare = crcCompare & inputRecord
        Loop

        Return foundCRC
    End Function

    Private Sub txFile()
        Dim loopCntr As Integer

        AttemptTextBox.Text = "1"
        fullReset = False

        For i As Integer = 0 To 31
            password(i) = &HFF
        Next

        ' A timeout here sets fullReset, which skips the reprogram request below.
        readOldVersion()

        If Not fullReset Then
            ' sendReprogramMsg returns True on failure, and programming is abandoned.
            If sendReprogramMsg() Then
                resetUI(True)
                Return
            End If
        End If

        PortTextBox.Enabled = False
        ConnectButton.Enabled = False

        bslReset()
        configBSLCommunications()
        If verifyBSLVersion() Then
            ' Up to five attempts. Attempts 2 to 5 reset the bar, wait 1 s, and repeat the reset
            ' and loader configuration before retrying.
            For loopCntr = 1 To 5
                If loopCntr <> 1 Then
                    ReprogramProgressBar.Value = 1
                    AttemptTextBox.Text = loopCntr
                    System.Threading.Thread.Sleep(1000)

                    toggleResetPin(False)
                    bslReset()
                    configBSLCommunications()
                End If

                If fullReset Then
                    ' The mass erase result is not checked; the attempt goes on to the password
                    ' either way.
                    massEraseMemory()
                End If

                If writeBSLPassword() Then
                    ' Segment erase is used only while fullReset is False, which means only on a
                    ' first attempt that followed a successful password request.
                    If Not fullReset Then
                        If eraseMemory() Then
                            If writeData() Then
                                resetUI(False)
                                Return
                            End If
                        End If
                    Else
                        If writeData() Then
                            resetUI(False)
                            Return
                        End If
                    End If
                End If

                ' Any failure switches later attempts to mass erase with the all-&HFF password.
                fullReset = True

                For i As Integer = 0 To 31
                    password(i) = &HFF
                Next
            Next
            MsgBox("Error - Programming Failed", MsgBoxStyle.Critical, "Fatal Error")
        Else
            MsgBox("Error - Unable to verify BSL Version", MsgBoxStyle.Critical, "Fatal Error")
        End If

        resetUI(True)
    End Sub

    Private Function chkExternalPwr() As Boolean
        Dim msgLength As Byte = 4

        Dim txMsg As Byte() = New Byte(msgLength - 1) {}
        Dim rxMsg As Byte() = New Byte(msgLength + 1) {}

        txMsg(0) = msgLength
        txMsg(1) = 18
        txMsg(2) = 0
        txMsg(3) = 0
        If doTxMsg(txMsg, rxMsg, 5, False) Then
            If rxMsg(2) = 0 Then
                MsgBox("Attention: Please Ensure External Power Is Switched OFF", MsgBoxStyle.Critical, "ERROR DETECTED")
            Else
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Expects a 9-byte reply whose text payload looks like "MM?mm". Example: with length byte 9,
    ''' getPayloadString takes indices 2 to 6, five characters, split into major 0-1 and minor 3-4.
    ''' </summary>
    Private Sub readOldVersion()
        Dim msgLength As Byte = 4
        Dim oldVersion As String
        Dim txMsg As Byte() = New Byte(msgLength - 1) {}
        Dim rxMsg As Byte() = New Byte(msgLength + 5) {}

        txMsg(0) = msgLength
        txMsg(1) = &HD
        txMsg(2) = 0
        txMsg(3) = 0
        If doTxMsg(txMsg, rxMsg, 9, False) Then
            oldVersion = getPayloadString(rxMsg)
            oldMajorVTextBox.Text = oldVersion.Substring(0, 2)
            oldMinorVTextBox.Text = oldVersion.Substring(3, 2)
        Else
            oldMajorVTextBox.Text = "N/A"
            oldMinorVTextBox.Text = "N/A"
        End If
    End Sub

    ''' <summary>
    ''' Skips the first two bytes and the last two CRC bytes. The result is empty when rxMsg(0) is
    ''' below 5.
    ''' </summary>
    Public Function getPayloadString(ByVal rxMsg As Byte()) As String
        Dim payload As String
        Dim idx As Integer

        payload = ""
        For idx = 2 To rxMsg(0) - 3
            payload = payload & Chr(rxMsg(idx))
        Next

        Return payload
    End Function

    ''' <summary>
    ''' Inverted result: False means success, with the password filled in; True means a NAK, CRC or
    ''' length failure, or an exception.
    ''' </summary>
    Private Function sendReprogramMsg() As Boolean
        Dim txMsg As Byte() = New Byte(11) {}
        Dim rxMsg As Byte() = New Byte(35) {}

        txMsg(0) = 12
        txMsg(1) = &H1C
        txMsg(2) = &H6E
        txMsg(3) = &H86
        txMsg(4) = &H1B
        txMsg(5) = &HF0
        txMsg(6) = &HF9
        txMsg(7) = &H21
        txMsg(8) = &H9
        txMsg(9) = &H40
        txMsg(10) = &H0
        txMsg(11) = &H0

        ' The 12-byte frame is sent as given, with its last two bytes overwritten by the CRC, and
        ' the reply's byte 2 must be ACK.
        If doTxMsg(txMsg, rxMsg, 5, True) Then
            If rxMsg(2) = ACK Then
                ' Shrinking the length byte to 4 sends only bytes 0 to 3, and doTxMsg overwrites
                ' bytes 2 and 3 with the new CRC.
                txMsg(0) = 4
                txMsg(1) = &H24
                ' 36 bytes = 2 leading bytes + 32 password bytes + 2 CRC bytes, which fills rxMsg
                ' exactly.
                If doTxMsg(txMsg, rxMsg, 36, True) Then
                    For i As Integer = 0 To 31
                        password(i) = rxMsg(2 + i)
                    Next
                    Return False
                End If
            Else
                MsgBox("Not Acknowledge : Command = " + CStr(txMsg(1)))
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Packs each block into chunks of at most 250 bytes and flushes the remainder at the block's
    ''' end, so no chunk spans blocks. Example: 600 bytes at &amp;HFE00 go as 250 @ 65024, 250 @
    ''' 65274 and 100 @ 65524. Returns True on success.
    ''' </summary>
    Private Function writeData() As Boolean
        Dim address As Integer = 0
        Dim byteCnt As Integer = 0
        Dim writeBufferData As Byte() = New Byte(MAX_BUFFER_SIZE) {}

        calcTotalBuffers()

        For buffIdx As Integer = 0 To totalBlocks - 1
            address = pgmData(buffIdx).blockAddress

            For idx As Integer = 0 To pgmData(buffIdx).byteCnt - 1
                writeBufferData(byteCnt) = pgmData(buffIdx).pgmBytes(idx)
                byteCnt = byteCnt + 1

                If byteCnt = MAX_BUFFER_SIZE Then
                    ' writeBuffer takes address and byteCnt ByRef: it advances the address and
                    ' zeroes the count, and it returns True on failure.
                    If writeBuffer(address, byteCnt, writeBufferData) Then
                        Return False
                    End If
                End If
            Next

            If byteCnt Then
                If writeBuffer(address, byteCnt, writeBufferData) Then
                    Return False
                End If
            End If
        Next

        ' Green marks success; resetUI(False) in txFile keeps this text visible.
        ResponseTextBox.BackColor = System.Drawing.Color.PaleGreen
        ResponseTextBox.Text = "--- Programming Complete ----"
        Return True
    End Function

    ''' <summary>
    ''' Progress maximum is 1 plus one step per chunk. Example: a 1001-byte block adds
    ''' Ceiling(1001/250) = 5, giving 6. Five writes then move Value from 1 to 6.
    ''' </summary>
    Private Sub calcTotalBuffers()
        Dim numBuffers As Integer = 1

        For buffCntr As Integer = 0 To totalBlocks - 1
            If pgmData(buffCntr).byteCnt > MAX_BUFFER_SIZE Then
                numBuffers = numBuffers + Math.Ceiling(pgmData(buffCntr).byteCnt / MAX_BUFFER_SIZE)
            Else
                numBuffers = numBuffers + 1
            End If
        Next
        ReprogramProgressBar.Maximum = numBuffers
    End Sub

    ''' <summary>
    ''' Inverted result: True means the write failed. On success the ByRef address advances by the
    ''' padded length and dataLength is zeroed for the caller.
    ''' </summary>
    Private Function writeBuffer(ByRef address As Integer, ByRef dataLength As Integer, ByRef payload As Byte()) As Boolean
        ' An odd length gets an &HFF pad byte, so 101 bytes go out as 102 and the address advances
        ' by 102. A full 250-byte chunk is already even, so the pad never goes past index 249.
        If dataLength Mod 2 Then
            payload(dataLength) = &HFF
            dataLength = dataLength + 1
        End If

        ' bslTxRx takes a UInt16 address, so only the low 16 bits are sent.
        If bslTxRx(TRANSMIT_BLOCK, dataLength, 0, address And &HFFFF, payload) Then
            ResponseTextBox.Text = "Code Block Write Passed @ " & address
            ReprogramProgressBar.Value += 1
            Me.Refresh()

            address = address + dataLength
            dataLength = 0

            Return False
        Else
            errorCondition("Error - Code Block Write Failed @ " & address)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Drives the test line (RTS) and the reset line (DTR) through a fixed sequence, with 20 ms
    ''' after each change and 250 ms holds. The buffers are then discarded so stale bytes are not
    ''' read as an ACK.
    ''' </summary>
    Private Sub bslReset()
        ResponseTextBox.Text = "Performing Boot Strap Loader (BSL) Reset"
        Me.Refresh()
        toggleTestPin(True)
        toggleResetPin(False)
        System.Threading.Thread.Sleep(250)
        toggleTestPin(False)
        toggleTestPin(True)
        toggleTestPin(False)
        toggleResetPin(True)
        toggleTestPin(True)
        System.Threading.Thread.Sleep(250)
        mySerialPort.DiscardOutBuffer()
        mySerialPort.DiscardInBuffer()
    End Sub

    ''' <summary>
    ''' The loader starts at 9600 baud with even parity. This sends BSL_BAUDRATE with eraseInfo 2
    ''' and address &amp;H87E0, which land in frame bytes 6-7 and 4-5 low first. Only on ACK does it
    ''' wait 250 ms and move to 38400; otherwise it stays at 9600 without reporting.
    ''' </summary>
    Private Sub configBSLCommunications()
        Dim rxMsg As Byte() = New Byte(1) {}

        ResponseTextBox.Text = "Configure BSL Communications"
        mySerialPort.Parity = Parity.Even
        mySerialPort.BaudRate = 9600
        If bslTxRx(BSL_BAUDRATE, 0, 2, &H87E0, rxMsg) Then
            System.Threading.Thread.Sleep(250)
            mySerialPort.BaudRate = 38400
        End If
    End Sub

    ''' <summary>
    ''' The line level is the inverse of pinState, so True drives DTR False; the 20 ms wait lets the
    ''' line settle.
    ''' </summary>
    Private Sub toggleResetPin(ByVal pinState As Boolean)
        mySerialPort.DtrEnable = Not pinState
        System.Threading.Thread.Sleep(20)
    End Sub

    Private Sub toggleTestPin(ByVal pinState As Boolean)
        mySerialPort.RtsEnable = Not pinState
        System.Threading.Thread.Sleep(20)
    End Sub

    Private Function verifyBSLVersion() As Boolean
        Dim bslDeviceID As String
        Dim bslVersion As String
        Dim rxMsg As Byte() = New Byte(1) {}
        Dim verInfo As Byte() = New Byte(MAX_FRAME_SIZE) {}

        ResponseTextBox.Text = "Transmit Verify BSL Version"
        Me.Refresh()
        ' The 22 reply bytes are read here because bslTxRx does not wait for an ACK on this
        ' command, and they may come in pieces. Hex drops leading zeros, so the id text only
        ' matches for bytes without a leading zero nibble.
        If bslTxRx(BSL_VERSION, 0, 0, 0, rxMsg) Then
            Try
                Dim bytesRead As Integer = mySerialPort.Read(verInfo, 0, 22)
                Do While bytesRead < 22
                    bytesRead += mySerialPort.Read(verInfo, bytesRead, 22 - bytesRead)
                Loop
                ' The loop above only exits at 22 bytes or by exception, so this test always
                ' passes.
                If (bytesRead = 22) Then
                    bslDeviceID = Hex(verInfo(4)) & Hex(verInfo(5))
                    bslVersion = Hex(verInfo(14)) & "." & Hex(verInfo(15))
                    BSLVTextBox.Text = bslVersion
                    ResponseTextBox.Text = "Boot Loader Version = " & bslVersion
                    Me.Refresh()
                    ' String.Compare returns 0 on a match, so any nonzero result converts to True
                    ' and rejects the device.
                    If String.Compare(bslDeviceID, "F169") Then
                        errorCondition("Error - Invalid Microcontroller Detected")
                        Return False
                    End If
                End If
            Catch ex As Exception
                errorCondition("Exception Reading BSL Version : " + ex.Message)
                Return False
            End Try
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The result is only displayed; txFile goes on regardless.
    ''' </summary>
    Private Sub massEraseMemory()
        Dim rxMsg As Byte() = New Byte(1) {}

        If bslTxRx(MASS_ERASE, 0, 0, 0, rxMsg) Then
            ResponseTextBox.Text = "Mass Flash Erase Passed"
            Me.Refresh()
        Else
            errorCondition("Error - Mass Flash Erase Failed")
        End If
    End Sub

    Private Function writeBSLPassword() As Boolean
        ' The 32 password bytes go to frame positions 8 to 39 with length byte 36, giving a
        ' 42-byte frame.
        If bslTxRx(TX_PASSWORD, &H20, 0, 0, password) Then
            ResponseTextBox.Text = "Password Verification Passed"
            Me.Refresh()
            Return True
        Else
            errorCondition("Error - Password Verification")
            Return False
        End If
    End Function

    Private Function eraseMemory() As Boolean
        Dim rxMsg As Byte() = New Byte(1) {}

        ' &HA504 goes into frame bytes 6-7 in place of the length, and &HFE00 into bytes 4-5.
        If bslTxRx(ERASE_MEMORY, 0, &HA504, &HFE00, rxMsg) Then
            ResponseTextBox.Text = "Code Segment Flash Erase Passed"
            Me.Refresh()
            Return True
        Else
            errorCondition("Error - Erase Code Segment")
            Return False
        End If
    End Function

    Private Function verifyErase() As Boolean
        Dim address As UInt16
        Dim rxMsg As Byte() = New Byte(1) {}
        Dim cntr As Integer

        address = &HFE00
        cntr = 1
        ReprogramProgressBar.Maximum = 119

        Do
            If bslTxRx(ERASE_CHECK, 0, &H200, address, rxMsg) Then
                ResponseTextBox.Text = "Erase Check Passed @ " & address
                Me.Refresh()
                address = address - &H200
                ReprogramProgressBar.Value = cntr
                cntr = cntr + 1

            Else
                errorCondition("Error - Erase Check Failed @ " & address)
                Return True
            End If
        Loop Until Not (address > &H1080)
        ReprogramProgressBar.Value = 1

        If fullReset Then
            If bslTxRx(ERASE_CHECK, 0, &H80, &H1000, rxMsg) Then
                ResponseTextBox.Text = "Erase Check Passed @" & 4096
                Me.Refresh()
            Else
                errorCondition("Error - Erase Check Failed @" & 4096)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Frame: sync &amp;H80, command, 4 + payloadLength twice, address low/high, eraseInfo low/high
    ''' (or payloadLength and 0), payload, then checksum low/high, for 10 + payloadLength bytes in
    ''' all. Returns True on ACK; BSL_VERSION returns right after writing.
    ''' </summary>
    Private Function bslTxRx(ByVal command As Byte, ByVal payloadLength As Byte, ByVal eraseInfo As UInt16, _
                ByVal address As UInt16, ByVal payload As Byte()) As Boolean
        Dim txFrame As Byte() = New Byte(MAX_FRAME_SIZE) {}
        Dim txChkSum As UInt16

        txFrame(0) = SYNC_CHAR
        txFrame(1) = command

        ' With at most 250 data bytes this stays within a Byte (254).
        txFrame(2) = 4 + payloadLength
        txFrame(3) = txFrame(2)

        txFrame(4) = address And &HFF
        txFrame(5) = (address >> 8) And &HFF

        ' An eraseInfo of zero counts as absent, so bytes 6-7 carry the payload length instead.
        If eraseInfo Then
            txFrame(6) = eraseInfo And &HFF
            txFrame(7) = (eraseInfo >> 8) And &HFF
        Else
            txFrame(6) = payloadLength
            txFrame(7) = 0
        End If

        If payloadLength Then
            Array.Copy(payload, 0, txFrame, 8, payloadLength)
        End If

        ' calcBSLChkSum loops through index 8 + payloadLength inclusive, but that slot is still 0
        ' in the fresh array, so the XOR result is unchanged.
        txChkSum = calcBSLChkSum(txFrame, 8 + payloadLength)
        txFrame(8 + payloadLength) = txChkSum And &HFF
        txFrame(9 + payloadLength) = (txChkSum >> 8) And &HFF

        ' Every frame is preceded by a lone sync byte that must itself be ACKed.
        If bslSync() Then
            mySerialPort.DiscardOutBuffer()
            mySerialPort.DiscardInBuffer()
            mySerialPort.Write(txFrame, 0, 10 + payloadLength)

            If (command = BSL_VERSION) Then Return True
            If bslChkAck() = BSL_ACK Then Return True   'Just get Checksum Ack
        End If

        Return False
    End Function

    ''' <summary>
    ''' XORs even-index bytes into the low byte and odd-index bytes into the high byte, then inverts
    ''' all 16 bits. Example: frame 80 20 04 04 E0 87 02 00 gives low &amp;H66 and high &amp;HA3, so
    ''' &amp;HA366 becomes &amp;H5C99, sent as 99 then 5C.
    ''' </summary>
    Private Function calcBSLChkSum(ByRef txFrame As Byte(), ByVal length As Integer) As UInt16
        Dim chkSumHigh As Byte
        Dim chkSumLow As Byte
        Dim bufferIdx As Integer
        Dim finalChkSum As UInt16

        For bufferIdx = 0 To length
            If bufferIdx Mod 2 = 0 Then
                chkSumLow = chkSumLow Xor txFrame(bufferIdx)
            Else
                chkSumHigh = chkSumHigh Xor txFrame(bufferIdx)
            End If
        Next

        finalChkSum = chkSumHigh
        finalChkSum = finalChkSum << 8
        finalChkSum = finalChkSum + chkSumLow

        Return (finalChkSum Xor &HFFFF)
    End Function

    Private Function bslSync() As Boolean
        Dim txFrame As Byte() = New Byte(0) {}

        txFrame(0) = SYNC_CHAR
        mySerialPort.DiscardOutBuffer()
        mySerialPort.DiscardInBuffer()
        mySerialPort.Write(txFrame, 0, 1)
        If bslChkAck() = BSL_ACK Then
            Return True
        Else
            errorCondition("Error - BSL Synchronization Failed")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads one byte. A timeout (2000 ms) or any other exception leaves 0, which never equals
    ''' BSL_ACK.
    ''' </summary>
    Private Function bslChkAck() As Byte
        Dim ack As Byte() = New Byte(0) {}
        ack(0) = 0
        Try
            mySerialPort.Read(ack, 0, 1)
        Catch ex As Exception
        End Try
        Return ack(0)
    End Function

    Private Sub errorCondition(ByVal description As String)
        ' Refresh is needed because the whole sequence blocks the UI thread.
        ResponseTextBox.Text = description
        Me.Refresh()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBoxReprogrammer.Show()
    End Sub

    Private Sub InstructionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstructionsToolStripMenuItem.Click
        If (IO.File.Exists(instructionsPath)) Then
            Try
                ' Opens the file through its shell association; a Win32Exception, raised when no
                ' handler exists, shows the reader message.
                System.Diagnostics.Process.Start(instructionsPath)
            Catch ex As Win32Exception
                MsgBox("Read Instructions : Acrobat Reader Not Detected", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End Try
        Else
            MsgBox("Read Instructions : Instructions Not Found", MsgBoxStyle.Exclamation, ERROR_TITLE)
        End If
    End Sub

End Class
