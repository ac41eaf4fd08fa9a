Public Class SettingsTests

    <Fact>
    Public Sub PortNameAndProductAreRememberedForTheNextStart()
        Dim program As Reflection.Assembly = GetType(Form1).Assembly
        Try
            Dim first As Form = Ui.StartProgram(program)
            Ui.Run(Sub()
                       Member(first, "PortTextBox").Text = "COM7"
                       Member(first, "ProductComboBox").SelectedIndex = 1
                       first.Close()
                   End Sub)
            Dim second As Form = Ui.StartProgram(program)
            Assert.Equal({"COM7", "LDCM-4381"}, Ui.Run(Function() {CStr(Member(second, "PortTextBox").Text), CStr(Member(second, "ProductComboBox").Text)}))
            Ui.Run(Sub() second.Close())
        Finally
            UpgradeTests.Settings().Reload()
        End Try
        ' The settings reach the disk when the program ends.
        Dim application As Object = Activator.CreateInstance(program.GetTypes().First(Function(type) type.Name = "MyApplication"), True)
        Assert.True(CBool(Member(application, "SaveMySettingsOnExit")))
    End Sub

End Class
