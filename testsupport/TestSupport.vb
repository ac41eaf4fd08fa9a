' Test helpers shared by the three test projects: a UI thread that runs the program's forms, answers
' to the message boxes and file dialogs they open, access to their Friend and Private members, and
' the instrument stand-in on a pseudo-terminal (the same steps as stubs/with-instrument).
Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

''' <summary>
''' One thread with a message loop, as the program has; tests hand it their work and wait.
''' </summary>
Public NotInheritable Class Ui
    Private Shared target As Control

    ' Started on first use; no Shared Sub New, which would block the new thread's first access.
    Private Shared Function LoopTarget() As Control
        SyncLock GetType(Ui)
            If target Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim created As Control = Nothing
                Dim loopThread As New Thread(Sub()
                                                 created = New Control()
                                                 created.CreateControl()
                                                 Dialogs.StartAnswering()
                                                 ready.Set()
                                                 Application.Run()
                                             End Sub)
                loopThread.IsBackground = True
                loopThread.SetApartmentState(ApartmentState.STA)
                loopThread.Start()
                ready.WaitOne()
                target = created
            End If
            Return target
        End SyncLock
    End Function

    Public Shared Function Run(Of T)(ByVal work As Func(Of T), Optional ByVal seconds As Integer = 120) As T
        Dim target As Control = LoopTarget()
        Dim pending As IAsyncResult = target.BeginInvoke(work)
        If Not pending.AsyncWaitHandle.WaitOne(seconds * 1000) Then Throw New TimeoutException("UI work did not finish")
        Try
            Return CType(target.EndInvoke(pending), T)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Shared Sub Run(ByVal work As Action, Optional ByVal seconds As Integer = 120)
        Run(Function()
                work()
                Return True
            End Function, seconds)
    End Sub

    ''' <summary>Polls on the UI thread until the condition holds; False after the time is up.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do
            If Run(condition) Then Return True
            Thread.Sleep(100)
        Loop While DateTime.Now < deadline
        Return False
    End Function

    ''' <summary>
    ''' Starts a program's main form as its Sub Main does: My.MyApplication creates it in
    ''' OnCreateMainForm, and it is shown.
    ''' </summary>
    Public Shared Function StartProgram(ByVal program As Assembly) As Form
        Return Run(Function()
                       Dim application As Object = Activator.CreateInstance(program.GetTypes().First(Function(type) type.Name = "MyApplication"), True)
                       CallMember(application, "OnCreateMainForm")
                       Dim main As Form = CType(Member(application, "MainForm"), Form)
                       main.Show()
                       Return main
                   End Function)
    End Function
End Class

''' <summary>
''' Answers the message boxes and file dialogs the program opens, from queues the tests fill;
''' a message box with no queued answer gets OK, a file dialog with no queued file Cancel.
''' </summary>
Public NotInheritable Class Dialogs
    Public Shared ReadOnly Messages As New List(Of String)
    Private Shared ReadOnly answers As New Queue(Of DialogResult)
    Private Shared ReadOnly files As New Queue(Of String)
    Private Shared ReadOnly flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Shared Sub Answer(ByVal ParamArray results() As DialogResult)
        SyncLock answers
            For Each result As DialogResult In results
                answers.Enqueue(result)
            Next
        End SyncLock
    End Sub

    Public Shared Sub OpenFile(ByVal path As String)
        SyncLock answers
            files.Enqueue(path)
        End SyncLock
    End Sub

    Public Shared Sub Clear()
        SyncLock answers
            answers.Clear()
            files.Clear()
            Messages.Clear()
        End SyncLock
    End Sub

    Friend Shared Sub StartAnswering()
        Dim timer As New Windows.Forms.Timer()
        timer.Interval = 150
        AddHandler timer.Tick, AddressOf AnswerOpenDialogs
        timer.Start()
    End Sub

    Private Shared Sub AnswerOpenDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            SyncLock answers
                If open.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(CStr(open.GetType().GetField("msgbox_text", flags).GetValue(open)))
                    open.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                ElseIf open.GetType().Name = "DialogForm" Then
                    Dim dialog As Object = open.GetType().GetField("owner", flags).GetValue(open)
                    If TypeOf dialog Is FileDialog AndAlso files.Count > 0 Then
                        Dim nameBox As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox)
                        nameBox.Text = files.Dequeue()
                        GetType(FileDialog).GetMethod("OnClickOpenSaveButton", flags).Invoke(dialog, New Object() {Nothing, EventArgs.Empty})
                    Else
                        open.DialogResult = DialogResult.Cancel
                    End If
                End If
            End SyncLock
        Next
    End Sub
End Class

''' <summary>
''' The instrument stand-in behind a pseudo-terminal linked at the given path, as
''' stubs/with-instrument starts it. Disposing closes the line; the instrument then ends and
''' writes its flash image when --flash asked for one.
''' </summary>
Public Class AttachedInstrument
    Implements IDisposable

    Private ReadOnly socat As Process
    Public ReadOnly Link As String

    Public Sub New(ByVal link As String, ByVal ParamArray options() As String)
        Me.Link = link
        Dim instrument As String = Path.Combine(RepositoryRoot(), "stubs", "bin", "Debug", "net48", "Instrument.exe")
        Dim command As String = String.Join(" ", New String() {"mono", instrument}.Concat(options))
        Dim start As New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & link & " ""EXEC:" & command & """")
        start.UseShellExecute = False
        socat = Process.Start(start)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        While Not File.Exists(link)
            If DateTime.Now > deadline Then Throw New TimeoutException("no pseudo-terminal at " & link)
            Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim children As String = File.ReadAllText("/proc/" & socat.Id & "/task/" & socat.Id & "/children").Trim()
        socat.Kill()
        socat.WaitForExit()
        For Each child As String In children.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            While File.Exists("/proc/" & child & "/stat") AndAlso Not File.ReadAllText("/proc/" & child & "/stat").Contains(") Z ")
                Thread.Sleep(50)
            End While
        Next
        File.Delete(Link)
    End Sub

    Public Shared Function RepositoryRoot() As String
        Dim folder As String = Path.GetDirectoryName(GetType(AttachedInstrument).Assembly.Location)
        While Not File.Exists(Path.Combine(folder, "LDCM.slnx"))
            folder = Path.GetDirectoryName(folder)
        End While
        Return folder
    End Function
End Class

''' <summary>Reaches the Friend and Private members of the program's forms.</summary>
Public Module Members
    Private ReadOnly flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim type As Type = target.GetType()
        Dim found As PropertyInfo = type.GetProperty(name, flags)
        If found IsNot Nothing Then Return found.GetValue(target, Nothing)
        Return FieldOf(type, name).GetValue(target)
    End Function

    Public Sub SetMember(ByVal target As Object, ByVal name As String, ByVal value As Object)
        Dim found As PropertyInfo = target.GetType().GetProperty(name, flags)
        If found IsNot Nothing Then
            found.SetValue(target, value, Nothing)
        Else
            FieldOf(target.GetType(), name).SetValue(target, value)
        End If
    End Sub

    ''' <summary>Calls a method; ByRef arguments come back in the array passed.</summary>
    Public Function CallMember(ByVal target As Object, ByVal name As String, ByVal ParamArray arguments() As Object) As Object
        Dim type As Type = target.GetType()
        While type.GetMethod(name, flags Or BindingFlags.DeclaredOnly) Is Nothing
            type = type.BaseType
        End While
        Try
            Return type.GetMethod(name, flags Or BindingFlags.DeclaredOnly).Invoke(target, arguments)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Private Function FieldOf(ByVal type As Type, ByVal name As String) As FieldInfo
        While type.GetField(name, flags Or BindingFlags.DeclaredOnly) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, flags Or BindingFlags.DeclaredOnly)
    End Function
End Module
