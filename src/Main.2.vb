Imports System.IO.Ports
Imports WeltaLia.Main
Imports System.Threading


Partial Public Class Main
    Inherits System.Windows.Forms.Form


    Private Sub comportselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comportselect.SelectedIndexChanged
        Dim comboCount As Integer = comportselect.Items.Count
        Dim comboText As String = comportselect.Text
        Dim containsCOM As Boolean = comportselect.Text.Contains("COM")

        If containsCOM = True Then
            comport = comportselect.Text
            ' The placeholder is removed once a real port is chosen, so it cannot be picked again.
            comportselect.Items.Remove("Pick An Eligible Port")
            USBHandle = -1
        ElseIf comportselect.Text.Contains(NewPek) Then
            Dim PekExists As Boolean = NewPekQuery()
            If PekExists = True Then
                comportselect.Items.Remove("Pick An Eligible Port")
            End If
        ElseIf comportselect.Text.Contains("Show Only SoldaVik Com Ports") Then
            showAllComPorts = False
            comportFinder()
            pickAPort()

        ElseIf comportselect.Text.Contains("Show All Com Ports") Then
            showAllComPorts = True
            comportFinder()
            pickAPort()
        Else
            pickAPort()
        End If

        FamilyCmboBox.Items.Clear()
        FamilyCmboBox.Items.Add("Select SoldaVik Family")
        FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindStringExact("Select SoldaVik Family")

        If comportselect.Text.Contains("1510") Then
            hts = True
            LP = False
            R3241 = False
            maxCounts = CLng(2 ^ 15)
            For i = 0 To FamilyCombo.Count - 1
                If FamilyCombo(i).Contains("1510") = True Then
                    FamilyCmboBox.Items.Add(FamilyCombo(i))
                End If
            Next
            AddressDropDn.Items.Clear()
            ' The 1510 family is offered only the first address. The other families get the full
            ' address list.
            AddressDropDn.Items.Add(addrs(0))
            AddressDropDn.SelectedIndex = 0
        ElseIf comportselect.Text.Contains("1420") Then
            hts = False
            LP = True
            R3241 = False
            maxCounts = CLng(2 ^ 14)
            AddressDropDn.Items.Clear()
            For i = 0 To addrs.Length - 1
                AddressDropDn.Items.Add(addrs(i))
            Next
            For i = 0 To FamilyCombo.Count - 1
                If FamilyCombo(i).Contains("1420") = True Then
                    FamilyCmboBox.Items.Add(FamilyCombo(i))
                End If
            Next
        ElseIf comportselect.Text.Contains("1440") Then
            hts = False
            LP = False
            R3241 = True
            maxCounts = CLng(2 ^ 24)
            AddressDropDn.Items.Clear()
            For i = 0 To addrs.Length - 1
                AddressDropDn.Items.Add(addrs(i))
            Next

            For i = 0 To FamilyCombo.Count - 1
                If FamilyCombo(i).Contains("1440") = True Then
                    FamilyCmboBox.Items.Add(FamilyCombo(i))
                End If
            Next
        ElseIf comportselect.Text.Contains("1610") Then
            hts = False
            LP = False
            R3241 = True
            maxCounts = CLng(2 ^ 24)
            AddressDropDn.Items.Clear()
            For i = 0 To addrs.Length - 1
                AddressDropDn.Items.Add(addrs(i))
            Next

            For i = 0 To FamilyCombo.Count - 1
                If FamilyCombo(i).Contains("1610") = True Then
                    FamilyCmboBox.Items.Add(FamilyCombo(i))
                End If
            Next
        End If
        AddressDropDn.SelectedIndex = 0
        ' Element 7 of FamilyCombo is added for every port type, so FamilyCombo must hold at least
        ' eight entries.
        FamilyCmboBox.Items.Add(FamilyCombo(7))
        FamilyCmboBox.Items.Add("Custom Set Up")

        enableButton1()
        If comportselect.Text = "Pick An Eligible Port" Or comportselect.Text = "" Then
            FamilyCmboBox.Enabled = False
        Else
            FamilyCmboBox.Enabled = True
        End If
    End Sub

    Private Sub pickAPort()
        Dim comboIndex As Integer = comportselect.FindString("Pick An Eligible Port")
        ' The placeholder is added only once. It is selected only when no COM port is currently
        ' chosen, so an active port selection is not overwritten.
        If comboIndex < 0 Then
            comportselect.Items.Add("Pick An Eligible Port")
            If comportselect.Text.Contains("COM") = False Then
                comportselect.SelectedIndex = comportselect.FindString("Pick An Eligible Port")
            End If
        End If
    End Sub

    Public Sub enableButton1()
        Dim selectedComPort As Boolean = comportselect.Text.Contains("COM") Or comportselect.Text.Contains(NewPek)
        Dim selectedFamily As Boolean = (Not FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindString("Select SoldaVik Family"))
        Dim famNotEmpty As Boolean = FamilyCmboBox.Text <> ""
        Dim readNotEmpty As Boolean = ReadTypeBox.Text <> ""
        Dim addNotEmpty As Boolean = AddressDropDn.Text <> ""
        ' Start stays disabled until a port, a real family, a read type and an address are all
        ' set.
        Button1.Enabled = selectedComPort And selectedFamily And famNotEmpty And readNotEmpty And addNotEmpty
    End Sub

    Private Sub FamlyCmboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FamilyCmboBox.SelectedIndexChanged
        TareButton.Text = "Perform Auto Zero"
        ' A zero offset taken for one family does not apply to another, so changing family clears
        ' the tare.
        tareValue = 0
        tarred = False

        familyComboChanger()

    End Sub
    Private Sub familyComboChanger()
        ' An empty selection re-adds the placeholder so the combo box always shows a choice.
        If FamilyCmboBox.Text = "" Then
            FamilyCmboBox.Items.Add("Select SoldaVik Family")
            FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindStringExact("Select SoldaVik Family")
        End If

        If Not FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindString("Select SoldaVik Family") Then
            ' FindStringExact returns -1 when the placeholder is already gone, which makes
            ' RemoveAt throw. The exception is ignored so repeated calls are harmless.
            Try
                FamilyCmboBox.Items.RemoveAt(FamilyCmboBox.FindStringExact("Select SoldaVik Family"))
            Catch ex As Exception
            End Try
        Else
            Button1.Enabled = False
        End If

        If FamilyCmboBox.Text = "Custom Set Up" Then
            ' The menu entry "Custom Set Up" is shown and handled as "Custom".
            FamilyCmboBox.Text = "Custom"
        End If

        enableButton1()
        AssignCustomTransfer()
    End Sub

    Private Sub SamplesStop_CheckedChanged(sender As Object, e As EventArgs)
        archivestop()
    End Sub

    Private Sub MinutesStop_CheckedChanged(sender As Object, e As EventArgs)
        archivestop()
    End Sub

    Private Sub TimeStop_CheckedChanged(sender As Object, e As EventArgs)
        archivestop()
    End Sub

    Private Sub StopNever_CheckedChanged(sender As Object, e As EventArgs)
        archivestop()
    End Sub

    Private Sub archivestop()
        If SamplesStop.Checked Then
            SamplesUpDn.Enabled = True
            MinutesUpDn.Enabled = False
            TimeUpDn.Enabled = False
            DateUpDn.Enabled = False
        ElseIf MinutesStop.Checked Then
            SamplesUpDn.Enabled = False
            MinutesUpDn.Enabled = True
            TimeUpDn.Enabled = False
            DateUpDn.Enabled = False
            ' archiveType 2 stops recording after a number of minutes, 3 stops at a date and time,
            ' and 0 sets no stop condition.
            archiveType = 2
        ElseIf TimeStop.Checked Then
            SamplesUpDn.Enabled = False
            MinutesUpDn.Enabled = False
            TimeUpDn.Enabled = True
            DateUpDn.Enabled = True
            archiveType = 3
        Else
            SamplesUpDn.Enabled = False
            MinutesUpDn.Enabled = False
            TimeUpDn.Enabled = False
            DateUpDn.Enabled = False
            archiveType = 0
        End If
    End Sub

    Private Sub Directory_Click(sender As Object, e As EventArgs)
        saveArchive()
    End Sub

    Private Sub saveArchive()
        SaveFile.Title = "Save File"
        SaveFile.Filter = "comma separated values(*.csv)|"
        SaveFile.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        saveArchive()
    End Sub

    Private Sub getSample(Optional SkipUpdateScreen As Boolean = False)
        Dim readValue As Integer = byteReadConv()
        Dim didRead As Boolean = False
        Dim iStep As Integer = 0
        Dim data(3) As Integer
        Try
            ' -1 marks the COM-port path and is set when a COM port is chosen. Any other handle
            ' sends the read through getPressureUSB instead.
            If USBHandle.ToString() = "-1" Then  'USBHandle is -1 if you're using a com port. 
                If usbToI2c.isOpen() = False Then
                    usbToI2c.openPort(comport, False)
                End If
                didRead = usbToI2c.standardReadData(readValue, partAddress)
                For iStep = 0 To data.Length - 1
                    data(iStep) = usbToI2c.getData(iStep)
                Next

                dataIn.byte0 = data(0).ToString
                dataIn.byte1 = data(1).ToString
                dataIn.byte2 = data(2).ToString
                dataIn.byte3 = data(3).ToString
                dataIn.Punits = pressureDisplayUnits(PressureUnits.SelectedIndex)
                dataIn.Tunits = temperDisplayUnits(TempUnits.SelectedIndex)
                If didRead = True Then
                    ' readValue is the number of bytes requested: 2 gives pressure only, 3 or 4
                    ' add temperature. Any other value marks status, pressure and temperature as
                    ' -1.
                    Select Case readValue
                        Case 2
                            ' The top two bits of the first byte (mask 192 = 11000000) are the
                            ' status; the remaining six bits are the high part of the pressure
                            ' count.
                            dataIn.Status = (data(0) And 192)
                            ' Subtracting the status strips those two bits, leaving a 14-bit
                            ' count. Example: data(0)=90, data(1)=16 gives status 64, then (26 <<
                            ' 8) + 16 = 6672.
                            dataIn.pressure = ((data(0) - dataIn.Status) << 8) + data(1)
                            dataIn.temperature = -1
                        Case 3
                            dataIn.Status = (data(0) And 192)
                            dataIn.pressure = ((data(0) - dataIn.Status) << 8) + data(1)
                            'get temp data
                            dataIn.temperature = (data(2) << 3)
                        Case 4
                            dataIn.Status = (data(0) And 192)
                            dataIn.pressure = ((data(0) - dataIn.Status) << 8) + data(1)
                            ' Joins 8 bits from data(2) with the top 3 bits of data(3) into an
                            ' 11-bit temperature. Example: data(2)=100, data(3)=224 gives 800 + 7
                            ' = 807.
                            dataIn.temperature = (data(2) << 3) + (data(3) >> 5)
                        Case Else
                            dataIn.Status = -1
                            dataIn.pressure = -1
                            dataIn.temperature = -1
                    End Select
                End If
            Else
                getPressureUSB(dataIn)
            End If
            ' The auto-zero offset is added before clamping, so a tared reading can never fall
            ' below 0 or exceed the family's full-scale count.
            dataIn.pressure = dataIn.pressure + tareValue
            dataIn.pressure = Math.Max(dataIn.pressure, 0)
            ' maxCounts is set by the port selection: 32768 for 1510, 16384 for 1420, 16777216 for
            ' 1440 and 1610.
            dataIn.pressure = Math.Min(dataIn.pressure, maxCounts)
            If SkipUpdateScreen = False Then
                updatePressures()
                updateTemperatures()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        unitChanger()
        familyComboChanger()
        button1Manager()
    End Sub
    Public Sub button1Manager()
        Dim Stop1 As String = "Stop"
        Dim Start1 As String = "Start Reading"
        Dim Button1Text As String = Button1.Text

        chart.Enabled = True

        ' Single read takes one sample. Otherwise the button text decides whether this click
        ' starts or stops continuous reading.
        If singleRead.Checked Then
            getSample()
        ElseIf Button1.Text = Stop1 Then
            updateTimer.Stop()
            Button1.Text = Start1
            enabler(True)
            SaveBox.Enabled = True
            WriteTimer.Stop()
            stopClick()
            Me.Update()
        Else
            RecordBtn.Enabled = True
            updateTimer.Start()
            Button1.Text = Stop1
            sampleCount = 0
            enabler(False)

            ' WriteTimer runs only for timed archiving. Otherwise samples are written per sample.
            If ArchiveTime.Checked = True Then
                WriteTimer.Start()
            End If
            PressureLabel.Text = ""
            TempBlueLabel.Text = ""
            GetTimeParams()
            ' A new run starts with no existing data file assumed.
            appendDataFile = 0
        End If

        If Button1.Text = Stop1 Or singleRead.Checked Then
            PressureLabel.Enabled = True
        Else
            PressureLabel.Enabled = False
        End If

        ' Both flags are reset on every click so the next sample starts a fresh average.
        firstSampleAvg = True
        firstSampleAvgPressure = True

    End Sub

    Private Sub ArchiveEachSample_CheckedChanged(sender As Object, e As EventArgs)
        archiveChecker()

    End Sub
    Private Sub ArchiveTime_CheckedChanged(sender As Object, e As EventArgs)
        archiveChecker()
    End Sub

    Private Sub ReadTypeBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' When reads(1) is selected, temperature controls are disabled. An empty read type falls
        ' back to reads(1).
        If ReadTypeBox.Text = reads(1) Then
            TempBlueLabel.Enabled = False
            TempUnits.Enabled = False
        ElseIf ReadTypeBox.Text = "" Then
            ReadTypeBox.Text = reads(1)
        Else
            TempBlueLabel.Enabled = True
            TempUnits.Enabled = True
        End If
        enableButton1()

    End Sub
    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        HelpPage.StartPosition = FormStartPosition.Manual
        HelpPage.Location = Me.Bounds.Location
        HelpPage.Show()
    End Sub

    Private Sub ArchiveEachSample_CheckedChanged_1(sender As Object, e As EventArgs) Handles ArchiveEachSample.CheckedChanged
        archiveChecker()

    End Sub

    Private Sub ArchiveTime_CheckedChanged_1(sender As Object, e As EventArgs) Handles ArchiveTime.CheckedChanged
        archiveChecker()
    End Sub

    Private Sub SamplesStop_CheckedChanged_1(sender As Object, e As EventArgs) Handles SamplesStop.CheckedChanged
        archiveChecker()
    End Sub

    Private Sub MinutesStop_CheckedChanged_1(sender As Object, e As EventArgs) Handles MinutesStop.CheckedChanged
        archiveChecker()
    End Sub

    Private Sub TimeStop_CheckedChanged_1(sender As Object, e As EventArgs) Handles TimeStop.CheckedChanged
        archiveChecker()
    End Sub

    Private Sub RecordBtn_Click(sender As Object, e As EventArgs) Handles RecordBtn.Click
        StopBtn.Visible = True
        recording = True
        RecWindowHide.Enabled = False

        checkbox()

        ' Recording counts from 1, while starting continuous reading resets the count to 0.
        sampleCount = 1
        GetTimeParams()
        save2Disk.fileExistHandler(SaveFile.FileName)

        ' Check archive time parameters are valid.
        ' If the archive sample interval is not valid, then generate an error message and return to the GUI.
        If ArchiveTime.Checked Then
            ' Hours, minutes and seconds are combined into a single interval in seconds.
            Dim interval_seconds As Double = Convert.ToDouble(NumericUpDown1.Value) * 60 * 60 + Convert.ToDouble(NumericUpDown2.Value) * 60 + Convert.ToDouble(NumericUpDown3.Value)
            ' stopClick also clears the recording flag set above, so an invalid interval leaves
            ' the form as if recording never started.
            If interval_seconds <= 0 Then
                MsgBox("""Record Every"" Time must be greater than zero", MsgBoxStyle.ApplicationModal, "Archive Time Error")
                stopClick()
                Exit Sub
            Else
                ' Example: 0 h, 1 min, 30 s gives 90 s, so the interval is 90000 ms. The
                ' millisecond value must fit in an Integer, which caps the interval at about 596
                ' hours.
                WriteTimer.Interval = CType(interval_seconds * 1000, Integer)
                WriteTimer.Enabled = True
            End If
        End If
    End Sub

    Private Sub StopBtn_Click(sender As Object, e As EventArgs) Handles StopBtn.Click
        stopClick()
    End Sub
    Public Sub stopClick()
        StopBtn.Visible = False
        ' RecWindowHide stays disabled for the whole recording and is re-enabled here.
        recording = False
        checkbox()
        WriteTimer.Enabled = False
        RecWindowHide.Enabled = True 'restores disabled memory buttons upon stop button push
    End Sub
    Private Sub AddressDropDn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AddressDropDn.SelectedIndexChanged
        ' addy is indexed in parallel with addrs, so both arrays must list addresses in the same
        ' order.
        partAddress = addy(AddressDropDn.SelectedIndex)
        MCP.reset()
        enableButton1()
    End Sub

    Private Function byteReadConv() As Integer
        Dim readValue As Integer
        ' Offset by one: with no selection, SelectedIndex is -1 and readValues(0) is used.
        readValue = readValues(ReadTypeBox.SelectedIndex + 1)
        Return readValue

    End Function

End Class
