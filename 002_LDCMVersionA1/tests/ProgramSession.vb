Imports System.ComponentModel

''' <summary>
''' One run of the control program, shared by every test as the user shares one window: it starts
''' with no instrument attached; tests attach the stand-in and press Connect.
''' </summary>
Public Class ProgramSession
    Public ReadOnly Main As MainForm
    Public ReadOnly StartMessages As List(Of String)
    Public ReadOnly StartAttached As Boolean

    Public Sub New()
        Dialogs.Clear()
        ' Started from elsewhere, as a shortcut may start it: the program finds its files beside it.
        Dim started As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetTempPath()
        Main = CType(Ui.StartProgram(GetType(MainForm).Assembly), MainForm)
        Environment.CurrentDirectory = started
        Ui.WaitFor(Function() Dialogs.Messages.Count > 0)
        StartMessages = Dialogs.Messages.ToList()
        StartAttached = Ui.Run(Function() CBool(Member(Main, "instrumentAttached")))
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramSession)
End Class

''' <summary>
''' A test against the running program: it attaches stand-ins, works the form's controls as a user
''' does (their events raised on the UI thread), and disconnects at the end.
''' </summary>
<Collection("Program")>
Public MustInherit Class SessionTest
    Implements IDisposable

    Protected ReadOnly Main As MainForm
    Private ReadOnly attached As New List(Of AttachedInstrument)

    Protected Sub New(ByVal session As ProgramSession)
        Main = session.Main
        Dialogs.Clear()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Unplug()
        Dialogs.Clear()
    End Sub

    ''' <summary>Disconnects and takes the stand-ins away.</summary>
    Protected Sub Unplug()
        Disconnect()
        For Each unit As AttachedInstrument In attached
            unit.Dispose()
        Next
        attached.Clear()
    End Sub

    ''' <summary>Serves a stand-in on the port and presses Connect.</summary>
    Protected Sub AttachAt(ByVal port As String, ByVal ParamArray options() As String)
        Disconnect()
        PullPlug(port)
        attached.Add(New AttachedInstrument(port, options))
        Click("DisconnectButton")
    End Sub

    ''' <summary>Takes the stand-in on the port away, as pulling its cable does.</summary>
    Protected Sub PullPlug(ByVal port As String)
        For Each unit As AttachedInstrument In attached.Where(Function(served) served.Link = port).ToList()
            unit.Dispose()
            attached.Remove(unit)
        Next
    End Sub

    Protected Sub Attach(ByVal ParamArray options() As String)
        AttachAt("/dev/ttyUSB0", options)
    End Sub

    Protected Sub Disconnect()
        If Ui.Run(Function() CBool(Member(Main, "instrumentAttached"))) Then Click("DisconnectButton")
    End Sub

    Protected Function Shown(ByVal name As String) As String
        Return Ui.Run(Function() CStr(Member(Main, name).Text))
    End Function

    Protected Sub SelectTab(ByVal index As Integer)
        Ui.Run(Sub() CType(Member(Main, "LdcmTabControl"), TabControl).SelectedIndex = index)
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, e.g. OnClick or OnLeave.</summary>
    Protected Sub Raise(ByVal name As String, ByVal handler As String, Optional ByVal args As EventArgs = Nothing)
        Ui.Run(Sub() CallMember(Member(Main, name), handler, If(args, EventArgs.Empty)))
    End Sub

    Protected Sub Click(ByVal name As String)
        Raise(name, "OnClick")
    End Sub

    ''' <summary>Types into a box and presses Enter.</summary>
    Protected Sub Enter(ByVal name As String, ByVal text As String)
        Ui.Run(Sub() Member(Main, name).Text = text)
        Raise(name, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Types into a box and leaves it.</summary>
    Protected Sub Leave(ByVal name As String, ByVal text As String)
        Ui.Run(Sub() Member(Main, name).Text = text)
        Raise(name, "OnLeave")
    End Sub

    '   The program's own queries, for what the instrument holds now.

    Protected Function ReadFloat(ByVal header As Byte) As Double
        Dim arguments() As Object = {header, 0.0, 3}
        Assert.False(Ui.Run(Function() CBool(CallMember(Main, "readFloat", arguments))))
        Return CDbl(arguments(1))
    End Function

    Protected Function ReadFlag(ByVal header As Byte) As Boolean
        Dim arguments() As Object = {header, False}
        Assert.False(Ui.Run(Function() CBool(CallMember(Main, "readFlag", arguments))))
        Return CBool(arguments(1))
    End Function

    Protected Function ReadInteger(ByVal header As Byte) As Integer
        Dim arguments() As Object = {header, 0}
        Assert.False(Ui.Run(Function() CBool(CallMember(Main, "readInteger", arguments))))
        Return CInt(arguments(1))
    End Function

    Protected Function ReadString(ByVal header As Byte) As String
        Dim arguments() As Object = {header, ""}
        Assert.False(Ui.Run(Function() CBool(CallMember(Main, "readString", arguments))))
        Return CStr(arguments(1))
    End Function

    ''' <summary>Lets the measure timer run the given number of refreshes.</summary>
    Protected Sub Refreshes(ByVal count As Integer)
        Dim interval As Integer = Ui.Run(Function() CType(Member(Main, "measureTimer"), Timer).Interval)
        Threading.Thread.Sleep(count * interval + 500)
    End Sub
End Class
