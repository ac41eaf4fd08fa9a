''' <summary>
''' Starts the program and checks that it opens Form1 with its title and the remembered port and
''' product. The form is closed in Finally, so a failed check still shuts it.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProgramOpensTheUpgradeFormOnTheLastPortAndProduct()
        Dim main As Form = Ui.StartProgram(GetType(Form1).Assembly)
        Try
            Assert.IsType(Of Form1)(main)
            Assert.Equal("Instrument Firmware Upgrade Utility", Ui.Run(Function() main.Text))
            Assert.Equal("COM5", Ui.Run(Function() Member(main, "PortTextBox").Text))
            Assert.Equal("LDCM-4371", Ui.Run(Function() Member(main, "ProductComboBox").Text))
        Finally
            Ui.Run(Sub() main.Close())
        End Try
    End Sub

End Class
