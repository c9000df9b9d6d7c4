''' <summary>Recording readings to a CSV file.</summary>
Public Class RecordingTests
    ''' <summary>
    ''' Each test instance gets Program.Started and idles it in the constructor before any test
    ''' runs.
    ''' </summary>
    Private ReadOnly program As Program = Program.Started
    ''' <summary>
    ''' A new Guid gives each test its own file path that does not exist yet; the zero-interval test
    ''' relies on that when it asserts the file was never created.
    ''' </summary>
    Private ReadOnly csv As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")

    Public Sub New()
        program.Idle()
        program.UseStandInWithCustom01()
        program.Run(Sub()
                        program.Form.SaveFile.FileName = csv
                        ' The form is told of the new SaveFile path through fileNameUpdate, so
                        ' recordings go to csv instead of an earlier file.
                        program.Form.fileNameUpdate()
                        program.Form.multRead.Checked = True
                        program.Form.UpdateInterval.Value = 100
                    End Sub)
    End Sub

    ''' <summary>Starts reading, then REC, with the recording choices that choose makes.</summary>
    Private Sub Record(choose As Action, Optional answer As Action(Of Form) = Nothing)
        ' choose runs first, so the recording choices are set before Button1 and RECORD are
        ' clicked. answer is passed to Run as the handler for forms that open, and defaults to a
        ' handler that does nothing.
        program.Run(Sub()
                        choose()
                        program.Form.Button1.PerformClick()
                        Program.Click(program.Form.RecordBtn)
                    End Sub, If(answer, Sub(f)
                                        End Sub))
    End Sub

    Private Function Rows() As String()
        ' Splitting on CR and LF separately, with empty entries removed, turns each CRLF into one
        ' break. Row 0 is the header, so Length - 1 is the number of samples.
        Return File.ReadAllText(csv).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Sub WaitForStop()
        ' This polls every 100 ms and gives up after 10 s even if recording goes on, so a stuck
        ' recording fails the asserts that follow instead of hanging.
        Dim until As Date = Now.AddSeconds(10)
        While program.Run(Function() program.Form.recording) And Now < until
            Program.Wait(100)
        End While
    End Sub

    <Fact>
    Public Sub EverySampleUntilTheSamplesStop()
        Record(Sub()
                   program.Form.ArchiveEachSample.Checked = True
                   program.Form.SamplesStop.Checked = True
                   program.Form.SamplesUpDn.Value = 5
               End Sub)
        WaitForStop()
        Assert.False(program.Run(Function() program.Form.StopBtn.Visible))
        Dim written As String() = Rows()
        Assert.Equal("Date,Time,Pressure,Units,Temperature,Units,Byte0,Byte1,Byte2,Byte3,", written(0))
        Assert.Equal(5, written.Length - 1)
        ' Skip(2) drops the Date and Time fields, which change from row to row. Each row must then
        ' split into exactly these eight fields, so unlike the header, data rows cannot end with a
        ' comma, which would add an empty ninth field.
        Assert.All(written.Skip(1), Sub(row) Assert.Equal({"0.500", "psi", "8.6", "°C", "32", "0", "75", "0"}, row.Split(","c).Skip(2)))
    End Sub

    <Fact>
    Public Sub EveryIntervalUntilManualStop()
        Record(Sub()
                   program.Form.ArchiveTime.Checked = True
                   program.Form.NumericUpDown2.Value = 0
                   program.Form.NumericUpDown3.Value = 1
                   program.Form.ManualStop.Checked = True
               End Sub)
        Program.Wait(3500)
        program.Run(Sub() Program.Click(program.Form.StopBtn))
        Assert.False(program.Run(Function() program.Form.recording))
        ' Over the 3.5 s wait, 2 to 4 rows are accepted, which leaves slack for where the first
        ' and last intervals fall.
        Assert.InRange(Rows().Length - 1, 2, 4)
    End Sub

    <Fact>
    Public Sub ExistingFileIsAppendedToOrDeleted()
        ' A header plus a "kept" row makes the file exist, so RECORD raises the WeltaLia.exists
        ' form.
        File.WriteAllText(csv, "Date,Time" & vbCrLf & "kept" & vbCrLf)
        Dim choose As Action = Sub()
                                   program.Form.ArchiveEachSample.Checked = True
                                   program.Form.SamplesStop.Checked = True
                                   program.Form.SamplesUpDn.Value = 2
                               End Sub
        Record(choose, Sub(f) If TypeOf f Is WeltaLia.exists Then CType(f, WeltaLia.exists).Append.PerformClick())
        WaitForStop()
        program.Run(Sub() program.Form.Button1.PerformClick())
        ' Four rows means the old header, "kept", and the 2 new samples, with no second header
        ' written on append.
        Assert.Equal(4, Rows().Length)
        Assert.Equal("kept", Rows()(1))
        Record(choose, Sub(f)
                           If TypeOf f Is WeltaLia.exists Then CType(f, WeltaLia.exists).Delete.PerformClick()
                           ' Any form with a Yes button, matched with its & mnemonic removed, is
                           ' confirmed, including a prompt that follows Delete.
                           For Each yes As Button In f.Controls.OfType(Of Button).Where(Function(b) b.Text.Replace("&", "") = "Yes")
                               yes.PerformClick()
                           Next
                       End Sub)
        WaitForStop()
        ' Three rows means a new full header plus 2 samples, so "kept" is gone.
        Assert.Equal(3, Rows().Length)
        Assert.StartsWith("Date,Time,Pressure", Rows()(0))
    End Sub

    <Fact>
    Public Sub ZeroIntervalShowsItsErrorAndRecordsNothing()
        Dim answered As New List(Of String)
        Record(Sub()
                   program.Form.ArchiveTime.Checked = True
                   program.Form.NumericUpDown2.Value = 0
                   program.Form.NumericUpDown3.Value = 0
               End Sub, Sub(f) Program.CloseMessageBox(f, answered))
        ' CloseMessageBox adds one entry to answered for each box it closes, and exactly this one
        ' is expected.
        Assert.Equal({"Archive Time Error"}, answered)
        Assert.False(program.Run(Function() program.Form.recording))
        ' The 500 ms wait gives a late write time to show up before the file is checked.
        Program.Wait(500)
        Assert.False(File.Exists(csv))
    End Sub
End Class
