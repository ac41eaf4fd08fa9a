Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports System.IO.File
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel
Imports System.Timers

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'timer for measurements
    Shared measureTimer As New System.Windows.Forms.Timer
    Shared msgTimer As New System.Windows.Forms.Timer 'timer that times the period to show no instrument message type warnings
    ''' <summary>
    ''' This is a System.Timers.Timer, so with no SynchronizingObject set its Elapsed event runs on
    ''' a thread-pool thread, not the UI thread.
    ''' </summary>
    Shared flashButtonTimer As New Timers.Timer  'used for battery low indication


    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim I As Integer

        ' The button images and the manual lie beside the program, wherever it was started from.
        directory = My.Application.Info.DirectoryPath 'get programs directory to load images from

        'set each error code to false 
        For I = 0 To 9
            ' logList must hold at least ten entries, indices 0 to 9, or this loop throws.
            logList(I) = False
        Next

        initErrorCodes()  'set error code and status LED array
        initCrc()   'set up Cyclic Redundancy Check initialization

        initUSBCommunications() ' initialize USB comms protocol and open serial port

        'initialize message timer ticks
        AddHandler msgTimer.Tick, AddressOf noInstrumentMsg
        msgTimer.Interval = 1500   'this time interval allows low battery warnings to hold a little longer than other error messages
        msgTimer.Enabled = False

        'add an event handler for the periodic measure timer
        AddHandler measureTimer.Tick, AddressOf timedMeasureEvent
        ' The refresh rate is in seconds and the timer wants milliseconds, so 2 gives 2000 ms. A
        ' value under 1 ms, such as 0, makes the Interval setter throw.
        measureTimer.Interval = RefreshRateUpDown.Value * 1000     'set timer interval from the refresh rate in seconds
        measureTimer.Enabled = False

        'set low battery flasher handler
        AddHandler flashButtonTimer.Elapsed, AddressOf buttonFlash
        ' While enabled, Elapsed fires every 500 ms.
        flashButtonTimer.Interval = 500
        flashButtonTimer.Enabled = False

        'enable timers and update display button if instrument is attached
        If mySerialPort.IsOpen Then
            instrumentAttached = True
            ' Image.FromFile throws if the image file is missing from directory.
            DisconnectButton.Image = Image.FromFile(directory + "/SmallButtonOn.jpg")
            measureTimer.Enabled = True 'start the timed measurement timer
        Else
            instrumentAttached = False
            DisconnectButton.Image = Image.FromFile(directory + "/SmallButtonOff.jpg")

            ' With no instrument, only the message timer runs and periodic measurements stay off.
            msgTimer.Enabled = True
        End If

        initSettings()

        initMenuStripButtons() 'select first menu item

        initSystemSetupMenu() 'initialize the system setup menu locations

        initTECDetailsMenu() 'initialize the TEC details menu locations

        initLaserDetailsMenu() 'initialize the laser details menu

        initGeneralMenu() 'initialize the general tab

    End Sub
    ''' <summary>
    ''' e.Cancel is never set, so the form closes whether the user answers Yes or No. Outputs stay
    ''' on after No.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim userInputResult As MsgBoxResult

        ' The ElseIf chain asks only one question, for the highest active output. A Yes for the
        ' laser also switches off the TEC and case TEC.
        If laserOn Then
            userInputResult = MsgBox("Turn OFF Laser Outputs?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, WARNING_TITLE)
            If userInputResult = MsgBoxResult.Yes Then
                updateLaserState(OutputState.TurnOff) 'turn off laser etc
                updateTECState(OutputState.TurnOff)
                updateCaseState(OutputState.TurnOff)
            End If

        ElseIf tecOn Then
            userInputResult = MsgBox("Turn OFF TEC Outputs?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, WARNING_TITLE)
            If userInputResult = MsgBoxResult.Yes Then
                updateTECState(OutputState.TurnOff)  'turn off temp controller etc
                updateCaseState(OutputState.TurnOff)
            End If

        ElseIf caseTecOn Then
            userInputResult = MsgBox("Turn OFF Case TEC Output?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, WARNING_TITLE)
            If userInputResult = MsgBoxResult.Yes Then
                updateCaseState(OutputState.TurnOff)  'turn off case tec etc
            End If
        End If

        'dispose of serial port handler
        Try
            ' The port is closed only after the switch-off prompts above have run.
            If mySerialPort.IsOpen Then mySerialPort.Close()
            ' Dispose runs even when the port was not open. Any failure is shown and shutdown
            ' continues.
            mySerialPort.Dispose()
        Catch myException As Exception
            MsgBox("Disposing of Port : " & myException.Message)
        End Try

        ' Only the timers started for the current attach state are disabled here; all three are
        ' disposed below either way.
        If instrumentAttached = True Then 'if instrument is attached
            measureTimer.Enabled = False    'turn off timers
            flashButtonTimer.Enabled = False
        Else
            msgTimer.Enabled = False
        End If

        'dispose of timers
        flashButtonTimer.Dispose()
        msgTimer.Dispose()
        measureTimer.Dispose()

        'dispose of log file
        If logFile IsNot Nothing Then
            ' logFile is Nothing when no log was opened, so it is closed only if it exists.
            logFile.Close()
        End If

    End Sub

End Class
