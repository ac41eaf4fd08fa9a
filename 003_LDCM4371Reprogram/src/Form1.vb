' Reflashes an instrument over a serial port in two phases: it first talks to the running
' instrument with length-prefixed frames protected by a CRC-16 (doTxMsg), then drives the
' bootloader through the DTR and RTS lines and sends it sync-prefixed frames with an XOR checksum
' (bslTxRx). A connect click opens the port, loadFile picks a text image, validateFile parses it
' into pgmData blocks and checks its trailer CRC, and txFile runs the unlock, reset, erase and
' write steps with up to five bootloader attempts. The steps share state through form fields: the
' open port, the parsed blocks, the 32-byte password and the fullReset flag that selects the
' mass-erase path. All of this runs synchronously on the UI thread, so progress text only appears
' through explicit Refresh calls.
Imports System.IO.Ports
Imports System.IO
Imports System.ComponentModel
Imports System.Text
Imports System.Threading


Public Class Form1

    Public Enum States
        GND
        VCC
    End Enum


    ''' <summary>
    ''' One image block: blockAddress comes from an "@" line, pgmBytes is a 100001-byte buffer
    ''' filled from the data lines that follow, and byteCnt is how many of those bytes are used,
    ''' stored only when the next "@" line or the "q" trailer is reached.
    ''' </summary>
    Private Structure pgmStruct
        Dim blockAddress As Integer
        Dim pgmBytes() As Byte
        Dim byteCnt As Integer
    End Structure


    ''' <summary>
    ''' CRC-16 lookup table for POLYNOMIAL, filled once by crcInit in Form1_Load; calcCRC reads it,
    ''' so it must be built before any doTxMsg call.
    ''' </summary>
    Dim crcTable(255) As Integer
    Dim mySerialPort As SerialPort
    Dim pgmFile As StreamReader
    ''' <summary>
    ''' Bootloader password with 33 elements, of which only indices 0–31 are sent. txFile sets them
    ''' to 0xFF, sendReprogramMsg can overwrite them with the instrument's reply, and
    ''' writeBSLPassword sends them.
    ''' </summary>
    Public password(32) As Byte
    Private portName As String
    Private instructionsPath As String
    ''' <summary>
    ''' Parsed image blocks at indices 0–10, so an image holds at most 11 "@" blocks; totalBlocks
    ''' counts the filled ones.
    ''' </summary>
    Dim pgmData(10) As pgmStruct
    Dim totalBlocks As Integer
    ''' <summary>
    ''' Set when the instrument does not answer a doTxMsg call made with chkTimeout False, or after
    ''' a failed bootloader attempt; when True, txFile skips the unlock exchange, mass-erases first
    ''' and writes without the segment erase.
    ''' </summary>
    Dim fullReset As Boolean

    Const CHK_ERASE As Boolean = False

    Const POLYNOMIAL As Integer = &H8005
    Const BAUD_RATE As Integer = 460800
    Const OTHER_BAUD_RATE As Integer = 230400
    Const ACK As Byte = &H6

    ''' <summary>
    ''' Being even, it keeps every full chunk even, so only a block's last chunk can need padding.
    ''' </summary>
    Const MAX_BUFFER_SIZE As Integer = 250
    ''' <summary>
    ''' A bootloader frame is 8 header bytes, the payload and 2 checksum bytes; an array declared
    ''' with this bound has 260 elements, enough for 10 + 250.
    ''' </summary>
    Const MAX_FRAME_SIZE As Integer = MAX_BUFFER_SIZE + 9

    Const TX_PASSWORD As Integer = &H10
    Const TRANSMIT_BLOCK As Integer = &H12
    Const RECEIVE_BLOCK As Integer = &H14
    Const ERASE_MEMORY As Integer = &H16
    Const MASS_ERASE As Integer = &H18
    Const LOAD_PC As Integer = &H1A
    Const ERASE_CHECK As Integer = &H1C
    Const BSL_VERSION As Integer = &H1E
    Const BSL_BAUDRATE As Integer = &H20


    Const SYNC_CHAR As Integer = &H80

    ''' <summary>
    ''' bslChkAck returns 0 on a timeout, which matches neither of these.
    ''' </summary>
    Const BSL_ACK As Integer = &H90
    Const BSL_NAK As Integer = &HA0

    Const ERROR_TITLE As String = "DALSALIN Programmer Error Message"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        instructionsPath = My.Computer.FileSystem.CurrentDirectory & "/LDCM43xxProgrammerGuide.pdf"

        PortTextBox.Text = My.Settings.LastPortNumber
        ProductComboBox.SelectedIndex = CInt(My.Settings.LastProductIndex)
        crcInit()
        ConnectButton.Enabled = True
    End Sub

    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        My.Settings.LastPortNumber = PortTextBox.Text
        My.Settings.LastProductIndex = CStr(ProductComboBox.SelectedIndex)
        ' The Try also absorbs the exception raised when no port object exists because the form
        ' closes without a connect.
        Try
            If mySerialPort.IsOpen Then mySerialPort.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub crcInit()

        Dim tableCounter As Integer
        Dim crcValue As Integer
        Dim bitCounter As Integer

        ' Each entry is the CRC of one byte placed in the high half of a 16-bit register and
        ' shifted 8 times MSB-first. For entry 1, 0x0100 reaches 0x8000 after 7 shifts, and the
        ' eighth shift gives 0x10000 Xor 0x8005, masked to 0x8005.
        For tableCounter = 0 To 255
            crcValue = tableCounter << 8
            For bitCounter = 0 To 7
                If (crcValue And &H8000) <> 0 Then
                    crcValue = (crcValue << 1) Xor POLYNOMIAL
                Else
                    crcValue = crcValue << 1
                End If

                ' Masking after every shift keeps the value in 16 bits, so bit 15 is the only bit
                ' the test above can see.
                crcValue = crcValue And &HFFFF
            Next

            crcTable(tableCounter) = crcValue
        Next

    End Sub

    ''' <summary>
    ''' Clears the same fields that resetUI(True) clears before a new run starts.
    ''' </summary>
    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click

        FileNameTextBox.Text = ""
        InstrumentTypeTextBox.Text = ""
        BSLVTextBox.Text = ""
        newMajorVTextBox.Text = ""
        newMinorVTextBox.Text = ""
        oldMajorVTextBox.Text = ""
        oldMinorVTextBox.Text = ""
        ResponseTextBox.BackColor = SystemColors.Control
        AttemptTextBox.Text = ""
        ReprogramProgressBar.Value = 1
        ResponseTextBox.Text = ""
        connectInstrument()

    End Sub

    Private Sub connectInstrument()

        portName = Trim(PortTextBox.Text)

        ' InStr is 1-based, so 1 means the name starts with "COM"; "COM3" passes, "COM" fails the
        ' length check and "COMA" fails the numeric check.
        If InStr(portName, "COM") = 1 Then

            If Len(portName) > 3 Then

                If IsNumeric(portName.Substring(3)) Then

                    ' The instrument's own protocol runs at BAUD_RATE with no parity;
                    ' configBSLCommunications later changes parity and speed on this same port
                    ' object for the bootloader.
                    mySerialPort = New SerialPort(portName, BAUD_RATE, Parity.None, 8, StopBits.One)

                    Try
                        mySerialPort.ReadTimeout = 2000
                        mySerialPort.WriteTimeout = 2000
                        mySerialPort.Open()
                        ' The pin helpers invert these lines, so this start state equals
                        ' toggleResetPin(False) together with toggleTestPin(True).
                        mySerialPort.DtrEnable = True
                        mySerialPort.RtsEnable = False
                        ' loadFile, and through it the whole programming run, executes inside this
                        ' Try, so any exception they let escape is reported as a port-open failure
                        ' and resets the UI.
                        loadFile()
                    Catch ex As Exception
                        MsgBox("Can't Open Port : " + portName + vbCrLf + ex.Message)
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
    ''' errorReset False keeps the displayed results, which is how a successful run leaves
    ''' "Programming Complete" visible; True clears them. In both cases the controls are re-enabled
    ''' and the port and image file are closed.
    ''' </summary>
    Private Sub resetUI(ByVal errorReset As Boolean)

        If errorReset = True Then

            FileNameTextBox.Text = ""
            InstrumentTypeTextBox.Text = ""
            BSLVTextBox.Text = ""
            newMajorVTextBox.Text = ""
            newMinorVTextBox.Text = ""
            oldMajorVTextBox.Text = ""
            oldMinorVTextBox.Text = ""
            ResponseTextBox.BackColor = SystemColors.Control
            AttemptTextBox.Text = ""
            ReprogramProgressBar.Value = 1
            ResponseTextBox.Text = ""

        End If

        PortTextBox.Enabled = True
        ConnectButton.Enabled = True
        toggleResetPin(False)


        ' The port and file may already be closed (validateFile closes the file on its "q" line),
        ' so failures here are ignored.
        Try
            If mySerialPort.IsOpen Then mySerialPort.Close()
            If pgmFile IsNot Nothing Then pgmFile.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' txMsg(0) holds the frame length including the two CRC bytes, which this method fills in. It
    ''' returns True only when exactly rxLength bytes arrive and their CRC checks out. With
    ''' chkTimeout False, a read or write exception is silent and sets fullReset, which sends a
    ''' silent instrument down the full bootloader path.
    ''' </summary>
    Private Function doTxMsg(ByVal txMsg As Byte(), ByRef rxMsg As Byte(), ByVal rxLength As Integer, ByVal chkTimeout As Boolean) As Boolean

        Dim crc(1) As Byte
        Dim bytesRead As Integer

        ' For a 4-byte request the CRC covers bytes 0–1 and lands in bytes 2–3, low byte first.
        crc = calcCRC(txMsg, txMsg(0) - 2)
        txMsg(txMsg(0) - 2) = crc(0)
        txMsg(txMsg(0) - 1) = crc(1)

        Try
            ' Discarding both buffers first keeps stale bytes from an earlier exchange out of this
            ' reply.
            mySerialPort.DiscardOutBuffer()
            mySerialPort.DiscardInBuffer()
            mySerialPort.Write(txMsg, 0, txMsg(0))

            ' Read can return fewer bytes than requested, so it is repeated until rxLength bytes or
            ' the reply's own length have come.
            bytesRead = mySerialPort.Read(rxMsg, 0, rxLength)
            Do While bytesRead < rxLength And bytesRead < rxMsg(0)
                bytesRead += mySerialPort.Read(rxMsg, bytesRead, rxLength - bytesRead)
            Loop

            If bytesRead = rxLength Then

                ' Running the CRC over the whole reply, its own CRC bytes included, gives 0 for an
                ' intact reply, so no separate compare is needed.
                crc = calcCRC(rxMsg, rxLength)

                If crc(0) = 0 And crc(1) = 0 Then
                    Return True
                Else
                    MsgBox("Invalid CRC Received: Command = " & txMsg(1))
                End If

            Else
                MsgBox("Invalid Received Message Length: Length = " & rxMsg(0))
            End If

        Catch ex As Exception

            ' Timeouts come from the 2000 ms limits set in connectInstrument.
            If chkTimeout = True Then
                MsgBox("Exception on Read/Write : " + ex.Message)
            Else
                fullReset = True
            End If

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Reflects each input byte, runs the MSB-first table from an initial value of 0xFFFF, then
    ''' reflects the 16-bit result with no final XOR; the result equals the reflected CRC-16 over
    ''' polynomial 0x8005. It is returned low byte first in crcBytes(0).
    ''' </summary>
    Private Function calcCRC(ByVal msg() As Byte, ByVal length As Integer) As Byte()

        Dim i, index As Integer
        Dim crc16 As Integer = &HFFFF
        Dim crcBytes(1) As Byte
        Dim encodedByte As Byte

        For i = 0 To length - 1

            index = reflectData(msg(i), 7)
            ' Both operands are below 256 here, so CByte cannot overflow; crc16 is masked back to
            ' 16 bits after each step.
            encodedByte = CByte(index Xor (crc16 >> 8))
            crc16 = crcTable(encodedByte) Xor (crc16 << 8)
            crc16 = crc16 And &HFFFF

        Next

        crc16 = reflectData(crc16, 15)

        crcBytes(0) = crc16 And &HFF
        crcBytes(1) = (crc16 >> 8) And &HFF

        Return crcBytes

    End Function


    ''' <summary>
    ''' Reverses the low nBits + 1 bits of data, because the loop runs from 0 to nBits inclusive.
    ''' With nBits 7 it reverses a byte (0x01 becomes 0x80, 0x03 becomes 0xC0), and with nBits 15 it
    ''' reverses a 16-bit word. Higher bits of data are dropped.
    ''' </summary>
    Private Function reflectData(ByVal data As Integer, ByVal nBits As Byte) As Integer

        Dim index As Integer
        Dim value As Integer = 0

        For index = 0 To nBits

            If (data And &H1) <> 0 Then
                value = value Or &H1 << (nBits - index)
            End If

            data >>= 1

        Next

        Return value

    End Function

    ''' <summary>
    ''' A cancelled dialog, an open failure and a failed validation all end in resetUI(True); only a
    ''' valid image reaches txFile.
    ''' </summary>
    Private Sub loadFile()

        Dim fData As OpenFileDialog = New OpenFileDialog()

        fData.Title = "Open DALSALIN Technology Instrument Image File"
        fData.Filter = "DALSALIN image files (*.txt)|*.txt|All files (*.*)|*.*"

        If fData.ShowDialog() = DialogResult.OK Then

            Try
                pgmFile = New StreamReader(fData.FileName)
            Catch ex As Exception
                MsgBox("Error Opening Program File" + vbCrLf + ex.Message)
                resetUI(True)
                Exit Sub
            End Try

            If validateFile() = True Then
                displayFileInfo(fData.SafeFileName)
                ResponseTextBox.BackColor = SystemColors.Control
                ResponseTextBox.Text = ""
                ' Refresh shows the file info before txFile blocks the UI thread with serial work.
                Me.Refresh()
                txFile()
            Else
                resetUI(True)
            End If

        Else
            resetUI(True)
        End If

    End Sub

    Private Sub displayFileInfo(ByVal fileName As String)

        FileNameTextBox.Text = fileName
        ' The product index selects the instrument name here and, in txFile and the command
        ' helpers, which commands are sent. An index outside 0–2 shows N/A and skips reading the
        ' version from the name.
        Select Case ProductComboBox.SelectedIndex

            Case 0
                InstrumentTypeTextBox.Text = "LDCM-4371 Laser Diode Controller Mount"

            Case 1
                InstrumentTypeTextBox.Text = "LDCM-4381 Laser Diode Controller Mount"

            Case 2
                InstrumentTypeTextBox.Text = "LDS-7200 Laser Diode Source"

            Case Else
                InstrumentTypeTextBox.Text = "Unknown"
                newMajorVTextBox.Text = "N/A"
                newMinorVTextBox.Text = "N/A"
                oldMajorVTextBox.Text = "N/A"
                oldMinorVTextBox.Text = "N/A"
                Exit Sub

        End Select

        ' The new version comes from the file name: characters 3–4 are major and 6–7 minor, so
        ' "abc12_34.txt" shows 12 and 34. A shorter name shows what it has.
        newMajorVTextBox.Text = Mid(fileName, 4, 2)
        newMinorVTextBox.Text = Mid(fileName, 7, 2)

    End Sub

    ''' <summary>
    ''' Reads the image line by line. An "@" line with 4 hex digits starts a new block, any other
    ''' line adds space-separated hex bytes to the current block, and a line starting with "q" ends
    ''' the file. Every line before the "q" is appended to checkSum without separators, and the "q"
    ''' line's two hex bytes must equal the CRC of that text. It returns True only when that trailer
    ''' matches; an empty line or end of file returns False.
    ''' </summary>
    Private Function validateFile() As Boolean

        Dim pgmLine As String
        Dim pgmBytes As Integer
        Dim crc(1) As Byte
        Dim checkSum As String
        Dim rawData() As String
        Dim fileChkSum(1) As Byte
        Dim fileTerminator As Boolean = False


        checkSum = ""
        crc(0) = 0
        crc(1) = 0
        fileChkSum(0) = 0
        fileChkSum(1) = 0
        totalBlocks = 0

        While (True)

            pgmLine = pgmFile.ReadLine

            ' An empty line counts as an error too, since Substring(0, 1) below needs at least one
            ' character.
            If pgmLine Is Nothing OrElse pgmLine.Length = 0 Then
                errorCondition("Invalid File Format Detected (Zero Read)")
                Exit While
            End If

            If String.Compare(pgmLine.Substring(0, 1), "q") = 0 Then

                checkSum = checkSum + "q"
                ' The CRC covers checkSum.Length bytes of the UTF-16 encoding, which has two bytes
                ' per character, so only the first half of the encoded text enters it. A
                ' six-character text such as "@FE00q" encodes to 12 bytes, and the CRC runs over
                ' the first 6. Any image trailer must be computed the same way.
                Dim checkSumBytes() As Byte = Encoding.Unicode.GetBytes(checkSum)
                crc = calcCRC(checkSumBytes, checkSum.Length)

                ' The trailer has the form "q XX YY", seven characters, with the low CRC byte at
                ' positions 2–3 and the high byte at 5–6. A line of any other length only shows
                ' the computed CRC and returns False.
                If pgmLine.Length = 7 Then

                    fileChkSum(0) = Convert.ToByte(pgmLine.Substring(2, 2), 16)
                    fileChkSum(1) = Convert.ToByte(pgmLine.Substring(5, 2), 16)

                    If fileChkSum(0) = crc(0) And fileChkSum(1) = crc(1) Then
                        ' The last block has no following "@" line to store its byte count, so it
                        ' is stored here.
                        pgmData(totalBlocks - 1).byteCnt = pgmBytes
                        fileTerminator = True
                    Else
                        errorCondition("Corrupted File Detected (CRC Mismatch)")
                        MsgBox("CRC Values : Byte(0) = " + Hex(crc(0)) + " Byte(1) = " + Hex(crc(1)), MsgBoxStyle.Critical, "CALCULATED CRC VALUES")
                    End If

                Else
                    MsgBox("CRC Values : Byte(0) = " + Hex(crc(0)) + " Byte(1) = " + Hex(crc(1)), MsgBoxStyle.Critical, "CALCULATED CRC VALUES")
                End If

                pgmFile.Close()
                Exit While

            End If


            If String.Compare(pgmLine.Substring(0, 1), "@") = 0 Then

                If pgmLine.Length <> 5 Then
                    errorCondition("Invalid File Format Detected (Address Size)")
                    Exit While
                Else
                    ' Starts a new block at this address; the previous block's byte count is
                    ' stored before pgmBytes restarts at 0.
                    pgmData(totalBlocks).blockAddress = Convert.ToInt32(pgmLine.Substring(1, 4), 16)
                    pgmData(totalBlocks).pgmBytes = New Byte(100000) {}
                    If totalBlocks <> 0 Then
                        pgmData(totalBlocks - 1).byteCnt = pgmBytes
                    End If
                    pgmBytes = 0
                    totalBlocks = totalBlocks + 1
                End If

            Else

                ' The count of 16 limits the split to 16 pieces, so a line is expected to carry at
                ' most 16 values; empty entries from repeated spaces are dropped.
                rawData = pgmLine.Split(" ", 16, StringSplitOptions.RemoveEmptyEntries)
                For index As Integer = 0 To rawData.Count - 1
                    pgmData(totalBlocks - 1).pgmBytes(pgmBytes) = Convert.ToByte(rawData(index), 16)
                    pgmBytes = pgmBytes + 1
                Next

            End If

            checkSum = checkSum + pgmLine

        End While

        Return fileTerminator

    End Function

    ''' <summary>
    ''' Chooses between two paths. If the running instrument answers, sendReprogramMsg fetches its
    ''' password, and the bootloader run does password, segment erase and write. If it does not
    ''' answer, fullReset is set, and the run does mass erase, the all-0xFF password and write. Up
    ''' to five bootloader attempts are made.
    ''' </summary>
    Private Sub txFile()

        AttemptTextBox.Text = "1"
        fullReset = False

        ' Starts from 32 bytes of 0xFF; sendReprogramMsg replaces them only when the instrument
        ' answers.
        For index As Integer = 0 To 31
            password(index) = 255
        Next


        ' The external-power check runs only for products 0 and 1. Its return value is not used,
        ' and a timeout in it sets fullReset just as one in readOldVersion does.
        If ProductComboBox.SelectedIndex < 2 Then
            chkExternalPwr()
        End If

        readOldVersion()

        ' sendReprogramMsg returns True on failure, so True here aborts before any bootloader
        ' reset.
        If fullReset = False Then
            If sendReprogramMsg() Then
                resetUI(True)
                Exit Sub
            End If
        End If

        PortTextBox.Enabled = False
        ConnectButton.Enabled = False

        ' The first attempt uses this reset and configuration; attempts 2–5 repeat them after a 1
        ' s pause.
        bslReset()
        configBSLCommunications()

        If verifyBSLVersion() = True Then

            For bslAttempts As Integer = 1 To 5

                If bslAttempts <> 1 Then
                    ReprogramProgressBar.Value = 1
                    AttemptTextBox.Text = CStr(bslAttempts)
                    Thread.Sleep(1000)
                    toggleResetPin(False)
                    bslReset()
                    configBSLCommunications()
                End If

                ' massEraseMemory reports failure only in the response box; the password step that
                ' follows decides whether the attempt continues.
                If fullReset = True Then
                    massEraseMemory()
                End If

                If writeBSLPassword() Then
                    If fullReset = False Then
                        If eraseMemory() Then
                            If writeData() Then
                                resetUI(False)
                                Exit Sub
                            End If
                        End If
                    Else
                        If writeData() Then
                            resetUI(False)
                            Exit Sub
                        End If
                    End If
                End If

                ' Every failed attempt reaches here, so attempts 2 to 5 always take the mass-erase
                ' path with the password reset to all 0xFF.
                fullReset = True

                For index As Integer = 0 To 31
                    password(index) = 255
                Next

            Next

            MsgBox("Error - Programming Failed", MsgBoxStyle.Critical, "Fatal Error")

        Else

            MsgBox("Error - Unable to verify BSL Version", MsgBoxStyle.Critical, "Fatal Error")

        End If

        resetUI(True)

    End Sub

    ''' <summary>
    ''' Sends command 18 with an empty payload, where bytes 2–3 are CRC slots that doTxMsg fills,
    ''' and expects a 5-byte reply. A first payload byte of 0 shows the power warning and returns
    ''' True; any other value returns False. A failed exchange also returns True.
    ''' </summary>
    Private Function chkExternalPwr() As Boolean

        Dim tx(3) As Byte
        Dim rx(5) As Byte

        tx(0) = 4
        tx(1) = 18
        tx(2) = 0
        tx(3) = 0

        If doTxMsg(tx, rx, 5, False) Then
            If rx(2) = 0 Then
                MsgBox("Attention: Please Ensure External Power Is Switched OFF", MsgBoxStyle.Critical, "ERROR DETECTED")
            Else
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Asks for the running version and shows a reply such as "12.34" as "12" and "34", or N/A on
    ''' failure. Because chkTimeout is False, a timeout also sets fullReset, which makes txFile skip
    ''' sendReprogramMsg.
    ''' </summary>
    Private Sub readOldVersion()

        Dim tx(3) As Byte
        Dim rx(9) As Byte
        Dim productVersion As String

        tx(0) = 4
        tx(1) = 13
        tx(2) = 0
        tx(3) = 0

        If ProductComboBox.SelectedIndex = 2 Then
            ' Product index 2 uses command 4; other products use 13.
            tx(1) = 4
        End If

        If doTxMsg(tx, rx, 9, False) Then
            productVersion = getPayloadString(rx)
            oldMajorVTextBox.Text = productVersion.Substring(0, 2)
            oldMinorVTextBox.Text = productVersion.Substring(3, 2)
        Else
            oldMajorVTextBox.Text = "N/A"
            oldMinorVTextBox.Text = "N/A"
        End If

    End Sub

    ''' <summary>
    ''' Returns the characters between the two leading bytes and the two trailing CRC bytes, using
    ''' rxMsg(0) as the frame length: a 9-byte reply gives bytes 2–6, five characters. Chr turns
    ''' each byte into one character.
    ''' </summary>
    Public Function getPayloadString(ByVal rxMsg() As Byte) As String

        Dim payloadString As String = ""
        For index As Integer = 2 To rxMsg(0) - 3
            payloadString = payloadString & Chr(rxMsg(index))
        Next

        Return payloadString

    End Function

    ''' <summary>
    ''' Returns False on success, the reverse of most helpers here. It sends the 12-byte unlock
    ''' frame and needs ACK in the first payload byte of the 5-byte reply. It then sends a 4-byte
    ''' request whose 36-byte reply carries the 32 password bytes. A reply other than ACK returns
    ''' True without a message.
    ''' </summary>
    Private Function sendReprogramMsg() As Boolean

        Dim tx() As Byte
        Dim rx(35) As Byte
        'Bytes 2 to 9 hold the instrument's unlock code
        Dim password() As Byte = {&HC, &H1C, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, 0, 0}

        ' tx refers to the same array as the local password, so the changes below edit it in
        ' place; the local name hides the form's field, which is why Me.password is used further
        ' down.
        tx = password

        If ProductComboBox.SelectedIndex = 2 Then
            tx(1) = &H48
        End If

        If doTxMsg(tx, rx, 5, True) Then

            If rx(2) = ACK Then

                ' Reusing the array with length 4 makes doTxMsg place its CRC in bytes 2–3 and
                ' send only 4 bytes.
                tx(0) = 4
                If ProductComboBox.SelectedIndex = 2 Then
                    tx(1) = &HE0
                Else
                    tx(1) = &H24
                End If


                If doTxMsg(tx, rx, 36, True) Then

                    For index As Integer = 0 To 31
                        ' A 36-byte reply is 2 leading bytes, 32 password bytes and 2 CRC bytes,
                        ' so rx(2) to rx(33) are copied.
                        Me.password(index) = rx(index + 2)
                    Next

                    Return False

                Else
                    MsgBox("Not Acknowledge : Command = " & tx(1))
                End If

            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Splits each block into chunks of at most MAX_BUFFER_SIZE bytes without crossing block
    ''' boundaries; writeBuffer advances address and clears dataLength through its ByRef arguments.
    ''' A 600-byte block at &amp;H1100 goes out as 250 bytes at &amp;H1100, 250 at &amp;H11FA and
    ''' 100 at &amp;H12F4. Returns True only when every chunk is written.
    ''' </summary>
    Private Function writeData() As Boolean

        Dim address As Integer = 0
        Dim dataLength As Integer = 0
        Dim payload(MAX_BUFFER_SIZE) As Byte

        calcTotalBuffers()

        For index As Integer = 0 To totalBlocks - 1

            address = pgmData(index).blockAddress

            For i As Integer = 0 To pgmData(index).byteCnt - 1

                payload(dataLength) = pgmData(index).pgmBytes(i)
                dataLength = dataLength + 1
                If dataLength = MAX_BUFFER_SIZE Then
                    ' writeBuffer returns True on failure, so the write stops at the first failed
                    ' chunk.
                    If writeBuffer(address, dataLength, payload) Then
                        Return False
                    End If
                End If

            Next

            If dataLength <> 0 Then
                If writeBuffer(address, dataLength, payload) Then
                    Return False
                End If
            End If

        Next

        ResponseTextBox.BackColor = Color.PaleGreen
        ResponseTextBox.Text = "--- Programming Complete ----"
        Return True

    End Function


    ''' <summary>
    ''' Sets the progress maximum to one start step plus the chunks for each block. A 600-byte block
    ''' gives Ceiling(600 / 250) = 3, matching writes of 250, 250 and 100 bytes, for a maximum of 4.
    ''' </summary>
    Private Sub calcTotalBuffers()

        Dim totalBuffers As Integer = 1

        For index As Integer = 0 To totalBlocks - 1

            If pgmData(index).byteCnt > MAX_BUFFER_SIZE Then
                totalBuffers = totalBuffers + Math.Ceiling(pgmData(index).byteCnt / MAX_BUFFER_SIZE)
            Else
                totalBuffers = totalBuffers + 1
            End If

        Next

        ReprogramProgressBar.Maximum = totalBuffers

    End Sub

    ''' <summary>
    ''' Returns False on success. An odd chunk is padded with one 0xFF byte, so 101 bytes go out as
    ''' 102. On success, address moves past the bytes sent, padding included, and dataLength returns
    ''' to 0 for the caller's next chunk.
    ''' </summary>
    Private Function writeBuffer(ByRef address As Integer, ByRef dataLength As Integer, ByRef payload() As Byte) As Boolean

        If dataLength Mod 2 Then 'Check for Odd Length Buffer
            payload(dataLength) = &HFF
            dataLength = dataLength + 1
        End If

        ' The address is cut to 16 bits for the bootloader frame, and the response text shows it
        ' in decimal through CStr.
        If bslTxRx(TRANSMIT_BLOCK, dataLength, 0, address And &HFFFF, payload) Then

            ResponseTextBox.Text = "Code Block Write Passed @ " + CStr(address)
            ReprogramProgressBar.Value = ReprogramProgressBar.Value + 1
            Me.Refresh()

            address = address + dataLength
            dataLength = 0

            Return False

        Else
            errorCondition("Error - Code Block Write Failed @ " + CStr(address))
        End If

        Return True

    End Function


    ''' <summary>
    ''' Drives the reset and test lines into the bootloader entry pattern. The test line is set True
    ''' and reset False; after 250 ms, test goes False, True, False, then reset goes True and test
    ''' True, and a further 250 ms passes. Each change adds the helpers' 20 ms. The buffers are
    ''' discarded afterwards so bytes produced during the reset are not read as a reply.
    ''' </summary>
    Private Sub bslReset()

        ResponseTextBox.Text = "Performing Boot Strap Loader (BSL) Reset"
        Me.Refresh()
        toggleTestPin(True)
        toggleResetPin(False)
        Thread.Sleep(250)
        toggleTestPin(False)
        toggleTestPin(True)
        toggleTestPin(False)
        toggleResetPin(True)
        toggleTestPin(True)
        Thread.Sleep(250)
        mySerialPort.DiscardOutBuffer()
        mySerialPort.DiscardInBuffer()

    End Sub

    ''' <summary>
    ''' The bootloader is first addressed at 9600 baud with even parity, and parity stays even for
    ''' the rest of the run. Each retry in txFile calls this after bslReset, so the speed drops back
    ''' to 9600 before the change is sent again.
    ''' </summary>
    Private Sub configBSLCommunications()

        Dim rxMsg(1) As Byte

        ResponseTextBox.Text = "Configure BSL Communications"

        mySerialPort.Parity = Parity.Even
        mySerialPort.BaudRate = 9600

        ' The value 2 goes into frame bytes 6–7. If the command is not acknowledged, the port
        ' stays at 9600 baud.
        If bslTxRx(BSL_BAUDRATE, 0, 2, &H87E0, rxMsg) Then

            ' Waits 250 ms before changing the port speed.
            Thread.Sleep(250)
            mySerialPort.BaudRate = 38400

        End If

    End Sub

    ''' <summary>
    ''' The line is inverted: pinState True clears DTR, and False sets it. Each change waits 20 ms.
    ''' </summary>
    Private Sub toggleResetPin(ByVal pinState As Boolean)
        mySerialPort.DtrEnable = Not (pinState)
        Thread.Sleep(20)
    End Sub

    ''' <summary>
    ''' Applies the same inversion to RTS, with the same 20 ms wait.
    ''' </summary>
    Private Sub toggleTestPin(ByVal pinState As Boolean)
        mySerialPort.RtsEnable = Not (pinState)
        Thread.Sleep(20)
    End Sub

    ''' <summary>
    ''' bslTxRx returns right after sending this command without reading an ACK, so the whole
    ''' 22-byte reply is read here. Device ID bytes 4–5 and version bytes 14–15 are shown through
    ''' Hex, which drops leading zeros: 0xF1 and 0x69 give "F169", and 0x02 and 0x10 give "2.10". A
    ''' read timeout throws, is caught, and returns False.
    ''' </summary>
    Private Function verifyBSLVersion() As Boolean


        Dim rxMsg(1) As Byte
        Dim readLength As Integer
        Dim verInfo(MAX_FRAME_SIZE) As Byte
        Dim bslVersion As String
        Dim bslDeviceID As String

        ResponseTextBox.Text = "Transmit Verify BSL Version"
        Me.Refresh()

        If bslTxRx(BSL_VERSION, 0, 0, 0, rxMsg) Then

            Try

                ' The version reply is read straight after the frame, until all 22 bytes have come.
                readLength = mySerialPort.Read(verInfo, 0, 22)
                Do While readLength < 22
                    readLength += mySerialPort.Read(verInfo, readLength, 22 - readLength)
                Loop

                If readLength = 22 Then

                    bslDeviceID = Hex(verInfo(4)) + Hex(verInfo(5))
                    bslVersion = Hex(verInfo(14)) + "." + Hex(verInfo(15))

                    BSLVTextBox.Text = bslVersion
                    ResponseTextBox.Text = "Boot Loader Version = " + bslVersion
                    Me.Refresh()

                    ' String.Compare returns 0 only for equal strings, so any nonzero result, read
                    ' as True, rejects the device.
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
    ''' Has no result; the outcome shows only in the response box.
    ''' </summary>
    Private Sub massEraseMemory()

        Dim rxMsg(1) As Byte

        If bslTxRx(MASS_ERASE, 0, 0, 0, rxMsg) Then
            ResponseTextBox.Text = "Mass Flash Erase Passed"
            Me.Refresh()

        Else
            errorCondition("Error - Mass Flash Erase Failed")
        End If

    End Sub

    ''' <summary>
    ''' Sends the form's password field as the payload; since eraseInfo is 0, bslTxRx puts the
    ''' payload length in byte 6, and the length bytes become 36.
    ''' </summary>
    Private Function writeBSLPassword() As Boolean


        ' The payload length &H20 (32) matches password bytes 0–31.
        If bslTxRx(TX_PASSWORD, &H20, 0, 0, password) Then

            ResponseTextBox.Text = "Password Verification Passed"
            Me.Refresh()
            Return True

        Else
            errorCondition("Error - Password Verification")
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns True on success. The fixed value &amp;HA504 goes into frame bytes 6–7 as 04 then A5,
    ''' and address &amp;HFE00 goes into bytes 4–5 as 00 then FE.
    ''' </summary>
    Private Function eraseMemory() As Boolean

        Dim rxMsg(1) As Byte

        If bslTxRx(ERASE_MEMORY, 0, &HA504, &HFE00, rxMsg) Then

            ResponseTextBox.Text = "Code Segment Flash Erase Passed"
            Me.Refresh()
            Return True

        Else
            errorCondition("Error - Erase Code Segment")
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns True on failure. Checks from &amp;HFE00 downward in steps of &amp;H200 while the
    ''' address stays above &amp;H1080, placing &amp;H200 in bytes 6–7. &amp;HFE00 down to
    ''' &amp;H1200 is 119 checks, matching the progress maximum of 119. With fullReset set, it runs
    ''' one more check with &amp;H80 at &amp;H1000.
    ''' </summary>
    Private Function verifyErase() As Boolean

        Dim rxMsg(1) As Byte
        Dim eraseAddress As UInt16
        Dim index As Integer

        eraseAddress = &HFE00
        index = 1
        ReprogramProgressBar.Maximum = 119

        Do While eraseAddress > &H1080

            If bslTxRx(ERASE_CHECK, 0, &H200, eraseAddress, rxMsg) Then

                ResponseTextBox.Text = "Erase Check Passed @ " + CStr(eraseAddress)
                Me.Refresh()
                eraseAddress = eraseAddress - &H200
                ReprogramProgressBar.Value = index
                index = index + 1

            Else
                errorCondition("Error - Erase Check Failed @ " + CStr(eraseAddress))
                Return True
            End If

        Loop

        ReprogramProgressBar.Value = 1

        If fullReset = True Then
            If bslTxRx(ERASE_CHECK, 0, &H80, &H1000, rxMsg) Then

                ResponseTextBox.Text = "Erase Check Passed @" + CStr(&H1000)
                Me.Refresh()

            Else
                errorCondition("Error - Erase Check Failed @" + CStr(&H1000))
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Builds the frame: byte 0 is SYNC_CHAR, byte 1 the command, and bytes 2 and 3 both hold 4 +
    ''' payloadLength. Bytes 4–5 hold the address low then high, and bytes 6–7 hold eraseInfo when
    ''' it is nonzero, else payloadLength and 0. The payload and a 2-byte checksum follow, 10 +
    ''' payloadLength bytes in all. A single sync byte must get BSL_ACK before the frame is written,
    ''' and a second BSL_ACK is needed unless the command is BSL_VERSION.
    ''' </summary>
    Private Function bslTxRx(ByVal command As Byte, ByVal payloadLength As Byte, ByVal eraseInfo As UInt16, ByVal address As UInt16, ByVal payload As Byte()) As Boolean


        Dim txFrame(MAX_FRAME_SIZE) As Byte
        Dim checkSum As UInt16

        txFrame(0) = SYNC_CHAR
        txFrame(1) = command
        ' Stored as a Byte, 4 + payloadLength fits only while payloadLength is at most 251;
        ' writeBuffer keeps it at 250 or less.
        txFrame(2) = 4 + payloadLength
        txFrame(3) = txFrame(2)
        txFrame(4) = address And &HFF
        txFrame(5) = (address >> 8) And &HFF

        If eraseInfo Then
            txFrame(6) = eraseInfo And &HFF
            txFrame(7) = (eraseInfo >> 8) And &HFF
        Else
            txFrame(6) = payloadLength
            txFrame(7) = 0
        End If

        If payloadLength Then Array.Copy(payload, 0, txFrame, 8, payloadLength)

        ' The checksum slots are still 0 when this runs, which matters because calcBSLChkSum also
        ' reads the byte at index length.
        checkSum = calcBSLChkSum(txFrame, 8 + payloadLength)
        txFrame(8 + payloadLength) = checkSum And &HFF
        txFrame(9 + payloadLength) = (checkSum >> 8) And &HFF


        If bslSync() Then

            mySerialPort.DiscardOutBuffer()
            mySerialPort.DiscardInBuffer()
            mySerialPort.Write(txFrame, 0, 10 + payloadLength)

            If command = BSL_VERSION Then
                Return True
            Else
                If bslChkAck() = BSL_ACK Then Return True
            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' XORs even-index bytes into the low byte and odd-index bytes into the high byte, then inverts
    ''' all 16 bits. For the version frame 80 1E 04 04 00 00 00 00, the even bytes give 0x84 and the
    ''' odd bytes 0x1A, so 0x1A84 Xor 0xFFFF = 0xE57B, sent as 7B then E5.
    ''' </summary>
    Private Function calcBSLChkSum(ByRef txFrame() As Byte, ByVal length As Integer) As UInt16

        Dim msb As Byte
        Dim lsb As Byte
        Dim chkSum As UInt16

        ' The loop runs to length inclusive, so it also takes in the first checksum slot, which
        ' bslTxRx leaves at 0 and which therefore changes nothing.
        For i As Integer = 0 To length

            If (i Mod 2) = 0 Then
                lsb = (lsb Xor txFrame(i))
            Else
                msb = (msb Xor txFrame(i))
            End If

        Next

        chkSum = msb
        chkSum = chkSum << 8
        chkSum = chkSum + lsb

        Return chkSum Xor &HFFFF

    End Function

    ''' <summary>
    ''' Every frame must be preceded by one SYNC_CHAR answered with BSL_ACK; any other answer,
    ''' including a timeout, fails the frame.
    ''' </summary>
    Private Function bslSync() As Boolean

        Dim rawData(0) As Byte

        rawData(0) = SYNC_CHAR

        mySerialPort.DiscardOutBuffer()
        mySerialPort.DiscardInBuffer()
        mySerialPort.Write(rawData, 0, 1)

        If bslChkAck() = BSL_ACK Then
            Return True
        Else
            errorCondition("Error - BSL Synchronization Failed")
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns the one byte read, or 0 when the read throws, as on a timeout; 0 matches neither
    ''' BSL_ACK nor BSL_NAK, so callers treat it as failure.
    ''' </summary>
    Private Function bslChkAck() As Byte

        Dim responseMsg(0) As Byte

        responseMsg(0) = 0

        Try
            mySerialPort.Read(responseMsg, 0, 1)
        Catch ex As Exception
        End Try

        Return responseMsg(0)

    End Function

    ''' <summary>
    ''' Only shows the text; callers decide the result. Refresh is needed because the serial work
    ''' blocks the UI thread, which would otherwise not repaint until the run ends.
    ''' </summary>
    Private Sub errorCondition(ByVal description As String)
        ResponseTextBox.Text = description
        Me.Refresh()
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBoxReprogrammer.Show()
    End Sub

    ''' <summary>
    ''' Opens the guide through the system's file association; Process.Start throws Win32Exception
    ''' when nothing can open it, and that case is reported here.
    ''' </summary>
    Private Sub InstructionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstructionsToolStripMenuItem.Click

        If File.Exists(instructionsPath) Then
            Try
                Process.Start(instructionsPath)
            Catch ex As Win32Exception
                MsgBox("Read Instructions : Acrobat Reader Not Detected", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End Try

        Else
            MsgBox("Read Instructions : Instructions Not Found", MsgBoxStyle.Exclamation, ERROR_TITLE)
        End If

    End Sub

End Class
