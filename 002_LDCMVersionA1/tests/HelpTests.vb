Public Class HelpTests
    Inherits SessionTest

    Public Sub New(ByVal session As ProgramSession)
        MyBase.New(session)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsAssemblyInformation()
        Click("AboutLDCM4371ToolStripMenuItem1")
        Dim about As Form = Ui.Run(Function() Application.OpenForms.Cast(Of Form)().First(Function(open) open.Name = "AboutBox"))
        Assert.Equal("Version " & GetType(MainForm).Assembly.GetName().Version.ToString(), Ui.Run(Function() CStr(Member(about, "LabelVersion").Text)))
        Ui.Run(Sub() CType(Member(about, "OKButton"), Button).PerformClick())
        Assert.False(Ui.Run(Function() about.Visible))
    End Sub

    ''' <summary>
    ''' The manual ships beside the program, where the desktop's viewer opens it or the program says
    ''' none was found; from a folder without it, the program says so.
    ''' </summary>
    <Fact>
    Public Sub UsersManualOpensFromTheProgramsFolder()
        Dim started As String = CStr(Ui.Run(Function() Member(Main, "directory")))
        Try
            Click("UsersManualToolStripMenuItem1")
            Ui.Run(Sub() SetMember(Main, "directory", Path.GetTempPath()))
            Click("UsersManualToolStripMenuItem1")
        Finally
            Ui.Run(Sub() SetMember(Main, "directory", started))
        End Try
        Assert.Equal("Read Manual : Manual Not Found", Dialogs.Messages.Last())
        Assert.DoesNotContain("Read Manual : Manual Not Found", Dialogs.Messages.Take(Dialogs.Messages.Count - 1))
    End Sub

End Class
