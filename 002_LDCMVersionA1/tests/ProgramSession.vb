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
        Main = CType(Ui.StartProgram(GetType(MainForm).Assembly), MainForm)
        Ui.WaitFor(Function() Dialogs.Messages.Count > 0)
        StartMessages = Dialogs.Messages.ToList()
        StartAttached = Ui.Run(Function() CBool(Member(Main, "instrumentAttached")))
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramSession)
End Class
