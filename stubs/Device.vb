' Part of the instrument stand-in: the simulated unit's state, and the rules its answers are computed
' by. Headers and reply layouts are the ones the programs send and parse (../shared/PROTOCOL.md).
Imports System.Text

Public Class Device

    Public serialNumber As String = "SN0000001"
    Public firmwareVersion As String = "01.00"
    Public hardwareNumber As String = "HW-01"
    Public defaultDescription As String = "Stand-in"
    Public usbPower As Boolean
    Public interlock As Boolean
    ''' <summary>
    ''' The 64 KiB address space; flash from &amp;H1000. The boot-loader password is its top 32
    ''' bytes, and no firmware runs while the reset vector at &amp;HFFFE is erased.
    ''' </summary>
    Public flash(&HFFFF) As Byte
    ''' <summary>Set by Loader when the loader refuses the command it was given.</summary>
    Public loaderRefused As Boolean

    Const ACK As Byte = 6
    Const NAK As Byte = 21
    Const AMBIENT As Double = 22.0
    Const DAC_FULL As Integer = 65535
    ' Laser diode: light per current, and a forward voltage rising with current.
    Const SLOPE_MW_PER_MA As Double = 0.1
    Const DIODE_VOLTS As Double = 1.2
    Const DIODE_VOLTS_PER_MA As Double = 0.01
    ' Temperature setpoints map onto their 16-bit DACs over this range.
    Const T_MIN As Double = -100.0
    Const T_MAX As Double = 100.0

    ' Stored settings by their set header; the query header is one more.
    Private floats As New Dictionary(Of Integer, Double)
    Private flags As New Dictionary(Of Integer, Boolean)
    Private description As String
    Private modulationDac As Integer
    Private errors As New List(Of Byte)
    Private firmwareUnlocked As Boolean
    Private loaderUnlocked As Boolean

    Private laserOn As Boolean
    Private laserI, laserV, laserP As Double
    Private laserILimited, laserVLimited, laserPLimited As Boolean
    Private tec As New Cooler(Me, 2.0, 120, 124, 126)
    Private caseTec As New Cooler(Me, 4.0, 0, 216, 0)
    Private lastUpdate As DateTime = DateTime.UtcNow

    Public Sub New()
        EraseFlash(&H1000, &H10000)
        ' The firmware's interrupt vectors, the reset vector last.
        For index As Integer = 0 To 15
            flash(&HFFE0 + 2 * index) = CByte(4 * index)
            flash(&HFFE1 + 2 * index) = &H11
        Next
    End Sub

    ''' <summary>Settings, outputs and description as they left the factory.</summary>
    Public Sub FactoryDefaults()
        floats.Clear()
        floats(65) = 20.0   ' laser current setpoint, mA
        floats(73) = 1.0    ' modulation voltage, V
        floats(75) = 100.0  ' laser current limit, mA
        floats(77) = 2.5    ' laser voltage limit, V
        floats(79) = 2.0    ' laser power setpoint, mW
        floats(83) = 10.0   ' laser power limit, mW
        floats(85) = 10.0   ' monitor responsivity
        floats(120) = 10.0  ' TEC gain
        floats(124) = 50.0  ' TEC temperature limit, C
        floats(126) = 4.0   ' TEC voltage limit, V
        floats(128) = 0.001129241   ' Steinhart-Hart A, B, C
        floats(130) = 0.0002341077
        floats(132) = 0.00000008775468
        floats(216) = 50.0  ' case temperature limit, C
        flags.Clear()
        For Each header As Integer In New Integer() {21, 23, 25, 49, 51, 53, 57, 59, 61, 63, 108, 110, 112, 114, 206, 208, 210}
            flags(header) = False
        Next
        flags(55) = True    ' constant-current mode
        description = defaultDescription
        modulationDac = 0
        tec.dac = DacFor(25.0)
        caseTec.dac = DacFor(25.0)
        laserOn = False
        tec.running = False
        caseTec.running = False
    End Sub

    ''' <summary>
    ''' The firmware's answer payload (header first) to one message, or Nothing for no answer.
    ''' </summary>
    Public Function Handle(ByVal header As Byte, ByVal data() As Byte) As Byte()
        If flash(&HFFFE) = &HFF AndAlso flash(&HFFFF) = &HFF Then Return Nothing
        ' The firmware runs again, so the loader starts locked next time.
        loaderUnlocked = False
        Update()

        Dim h As Integer = header
        Select Case h
            Case 10
                description = Encoding.ASCII.GetString(data)
                Return Reply(header, ACK)
            Case 11 : Return Text(header, data, description)
            Case 12 : Return Text(header, data, serialNumber)
            Case 13 : Return Text(header, data, firmwareVersion)
            Case 14 : Return Text(header, data, hardwareNumber)
            Case 17 : Return Float(header, data, If(usbPower, -999.9, AMBIENT + 8.0 + 0.02 * laserI))
            Case 18 : Return Flag(header, data, usbPower)
            Case 19
                If data.Length <> 0 Then Return WrongSize(header)
                Dim list As New List(Of Byte)(errors)
                list.Insert(0, header)
                list.Add(0)
                Return list.ToArray()
            Case 20, 27
                If data.Length <> 0 Then Return WrongSize(header)
                If h = 20 Then errors.Clear() Else FactoryDefaults()
                Return Reply(header, ACK)
            Case &H1C
                ' The unlock message carries an 8-byte code; any code opens the password query.
                If data.Length <> 8 Then Return WrongSize(header)
                firmwareUnlocked = True
                Return Reply(header, ACK)
            Case &H24
                If data.Length <> 0 Then Return WrongSize(header)
                If Not firmwareUnlocked Then Return Reply(header, NAK)
                Dim password(32) As Byte
                password(0) = header
                Array.Copy(flash, &HFFE0, password, 1, 32)
                Return password
            Case 40 : Return Float(header, data, laserI)
            Case 41 : Return Float(header, data, laserV)
            Case 42 : Return Float(header, data, laserP)
            Case 43 : Return Flag(header, data, laserILimited)
            Case 44 : Return Flag(header, data, laserVLimited)
            Case 45 : Return Flag(header, data, laserPLimited)
            Case 46 : Return Flag(header, data, interlock)
            Case 47
                If data.Length <> 1 Then Return WrongSize(header)
                If data(0) = 0 Then
                    laserOn = False
                ElseIf interlock Then
                    QueueError(15)
                ElseIf usbPower Then
                    QueueError(18)
                ElseIf flags(21) AndAlso Not tec.running Then
                    QueueError(55)
                Else
                    laserOn = True
                End If
                Update()
                Return Reply(header, ACK)
            Case 48 : Return Flag(header, data, laserOn)
            Case 53, 55
                ' Cathode type and laser mode change only with the laser off.
                If data.Length <> 1 Then Return WrongSize(header)
                If laserOn AndAlso flags(h) <> (data(0) <> 0) Then
                    QueueError(If(h = 55, 13, 14))
                Else
                    flags(h) = data(0) <> 0
                End If
                Return Reply(header, ACK)
            Case 69
                ' The modulation current sets the attenuation DAC against a full scale of 100 x the
                ' modulation voltage; the current is then what that DAC gives.
                If data.Length <> 8 Then Return WrongSize(header)
                modulationDac = ModulationDacFor(BitConverter.ToDouble(data, 0))
                Return Reply(header, ACK)
            Case 70 : Return Float(header, data, ModulationCurrent())
            Case 71, 118, 214
                If data.Length <> 2 Then Return WrongSize(header)
                Dim dac As Integer = data(0) Or (CInt(data(1)) << 8)
                If h = 71 Then modulationDac = dac Else CoolerFor(h).dac = dac
                Return Reply(header, ACK)
            Case 72 : Return Int(header, data, modulationDac)
            Case 73
                ' A new voltage keeps the current where the DAC's range allows, so it moves the DAC.
                If data.Length <> 8 Then Return WrongSize(header)
                Dim current As Double = ModulationCurrent()
                floats(73) = BitConverter.ToDouble(data, 0)
                modulationDac = ModulationDacFor(current)
                Return Reply(header, ACK)
            Case 87 : Return Int(header, data, Counts(laserI, 250))
            Case 88 : Return Int(header, data, Counts(laserV, 5))
            Case 89 : Return Int(header, data, Counts(laserP, 100))
            Case 100, 200 : Return Float(header, data, CoolerFor(h).temperature)
            Case 101, 201 : Return Float(header, data, CoolerFor(h).Voltage())
            Case 102 : Return Float(header, data, tec.Current())
            Case 103, 202 : Return Flag(header, data, CoolerFor(h).TemperatureLimited())
            Case 104 : Return Flag(header, data, tec.VoltageLimited())
            Case 105, 203 : Return Flag(header, data, CoolerFor(h).ControlError())
            Case 106, 204
                If data.Length <> 1 Then Return WrongSize(header)
                If data(0) = 0 Then
                    CoolerFor(h).running = False
                    If h = 106 AndAlso laserOn AndAlso flags(21) Then
                        laserOn = False
                        QueueError(70)
                    End If
                ElseIf usbPower Then
                    QueueError(If(h = 106, 19, 20))
                Else
                    CoolerFor(h).running = True
                End If
                Update()
                Return Reply(header, ACK)
            Case 107, 205 : Return Flag(header, data, CoolerFor(h).running)
            Case 116, 212
                If data.Length <> 8 Then Return WrongSize(header)
                CoolerFor(h).dac = DacFor(BitConverter.ToDouble(data, 0))
                Return Reply(header, ACK)
            Case 117, 213 : Return Float(header, data, CoolerFor(h).Setpoint())
            Case 119, 215 : Return Int(header, data, CoolerFor(h).dac)
            Case 134, 218 : Return Int(header, data, Counts(CoolerFor(h).temperature - T_MIN, T_MAX - T_MIN))
            Case 135, 219 : Return Int(header, data, Counts(CoolerFor(h).Voltage(), 5))
            Case 136 : Return Int(header, data, Counts(tec.Current(), 3000))
            Case 141, 222 : Return Flag(header, data, CoolerFor(h).Heating())
        End Select

        If floats.ContainsKey(h) Then
            If data.Length <> 8 Then Return WrongSize(header)
            floats(h) = BitConverter.ToDouble(data, 0)
            Return Reply(header, ACK)
        ElseIf floats.ContainsKey(h - 1) Then
            Return Float(header, data, floats(h - 1))
        ElseIf flags.ContainsKey(h) Then
            If data.Length <> 1 Then Return WrongSize(header)
            flags(h) = data(0) <> 0
            Return Reply(header, ACK)
        ElseIf flags.ContainsKey(h - 1) Then
            Return Flag(header, data, flags(h - 1))
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' One boot-strap loader command. Returns the version reply, or Nothing with loaderRefused
    ''' telling NAK from ACK.
    ''' </summary>
    Public Function Loader(ByVal command As Byte, ByVal address As Integer, ByVal info As Integer, ByVal data() As Byte) As Byte()
        ' The loader runs instead of the firmware, whose unlock is then gone.
        firmwareUnlocked = False
        loaderRefused = False
        Select Case command
            Case &H20   ' baud rate
            Case &H1E   ' version: 80 00 10 10, device id F1 69, loader version at 14-15, checksum
                Dim version(21) As Byte
                version(0) = &H80
                version(2) = &H10
                version(3) = &H10
                version(4) = &HF1
                version(5) = &H69
                version(14) = &H1
                version(15) = &H60
                Return version
            Case &H18   ' mass erase needs no password
                EraseFlash(&H1000, &H10000)
            Case &H10
                loaderUnlocked = True
                For index As Integer = 0 To 31
                    If index >= data.Length OrElse data(index) <> flash(&HFFE0 + index) Then loaderUnlocked = False
                Next
                loaderRefused = Not loaderUnlocked
            Case &H16   ' segment erase: 512-byte main segments, 128-byte information segments
                If Not loaderUnlocked Then
                    loaderRefused = True
                ElseIf address >= &H1100 Then
                    EraseFlash(address And &HFE00, (address And &HFE00) + &H200)
                Else
                    EraseFlash(address And &HFF80, (address And &HFF80) + &H80)
                End If
            Case &H12
                ' Words only: an even count at an even address. Programming only clears bits, and
                ' every byte is verified after it is written.
                If Not loaderUnlocked OrElse address < &H1000 OrElse address + data.Length > &H10000 OrElse
                   (address Or data.Length) Mod 2 <> 0 Then
                    loaderRefused = True
                Else
                    For index As Integer = 0 To data.Length - 1
                        flash(address + index) = flash(address + index) And data(index)
                        If flash(address + index) <> data(index) Then loaderRefused = True
                    Next
                End If
            Case Else
                loaderRefused = True
        End Select
        Return Nothing
    End Function

    Public Sub EraseFlash(ByVal fromAddress As Integer, ByVal toAddress As Integer)
        For address As Integer = fromAddress To toAddress - 1
            flash(address) = &HFF
        Next
    End Sub

    ''' <summary>
    ''' Brings the simulation up to now: coolers settle, the laser follows its setpoints, and the
    ''' turn-off-on-limit flags act on the limits reached.
    ''' </summary>
    Private Sub Update()
        Dim now As DateTime = DateTime.UtcNow
        Dim seconds As Double = (now - lastUpdate).TotalSeconds
        lastUpdate = now
        tec.Settle(seconds)
        caseTec.Settle(seconds)

        If tec.running AndAlso tec.TemperatureLimited() AndAlso flags(110) Then SwitchOff(tec, 71)
        If tec.running AndAlso tec.ControlError() AndAlso flags(114) Then SwitchOff(tec, 72)
        If tec.running AndAlso tec.VoltageLimited() AndAlso flags(112) Then SwitchOff(tec, 73)
        If caseTec.running AndAlso caseTec.TemperatureLimited() AndAlso flags(208) Then SwitchOff(caseTec, 80)
        If caseTec.running AndAlso caseTec.ControlError() AndAlso flags(210) Then SwitchOff(caseTec, 81)

        ComputeLaser()
        If laserOn AndAlso ((laserILimited AndAlso flags(59)) OrElse (laserPLimited AndAlso flags(63)) OrElse
                            (laserVLimited AndAlso flags(61))) Then
            QueueError(If(laserILimited AndAlso flags(59), 60, If(laserPLimited AndAlso flags(63), 61, 62)))
            laserOn = False
            ComputeLaser()
        End If
    End Sub

    ''' <summary>
    ''' The active mode's setpoint drives the laser, held back by the current, power and voltage
    ''' limits in that order; each limit that holds it back reads as reached.
    ''' </summary>
    Private Sub ComputeLaser()
        Dim milliamps As Double = 0
        laserILimited = False
        laserPLimited = False
        laserVLimited = False
        If laserOn Then
            milliamps = If(flags(55), floats(65), floats(79) / SLOPE_MW_PER_MA)
            If milliamps >= floats(75) Then
                milliamps = floats(75)
                laserILimited = True
            End If
            If SLOPE_MW_PER_MA * milliamps >= floats(83) Then
                milliamps = floats(83) / SLOPE_MW_PER_MA
                laserPLimited = True
            End If
            If DIODE_VOLTS + DIODE_VOLTS_PER_MA * milliamps >= floats(77) Then
                milliamps = Math.Max(0, (floats(77) - DIODE_VOLTS) / DIODE_VOLTS_PER_MA)
                laserVLimited = True
            End If
        End If
        laserI = milliamps
        laserP = SLOPE_MW_PER_MA * milliamps
        laserV = If(laserOn, DIODE_VOLTS + DIODE_VOLTS_PER_MA * milliamps, 0)
    End Sub

    Private Sub SwitchOff(ByVal cooler As Cooler, ByVal errorCode As Integer)
        cooler.running = False
        QueueError(errorCode)
        If cooler Is tec AndAlso laserOn AndAlso flags(21) Then
            laserOn = False
            QueueError(70)
        End If
    End Sub

    ' Queues one of the instrument's error codes; the queue holds ten.
    Private Sub QueueError(ByVal errorCode As Integer)
        If errors.Count < 10 Then errors.Add(CByte(errorCode))
    End Sub

    Private Function CoolerFor(ByVal header As Integer) As Cooler
        Return If(header < 200, tec, caseTec)
    End Function

    Private Function ModulationCurrent() As Double
        Return 100.0 * floats(73) * modulationDac / DAC_FULL
    End Function

    Private Function ModulationDacFor(ByVal milliamps As Double) As Integer
        If floats(73) <= 0 Then Return 0
        Return CInt(Math.Max(0, Math.Min(DAC_FULL, Math.Round(milliamps / (100.0 * floats(73)) * DAC_FULL))))
    End Function

    Private Shared Function DacFor(ByVal celsius As Double) As Integer
        Return CInt(Math.Max(0, Math.Min(DAC_FULL, Math.Round((celsius - T_MIN) / (T_MAX - T_MIN) * DAC_FULL))))
    End Function

    Private Shared Function Counts(ByVal value As Double, ByVal fullScale As Double) As Integer
        Return CInt(Math.Max(0, Math.Min(DAC_FULL, Math.Round(Math.Abs(value) / fullScale * DAC_FULL))))
    End Function

    '   Reply payloads. A query carries no data; anything else is a wrong size.

    Private Function WrongSize(ByVal header As Byte) As Byte()
        QueueError(40)
        Return Reply(header, NAK)
    End Function

    Private Shared Function Reply(ByVal header As Byte, ByVal ParamArray bytes() As Byte) As Byte()
        Dim payload(bytes.Length) As Byte
        payload(0) = header
        bytes.CopyTo(payload, 1)
        Return payload
    End Function

    Private Function Float(ByVal header As Byte, ByVal data() As Byte, ByVal value As Double) As Byte()
        If data.Length <> 0 Then Return WrongSize(header)
        Return Reply(header, BitConverter.GetBytes(value))
    End Function

    Private Function Flag(ByVal header As Byte, ByVal data() As Byte, ByVal value As Boolean) As Byte()
        If data.Length <> 0 Then Return WrongSize(header)
        Return Reply(header, If(value, CByte(&HFF), CByte(0)))
    End Function

    Private Function Int(ByVal header As Byte, ByVal data() As Byte, ByVal value As Integer) As Byte()
        If data.Length <> 0 Then Return WrongSize(header)
        Return Reply(header, CByte(value And &HFF), CByte(value >> 8))
    End Function

    Private Function Text(ByVal header As Byte, ByVal data() As Byte, ByVal value As String) As Byte()
        If data.Length <> 0 Then Return WrongSize(header)
        Return Reply(header, Encoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' The internal TEC or the case TEC: its temperature settles on the setpoint while it runs
    ''' and on ambient while it is off.
    ''' </summary>
    Private Class Cooler
        Public running As Boolean
        Public dac As Integer
        Public temperature As Double = AMBIENT
        Private runningSeconds As Double
        Private ReadOnly unit As Device
        Private ReadOnly timeConstant As Double
        ' Headers of the gain, temperature limit and voltage limit settings; 0 where it has none.
        Private ReadOnly gainHeader, limitHeader, voltageLimitHeader As Integer

        Public Sub New(ByVal unit As Device, ByVal timeConstant As Double, ByVal gainHeader As Integer, ByVal limitHeader As Integer, ByVal voltageLimitHeader As Integer)
            Me.unit = unit
            Me.timeConstant = timeConstant
            Me.gainHeader = gainHeader
            Me.limitHeader = limitHeader
            Me.voltageLimitHeader = voltageLimitHeader
        End Sub

        Public Function Setpoint() As Double
            Return T_MIN + dac * (T_MAX - T_MIN) / DAC_FULL
        End Function

        Public Sub Settle(ByVal seconds As Double)
            Dim target As Double = If(running, Setpoint(), AMBIENT)
            temperature += (target - temperature) * (1 - Math.Exp(-seconds / timeConstant))
            runningSeconds = If(running, runningSeconds + seconds, 0)
        End Sub

        ' Drive in A: proportional to the error, plus what holds the setpoint away from ambient.
        Private Function Drive() As Double
            If Not running Then Return 0
            Dim gain As Double = If(gainHeader = 0, 10.0, unit.floats(gainHeader))
            Return Math.Max(-3.0, Math.Min(3.0, 0.02 * gain * (Setpoint() - temperature) + 0.05 * (Setpoint() - AMBIENT)))
        End Function

        ' Positive current and voltage heat, negative cool; 1.2 ohm of load.
        Public Function Voltage() As Double
            Dim volts As Double = 1.2 * Drive()
            If VoltageLimited() Then volts = Math.Sign(volts) * unit.floats(voltageLimitHeader)
            Return volts
        End Function

        ' In mA, as the program shows it.
        Public Function Current() As Double
            Return Voltage() / 1.2 * 1000
        End Function

        Public Function VoltageLimited() As Boolean
            Return voltageLimitHeader <> 0 AndAlso Math.Abs(1.2 * Drive()) >= unit.floats(voltageLimitHeader)
        End Function

        Public Function TemperatureLimited() As Boolean
            Return temperature >= unit.floats(limitHeader)
        End Function

        ' Still more than 5 C off the setpoint after half a minute of running.
        Public Function ControlError() As Boolean
            Return running AndAlso runningSeconds > 30 AndAlso Math.Abs(Setpoint() - temperature) > 5
        End Function

        Public Function Heating() As Boolean
            Return running AndAlso temperature < Setpoint()
        End Function
    End Class

End Class
