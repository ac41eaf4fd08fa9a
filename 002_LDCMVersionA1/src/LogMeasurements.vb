''' <summary>
''' Lets the user choose a log file and which instrument measurements to record, handing both back
''' to MainForm. The save button opens a StreamWriter into MainForm.logFile, writes a serial number
''' line and closes the form. Closing then copies each of the nine check boxes into MainForm.logList
''' slots 0 to 8 and writes a comma-separated column header, with an A/D counts column after each
''' measured value except internal temperature when MainForm.logadc is set. With no file open, or
''' with no box ticked, logging is switched off on the main form.
''' </summary>
Public Class LogMeasurements
    Private Sub LogMeasurements_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Set once any column is added; it decides between writing the header and closing the
        ' file.
        Dim firstLineFlag As Boolean = False
        Dim logFileString As String
        If MainForm.logFile IsNot Nothing Then
            logFileString = "Date / Time, "
            MainForm.logList(0) = InternalTempCheckBox.Checked
            If (InternalTempCheckBox.Checked = True) Then
                logFileString = logFileString + "Internal Instrument Temperature, "
                firstLineFlag = True
            End If

            MainForm.logList(1) = LDICheckBox.Checked
            If (LDICheckBox.Checked = True) Then
                logFileString = logFileString + "Measured Laser Current, "
                ' When MainForm.logadc is true, the raw counts column sits right after its
                ' measured column. With only this box ticked the text so far is "Date / Time,
                ' Measured Laser Current, Laser Current A/D Counts, ".
                If (MainForm.logadc = True) Then logFileString = logFileString + "Laser Current A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(2) = LDVCheckBox.Checked
            If (LDVCheckBox.Checked = True) Then
                logFileString = logFileString + "Measured Laser Voltage, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "Laser Voltage A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(3) = LDPCheckBox.Checked
            If (LDPCheckBox.Checked = True) Then
                logFileString = logFileString + "Measured Laser Power, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "Laser Power A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(4) = TecTCheckBox.Checked
            If (TecTCheckBox.Checked = True) Then
                logFileString = logFileString + "Measured TEC Temperature, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "TEC Temperature A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(5) = TecVCheckBox.Checked
            If (TecVCheckBox.Checked = True) Then
                logFileString = logFileString + "Measured TEC Voltage, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "TEC Voltage A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(6) = TecICheckBox.Checked
            If (TecICheckBox.Checked = True) Then
                logFileString = logFileString + "Measured TEC Current, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "TEC Current A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(7) = CaseTCheckBox.Checked
            If (CaseTCheckBox.Checked = True) Then
                logFileString = logFileString + "Measured Case TEC Temperature, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "Case TEC Temperature A/D Counts, "
                firstLineFlag = True
            End If

            MainForm.logList(8) = CaseVCheckBox.Checked
            If (CaseVCheckBox.Checked = True) Then
                logFileString = logFileString + "Measured Case TEC Voltage, "
                If (MainForm.logadc = True) Then logFileString = logFileString + "Case TEC Voltage A/D Counts, "
                firstLineFlag = True
            End If

            If (firstLineFlag = True) Then
                ' Every column name ends in ", ", so cutting the last two characters leaves the
                ' header ending on the last name, for example "Date / Time, Measured TEC Current".
                logFileString = LSet(logFileString, logFileString.Length - 2)
                MainForm.logFile.WriteLine(logFileString)
            Else
                ' With nothing selected, the file is closed holding only the serial number line, and
                ' the main form's logging box is unticked.
                MainForm.logFile.Close()
                MainForm.logFile = Nothing
                MainForm.LogDataCheckBox.Checked = False
            End If
        Else
            ' With no file open, all nine slots are cleared and the main logging box is unticked.
            For i As Integer = 0 To 8
                MainForm.logList(i) = False
            Next
            MainForm.LogDataCheckBox.Checked = False
        End If
    End Sub

    Private Sub saveFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveFileButton.Click

        Dim saveFileDlg As New SaveFileDialog 'allow user to specify log file

        saveFileDlg.Filter = "LDCM-4371 Log Measurement Files (*.txt)|*.txt|All files (*.*)|*.*"
        saveFileDlg.Title = "Save LDCM-4371 Measurements File"

        ' On Cancel the form still closes below, and the Closing handler works with whatever
        ' MainForm.logFile already held.
        If (saveFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
            Try
                ' If the constructor throws, the assignment never happens, so logFile keeps its
                ' earlier value.
                MainForm.logFile = New System.IO.StreamWriter(saveFileDlg.FileName)
            Catch ex As Exception
                MsgBox("Open Log File : " + ex.Message, MsgBoxStyle.Exclamation, "LDCM-4371 Error Message")
            End Try
            If MainForm.logFile IsNot Nothing Then
                Try
                    ' The serial number becomes the file's first line; the column header follows
                    ' it only when the form closes.
                    MainForm.logFile.WriteLine("Instrument Serial Number :, " + MainForm.serialNumber)
                Catch ex As Exception
                    ' A failed write closes and clears the writer, so the Closing handler takes
                    ' its no-file branch and clears the selections.
                    MainForm.logFile.Close()
                    MainForm.logFile = Nothing
                    MsgBox("Open Log File : " + ex.Message, MsgBoxStyle.Exclamation, "LDCM-4371 Error Message")
                End Try
            End If
        End If
        ' Closing raises LogMeasurements_Closing, which needs logFile already opened here to write
        ' the header.
        Me.Close()
    End Sub
End Class
