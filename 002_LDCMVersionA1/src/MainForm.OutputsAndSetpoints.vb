Option Explicit On

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' A True result from readFloat or readFlag is treated as a failed read, so the first failure
    ''' returns False and the later reads are skipped. Values already read keep their new contents,
    ''' and the rest keep their previous ones.
    ''' </summary>
    Private Function readTecMeasurements() As Boolean
        ' This function reads all measurement values applicable to the laser TEC and sets the firmware flags
        '   associate with the protection limits (if the corresponding protection action is currently being taken by firmware).
        '   If a read command fails, false is returned to the calling function. True is returned upon successful reading
        '   of all measurement values and flag values.
        ' This function reads in all applicable TEC measurements and status flags.
        If readFloat(QUERY_TEC_T, measuredTecT, 3) Then Return False
        If readFloat(QUERY_TEC_V, measuredTecV, 2) Then Return False
        If readFloat(QUERY_TEC_I, measuredTecI, 3) Then Return False

        If readFlag(QUERY_TEC_STATE, tecOn) Then Return False
        ' The heating flag is only queried while the TEC is on. When it is off, tecHeating keeps
        ' whatever was last read.
        If tecOn Then
            If readFlag(QUERY_TEC_HC_STATE, tecHeating) Then Return False
        End If
        ' The three state flags are read whether or not the TEC is on, so limit and
        ' controller-error indication still updates with the output off.
        If readFlag(QUERY_TEC_T_LIMIT_STATE, tecTlimitState) Then Return False
        If readFlag(QUERY_TEC_V_LIMIT_STATE, tecVlimitState) Then Return False
        If readFlag(QUERY_TEC_CNTRL_ERROR_STATE, tecCntrlErrorState) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' flashButtons(flashButtonType.TECError) belongs to the TEC button. Once it is set, the red LED is loaded only on the
    ''' first active error, which keeps repeated error reports from restarting the flash.
    ''' </summary>
    Private Sub flashTecError(ByVal errorActive As Boolean)
        ' This procedure is requested when either a temperature, voltage, or controller error has occured. The
        '   following rules apply: if a limit was tripped, the TEC button LED will flash and the limit state
        '   checkboxes will become locked in, all other error types will result in the TEC button LED
        '   just toggling on then off according to the measurement rate (flash once per measurement).
        If Not flashLimitCondition Then
            ' if instrument is NOT in flash limit condition mode...
            If tecOn Then
                TECButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
            Else
                TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            End If
            ' and no other action required
        Else
            ' The flashing branch only runs when flashLimitCondition is set. Otherwise the LED
            ' simply follows tecOn and no flash state changes.
            If errorActive Then
                If Not flashButtons(flashButtonType.TECError) Then
                    TECButtonLEDPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                    flashButtons(flashButtonType.TECError) = True
                    flashButtonTimer.Enabled = True
                End If
            Else
                ' Flashing stops only when every TEC error state has cleared. A False call made
                ' while another limit is still active leaves the LED flashing.
                If flashButtons(flashButtonType.TECError) And (Not tecCntrlErrorState) And (Not tecTlimitState) And (Not tecVlimitState) Then
                    TECButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                    flashButtons(flashButtonType.TECError) = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False as soon as any instrument read fails, which can leave logDataLine partly
    ''' appended for this pass. Returns True when nothing needed reading or every read succeeded.
    ''' </summary>
    Public Function updateCaseMeasurements() As Boolean
        ' This function updates the measurements displayed on the front panel
        Dim p As Integer
        ' measurementsGood means the case readings still need to be fetched this pass. Despite its
        ' name, it is cleared after a successful read.
        Dim measurementsGood As Boolean

        measurementsGood = True ' initialize flag

        ' While logging, the case values are read once here. The display block below reuses them
        ' instead of querying the instrument a second time.
        If logFile IsNot Nothing Then
            If readCaseMeasurements() Then
                measurementsGood = False
                ' logList(7) and logList(8) select the case temperature and voltage columns. With
                ' logadc set, each value is followed by its raw ADC reading, e.g. "25.3, 2048, ".
                If logList(7) Then ' if case temperature quantity is to be logged
                    logDataLine = logDataLine & measuredCaseTecT & ", " ' append measurement
                    If logadc Then
                        If readInteger(QUERY_CASE_T_ADC, p) Then Return False
                        logDataLine = logDataLine & p & ", "
                    End If
                End If
                If logList(8) Then ' if voltage quantity is to be logged
                    logDataLine = logDataLine & measuredCaseTecV & ", " ' append measurement
                    If logadc Then
                        If readInteger(QUERY_CASE_V_ADC, p) Then Return False
                        logDataLine = logDataLine & p & ", "
                    End If
                End If
            Else
                Return False
            End If
        End If

        ' The case readings are only displayed, and only fetched when not logging, while tab index
        ' 2 is selected.
        If LdcmTabControl.SelectedIndex = tabMenu.Operation Then
            If measurementsGood Then
                ' The branch is reached only when the logging path did not already read, so the
                ' instrument is queried at most once per update.
                If readCaseMeasurements() Then
                    measurementsGood = False
                Else
                    Return False
                End If
            End If

            MeasuredCaseTecTTextBox.Text = displayMeasuredTecTemperature(measuredCaseTecT)
            MeasuredCaseTecVTextBox.Text = displayDouble(measuredCaseTecV, "N2")
            ' With no instrument attached, every indicator is forced off so stale readings cannot
            ' show an active limit or heating state.
            If instrumentAttached Then
                If caseTecTlimitState Then
                    flashCaseError(True)
                    CaseTLimitPictureBox.Load(directory & "/StatusLEDRed.png")
                Else
                    flashCaseError(False)
                    CaseTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                End If

                ' flashCaseError is called twice per update, once for each error state. Because it
                ' checks both states before clearing, a False from one check does not cancel a
                ' flash raised by the other.
                If caseTecCntrlErrorState Then
                    flashCaseError(True)
                    CaseCntrlErrorPictureBox.Load(directory & "/StatusLEDRed.png")
                Else
                    flashCaseError(False)
                    CaseCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
                End If

                ' caseTecHeating is only meaningful while the case TEC is on, matching
                ' readCaseMeasurements, which only reads it then.
                If caseTecOn Then
                    CaseHCPictureBox.Load(directory & "/StatusLEDGreen.png")
                    If caseTecHeating Then
                        CaseLabel.Text = "Heat"
                    Else
                        CaseLabel.Text = "Cool"
                    End If
                    ' The green LED is not loaded while flashButtons(flashButtonType.CaseError) is set, so the flashing
                    ' red indication is not overwritten.
                    If Not flashButtons(flashButtonType.CaseError) Then
                        ' if case TEC button is not flashing currently...
                        CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                    End If
                Else
                    CaseHCPictureBox.Load(directory & "/StatusLEDOff.png")
                    CaseLabel.Text = "Heat / Cool"
                    CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                End If
            Else ' instrument not attached
                CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                CaseTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                CaseCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
                CaseHCPictureBox.Load(directory & "/StatusLEDOff.png")
                CaseLabel.Text = "Heat / Cool"
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same rules as flashTecError, applied to the case TEC through flashButtons(flashButtonType.CaseError) and its two
    ''' error states. The case TEC has no voltage limit state.
    ''' </summary>
    Private Sub flashCaseError(ByVal errorActive As Boolean)
        If Not flashLimitCondition Then
            ' if instrument is NOT in flash limit condition mode...
            If caseTecOn Then
                CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
            Else
                CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            End If
            ' and no other action required
        Else
            If errorActive Then
                If Not flashButtons(flashButtonType.CaseError) Then
                    CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                    flashButtons(flashButtonType.CaseError) = True
                    flashButtonTimer.Enabled = True
                End If
            Else
                ' Both case error states must be clear before the flash stops and the LED returns
                ' to green.
                If flashButtons(flashButtonType.CaseError) And (Not caseTecCntrlErrorState) And (Not caseTecTlimitState) Then
                    CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                    flashButtons(flashButtonType.CaseError) = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same convention as readTecMeasurements: a True from readFloat or readFlag means
    ''' failure, and this function then returns False.
    ''' </summary>
    Private Function readCaseMeasurements() As Boolean
        ' This function reads all measurement values applicable to the case TEC and sets the firmware flags
        '   associate with the protection limits (if the protection action is currently being taken by firmware).
        '   If a read command fails, false is returned to the calling function. True is returned upon successful reading
        '   of all measurement values and flag values.
        ' This function reads in all applicable case TEC measurements and status flags.
        If readFloat(QUERY_CASE_T, measuredCaseTecT, 3) Then Return False
        If readFloat(QUERY_CASE_V, measuredCaseTecV, 2) Then Return False

        If readFlag(QUERY_CASE_STATE, caseTecOn) Then Return False
        ' caseTecHeating is only refreshed while the case TEC is on.
        If caseTecOn Then
            If readFlag(QUERY_CASE_HC_STATE, caseTecHeating) Then Return False
        End If
        If readFlag(QUERY_CASE_T_LIMIT_STATE, caseTecTlimitState) Then Return False
        If readFlag(QUERY_CASE_CNTRL_ERROR_STATE, caseTecCntrlErrorState) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Any requestedState other than 0, 1 or 2 leaves laserOn unchanged, and that unchanged value
    ''' is still sent to the instrument.
    ''' </summary>
    Public Sub updateLaserState(ByVal requestedState As Integer)
        ' This procedure is used to change the laser on/off state. Constants '0' for 'Off', '1' for 'On',
        '   and '2' for 'Toggle' may be passed to the function for the 'requestState' parameter. The requested
        '   state is sent to the laser control instrument and firmware performs safety check during this operation.
        '   A flag is read back to determine if laser is succesfully turned on.
        Select Case requestedState
            Case OutputState.TurnOff
                laserOn = False
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            Case OutputState.TurnOn
                laserOn = True
            Case OutputState.Toggle
                If laserOn Then
                    laserOn = False
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                Else
                    laserOn = True
                End If
        End Select
        ' The request is sent before any read-back, so the instrument always receives the new
        ' state even when the laser tab is not shown.
        sendFlag(SET_LASER_STATE, laserOn)

        ' The LED and the turn-on read-back only happen with tab index 2 selected. On other tabs,
        ' turning on relies solely on the flag just sent.
        If LdcmTabControl.SelectedIndex = tabMenu.Operation Then ' if the laser tab is open update LEDs
            If laserOn Then
                ' Application.DoEvents in the loop below would let measurement timer ticks run.
                ' Stopping the timer keeps their instrument traffic out of the read-back polling.
                measureTimer.Enabled = False ' disable timer while polling Red Pitaya for laser on state read-back
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                ' flashButtons(flashButtonType.laserOn) flashes the laser button while the instrument is being polled
                ' for the on state.
                flashButtons(flashButtonType.laserOn) = True
                laserGoingOnCounter = 0 ' initialize ten count timeout timer
                flashButtonTimer.Enabled = True
                laserGoingOn = True
                ' Nothing in the loop body changes laserGoingOnCounter or laserGoingOn. The
                ' timeout and abort exits depend on handlers that run during Application.DoEvents.
                Do
                    ' Application.DoEvents keeps the form responsive and lets the flash timer tick
                    ' while polling.
                    Application.DoEvents()
                    ' A failed read of flag 48 shows a red LED and ends polling. laserOn then
                    ' holds whatever the failed read left in it.
                    If readFlag(QUERY_LASER_STATE, laserOn) Then
                        LaserButtonLedPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                        Exit Do
                    End If
                    If laserOn Then
                        LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                        Exit Do
                    End If
                    ' laserGoingOn cleared from outside the loop means the turn-on was abandoned.
                    ' The off state is then sent again so the instrument matches the cleared
                    ' laserOn.
                    If laserGoingOn = False Then
                        LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                        laserOn = False
                        sendFlag(SET_LASER_STATE, laserOn) ' this forces the TEC off again if we got turned off by firmware
                        Exit Do
                    End If
                    ' Polling gives up once laserGoingOnCounter passes 10, i.e. on its 11th count,
                    ' and shows the LED as off.
                    If (laserGoingOnCounter > 10) Then
                        LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                        Exit Do
                    End If
                Loop
                ' Both flags are cleared after every exit path, so flashing stops whatever the
                ' outcome.
                laserGoingOn = False
                flashButtons(flashButtonType.laserOn) = False
            Else
                ' Turning off cancels both laser-related flashes.
                If flashButtons(flashButtonType.laserOn) Then flashButtons(flashButtonType.laserOn) = False
                If flashButtons(flashButtonType.laserError) Then flashButtons(flashButtonType.laserError) = False
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            End If
            ' The measurement timer is turned back on whenever tab index 2 is selected, whatever
            ' its state when this procedure started.
            measureTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any requestedState other than 0, 1 or 2 sends the current tecOn unchanged.
    ''' </summary>
    Public Sub updateTECState(ByVal requestedState As Integer)
        ' This procedure is used to change the TEC on/off state. Constants '0' for 'Off', '1' for 'On',
        '   and '2' for 'Toggle' may be passed to the function for the 'requestState' parameter. The requested
        '   state is sent to the laser control instrument and firmware performs safety check during this operation.
        '   A flag is read back to determine if laser is succesfully turned on.
        Select Case requestedState
            Case OutputState.TurnOff
                tecOn = False
            Case OutputState.TurnOn
                tecOn = True
            Case OutputState.Toggle
                If tecOn Then
                    tecOn = False
                Else
                    tecOn = True
                End If
        End Select
        ' The request goes out on flag 106 and the accepted state is read back from flag 107.
        ' tecOn therefore ends up with the instrument's answer, not the request.
        sendFlag(SET_TEC_STATE, tecOn)
        ' If the read-back fails, tecOn keeps the requested value and the LED is left as it was.
        If readFlag(QUERY_TEC_STATE, tecOn) Then Exit Sub
        If tecOn Then
            TECButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
        Else
            TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Case TEC counterpart of updateTECState: the request is sent on 204 and the accepted state is
    ''' read back from 205.
    ''' </summary>
    Public Sub updateCaseState(ByVal requestedState As Integer)
        ' This procedure is used to change the TEC on/off state. Constants '0' for 'Off', '1' for 'On',
        '   and '2' for 'Toggle' may be passed to the function for the 'requestState' parameter. The requested
        '   state is sent to the laser control instrument and firmware performs safety check during this operation.
        '   A flag is read back to determine if laser is succesfully turned on.
        Select Case requestedState
            Case OutputState.TurnOff
                caseTecOn = False
            Case OutputState.TurnOn
                caseTecOn = True
            Case OutputState.Toggle
                If caseTecOn Then
                    caseTecOn = False
                Else
                    caseTecOn = True
                End If
        End Select
        ' caseTecOn is overwritten by the read-back below, so a refused request shows as off.
        sendFlag(SET_CASE_STATE, caseTecOn)
        ' On a failed read-back, caseTecOn keeps the requested value and the LED is not updated.
        If readFlag(QUERY_CASE_STATE, caseTecOn) Then Exit Sub
        If caseTecOn Then
            CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
        Else
            CaseButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Readings at or above 999.9 show "Thermistor Open" and those at or below -999.9 show
    ''' "Thermistor Shorted". For example, 1000 gives the open text and 25.5 is formatted as a
    ''' number.
    ''' </summary>
    Public Function displayMeasuredTecTemperature(ByVal measuredT As Double) As String
        ' This function returns the string that should be displayed in the measured temperature
        '   text box given the value of the measured temperature that is sent as an argument. Most of
        '   the time, this is just the value in Celcius, but exceptions as to what is displayed as text
        '   in the measured temperature box exist.You would only want to call this function when switching
        '   out of the temperature setpoint text box and into a laser control. When leaving the laser current
        '   or power setpoint or limit text box fields, the intended measured temperature value should be
        '   sent as an argument.
        If usbPowerSource Then
            ' The USB power check comes first, so it overrides any thermistor reading.
            Return "No External Power"
        ElseIf measuredT >= 999.9 Then
            Return "Thermistor Open"
        ElseIf measuredT <= -999.9 Then
            Return "Thermistor Shorted"
        Else
            Return displayDouble(measuredT, "N2")
        End If
    End Function

    ''' <summary>
    ''' The same button connects or disconnects depending on instrumentAttached.
    ''' </summary>
    Private Sub DisconnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectButton.Click
        ' This procedure handles the near top right on screen 'Connect' button in a manner appropriate for
        '   the instrument connected state. If the instrument is already connected, clicking the 'Disconnect'
        '   button should result in disconnecting from the instrument. If not already connected, clicking
        '   this button should result in an attempt to reestablish instrument communications.
        Dim index As Integer

        ' Check if instrument is currently attached...
        If instrumentAttached Then
            ' and try to close if it is (clicking the 'Disconnect' button)
            disconnectInst()
            DisconnectButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
            ' All ten logList entries are cleared along with the log file, so reconnecting starts
            ' with no quantities selected for logging.
            If logFile IsNot Nothing Then logFile.Close() ' close log file if in use
            logFile = Nothing
            For index = 0 To 9
                logList(index) = False ' disable all log options
            Next
            ' Setting Checked from code does not raise LogDataCheckBox.Click, so the log window is
            ' not closed by that handler here.
            LogDataCheckBox.Checked = False
        Else
            ' or try to connect if it is not (clicking the 'Connect' button)
            initUSBCommunications()
            ' Success is judged only by whether the serial port opened after
            ' initUSBCommunications.
            If mySerialPort.IsOpen Then
                ' if instrument connected...
                DisconnectButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
                instrumentAttached = True
                measureTimer.Enabled = True
                flashButtonTimer.Enabled = True
                ' The progress bar steps through 10, 30, 50, 70, 90 and 100 as each menu is
                ' initialised, ending full only when every init call has returned.
                ChangeInstrumentProgressBar.Value = 10
                initMenuStripButtons()      ' ensure connect/disconnect menu button is in correct state
                ChangeInstrumentProgressBar.Value = 30
                initSystemSetupMenu()       ' enable system setup menu items
                ChangeInstrumentProgressBar.Value = 50
                initTECDetailsMenu()        ' enable laser details menu items
                ChangeInstrumentProgressBar.Value = 70
                initLaserDetailsMenu()
                ChangeInstrumentProgressBar.Value = 90
                initGeneralMenu()           ' initialize general tab
                ChangeInstrumentProgressBar.Value = 100
            Else
                ' if instrument not connected...
                instrumentAttached = False
                DisconnectButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
                ' msgTimer is started only when the connection attempt fails.
                msgTimer.Enabled = True     ' start msgTimer
            End If
        End If
    End Sub

    Private Sub disconnectInst()
        ' This function disconnects USB communications and instrument interface elements.
        Try
            ' Errors while closing the port are ignored so the interface is always reset to the
            ' disconnected state below.
            If mySerialPort.IsOpen Then mySerialPort.Close()
        Catch ex As Exception
        End Try

        ' Forget about instruments
        instrumentAttached = False
        ' The instrument count and selection are reset along with the list box, so no stale index
        ' is used after reconnecting.
        instrumentCount = 0
        selectedInstrument = 0

        ' Stop timers
        measureTimer.Enabled = False
        flashButtonTimer.Enabled = False
        ChangeInstrumentProgressBar.Value = 0

        '   disable things that remain selected when instrument is not attached
        AttachedInstrumentsListBox.Items.Clear() ' reset box
        ' The list box is disabled after it is cleared, and all listing-mode radio buttons are
        ' unchecked.
        AttachedInstrumentsListBox.Enabled = False
        SerialNumberRadioButton.Checked = False
        DescriptionRadioButton.Checked = False
        PortRadioButton.Checked = False

        DisconnectButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")  ' reflect current state graphically
        ' The init calls run after instrumentAttached is cleared so each menu sees the
        ' disconnected state.
        initMenuStripButtons()                                                      ' reinitialize all menu buttons
        initSystemSetupMenu()                                                       '   to correct state for
        initTECDetailsMenu()                                                        '   disconnected state.
        initLaserDetailsMenu()
        initGeneralMenu()
    End Sub

    ''' <summary>
    ''' Enter and Leave both call updateDescription. The comparison inside it means an unchanged
    ''' description sends nothing.
    ''' </summary>
    Private Sub UserDescriptionTextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserDescriptionTextBox.Enter
        ' This procedure updates the user description in the attached instrument if it has changed. 
        '   This check is important to avoid unnecessary commands on the general variable leave event.
        updateDescription()
    End Sub

    Private Sub UserDescriptionTextBox_UpdateInstrument(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserDescriptionTextBox.Leave
        ' This procedure updates the user description in the attached instrument if it has changed. 
        '   This check is important to avoid unnecessary commands on the general variable leave event.
        updateDescription()
    End Sub

    Private Sub updateDescription()
        ' The instrument is written only when the text differs from the last description stored
        ' here.
        If description <> UserDescriptionTextBox.Text Then
            description = UserDescriptionTextBox.Text
            sendString(SET_DESCRIPTION, description)
            ' The selected entry in portIdentifier is kept in step with the instrument, so a
            ' refreshed list shows the new text.
            portIdentifier(selectedInstrument).description = description
            ' The available-instrument list is only rebuilt when it is being listed by
            ' description.
            If DescriptionRadioButton.Checked Then populateInstrumentsAvailable()
        End If
    End Sub

    Private Sub FlashLimitOnCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlashLimitOnCheckBox.Click
        ' This procedure sets the instrument to enable the flashing of test or measure button LED when in 
        '   limit condition while not on that tab. If the 'flashing limit state condition is turned off,
        '   all buttons have flashing disabled
        flashLimitCondition = FlashLimitOnCheckBox.Checked
        sendFlag(SET_FLASH_ON_LIMIT, flashLimitCondition)
        ' Turning the option off clears the flashes for indices 1 to 3 and stops the flash timer.
        ' flashButtons(flashButtonType.laserOn) is left for updateLaserState to manage.
        If flashLimitCondition = False Then
            flashButtons(flashButtonType.laserError) = False
            flashButtons(flashButtonType.TECError) = False
            flashButtons(flashButtonType.CaseError) = False
            flashButtonTimer.Enabled = False
        End If
    End Sub

    Private Sub ButtonLockoutCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLockoutCheckBox.Click
        ' This procedure ensures the button lockout state is current.
        If ButtonLockoutCheckBox.Checked <> buttonLockout Then
            ' The flag is sent only when the checkbox differs from the stored state.
            buttonLockout = ButtonLockoutCheckBox.Checked
            sendFlag(SET_BUTTON_LOCKOUT, buttonLockout)
        End If
    End Sub

    ''' <summary>
    ''' Each click toggles the monitor state, swaps the button image and always sends the new state
    ''' on flag 51.
    ''' </summary>
    Private Sub MonitorPDBiasVButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorPDBiasVButton.Click
        If monitorPDBiasOn Then
            monitorPDBiasOn = False
            MonitorPDBiasVButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
        Else
            monitorPDBiasOn = True
            MonitorPDBiasVButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
        End If
        sendFlag(SET_LASER_BIAS, monitorPDBiasOn)
    End Sub

    Private Sub LogDataCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogDataCheckBox.Click
        ' The timer is turned back on at the end only if it was running, or a measurement pass was
        ' in progress, when the click arrived.
        Dim togglingTimer As Boolean = False ' used to toggle timer back on only if it was on
        Dim timerWasEnabled As Boolean = measureTimer.Enabled
        ' The timer is stopped first so no new measurement pass starts while the log is being
        ' opened or closed.
        measureTimer.Enabled = False
        If measurementsActive Then
            togglingTimer = True
            ' Waits for an in-progress measurement pass to finish before the log window or log
            ' file changes.
            Do
            Loop Until (measurementsActive = False)
        Else
            If timerWasEnabled Then togglingTimer = True ' determines if recursive function is to be reset
        End If
        ' Checked already holds the new state when Click runs. Checking opens the log window and
        ' unchecking closes it and the log file.
        If LogDataCheckBox.Checked Then
            LogMeasurements.Activate()
            LogMeasurements.Show()
        Else
            LogMeasurements.Close()
            If logFile IsNot Nothing Then logFile.Close()
            logFile = Nothing
        End If
        If togglingTimer Then
            measureTimer.Enabled = True
        End If
    End Sub

    Private Sub Cathode12RadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cathode12RadioButton.Click
        doCathodeChange(False)
    End Sub

    Private Sub Cathode3RadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cathode3RadioButton.Click
        doCathodeChange(True)
    End Sub

    ''' <summary>
    ''' A change is only made when pin3 differs from cathodePinThree, so clicking the already
    ''' selected option sends nothing.
    ''' </summary>
    Private Sub doCathodeChange(ByVal pin3 As Boolean)
        Dim warningResponse As MsgBoxResult

        If pin3 <> cathodePinThree Then
            If laserOn Then
                ' The radio buttons are put back to the current setting before the prompt, so
                ' declining leaves the display matching the instrument.
                Cathode12RadioButton.Checked = Not cathodePinThree
                Cathode3RadioButton.Checked = cathodePinThree
                warningResponse = MsgBox("LASER ON : Do You Want To Change Cathode!", MsgBoxStyle.YesNo, WARNING_TITLE)
                If warningResponse = MsgBoxResult.No Then Exit Sub
                ' When the change is accepted with the laser on, the laser is turned off before the
                ' new cathode setting is sent.
                updateLaserState(OutputState.TurnOff)
            End If
            Cathode12RadioButton.Checked = Not pin3
            Cathode3RadioButton.Checked = pin3
            cathodePinThree = pin3
            sendFlag(SET_CATHODE_TYPE, cathodePinThree)
        End If
    End Sub

    Private Sub SetLaserModeCPRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLaserModeCPRadioButton.Click
        doModeChange(False)
    End Sub

    Private Sub SetLaserModeCCRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLaserModeCCRadioButton.Click
        doModeChange(True)
    End Sub

    ''' <summary>
    ''' Mode counterpart of doCathodeChange: True selects current (CC) mode and False selects power
    ''' (CP) mode.
    ''' </summary>
    Private Sub doModeChange(ByVal isCCmode As Boolean)
        Dim warningResponse As MsgBoxResult

        If isCCmode <> laserImode Then
            If laserOn Then
                ' Reverted before the prompt so a No answer leaves the selection unchanged.
                SetLaserModeCPRadioButton.Checked = Not laserImode
                SetLaserModeCCRadioButton.Checked = laserImode
                warningResponse = MsgBox("LASER ON : Do You Want To Change Mode!", MsgBoxStyle.YesNo, WARNING_TITLE)
                If warningResponse = MsgBoxResult.No Then Exit Sub
                ' The laser is turned off before the mode changes.
                updateLaserState(OutputState.TurnOff)
            End If
            SetLaserModeCPRadioButton.Checked = Not isCCmode
            SetLaserModeCCRadioButton.Checked = isCCmode
            laserImode = isCCmode
            sendFlag(SET_LASER_MODE, laserImode)
        End If
    End Sub

    ''' <summary>
    ''' Toggles modulation and always sends the new state on flag 49.
    ''' </summary>
    Private Sub ModulationStateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModulationStateButton.Click
        If laserModulationOn Then
            laserModulationOn = False
            ModulationStateButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
        Else
            laserModulationOn = True
            ModulationStateButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
        End If
        sendFlag(SET_MODULATION_STATE, laserModulationOn)
    End Sub

    Private Sub TecOnBeforeLaserCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TecOnBeforeLaserCheckBox.Click
        tecOnBeforeLaser = TecOnBeforeLaserCheckBox.Checked
        sendFlag(SET_TECB4LASER, tecOnBeforeLaser)
    End Sub

    ''' <summary>
    ''' Click runs after Checked has toggled. Confirmation is asked only when enabling, i.e. while
    ''' laserAutoOn is still False.
    ''' </summary>
    Private Sub LaserAutoOnCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaserAutoOnCheckBox.Click
        Dim warningResponse As MsgBoxResult

        If laserAutoOn = False Then ' if laserAutoOn current state is false
            warningResponse = MsgBox("WARNING *** LASER OUTPUT WILL AUTOMATICALLY TURN " &
                                     "ON AT POWER-UP *** WARNING" & vbCrLf & vbCrLf &
                                     "It is your responsbility to ensure all laser safety " &
                                     "precautions are observered." & vbCrLf & vbCrLf &
                                     "Are you sure you would like to enable this feature?",
                                     MsgBoxStyle.YesNo, WARNING_TITLE)
            ' A No answer unticks the box and returns before anything is sent to the instrument.
            If warningResponse = MsgBoxResult.No Then
                LaserAutoOnCheckBox.Checked = False
                Exit Sub
            End If
        End If
        ' Disabling needs no confirmation and is sent straight away.
        laserAutoOn = LaserAutoOnCheckBox.Checked
        sendFlag(SET_LASER_AUTO_ON, laserAutoOn)
    End Sub

    Private Sub LaserOffILimitCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaserOffILimitCheckBox.Click
        laserIlimitOff = LaserOffILimitCheckBox.Checked
        sendFlag(LASER_OFF_I_LIMIT_STATE, laserIlimitOff)
    End Sub

    Private Sub LaserOffPLimitCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaserOffPLimitCheckBox.Click
        laserPlimitOff = LaserOffPLimitCheckBox.Checked
        sendFlag(LASER_OFF_P_LIMIT_STATE, laserPlimitOff)
    End Sub

    Private Sub LaserOffVLimitCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaserOffVLimitCheckBox.Click
        laserVlimitOff = LaserOffVLimitCheckBox.Checked
        sendFlag(LASER_OFF_V_LIMIT_STATE, laserVlimitOff)
    End Sub

    Private Sub TecAutoOnCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TecAutoOnCheckBox.Click
        tecAutoOn = TecAutoOnCheckBox.Checked
        sendFlag(SET_TEC_AUTO_ON, tecAutoOn)
    End Sub

    Private Sub TecOffTLimitCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TecOffTLimitCheckBox.Click
        tecTlimitOff = TecOffTLimitCheckBox.Checked
        sendFlag(TEC_OFF_T_LIMIT_STATE, tecTlimitOff)
    End Sub

    Private Sub TecOffVLimitCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TecOffVLimitCheckBox.Click
        tecVlimitOff = TecOffVLimitCheckBox.Checked
        sendFlag(TEC_OFF_V_LIMIT_STATE, tecVlimitOff)
    End Sub

    Private Sub tecCntrlErrorCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tecCntrlErrorCheckBox.Click
        tecCntrlErrorOff = tecCntrlErrorCheckBox.Checked
        sendFlag(TEC_OFF_CNTRL_ERROR_STATE, tecCntrlErrorOff)
    End Sub

    Private Sub CaseTecAutoOnCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseTecAutoOnCheckBox.Click
        caseTecAutoOn = CaseTecAutoOnCheckBox.Checked
        sendFlag(SET_CASE_AUTO_ON, caseTecAutoOn)
    End Sub

    Private Sub CaseTecOffTLimitCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseTecOffTLimitCheckBox.Click
        caseTecTlimitOff = CaseTecOffTLimitCheckBox.Checked
        sendFlag(CASE_OFF_T_LIMIT_STATE, caseTecTlimitOff)
    End Sub

    Private Sub CaseTecOffCntrlErrorCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseTecOffCntrlErrorCheckBox.Click
        caseTecCntrlErrorOff = CaseTecOffCntrlErrorCheckBox.Checked
        sendFlag(CASE_OFF_CNTRL_ERROR_STATE, caseTecCntrlErrorOff)
    End Sub

    ''' <summary>
    ''' Any key press in the box refreshes the error list.
    ''' </summary>
    Private Sub ErrorsTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ErrorsTextBox.KeyDown
        ' This procedure refreshes the list of active instrument errors.
        populateErrors()
    End Sub

    Private Sub ErrorsTextBox_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorsTextBox.Click
        ' This procedure refreshes the list of active instrument errors.
        populateErrors()
    End Sub

    ''' <summary>
    ''' Lists each active error code with its description, or a no-errors message.
    ''' </summary>
    Private Sub populateErrors()
        Dim numberActiveFlags As Integer
        Dim receivedBuffer() As Byte
        ' The query is command 19 in a four-byte message whose first byte is 4.
        Dim sentBuffer() As Byte = {4, QUERY_ERRORS, 0, 0}

        ' ReDim (14) gives 15 bytes, indices 0 to 14.
        ReDim receivedBuffer(14) ' initialize to maximum of 15 byte instrument response
        ErrorsTextBox.Clear()

        ' If the query does not return True, the box stays cleared.
        If txRxMsg(sentBuffer, receivedBuffer, True) Then
            ' if flag query succeeds...
            For numberActiveFlags = 1 To 10
                ' Error codes start at index 2, and a zero code ends the list. For example, codes
                ' 5 and 12 followed by 0 give two lines.
                Select Case receivedBuffer(numberActiveFlags + 1)
                    Case 0
                        Exit For
                End Select
                ' A line break is added before every entry except the first.
                If numberActiveFlags > 1 Then ErrorsTextBox.Text &= vbCrLf
                ' A zero at index 2 leaves numberActiveFlags at 1, which shows the no-errors
                ' message below.
                ErrorsTextBox.Text &= receivedBuffer(numberActiveFlags + 1) & " = " &
                                      getErrorDescription(receivedBuffer(numberActiveFlags + 1))
            Next
            ' reads up to 10 flag(s)
            ' (Index = 0 byte length, 1 command, 2...9 8 flags MAX, 10 terminator, 11...14 sync)
            If numberActiveFlags = 1 Then ErrorsTextBox.Text = vbCrLf & "               --- Instrument Has NO Errors ---"
        End If
    End Sub

    ''' <summary>
    ''' One box serves both modes. laserImode selects whether it holds the current setpoint (command
    ''' 65) or the power setpoint (command 79).
    ''' </summary>
    Private Sub SetpointLaserIPTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SetpointLaserIPTextBox.KeyDown
        ' The laser current setpoint or laser optical power setpoint (depending upon mode selected by user) text box
        '   in the Laser Tab is read-only. It is controlled by 4-bit gain setting digital to analog convertors (DACs)
        '   on the laser control instrument and can only be modified within user selectable step sizes. Therefore,
        '   we check here that an updated value should be sent to the instrument on the Enter key press or the
        '   step-wise controls are disabled and kept at the last valid setting.
        If laserImode Then
            ' Only Enter sends from this handler. The Leave handler validates and sends again, so
            ' a value confirmed with Enter is checked a second time when focus leaves.
            If e.KeyCode = Keys.Enter Then
                If validateDoubleValue(laserI, SetpointLaserIPTextBox, settingType.LaserI, "Laser Current Setpoint") Then
                    sendFloat(SET_LASER_I, laserI)
                End If
            End If
        Else
            If (e.KeyCode = Keys.Enter) Then
                If validateDoubleValue(laserP, SetpointLaserIPTextBox, settingType.LaserP, "Laser Power Setpoint") Then
                    sendFloat(SET_LASER_P, laserP)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' laserImode picks which quantity is validated and sent when focus leaves.
    ''' </summary>
    Private Sub SetpointLaserIPTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetpointLaserIPTextBox.Leave
        ' The laser current setpoint or laser optical power setpoint (depending upon mode selected by user) text box
        '   in the Laser Tab is read-only. It is controlled by 4-bit gain setting digital to analog convertors (DACs)
        '   on the laser control instrument and can only be modified within user selectable step sizes. Therefore,
        '   we check here that an updated value should be sent to the instrument on the Leave event or the
        '   step-wise controls are disabled and kept at the last valid setting.
        If laserImode Then
            If validateDoubleValue(laserI, SetpointLaserIPTextBox, settingType.LaserI, "Laser Current Setpoint") Then
                sendFloat(SET_LASER_I, laserI)
            End If
        Else
            If validateDoubleValue(laserP, SetpointLaserIPTextBox, settingType.LaserP, "Laser Power Setpoint") Then
                sendFloat(SET_LASER_P, laserP)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The limit box follows laserImode in the same way: current limit on 75 and power limit on 83.
    ''' </summary>
    Private Sub LimitLaserIPTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LimitLaserIPTextBox.KeyDown
        ' The laser current limit setpoint or laser optical power limit setpoint (depending upon mode selected by user)
        '   text box in the Laser Tab is read-only. It is controlled by 4-bit gain setting digital to analog convertors (DACs)
        '   on the laser control instrument and can only be modified in user selectable step sizes. Therefore,
        '   we check here that an updated value should be sent to the instrument on the Enter key press or the
        '   step-wise controls are disabled and kept at the last valid setting.
        If laserImode Then
            If (e.KeyCode = Keys.Enter) Then
                If validateDoubleValue(laserIlimit, LimitLaserIPTextBox, settingType.LaserI, "Laser Current Limit Setpoint") Then
                    sendFloat(SET_LASER_I_LIMIT, laserIlimit)
                End If
            End If
        Else
            If (e.KeyCode = Keys.Enter) Then
                If validateDoubleValue(laserPlimit, LimitLaserIPTextBox, settingType.LaserP, "Laser Power Limit Setpoint") Then
                    sendFloat(SET_LASER_P_LIMIT, laserPlimit)
                End If
            End If
        End If
    End Sub

    Private Sub LimitLaserIPTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimitLaserIPTextBox.Leave
        ' The laser current limit setpoint or laser optical power limit setpoint (depending upon mode selected by user)
        '   text box in the Laser Tab is read-only. It is controlled by 4-bit gain setting digital to analog convertors (DACs)
        '   on the laser control instrument and can only be modified in user selectable step sizes. Therefore,
        '   we check here that an updated value should be sent to the instrument on the Leave event or the
        '   step-wise controls are disabled and kept at the last valid setting.
        If laserImode Then
            If validateDoubleValue(laserIlimit, LimitLaserIPTextBox, settingType.LaserI, "Laser Current Limit Setpoint") Then
                sendFloat(SET_LASER_I_LIMIT, laserIlimit)
            End If
        Else
            If validateDoubleValue(laserPlimit, LimitLaserIPTextBox, settingType.LaserP, "Laser Power Limit Setpoint") Then
                sendFloat(SET_LASER_P_LIMIT, laserPlimit)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The laser voltage limit is sent on command 77 from this box and from LaserVLimitTextBox.
    ''' </summary>
    Private Sub LimitLaserVTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LimitLaserVTextBox.KeyDown
        ' The laser voltage limit setpoint text box in the Laser Tab is read-only. It is controlled by 4-bit
        '   gain setting digital to analog convertors (DACs) on the laser control instrument and can only be
        '   modified in user selectable step sizes. Therefore, we check here that an updated value should
        '   be sent to the instrument on the Enter key press or the step-wise controls are disabled and kept
        '   at the last valid setting.
        If (e.KeyCode = Keys.Enter) Then
            If validateDoubleValue(laserVlimit, LimitLaserVTextBox, settingType.LaserV, "Laser Voltage Limit Setpoint") Then
                sendFloat(SET_LASER_V_LIMIT, laserVlimit)
            End If
        End If
    End Sub

    Private Sub LimitLaserVTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimitLaserVTextBox.Leave
        ' The laser voltage limit setpoint text box in the Laser Tab is read-only. It is controlled by
        '   4-bit gain setting digital to analog convertors (DACs) on the laser control instrument
        '   and can only be modified in user selectable step sizes. Therefore, we check here that an
        '   updated value should be sent to the instrument on the Leave event or the step-wise
        '   controls are disabled and kept at the last valid setting.
        If validateDoubleValue(laserVlimit, LimitLaserVTextBox, settingType.LaserV, "Laser Voltage Limit Setpoint") Then
            sendFloat(SET_LASER_V_LIMIT, laserVlimit)
        End If
    End Sub

    ''' <summary>
    ''' The TEC temperature setpoint and limit are both validated with index 7, and the TEC voltage
    ''' limit with 8.
    ''' </summary>
    Private Sub SetpointTecTTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles SetpointTecTTextBox.KeyDown
        ' The internal TEC set point temperature setpoint text box in the Laser Tab is read-only. It is
        '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
        '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
        '   should be sent to the instrument on the Enter key press or the control is disabled to
        '   the last valid temperature setting.
        If (e.KeyCode = Keys.Enter) Then
            ' The Enter path sends without reading back tecTdac. Only the Leave path reads it.
            If validateDoubleValue(tecT, SetpointTecTTextBox, settingType.TECT, "Internal TEC Temperature Setpoint") Then
                sendFloat(SET_TEC_T, tecT)
            End If
        End If
    End Sub

    Private Sub SetpointTecTTextBox_Leave(sender As Object, e As EventArgs) Handles SetpointTecTTextBox.Leave
        ' The internal TEC set point temperature setpoint text box in the Laser Tab is read-only. It is
        '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
        '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
        '   should be sent to the instrument on the Leave event or the control is disabled to
        '   the last valid temperature setting.
        If validateDoubleValue(tecT, SetpointTecTTextBox, settingType.TECT, "Internal TEC Temperature Setpoint") Then
            sendFloat(SET_TEC_T, tecT)
            ' tecTdac is read back after sending, so it holds the DAC value the instrument
            ' actually applied.
            readInteger(QUERY_TEC_T_DAC, tecTdac) ' read back DAC value in case setting failed and dac set to nearest throw
        End If
    End Sub

    Private Sub LimitTecTTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LimitTecTTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The internal TEC set point temperature setpoint text box in the Laser Tab is read-only. It is
            '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
            '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
            '   should be sent to the instrument on the Enter key press or the control is disabled to
            '   the last valid temperature setting.
            If validateDoubleValue(tecTlimit, LimitTecTTextBox, settingType.TECT, "Internal TEC Temperature Limit") Then
                sendFloat(SET_TEC_T_LIMIT, tecTlimit)
            End If
        End If
    End Sub

    Private Sub LimitTecTTextBox_Leave(sender As Object, e As EventArgs) Handles LimitTecTTextBox.Leave
        ' The internal TEC set point temperature setpoint text box in the Laser Tab is read-only. It is
        '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
        '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
        '   should be sent to the instrument on the Leave event or the control is disabled to
        '   the last valid temperature setting.
        If validateDoubleValue(tecTlimit, LimitTecTTextBox, settingType.TECT, "Internal TEC Temperature Limit") Then
            sendFloat(SET_TEC_T_LIMIT, tecTlimit)
        End If
    End Sub

    Private Sub LimitTecVTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LimitTecVTextBox.KeyDown
        ' The TEC voltage limit setpoint text box in the Laser Tab is read-only. It is controlled by 4-bit
        '   gain setting digital to analog convertors (DACs) on the laser control instrument and can only be
        '   modified in user selectable step sizes. Therefore, we check here that an updated value should
        '   be sent to the instrument on the Enter key press or the step-wise controls are disabled and kept
        '   at the last valid setting.
        If (e.KeyCode = Keys.Enter) Then
            If validateDoubleValue(tecVlimit, LimitTecVTextBox, settingType.TECV, "Internal TEC Voltage Limit") Then
                sendFloat(SET_TEC_V_LIMIT, tecVlimit)
            End If
        End If
    End Sub

    Private Sub LimitTecVTextBox_Leave(sender As Object, e As EventArgs) Handles LimitTecVTextBox.Leave
        ' The TEC voltage limit setpoint text box in the Laser Tab is read-only. It is
        '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control instrument
        '   and can only be modified in user selectable step sizes. Therefore, we check here that an
        '   updated value should be sent to the instrument on the Leave event or the step-wise
        '   controls are disabled and kept at the last valid setting.
        If validateDoubleValue(tecVlimit, LimitTecVTextBox, settingType.TECV, "Internal TEC Voltage Limit") Then
            sendFloat(SET_TEC_V_LIMIT, tecVlimit)
        End If
    End Sub

    ''' <summary>
    ''' The case TEC setpoint and limit are both validated with index 10.
    ''' </summary>
    Private Sub SetpointCaseTecTTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles SetpointCaseTecTTextBox.KeyDown
        ' The case TEC set point temperature setpoint text box in the Case Tab is read-only. It is
        '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
        '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
        '   should be sent to the instrument on the Enter key press or the control is disabled to
        '   the last valid temperature setting.
        If (e.KeyCode = Keys.Enter) Then
            If validateDoubleValue(caseTecT, SetpointCaseTecTTextBox, settingType.CaseT, "Case TEC Temperature Setpoint") Then
                sendFloat(SET_CASE_T, caseTecT)
                ' Both the Enter and Leave paths read back caseTecTdac after sending.
                readInteger(QUERY_CASE_T_DAC, caseTecTdac) ' read back DAC value in case setting failed and dac set to nearest throw
            End If
        End If
    End Sub

    Private Sub SetpointCaseTecTTextBox_Leave(sender As Object, e As EventArgs) Handles SetpointCaseTecTTextBox.Leave
        ' The case TEC set point temperature setpoint text box in the Case Tab is read-only. It is
        '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
        '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
        '   should be sent to the instrument on the Leave event or the control is disabled.
        If validateDoubleValue(caseTecT, SetpointCaseTecTTextBox, settingType.CaseT, "Case TEC Temperature Setpoint") Then
            sendFloat(SET_CASE_T, caseTecT)
            readInteger(QUERY_CASE_T_DAC, caseTecTdac) ' read back DAC value in case setting failed and dac set to nearest throw
        End If
    End Sub

    Private Sub LimitCaseTecTTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LimitCaseTecTTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The case TEC set point temperature setpoint text box in the Case Tab is read-only. It is
            '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
            '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
            '   should be sent to the instrument on the Enter key press or the control is disabled to
            '   the last valid temperature setting.
            If validateDoubleValue(caseTecTlimit, LimitCaseTecTTextBox, settingType.CaseT, "Case TEC Temperature Limit") Then
                sendFloat(SET_CASE_T_LIMIT, caseTecTlimit)
            End If
        End If
    End Sub

    Private Sub LimitCaseTecTTextBox_Leave(sender As Object, e As EventArgs) Handles LimitCaseTecTTextBox.Leave
        ' The case TEC set point temperature setpoint text box in the Case Tab is read-only. It is
        '   controlled by a 12-bit digital to analog convertor (DAC) on the laser control instrument and
        '   can only be modified in 0.1 degree C steps. Therefore, we check here that an updated value
        '   should be sent to the instrument on the Leave event or the control is disabled to
        '   the last valid temperature setting.
        If validateDoubleValue(caseTecTlimit, LimitCaseTecTTextBox, settingType.CaseT, "Case TEC Temperature Limit") Then
            sendFloat(SET_CASE_T_LIMIT, caseTecTlimit)
        End If
    End Sub

    ''' <summary>
    ''' This box and SetpointLaserIPTextBox both write laserI and send command 65, so either one
    ''' changes the same setting.
    ''' </summary>
    Private Sub LaserISetpointTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LaserISetpointTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The laser current setpoint text box in the Laser Details Window is read-only. It is
            '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
            '   instrument and can only be modified within user selectable step sizes. Therefore, we
            '   check here that an updated value should be sent to the instrument on the Enter key press
            '   or the step-wise controls are disabled and kept at the last valid step.
            If validateDoubleValue(laserI, LaserISetpointTextBox, settingType.LaserI, "Laser Current Setpoint") Then
                ' Laser current setpoint: the same command and validation index as the Laser tab
                ' box.
                sendFloat(SET_LASER_I, laserI)
            End If
        End If
    End Sub

    Private Sub LaserISetpointTextBox_Leave(sender As Object, e As EventArgs) Handles LaserISetpointTextBox.Leave
        ' The laser current setpoint text box in the Laser Details Window is read-only. It is
        '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
        '   instrument and can only be modified within user selectable step sizes. Therefore, we
        '   check here that an updated value should be sent to the instrument on the Leave event
        '   or the step-wise controls are disabled and kept at the last valid step.
        If validateDoubleValue(laserI, LaserISetpointTextBox, settingType.LaserI, "Laser Current Setpoint") Then
            sendFloat(SET_LASER_I, laserI)
        End If
    End Sub

    Private Sub LaserPSetpointTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LaserPSetpointTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The laser optical power setpoint text box in the Laser Details Window is read-only. It is
            '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
            '   instrument and can only be modified within user selectable step sizes. Therefore, we
            '   check here that an updated value should be sent to the instrument on the Enter key press
            '   or the step-wise controls are disabled and kept at the last valid step.
            If validateDoubleValue(laserP, LaserPSetpointTextBox, settingType.LaserP, "Laser Power Setpoint") Then
                sendFloat(SET_LASER_P, laserP)
            End If
        End If
    End Sub

    Private Sub LaserPSetpointTextBox_Leave(sender As Object, e As EventArgs) Handles LaserPSetpointTextBox.Leave
        ' The laser optical power setpoint text box in the Laser Details Window is read-only. It is
        '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
        '   instrument and can only be modified within user selectable step sizes. Therefore, we
        '   check here that an updated value should be sent to the instrument on the Leave event
        '   or the step-wise controls are disabled and kept at the last valid step.
        If validateDoubleValue(laserP, LaserPSetpointTextBox, settingType.LaserP, "Laser Power Setpoint") Then
            sendFloat(SET_LASER_P, laserP)
        End If
    End Sub

    Private Sub LaserILimitTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LaserILimitTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The laser current limit setpoint text box in the Laser Details Window is read-only. It is
            '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
            '   instrument and can only be modified within user selectable step sizes. Therefore, we
            '   check here that an updated value should be sent to the instrument on the Enter key press
            '   or the step-wise controls are disabled and kept at the last valid step.
            If validateDoubleValue(laserIlimit, LaserILimitTextBox, settingType.LaserI, "Laser Current Limit Setpoint") Then
                sendFloat(SET_LASER_I_LIMIT, laserIlimit)
            End If
        End If
    End Sub

    Private Sub LaserILimitTextBox_Leave(sender As Object, e As EventArgs) Handles LaserILimitTextBox.Leave
        ' The laser current limit setpoint text box in the Laser Details Window is read-only. It is
        '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
        '   instrument and can only be modified within user selectable step sizes. Therefore, we
        '   check here that an updated value should be sent to the instrument on the Leave event
        '   or the step-wise controls are disabled and kept at the last valid step.
        If validateDoubleValue(laserIlimit, LaserILimitTextBox, settingType.LaserI, "Laser Current Limit Setpoint") Then
            sendFloat(SET_LASER_I_LIMIT, laserIlimit)
        End If
    End Sub

    Private Sub LaserPLimitTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LaserPLimitTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The laser optical power limit setpoint text box in the Laser Details Window is read-only. It is
            '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
            '   instrument and can only be modified within user selectable step sizes. Therefore, we
            '   check here that an updated value should be sent to the instrument on the Enter key press
            '   or the step-wise controls are disabled and kept at the last valid step.
            If validateDoubleValue(laserPlimit, LaserPLimitTextBox, settingType.LaserP, "Laser Power Limit Setpoint") Then
                sendFloat(SET_LASER_P_LIMIT, laserPlimit)
            End If
        End If
    End Sub

    Private Sub LaserPLimitTextBox_Leave(sender As Object, e As EventArgs) Handles LaserPLimitTextBox.Leave
        ' The laser optical power limit setpoint text box in the Laser Details Window is read-only. It is
        '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
        '   instrument and can only be modified within user selectable step sizes. Therefore, we
        '   check here that an updated value should be sent to the instrument on the Leave event
        '   or the step-wise controls are disabled and kept at the last valid step.
        If validateDoubleValue(laserPlimit, LaserPLimitTextBox, settingType.LaserP, "Laser Power Limit Setpoint") Then
            sendFloat(SET_LASER_P_LIMIT, laserPlimit)
        End If
    End Sub

    Private Sub LaserVLimitTextBox_KeyPressed(sender As Object, e As KeyEventArgs) Handles LaserVLimitTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The laser voltage limit setpoint text box in the Laser Details Window is read-only. It is
            '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
            '   instrument and can only be modified within user selectable step sizes. Therefore, we
            '   check here that an updated value should be sent to the instrument on the Enter key press
            '   or the step-wise controls are disabled and kept at the last valid step.
            If validateDoubleValue(laserVlimit, LaserVLimitTextBox, settingType.LaserV, "Laser Voltage Limit Setpoint") Then
                sendFloat(SET_LASER_V_LIMIT, laserVlimit)
            End If
        End If
    End Sub

    Private Sub LaserVLimitTextBox_Leave(sender As Object, e As EventArgs) Handles LaserVLimitTextBox.Leave
        ' The laser voltage limit setpoint text box in the Laser Details Window is read-only. It is
        '   controlled by 4-bit gain setting digital to analog convertors (DACs) on the laser control
        '   instrument and can only be modified within user selectable step sizes. Therefore, we
        '   check here that an updated value should be sent to the instrument on the Leave event
        '   or the step-wise controls are disabled and kept at the last valid step.
        If validateDoubleValue(laserVlimit, LaserVLimitTextBox, settingType.LaserV, "Laser Voltage Limit Setpoint") Then
            sendFloat(SET_LASER_V_LIMIT, laserVlimit)
        End If
    End Sub

End Class
