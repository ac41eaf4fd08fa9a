' Lets the user open a measurement log file and choose which readings go into it, sharing all of
' its state through fields on MainForm. Clicking the save button creates the StreamWriter in
' MainForm.logFile, writes a serial-number row, then closes the form. Closing the form copies each
' check box into its slot of MainForm.logList and, when a file is open, writes the comma-separated
' column heading row. If no box is ticked, the file is closed and discarded instead.
Imports LDCM_Version_A._1
Imports System.IO
Namespace Global.LDCM_4371
Public Class LogMeasurements
    ' Determine whether the log file should be opened based on the items selected.
    ' Also update the logList based on the check box setting.

    Private Sub LogMeasurements_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim heading As String
        Dim logfileStatus As Boolean = False    ' Flag to indicate whether to open log file or not

        ' The heading is only built when a file is open; otherwise every logList flag and the main
        ' form's logging box are cleared.
        If MainForm.logFile IsNot Nothing Then
            heading = "Date / Time, "

            ' Slots 0 to 8 of logList follow the same order as the heading columns built below,
            ' one slot per box.
            MainForm.logList(0) = InternalTempCheckBox.Checked
            If InternalTempCheckBox.Checked Then
                heading += "Internal Instrument Temperature, "
                logfileStatus = True
            End If
            MainForm.logList(1) = LDICheckBox.Checked
            If LDICheckBox.Checked Then
                heading += "Measured Laser Current, "
                ' When logadc is set, each measured column is followed by its A/D counts column,
                ' so a ticked box adds two columns instead of one.
                If MainForm.logadc Then heading += "Laser Current A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(2) = LDVCheckBox.Checked
            If LDVCheckBox.Checked Then
                heading += "Measured Laser Voltage, "
                If MainForm.logadc Then heading += "Laser Voltage A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(3) = LDPCheckBox.Checked
            If LDPCheckBox.Checked Then
                heading += "Measured Laser Power, "
                If MainForm.logadc Then heading += "Laser Power A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(4) = TecTCheckBox.Checked
            If TecTCheckBox.Checked Then
                heading += "Measured TEC Temperature, "
                If MainForm.logadc Then heading += "TEC Temperature A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(5) = TecVCheckBox.Checked
            If TecVCheckBox.Checked Then
                heading += "Measured TEC Voltage, "
                If MainForm.logadc Then heading += "TEC Voltage A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(6) = TecICheckBox.Checked
            If TecICheckBox.Checked Then
                heading += "Measured TEC Current, "
                If MainForm.logadc Then heading += "TEC Current A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(7) = CaseTCheckBox.Checked
            If CaseTCheckBox.Checked Then
                heading += "Measured Case TEC Temperature, "
                If MainForm.logadc Then heading += "Case TEC Temperature A/D Counts, "
                logfileStatus = True
            End If
            MainForm.logList(8) = CaseVCheckBox.Checked
            If CaseVCheckBox.Checked Then
                heading += "Measured Case TEC Voltage, "
                If MainForm.logadc Then heading += "Case TEC Voltage A/D Counts, "
                logfileStatus = True
            End If
            If logfileStatus Then
                ' Every column name ends in ", ", so LSet to two characters shorter drops the
                ' trailing separator: "Date / Time, Measured Laser Power, " (35 characters)
                ' becomes "Date / Time, Measured Laser Power" (33).
                heading = LSet(heading, heading.Length - 2)
                MainForm.logFile.WriteLine(heading)
            Else
                ' With no box ticked, no heading is written, the file is closed and the main form's
                ' logging box is unticked.
                MainForm.logFile.Close()
                MainForm.logFile = Nothing
                MainForm.LogDataCheckBox.Checked = False
            End If
        Else
            Dim i As Integer
            ' Clears all nine slots, matching the nine check boxes above.
            For i = 0 To 8
                MainForm.logList(i) = False
            Next
            MainForm.LogDataCheckBox.Checked = False
        End If
    End Sub

    Private Sub saveFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveFileButton.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "LDCM-4371 Log Measurement Files (*.txt)|*.txt|All files (*.*)|*.*"
        dlgSave.Title = "Save LDCM-4371 Measurements File"
        If dlgSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                MainForm.logFile = New StreamWriter(dlgSave.FileName)
            Catch ex As Exception
                MsgBox("Open Log File : " & ex.Message, MsgBoxStyle.Exclamation, "LDCM-4371 Error Message")
            End Try
            ' Checked again because a failed open in the Try above leaves no new writer assigned.
            If MainForm.logFile IsNot Nothing Then
                Try
                    ' This row goes in first, so it comes before the heading row written when the
                    ' form closes.
                    MainForm.logFile.WriteLine("Instrument Serial Number :, " + MainForm.serialNumber)
                Catch ex As Exception
                    ' A failed write closes and clears the file, so the Closing handler then takes
                    ' its no-file branch.
                    MainForm.logFile.Close()
                    MainForm.logFile = Nothing
                    MsgBox("Open Log File : " & ex.Message, MsgBoxStyle.Exclamation, "LDCM-4371 Error Message")
                End Try
            End If
        End If
        ' Runs whether or not the dialog was accepted, so the Closing handler always settles the
        ' logList flags and the heading.
        Me.Close()
    End Sub
End Class
End Namespace
