Public Class SaveMe
    Public Sub New()
    End Sub
    '	Saves data to disk.  Lazy bastard's write only code
    Public Sub saveDataToDisk(ByVal fileName As String, ByVal data As String)

        Dim writeData As String = ""
        Dim append As Boolean

        If Main.showTemp Then
            If Not FileIO.FileSystem.FileExists(fileName) Then 'build the header if needed
                append = False
                writeData = "Date,Time,Pressure,Units,Temperature,Units,Byte0,Byte1,Byte2,Byte3," +
                            vbCr + data + vbCr
            Else 'no header
                append = True 'append to text file
                writeData = data + vbCrLf 'append the data to be saved to disk
            End If
        Else 'no temp in header
            If Not FileIO.FileSystem.FileExists(fileName) Then 'build the header if needed
                append = False
                writeData = "Date,Time,Pressure,Units,Byte0 (decimal),Byte1 (decimal),Raw (byte0 * Shifted - Byte1)," +
                            vbCr + data + vbCr
            Else 'no header
                append = True 'append to text file
                writeData = data + vbCrLf 'append the data to be saved to disk
            End If
        End If

' Label for the retry path: choosing Retry in the error dialog jumps back here and repeats the
' same write.
Start: Try

            ' When append is False the file is created or overwritten with the header; when True the
            ' row is appended.
            FileIO.FileSystem.WriteAllText(fileName, writeData, append)

        Catch
            ' Timers are stopped while the dialog is open so no further write or update fires
            ' until the user answers.
            Main.WriteTimer.Stop()
            Main.updateTimer.Stop()
            Dim answer As DialogResult = MessageBox.Show("There was a file error, is it open or accessible?", "File Error", MessageBoxButtons.RetryCancel)
            Select Case answer
                Case = DialogResult.Retry
                    Main.WriteTimer.Start()
                    Main.updateTimer.Start()

                    GoTo Start
                Case Else
                    Main.stopClick()
                    Main.WriteTimer.Start()
                    Main.updateTimer.Start()
            End Select

        End Try

    End Sub
    'Figures out if a file exists.  Gives user options to append, delete or select a new file name
    Public Sub fileExistHandler(ByVal fileName As String)

        Dim answer As DialogResult

        If FileIO.FileSystem.FileExists(fileName) Then 'If file exists, open up dialog to get user selection
            ' Logging is paused while the user decides; the timers are re-enabled once a choice is
            ' handled.
            Main.WriteTimer.Enabled = False
            Main.updateTimer.Enabled = False
            ' Cleared first so an earlier choice is not taken as the answer.
            Main.appendDataFile = 0 'Wait for button press
            Main.Hide()
            exists.Show()
            exists.Location = Main.Location

            ' Pumps messages so the exists form can take input; the loop ends only once
            ' appendDataFile becomes non-zero.
            Do Until Main.appendDataFile <> 0

                Application.DoEvents()

            Loop
            ' 1 keeps the file for appending, 2 deletes it after confirmation, 3 picks a new name,
            ' and -1 stops logging.
            Select Case Main.appendDataFile
                Case 1
                    'append data
                Case 2
                    answer = MessageBox.Show("Are you sure you want to delete the existing file?", "Are you sure", MessageBoxButtons.YesNo)
                    ' If the user declines, the file stays and later writes append to it.
                    If answer = DialogResult.Yes Then
                        Try
                            FileIO.FileSystem.DeleteFile(fileName)
                        Catch
                            answer = MessageBox.Show("File Error", "file error", MessageBoxButtons.OK)
                        End Try
                    End If
                Case 3

                    Main.SaveFile.ShowDialog()
                    Main.fileNameUpdate()

                Case -1

                    Main.stopClick()

            End Select
            Main.Show()
            Main.WriteTimer.Enabled = True
            Main.updateTimer.Enabled = True

        End If
        exists.Dispose()
    End Sub

End Class
