''' <summary>
''' Starts the program and checks that its main form is a visible Form1 showing COM5 with
''' ConnectButton enabled.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProgramOpensTheUpgradeFormOnTheLastPort()
        Dim main As Form = Ui.StartProgram(GetType(Form1).Assembly)
        Try
            Assert.IsType(Of Form1)(main)
            Assert.True(Ui.Run(Function() main.Visible))
            Assert.Equal("COM5", Ui.Run(Function() Member(main, "PortTextBox").Text))
            Assert.True(Ui.Run(Function() Member(main, "ConnectButton").Enabled))
        Finally
            ' The form is closed here even when an assertion above fails.
            Ui.Run(Sub() main.Close())
        End Try
    End Sub

End Class
