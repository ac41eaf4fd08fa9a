' Handles setpoint entry for the laser, modulation, internal TEC and case TEC on the main form,
' and reads measured values from the device on demand. Each setpoint box commits on Enter or when
' it loses focus. validateDoubleValue checks the text against the settings entry chosen by a
' settingType index and updates the shared field, and the caller then sends that field with
' sendFloat. Where a setpoint has a DAC counterpart, the handler reads the DAC back into its
' NumericUpDown. That spinner's ValueChanged handler works the other way: it sends the DAC value
' and re-reads the float setpoint. Shared fields such as modAttenDac and tecTdac hold the last
' known value, and at -1 they make the spinner handlers skip.
Imports System.Runtime.InteropServices
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Input Parameters
    'Laser
    'TEC
    'Case TEC

    Private Structure errorInfo
        Public code As Byte
        Public description As String
    End Structure
    Public Enum OutputState
        TurnOff
        TurnOn
        Toggle
    End Enum
    Private Structure portInfo
        Public portName As String
        Public serialNumber As String
        Public description As String
    End Structure
    ''' <summary>
    ''' Range and display format for one setpoint: validateDoubleValue clamps entries to
    ''' minVal..maxVal and redraws its box using NumericFormat through displayDouble.
    ''' </summary>
    Public Structure settingInfo
        Public maxVal As Double
        Public minVal As Double
        Public minScaler As Double
        Public maxScaler As Double
        Public NumericFormat As String
    End Structure
    ''' <summary>
    ''' Each member's integer value indexes the settings array, so LaserI is 0 and CaseT is 10;
    ''' inserting or reordering members shifts which range and format every handler below picks up.
    ''' </summary>
    Public Enum settingType 'Must be in same order as settings array in Form Load
        LaserI
        LaserP
        LaserV
        MDResp
        LModI
        LModV
        LModPercent
        TECT
        TECV
        TECGain
        CaseT
    End Enum
    Public Enum flashButtonType
        laserOn
        laserError
        TECError
        CaseError
    End Enum
    Public Enum listType
        SerialNum
        Description
        PortName
    End Enum
    Public Enum tabMenu
        General
        Configure
        Operation
    End Enum

    ''' <summary>
    ''' Commits only on Enter, and other keys pass through. validateDoubleValue returns False when
    ''' the text equals the stored value, so a Leave that follows an Enter does not send the same
    ''' responsivity twice.
    ''' </summary>
    Private Sub MDResponsivityMaskedTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MDResponsivityMaskedTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(mdResponsivity, MDResponsivityMaskedTextBox, settingType.MDResp, "Laser Monitor Diode Responsivity") Then _
                sendFloat(SET_MONITOR_RESPONSIVITY, mdResponsivity)
        End If
    End Sub
    ''' <summary>
    ''' Covers the user tabbing or clicking away without pressing Enter; the same validation decides
    ''' whether anything is sent.
    ''' </summary>
    Private Sub MDResponsivityMaskedTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MDResponsivityMaskedTextBox.Leave
        If validateDoubleValue(mdResponsivity, MDResponsivityMaskedTextBox, settingType.MDResp, "Laser Monitor Diode Responsivity") Then _
            sendFloat(SET_MONITOR_RESPONSIVITY, mdResponsivity)
    End Sub
    Private Sub LaserModISetpointTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LaserModISetpointTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the current is sent, the attenuation DAC is read back. modAttenDac is updated
            ' before the spinner's Value is set, so the spinner's ValueChanged handler finds them
            ' equal and does not send the DAC back.
            If validateDoubleValue(modulationI, LaserModISetpointTextBox, settingType.LModI, "Laser Modulation Current Setpoint") Then
                sendFloat(SET_MODULATION_CURRENT, modulationI)
                readInteger(QUERY_MODULATION_ATTEN_DAC, modAttenDac)
                LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same order as the Enter path: send the current, then re-read the attenuation DAC so the
    ''' spinner matches the device.
    ''' </summary>
    Private Sub LaserModISetpointTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LaserModISetpointTextBox.Leave
        If validateDoubleValue(modulationI, LaserModISetpointTextBox, settingType.LModI, "Laser Modulation Current Setpoint") Then
            sendFloat(SET_MODULATION_CURRENT, modulationI)
            readInteger(QUERY_MODULATION_ATTEN_DAC, modAttenDac)
            LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
        End If
    End Sub
    Private Sub LaserModVSetpointTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LaserModVSetpointTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The current range is raised before sending, so later current entries are checked
            ' against the new voltage. Afterwards both the attenuation DAC and the modulation
            ' current are re-read so their boxes show the device's values.
            If validateDoubleValue(modulationV, LaserModVSetpointTextBox, settingType.LModV, "Laser Modulation Voltage Setpoint") Then
                ' The current maximum tracks 100 times the voltage setpoint, e.g. 0.25 allows up to
                ' 25, whatever the readback returns.
                settings(settingType.LModI).maxVal = 100 * modulationV
                sendFloat(SET_MODULATION_VOLTAGE, modulationV)
                readInteger(QUERY_MODULATION_ATTEN_DAC, modAttenDac)
                LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
                ' The current box is redrawn with the LModI format only when readFloat returns
                ' False.
                If Not readFloat(QUERY_MODULATION_CURRENT, modulationI, 3) Then
                    LaserModISetpointTextBox.Text = displayDouble(modulationI, settings(settingType.LModI).NumericFormat)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Leave path of the voltage entry; it keeps the Enter path's order, so the LModI maximum is
    ''' updated before the voltage goes out.
    ''' </summary>
    Private Sub LaserModVSetpointTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LaserModVSetpointTextBox.Leave
        If validateDoubleValue(modulationV, LaserModVSetpointTextBox, settingType.LModV, "Laser Modulation Voltage Setpoint") Then
            settings(settingType.LModI).maxVal = 100 * modulationV
            sendFloat(SET_MODULATION_VOLTAGE, modulationV)
            readInteger(QUERY_MODULATION_ATTEN_DAC, modAttenDac)
            LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
            If Not readFloat(QUERY_MODULATION_CURRENT, modulationI, 3) Then LaserModISetpointTextBox.Text = displayDouble(modulationI, settings(settingType.LModI).NumericFormat)
        End If
    End Sub
    Private Sub LaserModPercentNumericTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LaserModPercentNumericTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(modAttenPercent, LaserModPercentNumericTextBox, settingType.LModPercent, "Laser Modulation Percent Attenuation Setpoint") Then
                ' Percent is attenuation, so the DAC runs inversely: 0 percent gives 65535 and 100
                ' percent gives 0, and 25 percent gives 0.75 × 65535 = 49151.25 before it is
                ' stored. The field is set before the spinner, so the spinner's handler sees no
                ' difference and does not send a second time.
                modAttenDac = (100 - modAttenPercent) / 100 * 65535
                LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
                sendDACSetting(SET_MODULATION_ATTEN_DAC, modAttenDac)
                ' Once the DAC is sent, the modulation current is re-read so its box reflects the
                ' new attenuation.
                If Not readFloat(QUERY_MODULATION_CURRENT, modulationI, 3) Then LaserModISetpointTextBox.Text = displayDouble(modulationI, settings(settingType.LModI).NumericFormat)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Leave version of the percent entry, with the same DAC formula and the same order: field,
    ''' spinner, send, then current readback.
    ''' </summary>
    Private Sub LaserModPercentNumericTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LaserModPercentNumericTextBox.Leave
        If validateDoubleValue(modAttenPercent, LaserModPercentNumericTextBox, settingType.LModPercent, "Laser Modulation Percent Attenuation Setpoint") Then
            modAttenDac = (100 - modAttenPercent) / 100 * 65535
            LaserModSetDACNumericUpDown.Value = displayInteger(modAttenDac)
            sendDACSetting(SET_MODULATION_ATTEN_DAC, modAttenDac)
            If Not readFloat(QUERY_MODULATION_CURRENT, modulationI, 3) Then LaserModISetpointTextBox.Text = displayDouble(modulationI, settings(settingType.LModI).NumericFormat)
        End If
    End Sub
    ''' <summary>
    ''' Handles a user edit of the attenuation DAC spinner and keeps the percent and current boxes
    ''' in step with it.
    ''' </summary>
    Private Sub LaserModSetDACNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LaserModSetDACNumericUpDown.ValueChanged
        If modAttenDac <> -1 Then 'prevent when assigning the current value at startup
            ' The other handlers set modAttenDac before assigning the spinner, so this comparison
            ' filters out their assignments and only user changes reach the device.
            If LaserModSetDACNumericUpDown.Value <> modAttenDac Then
                modAttenDac = LaserModSetDACNumericUpDown.Value
                ' The UInt16 conversion throws OverflowException if the spinner allows a value
                ' outside 0 to 65535.
                sendDACSetting(SET_MODULATION_ATTEN_DAC, modAttenDac)
                If Not readFloat(QUERY_MODULATION_CURRENT, modulationI, 3) Then LaserModISetpointTextBox.Text = displayDouble(modulationI, settings(settingType.LModI).NumericFormat)
                ' Inverse of the percent-to-DAC formula: DAC 49151 gives 100 − 49151/65535 × 100 ≈
                ' 25.0 percent, and DAC 65535 gives 0. The percent box is computed locally, not
                ' read from the device.
                modAttenPercent = 100 - ((modAttenDac / 65535) * 100)
                LaserModPercentNumericTextBox.Text = displayDouble(modAttenPercent, settings(settingType.LModPercent).NumericFormat)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends the temperature, then reads back its DAC equivalent. The spinner is refreshed only
    ''' when readInteger returns False, and because tecTdac is updated first, the spinner's handler
    ''' does not resend.
    ''' </summary>
    Private Sub TecTSetpointTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TecTSetpointTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(tecT, TecTSetpointTextBox, settingType.TECT, "Internal TEC Temperature Setpoint") Then
                sendFloat(SET_TEC_T, tecT)
                If Not readInteger(QUERY_TEC_T_DAC, tecTdac) Then TecTSetDACNumericUpDown.Value = displayInteger(tecTdac)
            End If
        End If
    End Sub
    Private Sub TecTSetpointTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TecTSetpointTextBox.Leave
        If validateDoubleValue(tecT, TecTSetpointTextBox, settingType.TECT, "Internal TEC Temperature Setpoint") Then
            sendFloat(SET_TEC_T, tecT)
            If Not readInteger(QUERY_TEC_T_DAC, tecTdac) Then TecTSetDACNumericUpDown.Value = displayInteger(tecTdac)
        End If
    End Sub
    ''' <summary>
    ''' Reverse direction of the temperature setpoint: a user-set DAC value is sent, then the
    ''' temperature setpoint is re-read from the device and redrawn with the TECT format.
    ''' </summary>
    Private Sub TecTSetDACNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TecTSetDACNumericUpDown.ValueChanged
        If tecTdac <> -1 Then 'prevent when assigning the current value at startup
            If TecTSetDACNumericUpDown.Value <> tecTdac Then
                tecTdac = TecTSetDACNumericUpDown.Value
                sendDACSetting(SET_TEC_T_DAC, tecTdac)
                If Not readFloat(QUERY_TEC_SET_T, tecT, 2) Then TecTSetpointTextBox.Text = displayDouble(tecT, settings(settingType.TECT).NumericFormat)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The limit is validated against the TECT range, the same bounds as the temperature setpoint,
    ''' and is sent without any readback.
    ''' </summary>
    Private Sub TecTLimitTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TecTLimitTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(tecTlimit, TecTLimitTextBox, settingType.TECT, "Internal TEC Temperature Limit") Then sendFloat(SET_TEC_T_LIMIT, tecTlimit)
        End If
    End Sub
    Private Sub TecTLimitTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TecTLimitTextBox.Leave
        If validateDoubleValue(tecTlimit, TecTLimitTextBox, settingType.TECT, "Internal TEC Temperature Limit") Then sendFloat(SET_TEC_T_LIMIT, tecTlimit)
    End Sub
    ''' <summary>
    ''' The voltage limit uses the TECV range and has no DAC counterpart, so it is sent directly.
    ''' </summary>
    Private Sub TecVLimitTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TecVLimitTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(tecVlimit, TecVLimitTextBox, settingType.TECV, "Internal TEC Voltage Limit") Then sendFloat(SET_TEC_V_LIMIT, tecVlimit)
        End If
    End Sub
    Private Sub TecVLimitTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TecVLimitTextBox.Leave
        If validateDoubleValue(tecVlimit, TecVLimitTextBox, settingType.TECV, "Internal TEC Voltage Limit") Then sendFloat(SET_TEC_V_LIMIT, tecVlimit)
    End Sub
    ''' <summary>
    ''' The Steinhart coefficient boxes commit only on Leave, not on Enter, and go through
    ''' steinhartChanged instead of validateDoubleValue, so no range check applies.
    ''' </summary>
    Private Sub SHSCATextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SHSCATextBox.Leave
        If steinhartChanged(SHSCATextBox, tecStnHrtCnstA) Then
            sendFloat(SET_STNHRT_HRT_CNST_A, tecStnHrtCnstA)
        End If
    End Sub
    Private Sub SHSCBTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SHSCBTextBox.Leave
        If steinhartChanged(SHSCBTextBox, tecStnHrtCnstB) Then sendFloat(SET_STNHRT_HRT_CNST_B, tecStnHrtCnstB)
    End Sub
    Private Sub SHSCCTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SHSCCTextBox.Leave
        If steinhartChanged(SHSCCTextBox, tecStnHrtCnstC) Then sendFloat(SET_STNHRT_HRT_CNST_C, tecStnHrtCnstC)
    End Sub
    ''' <summary>
    ''' Parses the coefficient and reports whether it differs from oldVal, which it updates in place
    ''' through ByRef. Non-numeric text is replaced by the stored value and returns False, so
    ''' nothing is sent. A changed value is redrawn with the E6 format, scientific notation with six
    ''' decimals.
    ''' </summary>
    Private Function steinhartChanged(ByVal steinHart As MaskedTextBox, ByRef oldVal As Double) As Boolean
        If IsNumeric(steinHart.Text) Then
            Dim val As Double
            val = CType(steinHart.Text, Double)
            If oldVal <> val Then
                oldVal = val
                steinHart.Text = displayDouble(oldVal, "E6")
                Return True
            Else
                Return False
            End If
        Else
            steinHart.Text = displayDouble(oldVal, "E6")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Gain uses the TECGain range; Enter and Leave share the validation, so only a changed value
    ''' is sent.
    ''' </summary>
    Private Sub TecGainSetpointTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TecGainSetpointTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(tecGain, TecGainSetpointTextBox, settingType.TECGain, "Internal TEC Gain Setpoint") Then _
                 sendFloat(SET_TEC_GAIN, tecGain)
        End If
    End Sub
    Private Sub TecGainSetpointTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TecGainSetpointTextBox.Leave
        If validateDoubleValue(tecGain, TecGainSetpointTextBox, settingType.TECGain, "Internal TEC Gain Setpoint") Then _
        sendFloat(SET_TEC_GAIN, tecGain)
    End Sub

    ''' <summary>
    ''' Mirrors the internal TEC temperature handlers, using the case commands and the CaseT range;
    ''' the case DAC spinner is refreshed only when readInteger returns False.
    ''' </summary>
    Private Sub CaseTecTSetpointTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CaseTecTSetpointTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(caseTecT, CaseTecTSetpointTextBox, settingType.CaseT, "Case TEC Temperature Setpoint") Then
                sendFloat(SET_CASE_T, caseTecT)
                If Not readInteger(QUERY_CASE_T_DAC, caseTecTdac) Then CaseTecTSetDACNumericUpDown.Value = displayInteger(caseTecTdac)
            End If
        End If
    End Sub
    Private Sub CaseTecTSetpointTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaseTecTSetpointTextBox.Leave
        If validateDoubleValue(caseTecT, CaseTecTSetpointTextBox, settingType.CaseT, "Case TEC Temperature Setpoint") Then
            sendFloat(SET_CASE_T, caseTecT)
            If Not readInteger(QUERY_CASE_T_DAC, caseTecTdac) Then CaseTecTSetDACNumericUpDown.Value = displayInteger(caseTecTdac)
        End If
    End Sub
    ''' <summary>
    ''' Sends a user-chosen case DAC value and re-reads the case temperature setpoint so its box
    ''' shows the device's value.
    ''' </summary>
    Private Sub CaseTecTSetDACNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaseTecTSetDACNumericUpDown.ValueChanged
        If caseTecTdac <> -1 Then 'prevent when assigning the current value at startup
            If CaseTecTSetDACNumericUpDown.Value <> caseTecTdac Then
                caseTecTdac = CaseTecTSetDACNumericUpDown.Value
                sendDACSetting(SET_CASE_T_DAC, caseTecTdac)
                If Not readFloat(QUERY_CASE_SET_T, caseTecT, 2) Then CaseTecTSetpointTextBox.Text = displayDouble(caseTecT, settings(settingType.CaseT).NumericFormat)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The case temperature limit shares the CaseT range with the case setpoint and is sent without
    ''' readback.
    ''' </summary>
    Private Sub CaseTecTLimitTextBox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CaseTecTLimitTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If validateDoubleValue(caseTecTlimit, CaseTecTLimitTextBox, settingType.CaseT, "Case TEC Temperature Limit") Then sendFloat(SET_CASE_T_LIMIT, caseTecTlimit)
        End If
    End Sub
    Private Sub caseTecTLimitTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaseTecTLimitTextBox.Leave
        If validateDoubleValue(caseTecTlimit, CaseTecTLimitTextBox, settingType.CaseT, "Case TEC Temperature Limit") Then sendFloat(SET_CASE_T_LIMIT, caseTecTlimit)
    End Sub

    ''' <summary>
    ''' Callers send oldValue whenever this returns True, and on return it holds the accepted value.
    ''' It returns False only when the text parses to the stored value. Non-numeric text is replaced
    ''' by oldValue and still returns True, so the caller resends the unchanged value.
    ''' </summary>
    Public Function validateDoubleValue(ByRef oldValue As Double, ByVal validateTextBox As MaskedTextBox, ByVal valIndex As Integer, ByVal msg As String) As Boolean
        ' result stays Yes for in-range entries, so they are accepted without a prompt.
        Dim result As MsgBoxResult = MsgBoxResult.Yes
        If Not IsNumeric(validateTextBox.Text) Then
            'not numeric
            validateTextBox.Text = displayDouble(oldValue, settings(valIndex).NumericFormat)
            Return True
        Else
            Dim newVal As Double
            ' Implicit conversion from the text; the IsNumeric check above keeps it to parsable
            ' input.
            newVal = validateTextBox.Text
            If oldValue <> newVal Then 'value changed
                'validate the new value
                If newVal > settings(valIndex).maxVal Then
                    newVal = settings(valIndex).maxVal
                    result = MsgBox("Use " & msg & " Maximum Value of " & settings(valIndex).maxVal & " ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Invalid Numeric Value : Exceeded Maximum")
                ElseIf newVal < settings(valIndex).minVal Then
                    newVal = settings(valIndex).minVal
                    result = MsgBox("Use " & msg & " Minimum Value of " & settings(valIndex).minVal & " ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Invalid Numeric Value : Below Minimum")
                End If
                ' Yes stores the clamped or new value. No restores the previous text and leaves
                ' oldValue unchanged, yet True is still returned.
                If result = MsgBoxResult.Yes Then
                    validateTextBox.Text = displayDouble(newVal, settings(valIndex).NumericFormat)
                    oldValue = newVal
                Else
                    validateTextBox.Text = displayDouble(oldValue, settings(valIndex).NumericFormat)
                End If
                Return True
            Else
                Return False 'unchanged
            End If
        End If
    End Function
    ''' <summary>
    ''' Clicking a measured box queries the device once. The text is updated only when readFloat
    ''' returns False, and the caret then moves to the end of the new text.
    ''' </summary>
    Private Sub MeasuredLaserITextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredLaserITextBox.Click
        If Not readFloat(QUERY_LASER_I, measuredLaserI, 3) Then 'measured laser current
            MeasuredLaserITextBox.Text = displayDouble(measuredLaserI, "N3")
            MeasuredLaserITextBox.Select(MeasuredLaserITextBox.TextLength, 0)
        End If
    End Sub
    Private Sub MeasuredLaserPTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredLaserPTextBox.Click
        If Not readFloat(QUERY_LASER_P, measuredLaserP, 3) Then 'measured photodiode current
            MeasuredLaserPTextBox.Text = displayDouble(measuredLaserP, "N3")
            MeasuredLaserPTextBox.Select(MeasuredLaserPTextBox.TextLength, 0)
        End If
    End Sub
    Private Sub MeasuredLaserVTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredLaserVTextBox.Click
        If Not readFloat(QUERY_LASER_V, measuredLaserV, 2) Then 'measured laser voltage
            MeasuredLaserVTextBox.Text = displayDouble(measuredLaserV, "N2")
            MeasuredLaserVTextBox.Select(MeasuredLaserVTextBox.TextLength, 0)
        End If
    End Sub

    ''' <summary>
    ''' Temperatures are formatted by displayMeasuredTecTemperature rather than by a fixed numeric
    ''' format string.
    ''' </summary>
    Private Sub MeasuredTecTTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredTecTTextBox.Click
        If Not readFloat(QUERY_TEC_T, measuredTecT, 3) Then 'Measured TEC Temperature
            MeasuredTecTTextBox.Text = displayMeasuredTecTemperature(measuredTecT)
            MeasuredTecTTextBox.Select(MeasuredTecTTextBox.TextLength, 0)
        End If
    End Sub
    Private Sub MeasuredTecVTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredTecVTextBox.Click
        If Not readFloat(QUERY_TEC_V, measuredTecV, 2) Then 'Measured TEC Voltage
            MeasuredTecVTextBox.Text = displayDouble(measuredTecV, "N2")
            MeasuredTecVTextBox.Select(MeasuredTecVTextBox.TextLength, 0)
        End If
    End Sub
    Private Sub MeasuredTecITextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredTecITextBox.Click
        If Not readFloat(QUERY_TEC_I, measuredTecI, 2) Then 'Measured TEC Current
            MeasuredTecITextBox.Text = displayDouble(measuredTecI, "N3")
            MeasuredTecITextBox.Select(MeasuredTecITextBox.TextLength, 0)
        End If
    End Sub

    ''' <summary>
    ''' Case TEC readings reuse the temperature formatting and the click-to-refresh pattern of the
    ''' internal TEC boxes.
    ''' </summary>
    Private Sub MeasuredCaseTecTTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredCaseTecTTextBox.Click
        If Not readFloat(QUERY_CASE_T, measuredCaseTecT, 3) Then 'Measured Case TEC Temperature
            MeasuredCaseTecTTextBox.Text = displayMeasuredTecTemperature(measuredCaseTecT)
            MeasuredCaseTecTTextBox.Select(MeasuredCaseTecTTextBox.TextLength, 0)
        End If
    End Sub
    Private Sub MeasuredCaseTecVTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasuredCaseTecVTextBox.Click
        If Not readFloat(QUERY_CASE_V, measuredCaseTecV, 2) Then 'Measured Case TEC Voltage
            MeasuredCaseTecVTextBox.Text = displayDouble(measuredCaseTecV, "N2")
            MeasuredCaseTecVTextBox.Select(MeasuredCaseTecVTextBox.TextLength, 0)
        End If
    End Sub

End Class
