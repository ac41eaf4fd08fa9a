''' <summary>
''' Reprograms the instrument twice from a small image file, once on external power and once with
''' --usb. Each pass expects programming to complete. The external-power warning must appear only on
''' the first pass.
''' </summary>
Public Class PowerCheckTests
    Implements IDisposable

    Private ReadOnly image As String = Path.GetTempFileName()

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(image)
    End Sub

    ''' <summary>
    ''' Before reprogramming an LDCM, the program warns when the instrument is not on USB power;
    ''' it goes on either way.
    ''' </summary>
    <Fact>
    Public Sub ExternalPowerIsWarnedAboutOnlyOffUsbPower()
        ' The image holds one 32-byte block at &HFFE0, the instrument's password area.
        File.WriteAllLines(image, UpgradeTests.ImageLines(New Dictionary(Of Integer, Byte()) From {{&HFFE0, New Byte(31) {}}}))
        For Each options As String() In {New String() {}, New String() {"--usb"}}
            ' Clearing the record on each pass makes the final check see only that pass's
            ' messages.
            Dialogs.Clear()
            Using New AttachedInstrument("COM5", options)
                Dim form As Form = Ui.StartProgram(GetType(Form1).Assembly)
                Dialogs.OpenFile(image)
                Ui.Run(Sub() Member(form, "ConnectButton").PerformClick(), 300)
                Assert.Equal("--- Programming Complete ----", Ui.Run(Function() CStr(Member(form, "ResponseTextBox").Text)))
                Ui.Run(Sub() form.Close())
            End Using
            ' The warning must appear exactly when no options were given, which means external
            ' power.
            Assert.Equal(options.Length = 0, Dialogs.Messages.Contains("Attention: Please Ensure External Power Is Switched OFF"))
        Next
    End Sub

End Class
