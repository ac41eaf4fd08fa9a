Option Explicit On
Option Infer Off

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ' METHOD:   buttonFlash
    ' INPUTS:   object source : event source
    '           System.Timers.ElapsedEvent e : time elapsed event arguments
    ' RETURNS: 
    ' Description: Handles the time elapsed event for the flash button timer.  The routine
    '   monitors the flashButtons vector for which buttons to flash and flashes the corresponding
    '   button LED on or off.

    Private Sub buttonFlash(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Static ledGreenState As Boolean = False
        Static ledRedState1 As Boolean = False
        Static ledRedState2 As Boolean = False
        Dim stop_timer As Boolean = True
        ' With no instrument attached, stop_timer stays True, so the timer is disabled on the
        ' first tick.
        If instrumentAttached Then

            If flashButtons(flashButtonType.laserOn) Then

                ' flash laser button LED
                laserGoingOnCounter += 1

                ' ledGreenState is shared with the flashButtons(flashButtonType.laserError) branch. Both flashes toggle the
                ' same Static phase on the same picture box.
                If ledGreenState Then
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                    ledGreenState = False
                Else
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                    ledGreenState = True
                End If

                stop_timer = False

                ' While flashButtons(flashButtonType.laserOn) is set, this exit returns before the other buttons are
                ' serviced and before the stop check. The timer therefore keeps running and only
                ' the laser LED flashes.
                Exit Sub

            End If
            
            If flashButtons(flashButtonType.laserError) Then
                
                ' flash laser button LED
                If ledGreenState Then
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                    ledGreenState = False
                Else
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                    ledGreenState = True
                End If
                stop_timer = False
            End If

            If flashButtons(flashButtonType.TECError) Then
                
                ' flash the tec button LED
                If ledRedState1 Then
                    TECButtonLEDPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                    ledRedState1 = False
                Else
                    TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                    ledRedState1 = True
                End If
                stop_timer = False
            End If

            If flashButtons(flashButtonType.CaseError) Then
                
                ' flash the case tec button LED
                If ledRedState2 Then
                    CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                    ledRedState2 = False
                Else
                    CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                    ledRedState2 = True
                End If
                stop_timer = False
            End If

        End If
        If stop_timer = True Then

            ' all button flash conditions have been satisfied
            ' no further flashing required
            flashButtonTimer.Enabled = False

            ' The phases are reset so the next flash sequence starts from a known state. The first
            ' tick then loads the Off image and sets the phase True.
            ledGreenState = False
            ledRedState1 = False
            ledRedState2 = False
        End If
    End Sub

    ' METHOD:   timedMeasureEvent
    ' INPUTS:   object source : event source
    '           System.EventArgs e : event arguments
    ' RETURNS: 
    ' Description: Handles the time elapsed event for the measure timer.  The routine monitors
    '   the instrument at a constant user set refresh rate.  Updates the current laser power
    '   source [USB, External] and the temperature [external only].  Updates all measured values
    '   for the laser, TEC, and case TEC and reflects the values in the GUI.  Also updates the
    '   laser and TEC button LEDs based on faults, limits, and state of the instrument.
    
    Private Sub timedMeasureEvent(ByVal source As Object, ByVal e As System.EventArgs)

        Dim isExternalPwr As Boolean = True
        Dim timeStamp As Double
        measurementsActive = True
        ' The timer is stopped while a measurement runs, so ticks never overlap a serial exchange.
        ' It is re-enabled only at the end of this routine. Any early exit leaves polling stopped
        ' until the timer is enabled again, for example by a refresh rate change.
        measureTimer.Enabled = False
        If readFlag(QUERY_POWER_SOURCE, usbPowerSource) Then
            measurementsActive = False
            Exit Sub
        End If
        If LdcmTabControl.SelectedIndex = tabMenu.General Then
            If usbPowerSource Then
                PwrSourceTextBox.Text = "USB"
                InstrumentTempTextBox.TextAlign = HorizontalAlignment.Center
                InstrumentTempTextBox.Text = "N/A"
                ' The -999.9 marker stands for "no temperature". updateSystemSetupMenu shows "N/A"
                ' for any value below -900.
                instrumentTemp = -999.9
            Else
                PwrSourceTextBox.Text = "External"
                
                ' readFloat returns True on failure, so polling stops and the timer stays
                ' disabled.
                If readFloat(QUERY_INSTRUMENT_TEMP, instrumentTemp, 1) Then
                    measurementsActive = False
                    Exit Sub
                End If
                InstrumentTempTextBox.TextAlign = HorizontalAlignment.Right
                InstrumentTempTextBox.Text = displayDouble(instrumentTemp, "N1")
            End If
            ' On the system setup tab the temperature was either just read or is not available on
            ' USB power. Clearing this flag stops the log section from reading it a second time.
            ' On other tabs the flag stays True and the log section does its own read.
            isExternalPwr = False
        End If

        If Not logFile Is Nothing Then

            ' get the datestamp for the log
            timeStamp = DateTime.Now().ToOADate

            ' setup the start of the log line
            logDataLine = timeStamp & ", "

            ' attach instrument temperature to the log data if desired
            If logList(0) Then

                ' get instrument temperature
                ' only if it was not already read for the system setup menu above
                If isExternalPwr AndAlso readFloat(QUERY_INSTRUMENT_TEMP, instrumentTemp, 1) Then
                    measurementsActive = False
                    Exit Sub
                End If

                logDataLine = logDataLine & instrumentTemp & ", "

            End If

        End If

        ' With the port closed, the log line holds only the timestamp and, if selected, the
        ' instrument temperature.
        If mySerialPort.IsOpen Then

            ' update the laser power supply measurements
            If updateLaserMeasurements() = False Then
                measurementsActive = False
                Exit Sub
            End If

            ' update the TEC power supply measurements
            If updateTecMeasurements() = False Then
                measurementsActive = False
                Exit Sub
            End If

            ' update the CASE TEC power supply measurements
            If updateCaseMeasurements() = False Then
                measurementsActive = False
                Exit Sub
            End If
            
        End If

        If Not logFile Is Nothing Then

            ' remove trailing comma
            logDataLine = LSet(logDataLine, logDataLine.Length - 2)

            ' write the line to the log file
            Try
                ' A write failure stops logging and polling for this tick, and the timer is left
                ' disabled.
                logFile.WriteLine(logDataLine)

            Catch ex As System.Exception
                measurementsActive = False
                Exit Sub
            End Try
            
        End If
        
        measurementsActive = False
        measureTimer.Enabled = True
        
    End Sub

    ' METHOD:   noInstrumentMsg
    ' INPUTS:   object source : event source
    '           System.EventArgs e : event arguments
    ' RETURNS: 
    ' Description:  Handles the time elapsed event for the msgTimer.  Stops the message timer
    '   and displays a message that no instrument connection was detected.

    Private Sub noInstrumentMsg(ByVal source As Object, ByVal e As System.EventArgs)
        ' The timer is stopped before the message box so the message appears once per start of the
        ' timer.
        msgTimer.Enabled = False

        ' throw message
        MsgBox("No Instrument Connection Detected", MsgBoxStyle.Information, INFORMATION_TITLE)
    End Sub

    ' METHOD:   RefreshRateUpDown_ValueChanged
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: Called when the measurement refresh rate is modified by the user
    '   Waits for any current measurements to complete, then disables the current measure
    '   event timer and enables a new timer with the user defined measurement refresh rate

    Private Sub RefreshRateUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshRateUpDown.ValueChanged

        ' stop the timer - user has changed the display rate
        ' we wait for a current measurement to complete so we do not stop in
        ' the middle of some handshaking with the device

        ' wait for current measurement to complete
        While measurementsActive = True
        End While

        ' stop measurements
        measureTimer.Enabled = False

        ' get the new rate
        timerInterval = RefreshRateUpDown.Value

        ' update the measure timer with the new value
        measureTimer.Interval = timerInterval * 1000

        ' begin the timed measurement event
        measureTimer.Enabled = True

    End Sub

    ' METHOD:   ErrorsClearButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: Sends the clear errors command to the instrument.  If the tx message is not
    '   acknowledged a prompt is displayed to the user in an error message box.  If the message
    '   is acknowledged the errors text box shows that the instrument errors were cleared.

    Private Sub ErrorsClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorsClearButton.Click
        Dim bytesToSend(3) As Byte
        Dim bytesReceived(5) As Byte
        ' The command is 4 bytes: the size, the clear errors header 20, and two zero data bytes.
        bytesToSend(0) = 4
        bytesToSend(1) = CLEAR_ERRORS
        bytesToSend(2) = 0
        bytesToSend(3) = 0
        If txRxMsg(bytesToSend, bytesReceived, True) Then
            ' Byte 2 of the reply is 21 for not-acknowledge and 6 for acknowledge. Any other value
            ' changes nothing on screen.
            If bytesReceived(2) = NAK Then
                MsgBox("Clear Errors : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
                
            Else
                If bytesReceived(2) = ACK Then
                    ErrorsTextBox.Text = vbCrLf & "               --- Instrument Errors Cleared ---"
                End If
            End If
            
        End If

    End Sub

    '   --- New Message Handshaking Routines ---


    ' METHOD:   readFloat
    ' INPUTS:   ByVal header As Byte            : instruction header
    '           ByRef value As Double           : value read from instrument
    '           ByVal significantDigits As Integer  : number of significant digits for 
    '                                               value rounding
    ' RETURNS:  Boolean
    ' Description: Read request for a float value from the instrument.  Called by routines
    '   with float values.  Value is rounded to the input number of significant digits.
    '   Returns true if the read fails.

    Private Function readFloat(ByVal header As Byte, ByRef value As Double, ByVal significantDigits As Integer) As Boolean

        Dim bytesToSend(3) As Byte      ' send query
        Dim bytesReceived(12) As Byte   ' recv float

        ' The frame is 4 bytes: the size, the header, then two zero data bytes that mark a read.
        bytesToSend(0) = 4              ' msg size
        bytesToSend(1) = 0              ' header - change to whatever function message is
        bytesToSend(2) = 0              ' value sent is 0 for read message
        bytesToSend(3) = 0              ' value sent is 0 for read message

        bytesToSend(1) = header

        ' create a transmit and listen for response

        If txRxMsg(bytesToSend, bytesReceived, True) Then

            ' know that float value was sent back
            ' know that byte 0-1 is header and 2-9 is data
            ' this is caller applications responsibility to determine if bytesReceived(2) is ACK or NACK
            ' if NACK then the values in the float are useless (random because of lack of data)

            ' translate the bytes to a float value (only use if ACK)

            value = BitConverter.ToDouble(bytesReceived, 2)

            ' round off to number of digits caller expects
            value = Math.Round(value, significantDigits)

            Return False

        Else

            ' The inverted result means True is failure. On failure, value keeps whatever the
            ' caller held before.
            Return True

        End If
 
    End Function

    ' METHOD:   sendFloat
    ' INPUTS:   ByVal header As Byte            : instruction header
    '           ByVal value As Double           : value to send to instrument
    ' RETURNS: 
    ' Description: Set request for a float value to the instrument.  Called by routines
    '   with float values.

    Public Sub sendFloat(ByVal header As Byte, ByVal value As Double)

        Dim bytesToSend(11) As Byte     ' set
        Dim bytesReceived(5) As Byte    ' ack
        Dim ByteArray() As Byte
        Dim i As Integer

        ' The frame is 12 bytes: the size, the header, 8 bytes of the double at offsets 2 to 9,
        ' and two trailing bytes left at zero.
        bytesToSend(0) = 12
        bytesToSend(1) = 0     ' header - change to whatever function message is
        bytesToSend(2) = 0     ' data
        bytesToSend(3) = 0
        bytesToSend(4) = 0
        bytesToSend(5) = 0
        bytesToSend(6) = 0     ' data
        bytesToSend(7) = 0
        bytesToSend(8) = 0
        bytesToSend(9) = 0
        bytesToSend(10) = 0     ' data
        bytesToSend(11) = 0

        ' obtain a byte array of the float value
        ByteArray = BitConverter.GetBytes(value)

        ' replace bytes to be sent with current values
        bytesToSend(1) = header

        ' replace data value contained in the send message with the 
        ' bytes of the float value.
        i = 0
        ' BitConverter.GetBytes on a Double always returns 8 bytes, so indexes 0 to 7 are all
        ' present.
        While i <= 7
            bytesToSend(2 + i) = ByteArray(i)
            i = i + 1
        End While

        ' create a transmit and listen for response
        If txRxMsg(bytesToSend, bytesReceived, True) Then

            ' know that acknowledge byte is received
            ' know that byte 0-1 is header and 2 is ACK or NACK

            If bytesReceived(2) = NAK Then
                MsgBox("Set Float : Not Acknowledge Received", MsgBoxStyle.Exclamation, ERROR_TITLE)
                Exit Sub
            End If

        End If

    End Sub


    '   --- End of New Message Handshaking Routines ---

    Private Sub laserModeLabelUpdate()

        ' update laser mode depending on control flag

        If laserImode Then
            
            ' In current mode the setpoint and limit are shown in mA. In power mode the power
            ' values are shown in mW.
            SetpointLaserIPTextBox.Text = displayDouble(laserI, "N3")
            LimitLaserIPTextBox.Text = displayDouble(laserIlimit, "N3")
            LaserSetpointModeLabel.Text = "Current"
            LaserLimitModeLabel.Text = "Current"
            GeneralSetpointIPLabel.Text = "mA"
            GeneralLimitIPLabel.Text = "mA"

        Else

            SetpointLaserIPTextBox.Text = displayDouble(laserP, "N3")
            LimitLaserIPTextBox.Text = displayDouble(laserPlimit, "N3")
            LaserSetpointModeLabel.Text = "Power"
            LaserLimitModeLabel.Text = "Power"
            GeneralSetpointIPLabel.Text = "mW"
            GeneralLimitIPLabel.Text = "mW"

        End If

    End Sub

    ' METHOD:   LdcmTabControl_SelectedIndexChanged
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: Updates the tab menu options based on the current selection.  Checks
    '   the selected index and calls the associated menu update routine for selections with
    '   contents.  Updates the UI with the current settings for the tab selection.

    Private Sub LdcmTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LdcmTabControl.SelectedIndexChanged

        ' update the menu to the new menu
        Select Case LdcmTabControl.SelectedIndex
            ' The tab indexes are 0 for system setup, 1 for laser and TEC details, and 2 for the
            ' general menu.
            Case tabMenu.General
                ' update the screen
                updateSystemSetupMenu()
            Case tabMenu.Operation
                ' update the screen
                updateGeneralMenu()
            Case tabMenu.Configure
                ' update the screen
                updateLaserDetailsMenu()
                ' Tab 1 holds both laser and TEC details, so both are read on selection.
                updateTECDetailsMenu()

        End Select

    End Sub

    ' METHOD:   updateGeneralMenu
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Reads LD and TEC status and values from the instrument.  Updates controller status
    '   memory.  If an error occurs the routine stops updating values and returns.

    Private Sub updateGeneralMenu()

        If instrumentAttached Then
            GeneralLaserStateButton.Enabled = True
            GeneralTecStateButton.Enabled = True
            GeneralCaseTecStateButton.Enabled = True

            ' read laser power supply info

            If updateLaserMeasurements() = False Then
                ' Any failed read exits before refreshGeneralSettings, so the screen keeps its
                ' previous contents.
                Exit Sub
            End If

            If updateTecMeasurements() = False Then
                Exit Sub
            End If

            If updateCaseMeasurements() = False Then
                Exit Sub
            End If

            ' These use the same headers and decimal places as the details menus, so both views
            ' show identical setpoints.
            If readFloat(QUERY_LASER_SET_I, laserI, 3) Then
                Exit Sub
            End If

            If readFloat(QUERY_LASER_SET_P, laserP, 3) Then
                Exit Sub
            End If

            If readFloat(QUERY_LASER_I_LIMIT, laserIlimit, 3) Then
                Exit Sub
            End If

            If readFloat(QUERY_LASER_P_LIMIT, laserPlimit, 3) Then
                Exit Sub
            End If

            If readFloat(QUERY_LASER_V_LIMIT, laserVlimit, 2) Then
                Exit Sub
            End If

            If readFloat(QUERY_TEC_SET_T, tecT, 2) Then
                Exit Sub
            End If

            If readFloat(QUERY_TEC_T_LIMIT, tecTlimit, 2) Then
                Exit Sub
            End If

            If readFloat(QUERY_TEC_V_LIMIT, tecVlimit, 2) Then
                Exit Sub
            End If

            If readFloat(QUERY_CASE_SET_T, caseTecT, 2) Then
                Exit Sub
            End If

            If readFloat(QUERY_CASE_T_LIMIT, caseTecTlimit, 2) Then
                Exit Sub
            End If

        Else
            ' Flag that serial communications is not currently enabled, so all reads 
            ' return false, and all menu population is not permitted.

            ' set setpoints to not a number
            measuredLaserI = System.Double.NaN
            ' Measured values are set to NaN so displayDouble leaves their boxes empty.
            measuredLaserP = System.Double.NaN
            measuredLaserV = System.Double.NaN
            laserIlimitState = False
            laserVlimitState = False
            laserPlimitState = False
            laserInterlock = False
            measuredTecT = System.Double.NaN
            measuredCaseTecT = System.Double.NaN
            measuredTecV = System.Double.NaN
            measuredTecI = System.Double.NaN
            measuredCaseTecV = System.Double.NaN
            tecTlimitState = False
            caseTecTlimitState = False
            caseTecCntrlErrorState = False

            LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")

            GeneralLaserStateButton.Enabled = False
            GeneralTecStateButton.Enabled = False
            GeneralCaseTecStateButton.Enabled = False

            ' reset heat/cool leds
            TECHCPictureBox.Load(directory & "/StatusLEDOff.png")
            TECLabel.Text = "Heat / Cool"
            CaseHCPictureBox.Load(directory & "/StatusLEDOff.png")
            CaseLabel.Text = "Heat / Cool"


        End If

        ' update menu contents
        refreshGeneralSettings()

    End Sub

    ' METHOD:   refreshGeneralSettings
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Updates the general menu status fields with memory values from
    '   instrument status

    Private Sub refreshGeneralSettings()

        ' refresh controller general menu
        MeasuredLaserITextBox.Text = displayDouble(measuredLaserI, "N3")
        MeasuredLaserPTextBox.Text = displayDouble(measuredLaserP, "N3")
        MeasuredLaserVTextBox.Text = displayDouble(measuredLaserV, "N2")

        ' Limit and fault lamps are driven from memory only while attached. Otherwise every lamp
        ' is forced off.
        If instrumentAttached Then
            If laserIlimitState Then
                LDILimitPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                LDILimitPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If laserVlimitState Then
                LDVLimitPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                LDVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If laserPlimitState Then
                LDPLimitPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                LDPLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If laserModulationOn Then
                ModulationPictureBox.Load(directory & "/StatusLEDGreen.png")
            Else
                ModulationPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If tecTlimitState Then
                TECTLimitPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                TECTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If tecVlimitState Then
                TECVLimitPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                TECVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If tecCntrlErrorState Then
                TECCntrlErrorPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                TECCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If caseTecTlimitState Then
                CaseTLimitPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                CaseTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
            If caseTecCntrlErrorState Then
                CaseCntrlErrorPictureBox.Load(directory & "/StatusLEDRed.png")
            Else
                CaseCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
            End If

        Else

            LDILimitPictureBox.Load(directory & "/StatusLEDOff.png")
            LDVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            LDPLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            ModulationPictureBox.Load(directory & "/StatusLEDOff.png")

            TECTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            TECVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            TECCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
            CaseTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
            CaseCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")

        End If

        LimitLaserVTextBox.Text = displayDouble(laserVlimit, "N2")

        laserModeLabelUpdate()

        MeasuredTecTTextBox.Text = displayMeasuredTecTemperature(measuredTecT)
        MeasuredTecVTextBox.Text = displayDouble(measuredTecV, "N2")
        MeasuredTecITextBox.Text = displayDouble(measuredTecI, "N3")
        LimitTecTTextBox.Text = displayDouble(tecTlimit, "N2")
        LimitTecVTextBox.Text = displayDouble(tecVlimit, "N2")
        SetpointTecTTextBox.Text = displayDouble(tecT, "N2")

        MeasuredCaseTecTTextBox.Text = displayMeasuredTecTemperature(measuredCaseTecT)
        MeasuredCaseTecVTextBox.Text = displayDouble(measuredCaseTecV, "N2")
        LimitCaseTecTTextBox.Text = displayDouble(caseTecTlimit, "N2")
        SetpointCaseTecTTextBox.Text = displayDouble(caseTecT, "N2")


    End Sub

    ' METHOD:   updateLaserDetailsMenu
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Reads Laser current and power settings and status from instrument memory.

    Private Sub updateLaserDetailsMenu()

        If instrumentAttached Then

            ' read laser current setpoint
            If readFloat(QUERY_LASER_SET_I, laserI, 3) Then
                Exit Sub
            End If

            ' read laser power setpoint
            If readFloat(QUERY_LASER_SET_P, laserP, 3) Then
                Exit Sub
            End If

            ' read monitor pd responsivity
            If readFloat(QUERY_MONITOR_RESPONSIVITY, mdResponsivity, 3) Then
                Exit Sub
            End If

            ' read laser modulation current setpoint
            If readFloat(QUERY_MODULATION_CURRENT, modulationI, 3) Then
                Exit Sub
            End If

            ' read laser modulation attenuation setpoint
            If readInteger(QUERY_MODULATION_ATTEN_DAC, modAttenDac) Then
                Exit Sub
            End If

            ' The attenuation DAC maps inversely to percent: 0 gives 100 %, 65535 gives 0 %, and
            ' 32768 gives about 49.999 %. The / operator performs floating division, so no
            ' truncation happens.
            modAttenPercent = 100.0 - ((modAttenDac / 65535) * 100)

            ' read laser modulation voltage setpoint
            If readFloat(QUERY_MODULATION_VOLTAGE, modulationV, 2) Then
                Exit Sub
            End If

            ' set modulated voltage max value
            settings(settingType.LModI).maxVal = 100 * modulationV

            ' read laser setpoint mode
            If readFlag(QUERY_LASER_MODE, laserImode) Then
                Exit Sub
            End If

            ' read laser current limit
            If readFloat(QUERY_LASER_I_LIMIT, laserIlimit, 3) Then
                Exit Sub
            End If

            ' read laser power limit
            If readFloat(QUERY_LASER_P_LIMIT, laserPlimit, 3) Then
                Exit Sub
            End If

            ' read laser voltage limit
            If readFloat(QUERY_LASER_V_LIMIT, laserVlimit, 2) Then
                Exit Sub
            End If

            ' read laser current limit off
            If readFlag(QUERY_LASER_OFF_I_LIMIT_STATE, laserIlimitOff) Then
                Exit Sub
            End If

            ' read laser power limit off
            If readFlag(QUERY_LASER_OFF_P_LIMIT_STATE, laserPlimitOff) Then
                Exit Sub
            End If

            ' read laser voltage limit off
            If readFlag(QUERY_LASER_OFF_V_LIMIT_STATE, laserVlimitOff) Then
                Exit Sub
            End If

            ' read laser modulation on
            If readFlag(QUERY_MODULATION_STATE, laserModulationOn) Then
                Exit Sub
            End If

            ' read laser auto on
            If readFlag(QUERY_LASER_AUTO_ON, laserAutoOn) Then
                Exit Sub
            End If

            ' read laser out only after tec out includeded in config
            If readFlag(QUERY_TECB4LASER, tecOnBeforeLaser) Then
                Exit Sub
            End If

            ' read monitor pd bias on
            If readFlag(QUERY_LASER_BIAS, monitorPDBiasOn) Then
                Exit Sub
            End If

            ' read cathode pin
            If readFlag(QUERY_CATHODE_TYPE, cathodePinThree) Then
                Exit Sub
            End If

        Else

            laserI = Double.NaN
            laserP = Double.NaN
            mdResponsivity = Double.NaN
            modulationI = Double.NaN
            modAttenPercent = Double.NaN
            ' The value -1 marks an unread DAC. displayInteger turns it into 0 for the up/down
            ' controls.
            modAttenDac = -1
            modulationV = Double.NaN
            ' These defaults are not shown as choices, because refreshLDSettings clears the mode
            ' and cathode radio buttons when no instrument is attached.
            laserImode = True
            laserIlimit = Double.NaN
            laserPlimit = Double.NaN
            laserVlimit = Double.NaN
            laserIlimitOff = False
            laserPlimitOff = False
            laserVlimitOff = False
            laserModulationOn = False
            laserAutoOn = False
            tecOnBeforeLaser = False
            monitorPDBiasOn = False
            cathodePinThree = True

        End If

        ' refresh the screen
        refreshLDSettings()
    End Sub

    ' METHOD:   refreshLDSettings
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Updates the laser power supply details menu settings from instrument
    '   memory for all input fields, radio buttons, and check box status.

    Private Sub refreshLDSettings()

        LaserISetpointTextBox.Text = displayDouble(laserI, "N3")
        LaserPSetpointTextBox.Text = displayDouble(laserP, "N3")
        MDResponsivityMaskedTextBox.Text = displayDouble(mdResponsivity, "N3")
        LaserModISetpointTextBox.Text = displayDouble(modulationI, "N3")
        LaserModPercentNumericTextBox.Text = displayDouble(modAttenPercent, "N3")
        LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
        LaserModVSetpointTextBox.Text = displayDouble(modulationV, "N2")
        LaserILimitTextBox.Text = displayDouble(laserIlimit, "N3")
        LaserPLimitTextBox.Text = displayDouble(laserPlimit, "N3")
        LaserVLimitTextBox.Text = displayDouble(laserVlimit, "N2")

        LaserOffILimitCheckBox.Checked = laserIlimitOff
        LaserOffPLimitCheckBox.Checked = laserPlimitOff
        LaserOffVLimitCheckBox.Checked = laserVlimitOff

        If laserModulationOn Then
            ModulationStateButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
        Else
            ModulationStateButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
        End If

        LaserAutoOnCheckBox.Checked = laserAutoOn
        TecOnBeforeLaserCheckBox.Checked = tecOnBeforeLaser

        If monitorPDBiasOn Then
            MonitorPDBiasVButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
        Else
            MonitorPDBiasVButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
        End If

        ' With no instrument, neither mode nor cathode option is checked, so the placeholder
        ' defaults never appear as a selection.
        If instrumentAttached Then
            SetLaserModeCCRadioButton.Checked = laserImode
            SetLaserModeCPRadioButton.Checked = Not laserImode
            Cathode12RadioButton.Checked = Not cathodePinThree
            Cathode3RadioButton.Checked = cathodePinThree
        Else
            SetLaserModeCCRadioButton.Checked = False
            SetLaserModeCPRadioButton.Checked = False
            Cathode12RadioButton.Checked = False
            Cathode3RadioButton.Checked = False
        End If

    End Sub

    ' METHOD:   updateTECDetailsMenu
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Reads the TEC calibration constants, setpoints, limits, and status from
    '   instrument memory.

    Private Sub updateTECDetailsMenu()

        If instrumentAttached Then

            ' read tec temperature setpoint
            If readFloat(QUERY_TEC_SET_T, tecT, 2) Then
                Exit Sub
            End If

            ' read tec temperature setpoint DAC
            If readInteger(QUERY_TEC_T_DAC, tecTdac) Then
                Exit Sub
            End If

            ' read tec temperature setpoint gain
            If readFloat(QUERY_TEC_GAIN, tecGain, 1) Then
                Exit Sub
            End If

            ' read tec temperature limit
            If readFloat(QUERY_TEC_T_LIMIT, tecTlimit, 2) Then
                Exit Sub
            End If

            ' read tec voltage limit
            If readFloat(QUERY_TEC_V_LIMIT, tecVlimit, 2) Then
                Exit Sub
            End If

            ' read tec temperature limit off
            If readFlag(QUERY_TEC_OFF_T_LIMIT_STATE, tecTlimitOff) Then
                Exit Sub
            End If

            ' read tec voltage limit off
            If readFlag(QUERY_TEC_OFF_V_LIMIT_STATE, tecVlimitOff) Then
                Exit Sub
            End If

            ' read tec controller error off
            If readFlag(QUERY_TEC_OFF_CNTRL_ERROR_STATE, tecCntrlErrorOff) Then
                Exit Sub
            End If

            ' read tec auto on
            If readFlag(QUERY_TEC_AUTO_ON, tecAutoOn) Then
                Exit Sub
            End If

            ' read tec steinhart constant a
            If readSteinHartConstant(QUERY_STNHRT_HRT_CNST_A, tecStnHrtCnstA) Then
                Exit Sub
            End If

            ' read tec steinhart constant b
            If readSteinHartConstant(QUERY_STNHRT_HRT_CNST_B, tecStnHrtCnstB) Then
                Exit Sub
            End If

            ' read tec steinhart constant c
            If readSteinHartConstant(QUERY_STNHRT_HRT_CNST_C, tecStnHrtCnstC) Then
                Exit Sub
            End If

            ' read case tec temperature setpoint

            If readFloat(QUERY_CASE_SET_T, caseTecT, 2) Then
                Exit Sub
            End If

            ' read case tec temperature setpoint DAC
            If readInteger(QUERY_CASE_T_DAC, caseTecTdac) Then
                Exit Sub
            End If

            ' read case tec temperature limit
            If readFloat(QUERY_CASE_T_LIMIT, caseTecTlimit, 2) Then
                Exit Sub
            End If

            ' read case tec temperature limit off
            If readFlag(QUERY_CASE_OFF_T_LIMIT_STATE, caseTecTlimitOff) Then
                Exit Sub
            End If

            ' read case tec controller error off
            If readFlag(QUERY_CASE_OFF_CNTRL_ERROR_STATE, caseTecCntrlErrorOff) Then
                Exit Sub
            End If

            ' read case tec auto on
            If readFlag(QUERY_CASE_AUTO_ON, caseTecAutoOn) Then
                Exit Sub
            End If

        Else

            tecT = Double.NaN
            tecTdac = -1
            tecGain = Double.NaN
            tecTlimit = Double.NaN
            tecVlimit = Double.NaN
            tecTlimitOff = False
            tecVlimitOff = False
            tecCntrlErrorOff = False
            tecAutoOn = False

            tecStnHrtCnstA = Double.NaN
            tecStnHrtCnstB = Double.NaN
            tecStnHrtCnstC = Double.NaN

            caseTecT = Double.NaN
            caseTecTdac = -1
            caseTecTlimit = Double.NaN
            caseTecTlimitOff = False
            caseTecCntrlErrorOff = False
            caseTecAutoOn = False

        End If

        ' refresh the screen
        refreshTECSettings()
        ' The case TEC values are read in the same pass, so both panels refresh together.
        refreshCaseTECSettings()

    End Sub


    ' METHOD:   refreshTECSettings
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Updates the TEC details menu calibration constants, setpoints, limits, and
    '   status settings.

    Private Sub refreshTECSettings()

        TecTSetpointTextBox.Text = displayDouble(tecT, "N2")
        TecTSetDACNumericUpDown.Value = displayInteger(tecTdac)
        TecGainSetpointTextBox.Text = displayDouble(tecGain, "N1")
        TecTLimitTextBox.Text = displayDouble(tecTlimit, "N2")
        TecVLimitTextBox.Text = displayDouble(tecVlimit, "N2")

        TecOffTLimitCheckBox.Checked = tecTlimitOff
        TecOffVLimitCheckBox.Checked = tecVlimitOff
        tecCntrlErrorCheckBox.Checked = tecCntrlErrorOff
        TecAutoOnCheckBox.Checked = tecAutoOn

        SHSCATextBox.Text = displayDouble(tecStnHrtCnstA, "E6")
        SHSCBTextBox.Text = displayDouble(tecStnHrtCnstB, "E6")
        SHSCCTextBox.Text = displayDouble(tecStnHrtCnstC, "E6")

    End Sub

    ' METHOD:   refreshCaseTECSettings
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Updates the case TEC details menu setpoints, limits, and
    '   status settings.

    Private Sub refreshCaseTECSettings()

        CaseTecTSetpointTextBox.Text = displayDouble(caseTecT, "N2")
        CaseTecTSetDACNumericUpDown.Value = displayInteger(caseTecTdac)

        CaseTecTLimitTextBox.Text = displayDouble(caseTecTlimit, "N2")

        CaseTecOffTLimitCheckBox.Checked = caseTecTlimitOff
        CaseTecOffCntrlErrorCheckBox.Checked = caseTecCntrlErrorOff
        CaseTecAutoOnCheckBox.Checked = caseTecAutoOn

    End Sub

    ' METHOD:   updateSystemSetupMenu
    ' INPUTS:   None
    ' RETURNS:  None
    ' Description:  Updates the instrument system setup menu settings for user options
    '   including description, connection status, versions, temperature, power supply option,
    '   flash limit, and buttonlockout.

    Private Sub updateSystemSetupMenu()

        If instrumentAttached Then
            If readString(QUERY_DESCRIPTION, description) Then
                Exit Sub
            End If

            If readString(QUERY_SERIAL_NUMBER, serialNumber) Then
                Exit Sub
            End If

            If readString(QUERY_FW_VERSION, firmwareVer) Then
                Exit Sub
            End If

            If readString(QUERY_HARDWARE_NUMBER, hardwareVer) Then
                Exit Sub
            End If

            ' read power source
            If readFlag(QUERY_POWER_SOURCE, usbPowerSource) Then
                Exit Sub
            End If

            ' update power source
            If usbPowerSource Then
                PwrSourceTextBox.Text = "USB"
            Else
                PwrSourceTextBox.Text = "External"
            End If

            ' read temperature
            If readFloat(QUERY_INSTRUMENT_TEMP, instrumentTemp, 1) Then
                Exit Sub
            End If

            ' update the temperature on the LCD
            If instrumentTemp < -900 Then
                InstrumentTempTextBox.TextAlign = HorizontalAlignment.Center
                InstrumentTempTextBox.Text = "N/A"
            Else
                InstrumentTempTextBox.TextAlign = HorizontalAlignment.Right
                InstrumentTempTextBox.Text = displayDouble(instrumentTemp, "N1")
            End If

            ' flash limit condition
            If readFlag(QUERY_FLASH_ON_LIMIT, flashLimitCondition) Then
                Exit Sub
            End If

            ' button lockout
            If readFlag(QUERY_BUTTON_LOCKOUT, buttonLockout) Then
                Exit Sub
            End If

        Else

            ' Values are cleared to empty strings so the version, serial and description boxes
            ' show blank.
            ErrorsTextBox.Text = ""
            ErrorsTextBox.BackColor = SystemColors.Control

            description = ""
            serialNumber = ""
            firmwareVer = ""
            hardwareVer = ""

            PwrSourceTextBox.Clear()

            InstrumentTempTextBox.Clear()

            flashLimitCondition = False
            buttonLockout = False

        End If

        ' update the screen
        FirmwareVersionTextBox.Text = firmwareVer
        HardwareVersionTextBox.Text = hardwareVer

        SerialNumberTextBox.Text = serialNumber

        FactoryDefaultCheckBox.Checked = False
        ' Both boxes are cleared every time this menu is refreshed.
        LogDataCheckBox.Checked = False

        UserDescriptionTextBox.Text = description

        FlashLimitOnCheckBox.Checked = flashLimitCondition
        ButtonLockoutCheckBox.Checked = buttonLockout

        ' Setting the value raises ValueChanged only when it differs, which restarts the measure
        ' timer.
        RefreshRateUpDown.Value = timerInterval

    End Sub

    ' METHOD:   readSteinHartConstant
    ' INPUTS:   ByVal constant As Byte      :   steinhart constant to read
    '           ByRef value As Double       :   value to store
    ' RETURNS:  Boolean
    ' Description:  Read request to obtain a steinhart calibration constant value.
    '   Returns true if the read fails.

    Private Function readSteinHartConstant(ByVal constant As Byte, ByRef value As Double) As Boolean

        Dim bytesToSend(3) As Byte      ' send query
        Dim bytesReceived(12) As Byte   ' recv float

        bytesToSend(0) = 4              ' msg size
        bytesToSend(1) = 0              ' header - change to whatever function message is
        bytesToSend(2) = 0              ' value sent is 0 for read message
        bytesToSend(3) = 0              ' value sent is 0 for read message

        bytesToSend(1) = constant

        ' create a transmit and listen for response

        If txRxMsg(bytesToSend, bytesReceived, True) Then

            ' know that double value was sent back
            ' know that byte 0-1 is header and 2-9 is data
            ' this is caller applications responsibility to determine if bytesReceived(2) is ACK or NACK
            ' if NACK then the values in the float are useless (random because of lack of data)

            ' translate the bytes to a float value (only use if ACK)

            value = BitConverter.ToDouble(bytesReceived, 2)

            Return False
        Else

            Return True

        End If

    End Function

    ' METHOD:   GeneralLaserStateButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: The routine handles the user button click selection for turning on or off
    '   the laser state.  A pending laser turn on is cancelled.  Otherwise the interlock, the
    '   power source and the TEC requirement are checked before the laser state is updated
    '   and the laser measurements are refreshed.

    Private Sub GeneralLaserStateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralLaserStateButton.Click

        If instrumentAttached Then

            ' Turn laser off.
            If laserGoingOn Then

                ' Return to laser off state
                laserGoingOn = False

                Exit Sub
            End If

            ' pre-checks for laser going on
            If laserInterlock And Not laserOn Then
                MsgBox("Interlock Is ON - Check front panel keyswitch", MsgBoxStyle.OkOnly, "CHECK INTERLOCK")
                Exit Sub
            End If

            If usbPowerSource And Not laserOn Then
                ' External power is required for laser on
                MsgBox("External Power - Laser ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
                Exit Sub
            End If

            If tecOnBeforeLaser And Not laserOn And Not tecOn Then
                Dim response As MsgBoxResult = MsgBox("TEC OFF - Instrument set to require TEC On before Turning Laser On, Continue?", MsgBoxStyle.OkCancel, "CHECK TEC OUTPUT")
                If response = MsgBoxResult.Ok Then
                    ' Accepting the prompt calls updateTECState(OutputState.TurnOn) before the laser state is
                    ' changed.
                    updateTECState(OutputState.TurnOn)
                Else
                    Exit Sub
                End If
            End If

            updateLaserState(OutputState.Toggle)
            updateLaserMeasurements()

        End If

    End Sub

    ' METHOD:   GeneralTecStateButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: The routine handles the user button click selection for turning on or off
    '   the TEC state.  The power source, the temperature limit and the laser requirement are
    '   checked before the TEC state is updated and the TEC measurements are refreshed.

    Private Sub GeneralTecStateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralTecStateButton.Click

        If instrumentAttached Then

            If usbPowerSource And Not tecOn Then
                ' External power is required for tec on
                MsgBox("External Power - TEC ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
                Exit Sub
            End If

            ' Only a limit strictly below the setpoint blocks turn-on. A setpoint of 25.00 with a
            ' limit of 24.50 is refused, while a limit of 25.00 passes.
            If Not tecOn And tecTlimit < tecT Then
                MsgBox("Temperature Limit - TEC ON requires temperature limit > temperature setpoint", MsgBoxStyle.OkOnly, "CHECK TEC TEMPERATURE LIMIT")
                Exit Sub
            End If

            ' When the TEC is being turned off while the laser is on, the laser is switched off
            ' first if the user agrees. Cancelling leaves both outputs unchanged.
            If tecOnBeforeLaser And laserOn And tecOn Then
                Dim response As MsgBoxResult = MsgBox("LASER ON - Instrument set to require TEC On with Laser On, Continue?", MsgBoxStyle.OkCancel, "CHECK LASER OUTPUT")
                If response = MsgBoxResult.Ok Then
                    updateLaserState(OutputState.TurnOff)
                Else
                    Exit Sub
                End If
            End If

            updateTECState(OutputState.Toggle)
            updateTecMeasurements()

        End If

    End Sub

    ' METHOD:   GeneralCaseTecStateButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: The routine handles the user button click selection for turning on or off
    '   the case TEC state.  The temperature limit and the power source are checked before
    '   the case TEC state is updated and the case TEC measurements are refreshed.

    Private Sub GeneralCaseTecStateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralCaseTecStateButton.Click

        If instrumentAttached Then


            ' The case TEC checks the temperature limit before the power source, the reverse of
            ' the TEC button. The limit rule is the same: refused only when the limit is below the
            ' setpoint.
            If Not caseTecOn And caseTecTlimit < caseTecT Then
                MsgBox("Temperature Limit - CASE TEC ON requires temperature limit > temperature setpoint", MsgBoxStyle.OkOnly, "CHECK CASE TEC TEMPERATURE LIMIT")
                Exit Sub
            End If

            If usbPowerSource And Not caseTecOn Then
                ' External power is required for tec on
                MsgBox("External Power - Case TEC ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
                Exit Sub
            End If

            updateCaseState(OutputState.Toggle)
            updateCaseMeasurements()

        End If

    End Sub

    ' METHOD:   displayDouble
    ' INPUTS:   ByVal dVal as Double      The value to be displayed
    '           ByVal type as String      The display format
    ' RETURNS: String
    ' Description: Common check to be applied to any value populating the GUI from the
    '   state machine.  If the value is not a number an empty string is returned, else the
    '   formatted value is returned to the calling routine.

    Public Function displayDouble(ByVal dVal As Double, ByVal type As String) As String

        ' IsNumeric is always True for a Double, so NaN is the only value that produces an empty
        ' string. NaN is what the disconnected paths store to blank a field.
        If IsNumeric(dVal) AndAlso Not Double.IsNaN(dVal) Then
            displayDouble = dVal.ToString(type)
        Else
            displayDouble = ""
        End If

    End Function

    ' METHOD:   displayInteger
    ' INPUTS:   ByVal iVal as Integer      The value to be displayed
    ' RETURNS: Integer
    ' Description: Common check to be applied to any integer value populating the GUI
    '   from the state machine.  If value is -1 or >65535 0 is returned, else the integer
    '   value provided is returned to the calling routine.

    Private Function displayInteger(ByVal iVal As Integer) As Integer

        ' The rule maps the -1 "unread" marker and anything above 65535 to 0. Other negative
        ' values pass through unchanged.
        If iVal = -1 Or iVal > 65535 Then
            displayInteger = 0
        Else
            displayInteger = iVal
        End If

    End Function

    ' METHOD:   DescriptionRadioButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: Responds to the description radio button being checked in the system setup menu.
    '   Re-populates the instruments available and lists them in text order by description.

    Private Sub DescriptionRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionRadioButton.Click
        If DescriptionRadioButton.Checked Then
            populateInstrumentsAvailable()
            ' The list order codes are 0 for serial number, 1 for description, and 2 for port.
            instrumentList = listType.Description
        End If
    End Sub

    ' METHOD:   SerialNumberRadioButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: Responds to the serial number radio button being checked in the system setup menu.
    '   Re-populates the instruments available and lists them in serial number order.

    Private Sub SerialNumberRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialNumberRadioButton.Click
        If SerialNumberRadioButton.Checked Then
            populateInstrumentsAvailable()
            instrumentList = listType.SerialNum
        End If
    End Sub

    ' METHOD:   PortRadioButton_Click
    ' INPUTS:   ByVal sender As System.Object
    '           ByVal e As System.EventArgs
    ' RETURNS: 
    ' Description: Responds to the port radio button being checked in the system setup menu.
    '   Re-populates the instruments available and lists them in port order.

    Private Sub PortRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortRadioButton.Click
        If PortRadioButton.Checked Then
            populateInstrumentsAvailable()
            instrumentList = listType.PortName
        End If
    End Sub

End Class
