' Drives a serial link to one or more attached laser and TEC controller instruments and keeps the
' form's controls in step with whichever one is selected. A single shared port object,
' mySerialPort, is closed and reopened on another port name whenever the code probes or switches
' instruments, so each exchange goes to the port opened last. Each request is framed as a length
' byte, a header byte, an optional payload and two CRC bytes. txRxMsg sends the request and reads
' back a reply of the same shape, and thin wrappers build flag, integer, string and bare-command
' requests on top of it. Startup scans every port into the portIdentifier list; clicking an entry,
' or losing one, reloads the menus from the instrument now in use.
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '
    '   INITIALIZATION ROUTINES
    '

    Private Sub initSettings()
        ' Fills the per-quantity settings table: each entry gets an allowed range from minVal to
        ' maxVal, a scaler range from minScaler to maxScaler, and a .NET numeric format string,
        ' where N3 shows three decimal places, N2 two and N1 one.
        settings(settingType.LaserI).maxVal = 250
        settings(settingType.LaserI).minVal = 0
        settings(settingType.LaserI).maxScaler = 100
        settings(settingType.LaserI).minScaler = 0.001
        settings(settingType.LaserI).NumericFormat = "N3"

        settings(settingType.LaserP).maxVal = 100
        settings(settingType.LaserP).minVal = 0
        settings(settingType.LaserP).maxScaler = 100
        settings(settingType.LaserP).minScaler = 0.001
        settings(settingType.LaserP).NumericFormat = "N3"

        settings(settingType.LaserV).maxVal = 2.5
        settings(settingType.LaserV).minVal = 0
        settings(settingType.LaserV).maxScaler = 1
        settings(settingType.LaserV).minScaler = 0.01
        settings(settingType.LaserV).NumericFormat = "N2"

        ' MDResp and TECGain are the only settings with a positive lower bound (2.5 and 1), so
        ' zero lies outside their range.
        settings(settingType.MDResp).maxVal = 500
        settings(settingType.MDResp).minVal = 2.5
        settings(settingType.MDResp).maxScaler = 100
        settings(settingType.MDResp).minScaler = 0.001
        settings(settingType.MDResp).NumericFormat = "N3"

        settings(settingType.LModPercent).maxVal = 100
        settings(settingType.LModPercent).minVal = 0
        settings(settingType.LModPercent).maxScaler = 10
        settings(settingType.LModPercent).minScaler = 0.001
        settings(settingType.LModPercent).NumericFormat = "N3"

        settings(settingType.LModI).maxVal = 250
        settings(settingType.LModI).minVal = 0
        settings(settingType.LModI).maxScaler = 100
        settings(settingType.LModI).minScaler = 0.001
        settings(settingType.LModI).NumericFormat = "N3"

        settings(settingType.LModV).maxVal = 10
        settings(settingType.LModV).minVal = 0
        settings(settingType.LModV).maxScaler = 10
        settings(settingType.LModV).minScaler = 0.01
        settings(settingType.LModV).NumericFormat = "N2"

        ' TECT here and CaseT below are the only settings whose range reaches below zero, running
        ' from -100 to 100.
        settings(settingType.TECT).maxVal = 100
        settings(settingType.TECT).minVal = -100
        settings(settingType.TECT).maxScaler = 100
        settings(settingType.TECT).minScaler = 0.01
        settings(settingType.TECT).NumericFormat = "N2"

        settings(settingType.TECV).maxVal = 4.96
        settings(settingType.TECV).minVal = 0
        settings(settingType.TECV).maxScaler = 1
        settings(settingType.TECV).minScaler = 0.01
        settings(settingType.TECV).NumericFormat = "N2"

        ' TECGain uses coarser steps than the rest: its scaler range is 0.1 to 10, and N1 shows
        ' one decimal.
        settings(settingType.TECGain).maxVal = 51
        settings(settingType.TECGain).minVal = 1
        settings(settingType.TECGain).maxScaler = 10
        settings(settingType.TECGain).minScaler = 0.1
        settings(settingType.TECGain).NumericFormat = "N1"

        settings(settingType.CaseT).maxVal = 100
        settings(settingType.CaseT).minVal = -100
        settings(settingType.CaseT).maxScaler = 100
        settings(settingType.CaseT).minScaler = 0.01
        settings(settingType.CaseT).NumericFormat = "N2"
    End Sub
    ''' <summary>
    ''' Loads the table that getErrorDescription searches, pairing each numeric code the instrument
    ''' reports with its text in entries 0 to 51. The codes are grouped by tens: 10 to 20 general,
    ''' 30 to 47 interface, 50 to 55 protection, 60s laser, 70s TEC, 80s case TEC, 90s miscellaneous
    ''' and 100 upward hardware.
    ''' </summary>
    Private Sub initErrorCodes()
        errorCodes(0).code = 10
        errorCodes(0).description = "Command requires factory security code over-ride"

        errorCodes(1).code = 11
        errorCodes(1).description = "Invalid factory security code received"

        errorCodes(2).code = 12
        errorCodes(2).description = "Instrument temperature sensor over limit"

        errorCodes(3).code = 13
        errorCodes(3).description = "Laser mode change requested with laser output on"

        errorCodes(4).code = 14
        errorCodes(4).description = "Laser cathode change requested with laser output on"

        errorCodes(5).code = 15
        errorCodes(5).description = "Safety interlock disabled the laser output"

        errorCodes(6).code = 16
        errorCodes(6).description = "Laser keyswitch disabled the laser output"

        errorCodes(7).code = 17
        errorCodes(7).description = "Switched to USB power with a controller output on"

        errorCodes(8).code = 18
        errorCodes(8).description = "Attempted laser output ON when operating on USB power"

        errorCodes(9).code = 19
        errorCodes(9).description = "Attempted TEC output ON when operating on USB power"

        errorCodes(10).code = 20
        errorCodes(10).description = "Attempted case TEC output ON when operating on USB power"


        'Interface errors:
        errorCodes(11).code = 30
        errorCodes(11).description = "Unrecognized system type command on USB message receipt"

        errorCodes(12).code = 31
        errorCodes(12).description = "Unrecognized laser type command on USB message receipt"

        errorCodes(13).code = 32
        errorCodes(13).description = "Unrecognized TEC type command on USB message receipt"

        errorCodes(14).code = 33
        errorCodes(14).description = "Unrecognized case TEC type command on USB message receipt"

        errorCodes(15).code = 34
        errorCodes(15).description = "Unrecognized factory test type command on USB message receipt"

        errorCodes(16).code = 40
        errorCodes(16).description = "Invalid message size for specific command"

        errorCodes(17).code = 41
        errorCodes(17).description = "Message size in packet less than valid minimum"

        errorCodes(18).code = 42
        errorCodes(18).description = "Message size in packet greater than valid maximum"

        errorCodes(19).code = 43
        errorCodes(19).description = "Incomplete message packet received"

        errorCodes(20).code = 44
        errorCodes(20).description = "Corrupted message packet received"

        errorCodes(21).code = 45
        errorCodes(21).description = "Message over-run error detected on message receipt"

        errorCodes(22).code = 46
        errorCodes(22).description = "Byte framing error detected during message receipt"

        errorCodes(23).code = 47
        errorCodes(23).description = "Byte over-flow error detected during message receipt"

        'Protection errors:
        errorCodes(24).code = 50
        errorCodes(24).description = "User requested DAC count above maximum value"

        errorCodes(25).code = 51
        errorCodes(25).description = "User requested DAC count below minimum value"

        errorCodes(26).code = 52
        errorCodes(26).description = "User requested value greater than maximum allowed for parameter"

        errorCodes(27).code = 53
        errorCodes(27).description = "User requested value less than minimum allowed for parameter"

        errorCodes(28).code = 54
        errorCodes(28).description = "User sent case TEC command without case TEC option installed"

        errorCodes(29).code = 55
        errorCodes(29).description = "User attempted to enable the laser with the TEC output off"

        'Laser driver errors:
        errorCodes(30).code = 60
        errorCodes(30).description = "Laser current limit automatically turned the laser output off"

        errorCodes(31).code = 61
        errorCodes(31).description = "Laser power limit automatically turned the laser output off"

        errorCodes(32).code = 62
        errorCodes(32).description = "Laser voltage limit automatically turned the laser output off"


        'TEC controller errors:
        errorCodes(33).code = 70
        errorCodes(33).description = "User disabled TEC with laser on, automatically disables laser"

        errorCodes(34).code = 71
        errorCodes(34).description = "TEC temperature limit automatically turned TEC output off"

        errorCodes(35).code = 72
        errorCodes(35).description = "TEC control error automatically turned TEC output off"

        errorCodes(36).code = 73
        errorCodes(36).description = "TEC voltage limit automatically turned TEC output off"

        errorCodes(37).code = 74
        errorCodes(37).description = "Internal TEC Thermistor sensor is shorted"

        errorCodes(38).code = 75
        errorCodes(38).description = "Internal TEC Thermistor sensor is open"

        'Case TEC controller errors:
        errorCodes(39).code = 80
        errorCodes(39).description = "Case TEC temperature limit automatically turned case TEC off"

        errorCodes(40).code = 81
        errorCodes(40).description = "Case TEC control error automatically turned case TEC off"

        errorCodes(41).code = 82
        errorCodes(41).description = "Case Thermistor sensor is shorted"

        errorCodes(42).code = 83
        errorCodes(42).description = "Case Thermistor sensor is open"
        'Miscellaneous errors:
        errorCodes(43).code = 90
        errorCodes(43).description = "Non-Test mode command received when in factory test mode"

        errorCodes(44).code = 91
        errorCodes(44).description = "Test mode command received when not in factory test mode"


        'Hardware errors
        errorCodes(45).code = 100
        errorCodes(45).description = "Configuration EEPROM is not responding"

        errorCodes(46).code = 101
        errorCodes(46).description = "Program configuration memory is corrupted"

        errorCodes(47).code = 102
        errorCodes(47).description = "Instrument temperature sensor data format error"

        errorCodes(48).code = 103
        errorCodes(48).description = "An unrecognized type 1 interrupt was received"

        errorCodes(49).code = 104
        errorCodes(49).description = "An unrecognized type 2 interrupt was received"

        errorCodes(50).code = 105
        errorCodes(50).description = "Internal oscillator fault detected"

        errorCodes(51).code = 106
        errorCodes(51).description = "Invalid memory access fault detected"
    End Sub
    ''' <summary>
    ''' Precomputes the 256-entry CRC table for calcCRC. Each byte value is placed in the high byte
    ''' of a 16-bit word and shifted left eight times, and POLYNOMIAL is XORed in whenever bit 15
    ''' (&amp;H8000) is set before the shift. temp is an Integer, so bits pushed above bit 15 are
    ''' kept until the final mask, but they never feed back into the lower 16 bits, so one mask at
    ''' the end gives the same entry as masking at every step. Entry 0 is always 0.
    ''' </summary>
    Private Sub initCrc()
        Dim divider As Integer
        For divider = 0 To 255
            Dim temp As Integer = divider << 8
            For i = 0 To 7
                If (temp And &H8000) Then
                    temp = (temp << 1) Xor POLYNOMIAL
                Else
                    temp = temp << 1
                End If
            Next
            crcTable(divider) = Convert.ToUInt16(temp And 65535)
        Next
    End Sub
    ''' <summary>
    ''' Builds the attached-instrument list at startup by trying every serial port name the PC
    ''' reports. A port counts only if it opens and an instrument on it answers the serial-number
    ''' query. chkInstrumentAttached writes that instrument's record at index instrumentCount before
    ''' the count is raised here. Ports that fail to open or answer are skipped, so the list holds
    ''' only responders, in the order the port names are reported.
    ''' </summary>
    Private Sub initUSBCommunications()
        Dim i As Integer = 0
        Dim p As String

        ' Search PC ports to determine if instruments are attached
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            p = My.Computer.Ports.SerialPortNames(i) ' Get port name

            If (chkPortAvailable(p)) Then   ' Check if port is available
                If (chkInstrumentAttached(True)) Then   ' Check if instrument is attached to port and add instrument to attached instruments list
                    instrumentCount += 1
                End If
            End If
        Next

        ' Populate the attached instruments list
        If instrumentCount = 0 Then
            ' No instrument answered, so the shared port, which may still be open on the last port
            ' probed, is closed.
            If mySerialPort.IsOpen = True Then
                mySerialPort.Close()
            End If
        Else
            ' The newest found instrument becomes the selected one, and the shared port is opened on
            ' its port again, since the scan leaves it on the last port that opened.
            selectedInstrument = instrumentCount - 1
            chkPortAvailable(portIdentifier(selectedInstrument).portName)

            ' Display attached instruments list
            AttachedInstrumentsListBox.Enabled = True

            ' The radio button matching the saved instrumentList choice decides which field
            ' populateInstrumentsAvailable shows for each entry.
            Select Case instrumentList
                Case listType.SerialNum
                    SerialNumberRadioButton.Checked = True
                    SerialNumberRadioButton.Select()
                Case listType.Description
                    DescriptionRadioButton.Checked = True
                    DescriptionRadioButton.Select()
                Case listType.PortName
                    PortRadioButton.Checked = True
                    PortRadioButton.Select()
            End Select
            ' Selecting a disabled radio button raises no Click, so the list is filled here.
            populateInstrumentsAvailable()

            ChangeInstrumentProgressBar.Value = 100
        End If
    End Sub
    ''' <summary>
    ''' Points the shared mySerialPort at portName and tries to open it with fixed line settings:
    ''' BAUD_RATE, 8 data bits, no parity and one stop bit. Any previously open port is closed
    ''' first, because SerialPort does not allow PortName to change while the port is open. Any
    ''' exception while opening, such as a port in use or gone, gives False.
    ''' </summary>
    Private Function chkPortAvailable(ByVal portName As String) As Boolean
        Dim bOK As Boolean = False

        If mySerialPort.IsOpen = True Then      ' Close serial port if port is open 
            mySerialPort.Close()
        End If

        Try ' Initialize serial port struture and try to open port  
            With mySerialPort
                .PortName = portName
                .BaudRate = BAUD_RATE
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
                ' These one-second timeouts are what surface as TimeoutException in txRxMsg when
                ' an instrument stops replying.
                .WriteTimeout = 1000
                .ReadTimeout = 1000
            End With
            mySerialPort.Open()
            bOK = True  ' Port is available
        Catch ex As Exception
            bOK = False ' Port is not available
        End Try
        Return bOK
    End Function
    ''' <summary>
    ''' Probes the instrument on the currently open port by asking for its serial number; only a
    ''' reply whose length byte is exactly 13 counts as an instrument. With addInstrument True it
    ''' also records the serial number, the description read with readString and the port name in
    ''' portIdentifier(instrumentCount), and leaves raising instrumentCount to the caller. With
    ''' False it only confirms that the port answers correctly, as when switching to an instrument
    ''' already listed.
    ''' </summary>
    Private Function chkInstrumentAttached(ByVal addInstrument As Boolean) As Boolean
        Dim txMsg(3) As Byte
        Dim rxMsg(20) As Byte
        Dim bOK As Boolean = False

        ' A query frame of four bytes: length, header, and two CRC bytes that txRxMsg fills in;
        ' there is no payload.
        txMsg(0) = 4 ' Message Size
        txMsg(1) = QUERY_SERIAL_NUMBER ' Header
        txMsg(2) = 0
        txMsg(3) = 0

        ' Send read serial number message and receive serial number
        If txRxMsg(txMsg, rxMsg, False) = True Then
            If rxMsg(0) = 13 Then
                If addInstrument = True Then
                    ' With a 13-byte reply the payload spans bytes 2 to 10, which gives a
                    ' nine-character serial number, also kept in the shared serialNumber field.
                    serialNumber = getPayloadString(rxMsg)

                    portIdentifier(instrumentCount).serialNumber = serialNumber
                    ' readString returns False on success, so the record is completed only when
                    ' the description arrives; otherwise the port is not counted.
                    If readString(QUERY_DESCRIPTION, description) = False Then
                        portIdentifier(instrumentCount).description = description
                        portIdentifier(instrumentCount).portName = mySerialPort.PortName
                    Else
                        ' Return False since Read String failed
                        chkInstrumentAttached = False
                        Exit Function
                    End If
                End If

                bOK = True
            End If
        End If

        Return bOK
    End Function
    ''' <summary>
    ''' Rebuilds the list box from portIdentifier so that list position j always matches record j.
    ''' That match is what lets the click handler and removeInstrument use SelectedIndex directly as
    ''' a record index. The checked radio button picks the field shown, with port name as the
    ''' fallback when neither serial number nor description is checked. The entry at
    ''' selectedInstrument is then highlighted.
    ''' </summary>
    Private Sub populateInstrumentsAvailable()
        Dim j As Integer

        AttachedInstrumentsListBox.Items.Clear()

        For j = 0 To instrumentCount - 1
            If SerialNumberRadioButton.Checked Then
                AttachedInstrumentsListBox.Items.Insert(j, portIdentifier(j).serialNumber)
            ElseIf DescriptionRadioButton.Checked Then
                AttachedInstrumentsListBox.Items.Insert(j, portIdentifier(j).description)
            Else
                AttachedInstrumentsListBox.Items.Insert(j, portIdentifier(j).portName)
            End If
        Next

        AttachedInstrumentsListBox.SetSelected(selectedInstrument, True) ' Show current instrument selection
        AttachedInstrumentsListBox.Update()
    End Sub
    
    '
    '   USB COMMUNICATION FUNCTIONS
    '

    Public Function txRxMsg(ByVal txMsg() As Byte, ByRef rxMsg() As Byte, ByVal chkError As Boolean) As Boolean
        ' Performs one request and reply on the shared port. The CRC over the first txMsg(0) - 2
        ' bytes goes into the frame's last two bytes, low byte first; because arrays are reference
        ' types, these bytes land in the caller's array. For a 4-byte query, bytes 0 and 1 are
        ' checked and the CRC fills bytes 2 and 3. The function returns True when the exchange
        ' finished or a timeout is still tolerated. It returns False after the fifth consecutive
        ' timeout or any other exception, both of which call disconnectInst.
        Dim crc(1) As Byte
        Dim response As Boolean = False

        ' Static, so the count of consecutive timeouts carries across every call, whichever
        ' message timed out; any complete reply or other exception resets it.
        Static timeoutCount As Integer = 0

        crc = calcCRC(txMsg, txMsg(0) - 2)
        txMsg(txMsg(0) - 2) = crc(0)
        txMsg(txMsg(0) - 1) = crc(1)

        Try
            ' Clearing both buffers first keeps leftover bytes from an earlier, timed-out exchange
            ' from being read as the start of this reply.
            mySerialPort.DiscardInBuffer()
            mySerialPort.DiscardOutBuffer()
            mySerialPort.Write(txMsg, 0, txMsg(0))
            ' The first reply byte is the reply's total length. The rest is read only if it fits
            ' in rxMsg, as often as it takes to come in; otherwise rxMsg(0) is zeroed so that
            ' callers see no valid header.
            rxMsg(0) = mySerialPort.ReadByte()
            ' Example: a 13-byte reply fits the 21-element array of chkInstrumentAttached, while a
            ' length byte of 30 would not fit the 6-element array of readFlag and is cleared. A
            ' length byte of 0 or 1 leaves the read loop unentered.
            If rxMsg(0) <= rxMsg.Length Then
                Dim bytesRead As Integer = 1
                Do While bytesRead < rxMsg(0)
                    bytesRead += mySerialPort.Read(rxMsg, bytesRead, rxMsg(0) - bytesRead)
                Loop
            Else
                rxMsg(0) = 0 ' Bogus array index, clear response
            End If
            timeoutCount = 0 ' Good read, clear if set previously
            response = True
        Catch ex As TimeoutException
            timeoutCount += 1
            If timeoutCount >= 5 Then ' Multiple timeouts means connection was lost
                MsgBox("Timeout Error : Timeout Counter = 5", MsgBoxStyle.Exclamation, ERROR_TITLE)
                timeoutCount = 0
                disconnectInst() ' Disconnect instrument since connection is lost
            Else
                response = True ' Timeout not multiple, still connected 
            End If
        Catch ex As Exception
            ' Any other failure, such as the port vanishing, disconnects at once and restarts the
            ' timeout count.
            timeoutCount = 0
            disconnectInst() ' Disconnect if exception was caused
        End Try

        Return response

    End Function
    ''' <summary>
    ''' Extracts the payload as text. The payload sits between the two leading bytes (length and
    ''' header) and the two trailing CRC bytes, so indices 2 to rxMsg(0) - 3 are taken, one
    ''' character per byte via Chr. A reply of length 4 or less, including a cleared reply of length
    ''' 0, yields an empty string.
    ''' </summary>
    Public Function getPayloadString(ByVal rxMsg() As Byte) As String
        Dim payloadIndex As Integer
        Dim newPayload As String = ""

        For payloadIndex = 2 To rxMsg(0) - 3
            newPayload = newPayload & Chr(rxMsg(payloadIndex))
        Next

        Return newPayload

    End Function
    ''' <summary>
    ''' Sends a payload-free query with the given header and decodes the reply as text into payload.
    ''' Returns False on success and True when txRxMsg gives up, the same inverted convention as
    ''' readFlag and readInteger. The 45-byte reply buffer leaves room for up to 41 payload
    ''' characters.
    ''' </summary>
    Public Function readString(ByVal header As Byte, ByRef payload As String) As Boolean
        Dim txMsg(3) As Byte
        Dim rxMsg(44) As Byte

        txMsg(0) = 4
        txMsg(1) = header
        txMsg(2) = 0
        txMsg(3) = 0

        If txRxMsg(txMsg, rxMsg, True) = True Then
            payload = getPayloadString(rxMsg)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Sets the three output LED pictures from the instrument's laser, TEC and case TEC flags, read
    ''' in that order, or forces all three off when no instrument is attached. readFlag returns True
    ''' on failure, and each failed read exits at once. That leaves the later LEDs untouched and
    ''' also skips the menu enable at the end.
    ''' </summary>
    Private Sub initMenuStripButtons()
        If instrumentAttached = True Then
            ' Read laser on flag
            If readFlag(QUERY_LASER_STATE, laserOn) = True Then Exit Sub
            If laserOn = True Then
                ' The LED images are loaded from files in the folder held in directory on every
                ' refresh, so ButtonLEDGreen.jpg and ButtonLEDOff.jpg must both be present there.
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg") ' Load LED green picture if laser is on
            Else
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg") ' Load LED off picture if laser is off
            End If

            ' Read TEC on flag 
            If readFlag(QUERY_TEC_STATE, tecOn) = True Then Exit Sub
            If tecOn = True Then
                TECButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg") ' Load LED green picture if tec is on
            Else
                TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg") ' Load LED off picture if tec is off 
            End If

            ' Read case TEC on flag
            If readFlag(QUERY_CASE_STATE, caseTecOn) = True Then Exit Sub
            If caseTecOn = True Then
                CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg") ' Load LED green picture if case tec is on
            Else
                CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg") ' Load LED off picture if case tec is off
            End If
        Else
            ' Set all outputs flags to false
            laserOn = False
            tecOn = False
            caseTecOn = False

            'Update LED pictures
            LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
        End If

        ' Enable output state change in instrument menu
        OutputStateToolStripMenuItem2.Enabled = instrumentAttached
    End Sub

    ''' <summary>
    ''' Enables or disables every system setup control together from instrumentAttached. The same
    ''' routine therefore serves both the connected and the no-instrument case, and
    ''' updateSystemSetupMenu then fills the controls.
    ''' </summary>
    Private Sub initSystemSetupMenu()
        UserDescriptionTextBox.Enabled = instrumentAttached
        FlashLimitOnCheckBox.Enabled = instrumentAttached
        ButtonLockoutCheckBox.Enabled = instrumentAttached
        RefreshRateUpDown.Enabled = instrumentAttached
        ErrorsClearButton.Enabled = instrumentAttached
        SRSaveButton.Enabled = instrumentAttached
        SRRecallButton.Enabled = instrumentAttached
        FactoryDefaultCheckBox.Enabled = instrumentAttached
        LogDataCheckBox.Enabled = instrumentAttached
        SerialNumberRadioButton.Enabled = instrumentAttached
        DescriptionRadioButton.Enabled = instrumentAttached
        PortRadioButton.Enabled = instrumentAttached
        SerialNumberTextBox.Enabled = instrumentAttached
        FirmwareVersionTextBox.Enabled = instrumentAttached
        HardwareVersionTextBox.Enabled = instrumentAttached
        InstrumentTempTextBox.Enabled = instrumentAttached
        ErrorsTextBox.Enabled = instrumentAttached
        PwrSourceTextBox.Enabled = instrumentAttached

        updateSystemSetupMenu()
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the TEC and case TEC detail controls: one flag gates them all
    ''' before updateTECDetailsMenu runs.
    ''' </summary>
    Private Sub initTECDetailsMenu()
        TecTSetpointTextBox.Enabled = instrumentAttached
        TecTSetDACNumericUpDown.Enabled = instrumentAttached

        TecGainSetpointTextBox.Enabled = instrumentAttached
        TecTLimitTextBox.Enabled = instrumentAttached
        TecVLimitTextBox.Enabled = instrumentAttached
        TecOffTLimitCheckBox.Enabled = instrumentAttached
        TecOffVLimitCheckBox.Enabled = instrumentAttached
        tecCntrlErrorCheckBox.Enabled = instrumentAttached
        TecAutoOnCheckBox.Enabled = instrumentAttached

        SHSCATextBox.Enabled = instrumentAttached
        SHSCBTextBox.Enabled = instrumentAttached
        SHSCCTextBox.Enabled = instrumentAttached

        CaseTecTSetpointTextBox.Enabled = instrumentAttached
        CaseTecTSetDACNumericUpDown.Enabled = instrumentAttached
        CaseTecTLimitTextBox.Enabled = instrumentAttached
        CaseTecOffTLimitCheckBox.Enabled = instrumentAttached
        CaseTecOffCntrlErrorCheckBox.Enabled = instrumentAttached
        CaseTecAutoOnCheckBox.Enabled = instrumentAttached

        updateTECDetailsMenu()
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the laser controls. The mode and cathode radio buttons also
    ''' have AutoCheck tied to instrumentAttached: with AutoCheck off, a click does not change a
    ''' radio button's checked state, so the shown mode and cathode cannot be flipped without an
    ''' instrument.
    ''' </summary>
    Private Sub initLaserDetailsMenu()
        LaserISetpointTextBox.Enabled = instrumentAttached
        LaserPSetpointTextBox.Enabled = instrumentAttached
        MDResponsivityMaskedTextBox.Enabled = instrumentAttached

        ' Modulation depth setting
        LaserModISetpointTextBox.Enabled = instrumentAttached
        LaserModPercentNumericTextBox.Enabled = instrumentAttached
        LaserModSetDACNumericUpDown.Enabled = instrumentAttached

        LaserModVSetpointTextBox.Enabled = instrumentAttached
        SetLaserModeCCRadioButton.Enabled = instrumentAttached
        SetLaserModeCPRadioButton.Enabled = instrumentAttached
        LaserILimitTextBox.Enabled = instrumentAttached
        LaserPLimitTextBox.Enabled = instrumentAttached
        LaserVLimitTextBox.Enabled = instrumentAttached
        LaserOffILimitCheckBox.Enabled = instrumentAttached
        LaserOffPLimitCheckBox.Enabled = instrumentAttached
        LaserOffVLimitCheckBox.Enabled = instrumentAttached
        ModulationStateButton.Enabled = instrumentAttached
        LaserAutoOnCheckBox.Enabled = instrumentAttached
        TecOnBeforeLaserCheckBox.Enabled = instrumentAttached
        MonitorPDBiasVButton.Enabled = instrumentAttached
        Cathode12RadioButton.Enabled = instrumentAttached
        Cathode3RadioButton.Enabled = instrumentAttached

        ' Enable Radio buttons
        SetLaserModeCCRadioButton.AutoCheck = instrumentAttached
        SetLaserModeCPRadioButton.AutoCheck = instrumentAttached
        Cathode12RadioButton.AutoCheck = instrumentAttached
        Cathode3RadioButton.AutoCheck = instrumentAttached

        updateLaserDetailsMenu()
    End Sub

    ''' <summary>
    ''' Gates the measured, setpoint and limit readouts of the general view the same way before
    ''' updateGeneralMenu refreshes them.
    ''' </summary>
    Private Sub initGeneralMenu()
        MeasuredLaserITextBox.Enabled = instrumentAttached
        MeasuredLaserPTextBox.Enabled = instrumentAttached
        MeasuredLaserVTextBox.Enabled = instrumentAttached
        SetpointLaserIPTextBox.Enabled = instrumentAttached
        LimitLaserIPTextBox.Enabled = instrumentAttached
        LimitLaserVTextBox.Enabled = instrumentAttached
        MeasuredTecTTextBox.Enabled = instrumentAttached
        MeasuredTecVTextBox.Enabled = instrumentAttached
        MeasuredTecITextBox.Enabled = instrumentAttached
        SetpointTecTTextBox.Enabled = instrumentAttached
        LimitTecTTextBox.Enabled = instrumentAttached
        LimitTecVTextBox.Enabled = instrumentAttached
        MeasuredCaseTecTTextBox.Enabled = instrumentAttached
        MeasuredCaseTecVTextBox.Enabled = instrumentAttached
        SetpointCaseTecTTextBox.Enabled = instrumentAttached
        LimitCaseTecTTextBox.Enabled = instrumentAttached

        updateGeneralMenu()
    End Sub
    ''' <summary>
    ''' Sends a 16-bit DAC count as a 6-byte frame: length, header, the two value bytes, then the
    ''' CRC. BitConverter.GetBytes returns bytes in the machine's order, low byte first on
    ''' little-endian PCs, which matches the low-then-high order readInteger decodes. For example,
    ''' 4660 (&amp;H1234) goes out as &amp;H34 then &amp;H12. A NAK in byte 2 of the reply is shown
    ''' to the user, and nothing is returned.
    ''' </summary>
    Sub sendDACSetting(ByVal header As Byte, ByVal dacValue As UInt16)
        Dim rxMsg(5) As Byte
        Dim txMsg(5) As Byte
        Dim msg() As Byte

        ' These zero fills are placeholders: the header and value bytes are overwritten below, and
        ' the CRC bytes are written by txRxMsg.
        txMsg(0) = 6
        txMsg(1) = 0  ' Header
        txMsg(2) = 0  ' Byte 0
        txMsg(3) = 0  ' Byte 1
        txMsg(4) = 0  ' CRC Byte 0
        txMsg(5) = 0  ' CRC Byte 1

        msg = BitConverter.GetBytes(dacValue)

        txMsg(1) = header
        txMsg(2) = msg(0)
        txMsg(3) = msg(1)

        If txRxMsg(txMsg, rxMsg, True) = True Then
            If (rxMsg(2) = NAK) Then
                MsgBox("Set DAC : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End If
        End If
    End Sub

    '
    '    GET DEVICE INFORMATION AND SETTINGS
    '

    Public Function readInteger(ByVal header As Byte, ByRef newDacValue As Integer) As Boolean
        ' Reads a 16-bit value with a payload-free query. A 5-byte reply whose byte 2 is NAK is
        ' reported as refused. Any other reply is decoded with byte 3 high and byte 2 low, so &H34
        ' in byte 2 and &H12 in byte 3 give &H1234 = 4660. Returns False once a value is stored
        ' and True otherwise, with newDacValue left unchanged in that case.
        Dim txMsg(3) As Byte
        Dim rxMsg(6) As Byte

        txMsg(0) = 4
        txMsg(1) = header
        txMsg(2) = 0
        txMsg(3) = 0

        If txRxMsg(txMsg, rxMsg, True) = True Then
            If rxMsg(0) = 5 And rxMsg(2) = NAK Then
                MsgBox("Read DAC : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
            Else
                newDacValue = rxMsg(3)
                newDacValue = newDacValue << 8
                newDacValue = newDacValue + rxMsg(2)
                Return False
            End If
        End If
        Return True

    End Function
    ''' <summary>
    ''' Sends a bare 4-byte command with no payload and tells the user if byte 2 of the reply is
    ''' NAK.
    ''' </summary>
    Sub sendCommand(ByVal header As Byte)
        Dim txMsg(3) As Byte
        Dim rxMsg(5) As Byte

        txMsg(0) = 4
        txMsg(1) = header
        txMsg(2) = 0
        txMsg(3) = 0

        If txRxMsg(txMsg, rxMsg, True) = True Then
            If (rxMsg(2) = NAK) Then
                MsgBox("Send Command : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End If
        End If
    End Sub

    '
    '   SET DEVICE INFORMATION AND SETTINGS
    '

    Sub sendFlag(ByVal header As Byte, ByVal flagState As Boolean)
        ' Sends a Boolean as a 5-byte frame with one payload byte, 255 for True and 0 for False;
        ' the CRC goes into bytes 3 and 4.
        Dim txMsg(4) As Byte
        Dim rxMsg(5) As Byte

        txMsg(0) = 5
        txMsg(1) = 0
        txMsg(2) = 0
        txMsg(3) = 0
        txMsg(4) = 0

        txMsg(1) = header

        If flagState = True Then
            txMsg(2) = 255
        Else
            txMsg(2) = 0
        End If

        If txRxMsg(txMsg, rxMsg, True) = True Then
            If (rxMsg(2) = NAK) Then
                MsgBox("Set Flag : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads a Boolean. A NAK in reply byte 2 is reported as a refusal; otherwise any nonzero byte
    ''' means True, which covers the 255 that sendFlag writes. Returns False when a flag was stored,
    ''' and True when the exchange failed or was refused.
    ''' </summary>
    Function readFlag(ByVal header As Byte, ByRef newFlagState As Boolean) As Boolean
        Dim txMsg(3) As Byte
        Dim rxMsg(5) As Byte

        txMsg(0) = 4
        txMsg(1) = header
        txMsg(2) = 0
        txMsg(3) = 0

        If txRxMsg(txMsg, rxMsg, True) Then
            If (rxMsg(2) = NAK) Then
                MsgBox("Read Flag : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
            Else
                If rxMsg(2) Then
                    newFlagState = True
                Else
                    newFlagState = False
                End If

                Return False
            End If
        End If
        Return True

    End Function
    ''' <summary>
    ''' Sends text as a frame of payload.Length + 4 bytes: the header, then one byte per character
    ''' from Asc, then the CRC appended by txRxMsg. The 45-byte buffer holds at most 41 payload
    ''' characters.
    ''' </summary>
    Sub sendString(ByVal header As Byte, ByVal payload As String)
        Dim txMsg(44) As Byte
        Dim rxMsg(5) As Byte

        txMsg(0) = payload.Length() + 4
        txMsg(1) = header

        For payloadIndex = 0 To payload.Length - 1
            txMsg(2 + payloadIndex) = Asc(payload(payloadIndex))
        Next

        If txRxMsg(txMsg, rxMsg, True) = True Then
            If (rxMsg(2) = NAK) Then
                MsgBox("Set Description : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End If
        End If
    End Sub


    '
    '   OTHER USB COMMUNICATION SUPPORT ROUTINES
    '
    Private Function getErrorDescription(ByVal errorCode As Byte) As String
        ' Looks up an instrument error code by value in errorCodes, because the codes are sparse
        ' and do not match the array indices (code 10 sits at index 0). An unknown code gives
        ' "Error code not found".
        Dim index As Integer
        Dim errorDescription As String = "Error code not found"

        For index = 0 To 52
            If errorCode = errorCodes(index).code Then
                errorDescription = errorCodes(index).description
                Exit For
            End If
        Next

        Return errorDescription
    End Function
    ''' <summary>
    ''' Computes the 16-bit CRC of msg(0) to msg(length - 1) with the table from initCrc, starting
    ''' from 0. Each byte is bit-reversed with reflectData before use, and the final value is
    ''' bit-reversed over 16 bits, which gives a reflected CRC from a table built for the
    ''' unreflected form. For each byte, the reversed byte XOR the CRC's high byte selects the table
    ''' entry, which is then XORed with the CRC shifted left eight; UInt16 arithmetic drops the bits
    ''' shifted out. The result is returned low byte first, the order txRxMsg writes into the frame.
    ''' </summary>
    Private Function calcCRC(ByVal msg() As Byte, ByVal length As Integer) As Byte()
        Dim crc As UInt16 = 0
        Dim crcData(1) As Byte
        Dim i As Integer
        Dim index As Byte

        For i = 0 To length - 1
            index = reflectData(msg(i), 7)
            index = index Xor (crc >> 8)
            crc = crcTable(index) Xor (crc << 8)
        Next

        crc = reflectData(crc, 15)

        crcData(0) = crc And 255
        crcData(1) = ((crc >> 8) And 255)

        Return crcData
    End Function
    ''' <summary>
    ''' Mirrors the low nBits + 1 bits of data, moving bit i to bit nBits - i, so nBits 7 reverses a
    ''' byte and 15 a 16-bit word. The loop stops as soon as no set bits remain. Example with nBits
    ''' 7 and data &amp;H03: bit 0 goes to 128, bit 1 goes to 64, data becomes 0, and the result is
    ''' &amp;HC0.
    ''' </summary>
    Private Function reflectData(ByVal data As UInt16, ByVal nBits As Byte) As UInt16
        Dim i As Integer
        Dim reflector As UInt16 = 0

        For i = 0 To nBits
            If data And 1 Then
                reflector = reflector Or (1 << (nBits - i))
            End If
            data = data >> 1
            If (data = 0) Then Exit For
        Next

        Return reflector
    End Function

    Private Sub AboutLDCM4371ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutLDCM4371ToolStripMenuItem1.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Switches the form to another listed instrument. The shared port is reopened on the chosen
    ''' entry's port name and probed without adding a record. Only if it answers are the menus
    ''' reloaded from it, with the progress bar stepping from 0 to 100, and selectedInstrument
    ''' changes only after every menu has loaded. An entry whose port no longer opens or answers is
    ''' removed from the list.
    ''' </summary>
    Private Sub AttachedInstrumentsListBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AttachedInstrumentsListBox.Click

        Dim newInstrument As Integer ' Selected instrument
        Dim portName As String

        newInstrument = AttachedInstrumentsListBox.SelectedIndex
        ' Clicking the already selected entry does nothing.

        If newInstrument <> selectedInstrument Then                             ' Check if selected instrument is same as new instrument selected
            ChangeInstrumentProgressBar.Value = 0
            portName = portIdentifier(newInstrument).portName                   ' Get port associated with instrument

            If chkPortAvailable(portName) Then                                  ' Check if associated port is still connected
                If chkInstrumentAttached(False) Then                            ' Check if correct instrument is connected on port
                    ChangeInstrumentProgressBar.Value = 10
                    initMenuStripButtons() ' Reload first section information

                    ChangeInstrumentProgressBar.Value = 30
                    initSystemSetupMenu() ' Reload SystemInfoMenu

                    ChangeInstrumentProgressBar.Value = 50
                    initTECDetailsMenu() ' Reload TEC info

                    ChangeInstrumentProgressBar.Value = 70
                    initLaserDetailsMenu() ' Reload laser menu

                    ChangeInstrumentProgressBar.Value = 90
                    initGeneralMenu() ' Reload general menu

                    ' Set new instrument to the selected instrument
                    ChangeInstrumentProgressBar.Value = 100
                    selectedInstrument = newInstrument                          ' Set selected instrument to new instrument
                Else
                    removeInstrument(newInstrument)
                End If
            Else                                                                ' Instrument disconnected
                removeInstrument(newInstrument)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops record removeInx by shifting each later record down one place, then lowers
    ''' instrumentCount. Example: with three instruments, selectedInstrument 2 and removeInx 0,
    ''' records 1 and 2 move to 0 and 1, the count becomes 2, and the selection moves to 1, still
    ''' the same instrument. When none are left, every menu is reset, the measurement timer stops
    ''' and instrumentAttached is cleared.
    ''' </summary>
    Private Sub removeInstrument(ByVal removeInx As Integer)
        Dim index As Integer

        ' Remove unplugged instrument
        For index = removeInx To instrumentCount - 1
            portIdentifier(index).serialNumber = portIdentifier(index + 1).serialNumber
            portIdentifier(index).description = portIdentifier(index + 1).description
            portIdentifier(index).portName = portIdentifier(index + 1).portName
        Next

        instrumentCount -= 1
        If instrumentCount > 0 Then                                         ' Are there more instruments on the list
            ' The selection moves back one when an entry before it was removed, so it stays on the
            ' instrument in use, whose port is opened again.
            If selectedInstrument > removeInx Then selectedInstrument -= 1  ' If the removed item was before ours,
            populateInstrumentsAvailable()                                  ' update list and show previous available instrument
            chkPortAvailable(portIdentifier(selectedInstrument).portName)
        Else
            initMenuStripButtons()                                          ' If there aren't any more instruments
            initSystemSetupMenu()                                           ' clear all the menus
            initTECDetailsMenu()
            initLaserDetailsMenu()
            initGeneralMenu()

            measureTimer.Enabled = False
            instrumentAttached = False
        End If
    End Sub
End Class
