' Saves and restores the instrument's user settings as a fixed-order binary .ldc file, and handles
' the menu commands and click or hover events that switch outputs and refresh readings.
' SRSaveButton_Click writes one string followed by 17 doubles and 17 booleans from the form's
' fields. SRRecallButton_Click reads them back in the same order, and for each value that differs
' it updates the field, its controls and the instrument. The output toggles check usbPowerSource,
' laserInterlock, laserOn and tecOn, which readLaserMeasurements refreshes, before calling
' updateLaserState, updateTECState or updateCaseState. updateLaserMeasurements and
' updateTecMeasurements query the instrument once per call, append the selected readings to
' logDataLine when logFile is set, and refresh the Operation tab's readouts and status LEDs.
Imports System.ComponentModel
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores settings from an .ldc file written by SRSaveButton_Click, or sends the
    ''' factory-default command instead when FactoryDefaultCheckBox is ticked and confirmed. Fields
    ''' are read in exactly the order they were written. Adding, removing or reordering a field here
    ''' therefore needs the same change in SRSaveButton_Click, and files saved before such a change
    ''' no longer line up.
    ''' </summary>
    Private Sub SRRecallButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SRRecallButton.Click
        Dim recallDialog As New OpenFileDialog()
        Dim myStream As Stream
        Dim l_temp As Boolean
        Dim d_temp As Double
        Dim s_temp As String

        Dim exitChoice As MsgBoxResult

        ' Answering Yes sends SET_FACTORY_DEFAULTS, reloads the setup menu and skips the file
        ' entirely. Answering No unticks the box and falls through to the normal file recall.
        If FactoryDefaultCheckBox.Checked = True Then
            exitChoice = MsgBox("RECALL FACTORY DEFAULTS : This operation will overwrite all user settings", MsgBoxStyle.YesNo, WARNING_TITLE)
            If exitChoice = MsgBoxResult.Yes Then
                sendCommand(SET_FACTORY_DEFAULTS)
                updateSystemSetupMenu()
                Exit Sub
            Else
                FactoryDefaultCheckBox.Checked = False
            End If
        End If

        recallDialog.Filter = "LDCM-4371 configuation files (*.ldc)|*.ldc|All files (*.*)|*.*"
        ' Cancelling the dialog returns without touching the form or the instrument.
        If recallDialog.ShowDialog() = DialogResult.OK Then
            myStream = recallDialog.OpenFile
            If Not myStream Is Nothing Then
                Dim configBinaryReader As New BinaryReader(myStream)
                ' With the laser on, the user must confirm. Declining closes the file and leaves
                ' everything unchanged. Accepting switches the laser off before any setting is
                ' read or sent, so the setpoints and limits below are all sent with the laser off.
                If laserOn Then
                    exitChoice = MsgBox("LASER ON : Do You Want Perform Recall!", MsgBoxStyle.YesNo, WARNING_TITLE)
                    If Not exitChoice = MsgBoxResult.Yes Then
                        myStream.Close()
                        Exit Sub
                    End If
                    sendFlag(SET_LASER_STATE, False)
                End If
                ' Each field follows the same pattern: read it and compare it with the current
                ' field. Only if it differs are the field and its controls updated and the value
                ' sent to the instrument, so recalling a file identical to the current settings
                ' sends nothing. A read failure, such as EndOfStreamException from a short file,
                ' jumps to the Catch. Fields already applied keep their new values and all later
                ' fields keep their old ones.
                Try
                    s_temp = configBinaryReader.ReadString()
                    ' BinaryWriter stores the string length-prefixed, and ReadString consumes
                    ' exactly that. When the instrument list is labelled by description
                    ' (DescriptionRadioButton), the entry for selectedInstrument is updated and
                    ' the list rebuilt so the new name shows there too.
                    If s_temp <> description Then
                        description = s_temp
                        UserDescriptionTextBox.Text = description
                        If DescriptionRadioButton.Checked Then
                            portIdentifier(selectedInstrument).description = description
                            populateInstrumentsAvailable()
                        End If
                        sendString(SET_DESCRIPTION, UserDescriptionTextBox.Text)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> flashLimitCondition Then
                        flashLimitCondition = l_temp
                        FlashLimitOnCheckBox.Checked = flashLimitCondition
                        sendFlag(SET_FLASH_ON_LIMIT, flashLimitCondition)
                    End If

                    ' Doubles are compared exactly with <>. A value that differs only beyond the
                    ' decimals shown in its box still counts as a change and is resent.
                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> laserI Then
                        laserI = d_temp
                        ' The format argument only chooses how many decimals the box shows; laserI
                        ' itself keeps the full value read from the file, and that full value is
                        ' what sendFloat receives.
                        LaserISetpointTextBox.Text = displayDouble(laserI, "N3")
                        sendFloat(SET_LASER_I, laserI)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> laserP Then
                        laserP = d_temp
                        LaserPSetpointTextBox.Text = displayDouble(laserP, "N3")
                        sendFloat(SET_LASER_P, laserP)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> mdResponsivity Then
                        mdResponsivity = d_temp
                        MDResponsivityMaskedTextBox.Text = displayDouble(mdResponsivity, "N3")
                        sendFloat(SET_MONITOR_RESPONSIVITY, mdResponsivity)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> laserIlimit Then
                        laserIlimit = d_temp
                        LaserILimitTextBox.Text = displayDouble(laserIlimit, "N3")
                        sendFloat(SET_LASER_I_LIMIT, laserIlimit)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> laserPlimit Then
                        laserPlimit = d_temp
                        LaserPLimitTextBox.Text = displayDouble(laserPlimit, "N3")
                        sendFloat(SET_LASER_P_LIMIT, laserPlimit)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> laserVlimit Then
                        laserVlimit = d_temp
                        LaserVLimitTextBox.Text = displayDouble(laserVlimit, "N3")
                        sendFloat(SET_LASER_V_LIMIT, laserVlimit)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> modulationI Then
                        modulationI = d_temp
                        LaserModISetpointTextBox.Text = displayDouble(modulationI, "N3")
                        sendFloat(SET_MODULATION_CURRENT, modulationI)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> modulationV Then
                        modulationV = d_temp
                        LaserModVSetpointTextBox.Text = displayDouble(modulationV, "N2")
                        sendFloat(SET_MODULATION_VOLTAGE, modulationV)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> laserIlimitOff Then
                        laserIlimitOff = l_temp
                        LaserOffILimitCheckBox.Checked = laserIlimitOff
                        sendFlag(LASER_OFF_I_LIMIT_STATE, laserIlimitOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> laserPlimitOff Then
                        laserPlimitOff = l_temp
                        LaserOffPLimitCheckBox.Checked = laserPlimitOff
                        sendFlag(LASER_OFF_P_LIMIT_STATE, laserPlimitOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> laserVlimitOff Then
                        laserVlimitOff = l_temp
                        LaserOffVLimitCheckBox.Checked = laserVlimitOff
                        sendFlag(LASER_OFF_V_LIMIT_STATE, laserVlimitOff)
                    End If


                    ' laserImode True selects the CC radio button and False the CP one. Both
                    ' buttons are set explicitly and the mode label refreshed before
                    ' SET_LASER_MODE is sent.
                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> laserImode Then
                        laserImode = l_temp
                        SetLaserModeCCRadioButton.Checked = laserImode
                        SetLaserModeCPRadioButton.Checked = Not laserImode
                        laserModeLabelUpdate()
                        sendFlag(SET_LASER_MODE, laserImode)
                    End If

                    ' Modulation state and, below, monitor bias state are shown as images on
                    ' buttons rather than check boxes, so the matching On or Off picture is loaded
                    ' from directory for the new state.
                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> laserModulationOn Then
                        laserModulationOn = l_temp
                        If laserModulationOn Then
                            ModulationStateButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
                        Else
                            ModulationStateButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
                        End If
                        sendFlag(SET_MODULATION_STATE, laserModulationOn)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> laserAutoOn Then
                        laserAutoOn = l_temp
                        LaserAutoOnCheckBox.Checked = laserAutoOn
                        sendFlag(SET_LASER_AUTO_ON, laserAutoOn)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> tecOnBeforeLaser Then
                        tecOnBeforeLaser = l_temp
                        TecOnBeforeLaserCheckBox.Checked = tecOnBeforeLaser
                        sendFlag(SET_TECB4LASER, tecOnBeforeLaser)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> monitorPDBiasOn Then
                        monitorPDBiasOn = l_temp
                        If monitorPDBiasOn Then
                            MonitorPDBiasVButton.Image = Image.FromFile(directory & "/SmallButtonOn.jpg")
                        Else
                            MonitorPDBiasVButton.Image = Image.FromFile(directory & "/SmallButtonOff.jpg")
                        End If
                        sendFlag(SET_LASER_BIAS, monitorPDBiasOn)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    ' cathodePinThree True selects Cathode3RadioButton and False selects
                    ' Cathode12RadioButton.
                    If l_temp <> cathodePinThree Then
                        cathodePinThree = l_temp
                        Cathode12RadioButton.Checked = Not cathodePinThree
                        Cathode3RadioButton.Checked = cathodePinThree
                        sendFlag(SET_CATHODE_TYPE, cathodePinThree)
                    End If

                    ' tecT, tecTlimit, tecVlimit, caseTecT and caseTecTlimit each appear in two
                    ' text boxes, and both boxes are refreshed so the copies agree.
                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecT Then
                        tecT = d_temp
                        TecTSetpointTextBox.Text = displayDouble(tecT, "N2")
                        SetpointTecTTextBox.Text = displayDouble(tecT, "N2")
                        sendFloat(SET_TEC_T, tecT)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecGain Then
                        tecGain = d_temp
                        TecGainSetpointTextBox.Text = displayDouble(tecGain, "N1")
                        sendFloat(SET_TEC_GAIN, tecGain)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecTlimit Then
                        tecTlimit = d_temp
                        TecTLimitTextBox.Text = displayDouble(tecTlimit, "N2")
                        LimitTecTTextBox.Text = displayDouble(tecTlimit, "N2")
                        sendFloat(SET_TEC_T_LIMIT, tecTlimit)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecVlimit Then
                        tecVlimit = d_temp
                        TecVLimitTextBox.Text = displayDouble(tecVlimit, "N2")
                        LimitTecVTextBox.Text = displayDouble(tecVlimit, "N2")
                        sendFloat(SET_TEC_V_LIMIT, tecVlimit)
                    End If

                    ' The three tecStnHrtCnst values are shown with CStr rather than a
                    ' fixed-decimal format, so the box is not rounded to a set number of places.
                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecStnHrtCnstA Then
                        tecStnHrtCnstA = d_temp
                        SHSCATextBox.Text = CStr(tecStnHrtCnstA)
                        sendFloat(SET_STNHRT_HRT_CNST_A, tecStnHrtCnstA)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecStnHrtCnstB Then
                        tecStnHrtCnstB = d_temp
                        SHSCBTextBox.Text = CStr(tecStnHrtCnstB)
                        sendFloat(SET_STNHRT_HRT_CNST_B, tecStnHrtCnstB)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> tecStnHrtCnstC Then
                        tecStnHrtCnstC = d_temp
                        SHSCCTextBox.Text = CStr(tecStnHrtCnstC)
                        sendFloat(SET_STNHRT_HRT_CNST_C, tecStnHrtCnstC)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> tecTlimitOff Then
                        tecTlimitOff = l_temp
                        TecOffTLimitCheckBox.Checked = tecTlimitOff
                        sendFlag(TEC_OFF_T_LIMIT_STATE, tecTlimitOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> tecVlimitOff Then
                        tecVlimitOff = l_temp
                        TecOffVLimitCheckBox.Checked = tecVlimitOff
                        sendFlag(TEC_OFF_V_LIMIT_STATE, tecVlimitOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> tecCntrlErrorOff Then
                        tecCntrlErrorOff = l_temp
                        tecCntrlErrorCheckBox.Checked = tecCntrlErrorOff
                        sendFlag(TEC_OFF_CNTRL_ERROR_STATE, tecCntrlErrorOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> tecAutoOn Then
                        tecAutoOn = l_temp
                        TecAutoOnCheckBox.Checked = tecAutoOn
                        sendFlag(SET_TEC_AUTO_ON, tecAutoOn)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> caseTecT Then
                        caseTecT = d_temp
                        CaseTecTSetpointTextBox.Text = displayDouble(caseTecT, "N2")
                        SetpointCaseTecTTextBox.Text = displayDouble(caseTecT, "N2")
                        sendFloat(SET_CASE_T, caseTecT)
                    End If

                    d_temp = configBinaryReader.ReadDouble()
                    If d_temp <> caseTecTlimit Then
                        caseTecTlimit = d_temp
                        CaseTecTLimitTextBox.Text = displayDouble(caseTecTlimit, "N2")
                        LimitCaseTecTTextBox.Text = displayDouble(caseTecTlimit, "N2")
                        sendFloat(SET_CASE_T_LIMIT, caseTecTlimit)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> caseTecTlimitOff Then
                        caseTecTlimitOff = l_temp
                        CaseTecOffTLimitCheckBox.Checked = caseTecTlimitOff
                        sendFlag(CASE_OFF_T_LIMIT_STATE, caseTecTlimitOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> caseTecCntrlErrorOff Then
                        caseTecCntrlErrorOff = l_temp
                        CaseTecOffCntrlErrorCheckBox.Checked = caseTecCntrlErrorOff
                        sendFlag(CASE_OFF_CNTRL_ERROR_STATE, caseTecCntrlErrorOff)
                    End If

                    l_temp = configBinaryReader.ReadBoolean()
                    If l_temp <> caseTecAutoOn Then
                        caseTecAutoOn = l_temp
                        CaseTecAutoOnCheckBox.Checked = caseTecAutoOn
                        sendFlag(SET_CASE_AUTO_ON, caseTecAutoOn)
                    End If

                Catch ex As Exception
                    ' Read errors are shown to the user and not rethrown; the stream is still
                    ' closed below.
                    MsgBox("Recall Settings : " & ex.Message, MsgBoxStyle.Exclamation, ERROR_TITLE)
                End Try

                ' Reached both after a full recall and after a caught read error, so the file is
                ' closed in either case.
                myStream.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the current field values as held by the form, not values read back from the
    ''' instrument. The file holds one length-prefixed string, then 17 doubles of 8 bytes each and
    ''' 17 booleans of 1 byte each, so after the description every file holds 17 × 8 + 17 = 153
    ''' bytes. The order of these writes is the file format and must match SRRecallButton_Click
    ''' field for field.
    ''' </summary>
    Private Sub SRSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SRSaveButton.Click
        Dim saveDialog As New SaveFileDialog()
        Dim theDate As String
        Dim theTime As String
        Dim d As DateTime = DateTime.Now
        theDate = d.ToString("yy-MM-dd")
        theTime = d.ToString("HH-mm-ss")

        saveDialog.Filter = "LDCM-4371 configuation files (*.ldc)|*.ldc|All files (*.*)|*.*"
        ' The default name is serialNumber followed by the date and time in brackets, as
        ' serial(yy-MM-dd)(HH-mm-ss).ldc. Dashes are used in the time because file names cannot
        ' contain colons.
        saveDialog.FileName = serialNumber & "(" & theDate & ")(" & theTime & ").ldc"

        ' Cancelling the dialog writes nothing; OpenFile creates the chosen file or truncates an
        ' existing one.
        If saveDialog.ShowDialog() = DialogResult.OK Then
            Dim myStream As Stream = saveDialog.OpenFile()
            If Not myStream Is Nothing Then
                Dim configBinaryWriter As New BinaryWriter(myStream)
                Try
                    configBinaryWriter.Write(description)

                    configBinaryWriter.Write(flashLimitCondition)

                    configBinaryWriter.Write(laserI)
                    configBinaryWriter.Write(laserP)
                    configBinaryWriter.Write(mdResponsivity)

                    configBinaryWriter.Write(laserIlimit)
                    configBinaryWriter.Write(laserPlimit)
                    configBinaryWriter.Write(laserVlimit)

                    configBinaryWriter.Write(modulationI)
                    configBinaryWriter.Write(modulationV)

                    configBinaryWriter.Write(laserIlimitOff)
                    configBinaryWriter.Write(laserPlimitOff)
                    configBinaryWriter.Write(laserVlimitOff)

                    configBinaryWriter.Write(laserImode)
                    configBinaryWriter.Write(laserModulationOn)
                    configBinaryWriter.Write(laserAutoOn)
                    configBinaryWriter.Write(tecOnBeforeLaser)
                    configBinaryWriter.Write(monitorPDBiasOn)
                    configBinaryWriter.Write(cathodePinThree)

                    configBinaryWriter.Write(tecT)
                    configBinaryWriter.Write(tecGain)
                    configBinaryWriter.Write(tecTlimit)
                    configBinaryWriter.Write(tecVlimit)

                    configBinaryWriter.Write(tecStnHrtCnstA)
                    configBinaryWriter.Write(tecStnHrtCnstB)
                    configBinaryWriter.Write(tecStnHrtCnstC)

                    configBinaryWriter.Write(tecTlimitOff)
                    configBinaryWriter.Write(tecVlimitOff)
                    configBinaryWriter.Write(tecCntrlErrorOff)
                    configBinaryWriter.Write(tecAutoOn)

                    configBinaryWriter.Write(caseTecT)
                    configBinaryWriter.Write(caseTecTlimit)
                    configBinaryWriter.Write(caseTecTlimitOff)
                    configBinaryWriter.Write(caseTecCntrlErrorOff)
                    configBinaryWriter.Write(caseTecAutoOn)

                Catch ex As Exception
                    ' Write errors are reported and not rethrown; the stream is closed either way.
                    MsgBox("Save Settings : " & ex.Message, MsgBoxStyle.Exclamation, ERROR_TITLE)
                End Try

                myStream.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Hovering over a measured-values group refreshes just that group's readings, and only while
    ''' an instrument is attached, so no query is made without one.
    ''' </summary>
    Private Sub MeasuredLaserOperationsGroupBox_MouseOver(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeasuredLaserOperationsGroupBox.MouseHover
        If instrumentAttached Then
            updateLaserMeasurements()
        End If
    End Sub

    ''' <summary>
    ''' Same hover refresh for the internal TEC group.
    ''' </summary>
    Private Sub MeasuredTecOperationsGroupBox_MouseOver(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeasuredTecOperationsGroupBox.MouseHover
        If instrumentAttached Then
            updateTecMeasurements()
        End If
    End Sub
    ''' <summary>
    ''' Same hover refresh for the case TEC group.
    ''' </summary>
    Private Sub MeasuredCaseTecOperationsGroupBox_MouseOver(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeasuredCaseTecOperationsGroupBox.MouseHover
        If instrumentAttached Then
            updateCaseMeasurements()
        End If
    End Sub

    ''' <summary>
    ''' A False result from readString is treated as success here, and only then is serialNumber
    ''' shown; on failure the box keeps its previous text. serialNumber also seeds the default save
    ''' file name.
    ''' </summary>
    Private Sub SerialNumberTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialNumberTextBox.Click
        If readString(QUERY_SERIAL_NUMBER, serialNumber) = False Then
            SerialNumberTextBox.Text = serialNumber
        End If
    End Sub
    ''' <summary>
    ''' Same query-on-click pattern for the firmware version string.
    ''' </summary>
    Private Sub FirmwareVersionTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmwareVersionTextBox.Click
        If readString(QUERY_FW_VERSION, firmwareVer) = False Then
            FirmwareVersionTextBox.Text = firmwareVer
        End If
    End Sub

    ''' <summary>
    ''' Same query-on-click pattern for the hardware version string.
    ''' </summary>
    Private Sub HardwareVersionTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HardwareVersionTextBox.Click
        If readString(QUERY_HARDWARE_NUMBER, hardwareVer) = False Then
            HardwareVersionTextBox.Text = hardwareVer
        End If
    End Sub

    ''' <summary>
    ''' The box is cleared before the query, so if readFloat reports failure (True) the handler
    ''' exits and the box stays empty. Readings below -900 are shown centred as N/A instead of a
    ''' number. Other readings are right-aligned with one decimal.
    ''' </summary>
    Private Sub InstrumentTempTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstrumentTempTextBox.Click
        InstrumentTempTextBox.Clear()
        If readFloat(QUERY_INSTRUMENT_TEMP, instrumentTemp, 1) Then Exit Sub

        If instrumentTemp < -900 Then
            InstrumentTempTextBox.TextAlign = HorizontalAlignment.Center
            InstrumentTempTextBox.Text = "N/A"
        Else
            InstrumentTempTextBox.TextAlign = HorizontalAlignment.Right
            InstrumentTempTextBox.Text = displayDouble(instrumentTemp, "N1")
        End If
    End Sub

    ''' <summary>
    ''' Opens the manual PDF from directory with Process.Start, which hands the document to the
    ''' application associated with its file type. A Win32Exception from that call is reported to
    ''' the user; a missing file is caught earlier by File.Exists.
    ''' </summary>
    Private Sub UsersManualToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersManualToolStripMenuItem1.Click
        Dim readManual As String

        readManual = directory & "/User'sManual.pdf"

        If File.Exists(readManual) Then
            Try
                Process.Start(readManual)
            Catch ex As Win32Exception
                MsgBox("Read Manual : Acrobat Reader Not Detected", MsgBoxStyle.Exclamation, ERROR_TITLE)
            End Try
        Else
            MsgBox("Read Manual : Manual Not Found", MsgBoxStyle.Exclamation, ERROR_TITLE)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the laser after three checks, made in this order: interlock, power source, then
    ''' TEC-before-laser. Each check applies only while the laser is off, that is, when the toggle
    ''' would turn it on. Turning the laser off is never blocked here.
    ''' </summary>
    Private Sub ToggleLaserOutputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleLaserOutputToolStripMenuItem.Click
        Dim exitChoice As MsgBoxResult

        ' laserInterlock and usbPowerSource hold whatever the last readLaserMeasurements call
        ' stored; this handler does not query them itself.
        If laserInterlock And Not laserOn Then
            MsgBox("Interlock Is ON - Check front panel keyswitch", MsgBoxStyle.OkOnly, "CHECK INTERLOCK")
            Exit Sub
        End If

        If usbPowerSource And Not laserOn Then
            MsgBox("External Power - Laser ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
            Exit Sub
        End If

        ' With tecOnBeforeLaser set and the TEC off, OK switches the TEC on first and then toggles
        ' the laser. Cancel aborts without changing either output.
        If tecOnBeforeLaser And Not laserOn And Not tecOn Then
            exitChoice = MsgBox("TEC OFF - Instrument set to require TEC On before Turning Laser On", MsgBoxStyle.OkCancel, "CHECK TEC OUTPUT")
            If exitChoice <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            updateTECState(OutputState.TurnOn)
        End If

        ' The measurement refresh afterwards updates the readouts and button LED to show the new
        ' laser state.
        updateLaserState(OutputState.Toggle)
        updateLaserMeasurements()

    End Sub

    ''' <summary>
    ''' Only turning the TEC on is refused on usbPowerSource; turning it off is always allowed.
    ''' </summary>
    Private Sub ToggleInternalTECStateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleInternalTECStateToolStripMenuItem.Click
        Dim exitChoice As MsgBoxResult

        If usbPowerSource And Not tecOn Then
            MsgBox("External Power - TEC ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
            Exit Sub
        End If

        ' This branch runs when the toggle would switch the TEC off while the laser is on and
        ' tecOnBeforeLaser is set. OK turns the laser off before the TEC toggle, so the TEC is not
        ' switched off under a running laser. Cancel leaves both outputs unchanged.
        If tecOnBeforeLaser And laserOn And tecOn Then
            exitChoice = MsgBox("LASER ON - Instrument set to require TEC On with Laser On", MsgBoxStyle.OkCancel, "CHECK LASER OUTPUT")
            If exitChoice <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            updateLaserState(OutputState.TurnOff)
        End If

        updateTECState(OutputState.Toggle)
        updateTecMeasurements()

    End Sub

    ''' <summary>
    ''' Unlike the other toggles, the case TEC asks for confirmation in both directions, and the
    ''' message names the action that OK will take.
    ''' </summary>
    Private Sub ToggleCaseTECStateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleCaseTECStateToolStripMenuItem.Click
        Dim exitChoice As MsgBoxResult

        If usbPowerSource And Not caseTecOn Then
            MsgBox("External Power - Case TEC ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
            Exit Sub
        End If

        If caseTecOn Then
            exitChoice = MsgBox("Select OK to Disable Case TEC Output", MsgBoxStyle.OkCancel, "CHANGE CASE TEC OUTPUT STATE")
            If exitChoice <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            updateCaseState(OutputState.TurnOff)
        Else
            exitChoice = MsgBox("Select OK to Enable Case TEC Output", MsgBoxStyle.OkCancel, "CHANGE CASE TEC OUTPUT STATE")
            If exitChoice <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            updateCaseState(OutputState.TurnOn)
        End If

        ' Refreshes all three groups, stopping at the first refresh that returns False so later
        ' groups are not queried after a failed read.
        If Not updateLaserMeasurements() Then Exit Sub
        If Not updateTecMeasurements() Then Exit Sub
        updateCaseMeasurements()
    End Sub

    ''' <summary>
    ''' Switches the laser off first, then the internal TEC, then the case TEC, with no checks or
    ''' confirmation. Readings are then refreshed in the same order, stopping at the first failure.
    ''' </summary>
    Private Sub AllOutputsOFFToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOutputsOFFToolStripMenuItem2.Click
        updateLaserState(OutputState.TurnOff)
        updateTECState(OutputState.TurnOff)
        updateCaseState(OutputState.TurnOff)
        If Not updateLaserMeasurements() Then Exit Sub
        If Not updateTecMeasurements() Then Exit Sub
        updateCaseMeasurements()
    End Sub

    ''' <summary>
    ''' Turning all outputs on is refused on usbPowerSource whatever their current state; the
    ''' interlock check applies only while the laser is off. Outputs are then switched on in the
    ''' reverse of the off order (case TEC, internal TEC, laser), so the TEC is already on when the
    ''' laser is switched on. Readings are refreshed in that same order.
    ''' </summary>
    Private Sub AllOutputsONToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOutputsONToolStripMenuItem2.Click
        If usbPowerSource Then
            MsgBox("External Power - Output ON requires external power", MsgBoxStyle.OkOnly, "CHECK POWER SWITCH")
            Exit Sub
        End If

        If laserInterlock And Not laserOn Then
            MsgBox("Interlock Is ON - Check front panel keyswitch", MsgBoxStyle.OkOnly, "CHECK INTERLOCK")
            Exit Sub
        End If

        updateCaseState(OutputState.TurnOn)
        updateTECState(OutputState.TurnOn)
        updateLaserState(OutputState.TurnOn)
        If Not updateCaseMeasurements() Then Exit Sub
        If Not updateTecMeasurements() Then Exit Sub
        updateLaserMeasurements()
    End Sub
    ''' <summary>
    ''' Returns False as soon as any instrument query fails and True otherwise. It also returns True
    ''' when neither logging nor the Operation tab needs data, in which case nothing is queried.
    ''' updatePerformed starts True and is cleared once readLaserMeasurements has run in this call,
    ''' so the Operation tab reuses values already read for logging instead of querying twice. This
    ''' method only appends to logDataLine and never clears or writes it.
    ''' </summary>
    Public Function updateLaserMeasurements() As Boolean
        Dim localtmp As Integer
        Dim updatePerformed As Boolean = True
        ' laserOn is captured before the read, so the button LED below is reloaded only when this
        ' call's read changed the laser state.
        Dim tmpLaserOn As Boolean = laserOn

        If logFile IsNot Nothing Then
            If readLaserMeasurements() Then
                updatePerformed = False
                ' logList 1, 2 and 3 select I, V and P, in that column order. With logadc set,
                ' each value is followed by its raw ADC integer, so one selected value adds two
                ' comma-terminated fields.
                If logList(1) = True Then
                    ' Example: with logList(1) and logList(3) set, logadc off, I = 1 and P = 2,
                    ' this branch and the P branch append "1, 2, ". With logadc on, each value is
                    ' followed by its ADC reading, giving "1, <adc>, 2, <adc>, ".
                    logDataLine &= measuredLaserI & ", "
                    If logadc Then
                        ' A failed ADC read returns False at once, after this call may already
                        ' have appended earlier fields to logDataLine.
                        If readInteger(QUERY_LASER_I_ADC, localtmp) Then
                            Return False
                        End If
                        logDataLine &= localtmp & ", "
                    End If
                End If
                If logList(2) = True Then
                    logDataLine &= measuredLaserV & ", "
                    If logadc Then
                        If readInteger(QUERY_LASER_V_ADC, localtmp) Then
                            Return False
                        End If
                        logDataLine &= localtmp & ", "
                    End If
                End If
                If logList(3) = True Then
                    logDataLine &= measuredLaserP & ", "
                    If logadc Then
                        If readInteger(QUERY_LASER_P_ADC, localtmp) Then
                            Return False
                        End If
                        logDataLine &= localtmp & ", "
                    End If
                End If
            Else
                Return False
            End If
        End If
        ' Readouts and LEDs are touched only while the Operation tab is selected; on other tabs
        ' the method returns True after any logging.
        If LdcmTabControl.SelectedIndex = tabMenu.Operation Then
            If updatePerformed Then
                If readLaserMeasurements() Then
                    updatePerformed = False
                Else
                    Return False
                End If
            End If
            MeasuredLaserITextBox.Text = displayDouble(measuredLaserI, "N3")
            MeasuredLaserPTextBox.Text = displayDouble(measuredLaserP, "N3")
            MeasuredLaserVTextBox.Text = displayDouble(measuredLaserV, "N2")
            If tmpLaserOn <> laserOn Then
                If laserOn Then
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                Else
                    LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                End If
            End If


            If laserIlimitState Then
                LDILimitPictureBox.Load(directory & "/StatusLEDRed.png")
                flashLaserError(True)
            Else
                LDILimitPictureBox.Load(directory & "/StatusLEDOff.png")
                flashLaserError(False)
            End If

            If laserVlimitState Then
                LDVLimitPictureBox.Load(directory & "/StatusLEDRed.png")
                flashLaserError(True)
            Else
                LDVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                flashLaserError(False)
            End If

            If laserPlimitState Then
                LDPLimitPictureBox.Load(directory & "/StatusLEDRed.png")
                flashLaserError(True)
            Else
                LDPLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                flashLaserError(False)
            End If

            ' The modulation LED reflects the stored laserModulationOn setting, which
            ' readLaserMeasurements does not query.
            If laserModulationOn Then
                ModulationPictureBox.Load(directory & "/StatusLEDGreen.png")
            Else
                ModulationPictureBox.Load(directory & "/StatusLEDOff.png")
            End If

        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads the measured values and status flags in a fixed order, treating a True result from any
    ''' read helper as failure and returning False at once. Fields read before a failure keep their
    ''' new values and the rest keep their old ones. It also refreshes usbPowerSource and
    ''' laserInterlock, which the output toggle handlers check.
    ''' </summary>
    Private Function readLaserMeasurements() As Boolean
        If readFlag(QUERY_POWER_SOURCE, usbPowerSource) Then Return False
        If readFloat(QUERY_LASER_I, measuredLaserI, 3) Then Return False
        If readFloat(QUERY_LASER_P, measuredLaserP, 3) Then Return False
        If readFloat(QUERY_LASER_V, measuredLaserV, 2) Then Return False
        If readFlag(QUERY_LASER_STATE, laserOn) Then Return False
        If readFlag(QUERY_LASER_I_LIMIT_STATE, laserIlimitState) Then Return False
        If readFlag(QUERY_LASER_V_LIMIT_STATE, laserVlimitState) Then Return False
        If readFlag(QUERY_LASER_P_LIMIT_STATE, laserPlimitState) Then Return False
        If readFlag(QUERY_LASER_INTERLOCK, laserInterlock) Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Drives the laser button LED. With flashLimitCondition off, the LED just mirrors laserOn.
    ''' Otherwise flashButtons(flashButtonType.laserError) records that flashing is active, and the red LED is loaded and
    ''' flashButtonTimer enabled only on the first active call, not on repeats.
    ''' </summary>
    Private Sub flashLaserError(ByVal errorActive As Boolean)
        ' This path leaves flashButtons and flashButtonTimer untouched and only sets the LED
        ' image.
        If Not flashLimitCondition Then
            If laserOn Then
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
            Else
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDOff.jpg")
            End If
            Exit Sub
        End If

        If errorActive Then
            If Not flashButtons(flashButtonType.laserError) Then
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDRed.jpg")
                flashButtons(flashButtonType.laserError) = True
                flashButtonTimer.Enabled = True
            End If
        Else
            If flashButtons(flashButtonType.laserError) Then
                ' The flash is cleared only when none of the three laser limit states is set. This
                ' lets the consecutive calls from updateLaserMeasurements pass False for one limit
                ' while another limit still holds the flash.
                If laserIlimitState Or laserPlimitState Or laserVlimitState Then
                    Exit Sub
                End If
                ' Clearing loads the green LED whatever laserOn is, and flashButtonTimer is not
                ' disabled here.
                LaserButtonLedPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                flashButtons(flashButtonType.laserError) = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like updateLaserMeasurements: one readTecMeasurements call per invocation serves both
    ''' logging and display, any failed query returns False, and everything else returns True. It
    ''' differs in two ways. It keeps no earlier tecOn value, so the TEC button LED is reloaded on
    ''' every display refresh. It also shows all TEC indicators as off when no instrument is
    ''' attached.
    ''' </summary>
    Public Function updateTecMeasurements() As Boolean
        Dim localtmp As Integer
        Dim updatePerformed As Boolean = True
        If logFile IsNot Nothing Then
            If readTecMeasurements() Then
                updatePerformed = False
                ' logList 4, 5 and 6 select T, V and I, so the TEC columns run V before I, whereas
                ' the laser columns run I, V, P.
                If logList(4) = True Then
                    logDataLine &= measuredTecT & ", "
                    If logadc Then
                        If readInteger(QUERY_TEC_T_ADC, localtmp) Then
                            Return False
                        End If
                        logDataLine &= localtmp & ", "
                    End If
                End If
                If logList(5) = True Then
                    logDataLine &= measuredTecV & ", "
                    If logadc Then
                        If readInteger(QUERY_TEC_V_ADC, localtmp) Then
                            Return False
                        End If
                        logDataLine &= localtmp & ", "
                    End If
                End If
                If logList(6) = True Then
                    logDataLine &= measuredTecI & ", "
                    If logadc Then
                        If readInteger(QUERY_TEC_I_ADC, localtmp) Then
                            Return False
                        End If
                        logDataLine &= localtmp & ", "
                    End If
                End If
            Else
                Return False
            End If
        End If
        If LdcmTabControl.SelectedIndex = tabMenu.Operation Then
            If updatePerformed Then
                If readTecMeasurements() Then
                    updatePerformed = False
                Else
                    Return False
                End If
            End If
            ' The temperature goes through displayMeasuredTecTemperature rather than
            ' displayDouble, so its text is produced separately from V and I.
            MeasuredTecTTextBox.Text = displayMeasuredTecTemperature(measuredTecT)
            MeasuredTecVTextBox.Text = displayDouble(measuredTecV, "N2")
            MeasuredTecITextBox.Text = displayDouble(measuredTecI, "N3")

            ' The three flashTecError calls follow the same one-call-per-condition pattern as the
            ' laser limits.
            If instrumentAttached Then
                If tecTlimitState Then
                    TECTLimitPictureBox.Load(directory & "/StatusLEDRed.png")
                    flashTecError(True)
                Else
                    TECTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                    flashTecError(False)
                End If
                If tecVlimitState Then
                    TECVLimitPictureBox.Load(directory & "/StatusLEDRed.png")
                    flashTecError(True)
                Else
                    TECVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                    flashTecError(False)
                End If
                If tecCntrlErrorState Then
                    TECCntrlErrorPictureBox.Load(directory & "/StatusLEDRed.png")
                    flashTecError(True)
                Else
                    TECCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
                    flashTecError(False)
                End If
                If tecOn Then
                    TECHCPictureBox.Load(directory & "/StatusLEDGreen.png")
                    If tecHeating Then
                        TECLabel.Text = "Heat"
                    Else
                        TECLabel.Text = "Cool"
                    End If
                    ' The button LED is set green only when flashButtons(flashButtonType.TECError) is clear, so a running
                    ' flash is not overwritten.
                    If Not flashButtons(flashButtonType.TECError) Then
                        TECButtonLEDPictureBox.Load(directory & "/ButtonLEDGreen.jpg")
                    End If
                Else
                    TECHCPictureBox.Load(directory & "/StatusLEDOff.png")
                    TECLabel.Text = "Heat / Cool"
                    TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                End If
            Else
                ' With no instrument attached, every TEC indicator is shown off and
                ' GeneralTecStateButton is disabled; this method does not enable it again.
                TECHCPictureBox.Load(directory & "/StatusLEDOff.png")
                TECLabel.Text = "Heat / Cool"
                TECButtonLEDPictureBox.Load(directory & "/ButtonLEDOff.jpg")
                GeneralTecStateButton.Enabled = False
                TECTLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                TECVLimitPictureBox.Load(directory & "/StatusLEDOff.png")
                TECCntrlErrorPictureBox.Load(directory & "/StatusLEDOff.png")
            End If
        End If
        Return True
    End Function

End Class
