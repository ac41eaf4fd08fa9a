''' <summary>
''' Runs in the shared "Program" collection and checks that the started program shows three tabs and
''' reports one message: that no instrument was found.
''' </summary>
<Collection("Program")>
Public Class StartTests
    Private ReadOnly session As ProgramSession

    Public Sub New(ByVal session As ProgramSession)
        Me.session = session
    End Sub

    <Fact>
    Public Sub ProgramOpensItsTabsAndReportsNoInstrument()
        Assert.Equal(3, Ui.Run(Function() CType(Member(session.Main, "LdcmTabControl"), TabControl).TabCount))
        Assert.False(session.StartAttached)
        Assert.Equal({"No Instrument Connection Detected"}, session.StartMessages)
    End Sub

End Class
