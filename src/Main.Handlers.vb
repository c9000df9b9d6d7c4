' Runs the main form of a pressure-sensor reader. The user first picks a port, which is either a
' serial port that answers as a USB-ISS or a miniPek entry for one sensor series; then a family,
' an address and a read type. Start then takes one reading or runs timed readings. Each reading
' goes through getSample, which uses usbToI2c or getPressureUSB and decodeFrame to fill the shared
' dataIn, applies the tare and clamps to maxCounts; updatePressures and updateTemperatures then
' show it and feed the graphs. The port choice sets the hts, LP and R3241 flags, maxCounts and
' USBHandle, which later reads depend on. Recording writes rows through recordSample on timer
' ticks, and settings are written by closedForm and read back by loadSettings during Main_Load.
Imports System.IO.Ports
Imports WeltaLia.Main
Imports System.Threading


Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The port entry decides two things: USBHandle picks the read path, and the series digits in
    ''' the entry text pick the frame flags, maxCounts, the family list and the address list. A COM
    ''' port entry has no series digits, so it keeps the flags and address list from before and only
    ''' sets maxCounts to 2^14 = 16384.
    ''' </summary>
    Private Sub comportselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comportselect.SelectedIndexChanged
        If comportselect.Text.Contains("COM") Then
            comport = comportselect.Text
            comportselect.Items.Remove("Pick An Eligible Port")
            USBHandle = -1
            ' The USB-ISS reads the 14-bit frame, whatever series was chosen before.
            maxCounts = CLng(2 ^ 14)
        ElseIf comportselect.Text.Contains(NewPek) Then
            ' Any handle but -1 sends reads through getPressureUSB.
            USBHandle = 0
            ' The placeholder is removed only when the MCP2221 reports it is set up; otherwise it
            ' stays, so the user can see no device answered.
            If NewPekQuery() Then
                comportselect.Items.Remove("Pick An Eligible Port")
            End If
        ElseIf comportselect.Text.Contains("Show Only SoldaVik Com Ports") Then
            ' comportFinder clears every item, placeholder included, so pickAPort adds it back and
            ' selects it. That selection raises this handler again, which ends in its Else branch.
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

        ' The family list is rebuilt from the placeholder on every port change, so families of the
        ' previous series never linger.
        FamilyCmboBox.Items.Clear()
        FamilyCmboBox.Items.Add("Select SoldaVik Family")
        FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindStringExact("Select SoldaVik Family")

        If comportselect.Text.Contains("1510") Then
            hts = True
            LP = False
            R3241 = False
            ' 2^15 = 32768 becomes the upper clamp that getSample applies to every count.
            maxCounts = CLng(2 ^ 15)
            For i = 0 To FamilyCombo.Count - 1
                If FamilyCombo(i).Contains("1510") = True Then
                    FamilyCmboBox.Items.Add(FamilyCombo(i))
                End If
            Next
            ' The 1510 series is offered only the first address.
            AddressDropDn.Items.Clear()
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
            ' 1440 and 1610 both use the R3241 framing, whose 24-bit count can reach 2^24 =
            ' 16777216.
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
        ' This needs at least one address item, and it may raise
        ' AddressDropDn_SelectedIndexChanged, which sets partAddress.
        AddressDropDn.SelectedIndex = 0
        ' Whatever the series, the family at index 7 of FamilyCombo and the menu entry that opens
        ' the custom set-up end every list.
        FamilyCmboBox.Items.Add(FamilyCombo(7))
        FamilyCmboBox.Items.Add("Custom Set Up")

        enableButton1()
        ' A family can be chosen only after a real port is.
        If comportselect.Text = "Pick An Eligible Port" Or comportselect.Text = "" Then
            FamilyCmboBox.Enabled = False
        Else
            FamilyCmboBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' FindString returns -1 when the placeholder is absent, so it is added only once. It is
    ''' selected only while no COM port is shown, so a port already chosen stays selected.
    ''' </summary>
    Private Sub pickAPort()
        Dim comboIndex As Integer = comportselect.FindString("Pick An Eligible Port")
        If comboIndex < 0 Then
            comportselect.Items.Add("Pick An Eligible Port")
            If comportselect.Text.Contains("COM") = False Then
                comportselect.SelectedIndex = comportselect.FindString("Pick An Eligible Port")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Start is allowed only when every set-up choice is made.
    ''' </summary>
    Public Sub enableButton1()
        Dim selectedComPort As Boolean = comportselect.Text.Contains("COM") Or comportselect.Text.Contains(NewPek)
        ' Once the placeholder has been removed, FindString gives -1, so any real selection
        ' counts. With nothing selected, SelectedIndex is also -1 and this is False.
        Dim selectedFamily As Boolean = (Not FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindString("Select SoldaVik Family"))
        Dim famNotEmpty As Boolean = FamilyCmboBox.Text <> ""
        Dim readNotEmpty As Boolean = ReadTypeBox.Text <> ""
        Dim addNotEmpty As Boolean = AddressDropDn.Text <> ""
        Button1.Enabled = selectedComPort And selectedFamily And famNotEmpty And readNotEmpty And addNotEmpty
    End Sub

    Private Sub FamilyCmboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FamilyCmboBox.SelectedIndexChanged
        ' Mono's ComboBox raises this when an item before the selection is removed; the
        ' placeholder's removal in familyComboChanger is no new choice.
        If notblock = False Then Exit Sub
        ' The auto-zero offset was computed for the previous family's transfer function, so it is
        ' dropped.
        TareButton.Text = "Perform Auto Zero"
        tareValue = 0
        tarred = False

        familyComboChanger()

    End Sub
    ''' <summary>
    ''' Puts the placeholder back when the box is empty, and removes it once a real family is
    ''' chosen. It handles the custom entry, then re-evaluates Start and reloads the transfer
    ''' function for the final text.
    ''' </summary>
    Private Sub familyComboChanger()
        If FamilyCmboBox.Text = "" Then
            FamilyCmboBox.Items.Add("Select SoldaVik Family")
            FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindStringExact("Select SoldaVik Family")
        End If

        If Not FamilyCmboBox.SelectedIndex = FamilyCmboBox.FindString("Select SoldaVik Family") Then
            Try
                ' RemoveAt(-1) throws when the placeholder is already gone; the catch absorbs
                ' that, and notblock is set back to True in either case.
                notblock = False
                FamilyCmboBox.Items.RemoveAt(FamilyCmboBox.FindStringExact("Select SoldaVik Family"))
            Catch ex As Exception
            End Try
            notblock = True
        Else
            ' With the placeholder still selected, reading cannot start.
            Button1.Enabled = False
        End If

        If FamilyCmboBox.Text = "Custom Set Up" Then
            ' The menu entry "Custom Set Up" opens the custom transfer function, then is shown
            ' and handled as "Custom".
            CustomSensor.ShowDialog()
            FamilyCmboBox.Text = "Custom"
        End If

        enableButton1()
        ' This runs after the Custom rename, so the transfer function is looked up under the final
        ' text of the box.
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

    ''' <summary>
    ''' With none of the other three stop choices checked, archivestop sets archiveType 0, and
    ''' recordSample has no stop condition for 0.
    ''' </summary>
    Private Sub ManualStop_CheckedChanged(sender As Object, e As EventArgs) Handles ManualStop.CheckedChanged
        archivestop()
    End Sub

    ''' <summary>
    ''' Enables only the input of the chosen stop rule and stores the rule in archiveType, which
    ''' recordSample reads after each row. The checks run in order: samples, minutes, time.
    ''' </summary>
    Private Sub archivestop()
        If SamplesStop.Checked Then
            SamplesUpDn.Enabled = True
            MinutesUpDn.Enabled = False
            TimeUpDn.Enabled = False
            DateUpDn.Enabled = False
            ' archiveType 1 stops recording after a number of samples.
            archiveType = 1
        ElseIf MinutesStop.Checked Then
            SamplesUpDn.Enabled = False
            MinutesUpDn.Enabled = True
            TimeUpDn.Enabled = False
            DateUpDn.Enabled = False
            ' Rule 2 stops at endTime, which GetTimeParams sets to the press time plus MinutesUpDn
            ' minutes.
            archiveType = 2
        ElseIf TimeStop.Checked Then
            SamplesUpDn.Enabled = False
            MinutesUpDn.Enabled = False
            TimeUpDn.Enabled = True
            DateUpDn.Enabled = True
            ' Rule 3 stops at stopTime, which is built from both the date and the time pickers, so
            ' both are enabled.
            archiveType = 3
        Else
            SamplesUpDn.Enabled = False
            MinutesUpDn.Enabled = False
            TimeUpDn.Enabled = False
            DateUpDn.Enabled = False
            ' Rule 0 leaves stopping to the Stop button.
            archiveType = 0
        End If
    End Sub

    Private Sub Directory_Click(sender As Object, e As EventArgs)
        saveArchive()
    End Sub

    ''' <summary>
    ''' SaveFile.FileName is the archive path that recordSample writes to and closedForm keeps. The
    ''' dialog result is not checked, so a cancelled dialog leaves the name as it was.
    ''' </summary>
    Private Sub saveArchive()
        SaveFile.Title = "Save File"
        SaveFile.Filter = "comma separated values(*.csv)|*.csv"
        SaveFile.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        saveArchive()
    End Sub

    ''' <summary>
    ''' readValue is the number of bytes the read type asks for, and decodeFrame branches on it. The
    ''' COM path opens the port on first use and always decodes with the two-bit status mask. The
    ''' miniPek path chooses its own mask.
    ''' </summary>
    Private Sub getSample(Optional SkipUpdateScreen As Boolean = False)
        Dim readValue As Integer = byteReadConv()
        Dim didRead As Boolean = False
        Dim iStep As Integer = 0
        ' Four slots, because decodeFrame reads data(0) to data(3) whatever readValue is.
        Dim data(3) As Integer
        Try
            If USBHandle = -1 Then  'USBHandle is -1 if you're using a com port. 
                If usbToI2c.isOpen() = False Then
                    usbToI2c.openPort(comport, False)
                End If
                didRead = usbToI2c.standardReadData(readValue, partAddress)
                ' All four bytes are copied even when fewer were requested; decodeFrame ignores
                ' the extra ones.
                For iStep = 0 To data.Length - 1
                    data(iStep) = usbToI2c.getData(iStep)
                Next
                If didRead = True Then
                    decodeFrame(dataIn, data, readValue, 192)
                Else
                    ' A failed read decodes as one, as a short miniPek reply does, so that no
                    ' earlier reading is shown or tared again.
                    decodeFrame(dataIn, data, 0, 192)
                End If
            Else
                getPressureUSB(dataIn)
            End If
            ' The tare is added before clamping, so the count stays within 0 to maxCounts. Example
            ' with maxCounts 16384: 8000 with tareValue -200 gives 7800, and 20000 gives 16384. A
            ' failed decode's -1 becomes at least 0 here, while Status stays -1.
            dataIn.pressure = dataIn.pressure + tareValue
            dataIn.pressure = Math.Max(dataIn.pressure, 0)
            dataIn.pressure = Math.Min(dataIn.pressure, maxCounts)
            ' Auto zero passes True so that its read is neither shown nor added to the running
            ' average.
            If SkipUpdateScreen = False Then
                updatePressures()
                updateTemperatures()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' unitChanger runs first, so the font, showTemp and the average reset match the current units.
    ''' familyComboChanger then reapplies the transfer function before reading starts or stops.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        unitChanger()
        familyComboChanger()
        button1Manager()
    End Sub
    ''' <summary>
    ''' The button text holds the state. In Single Read each press takes one sample. Otherwise
    ''' "Stop" stops the timers and any recording, and any other text starts timed reading.
    ''' </summary>
    Public Sub button1Manager()
        Dim Stop1 As String = "Stop"
        Dim Start1 As String = "Start Reading"

        chart.Enabled = True

        If singleRead.Checked Then
            getSample()
        ElseIf Button1.Text = Stop1 Then
            updateTimer.Stop()
            Button1.Text = Start1
            enabler(True)
            SaveBox.Enabled = True
            WriteTimer.Stop()
            ' Stopping reading also ends any recording in progress.
            stopClick()
            Me.Update()
        Else
            RecordBtn.Enabled = True
            updateTimer.Start()
            Button1.Text = Stop1
            ' GetTimeParams restarts the stop clocks and sample counter from this press, and it
            ' sets the timer interval from UpdateInterval.
            sampleCount = 0
            enabler(False)

            If ArchiveTime.Checked = True Then
                WriteTimer.Start()
            End If
            PressureLabel.Text = ""
            TempBlueLabel.Text = ""
            GetTimeParams()
            appendDataFile = 0
        End If

        If Button1.Text = Stop1 Or singleRead.Checked Then
            PressureLabel.Enabled = True
        Else
            PressureLabel.Enabled = False
        End If

        ' The running average starts over on every press.
        firstSampleAvg = True
        firstSampleAvgPressure = True

    End Sub

    Private Sub ArchiveEachSample_CheckedChanged(sender As Object, e As EventArgs)
        archiveChecker()

    End Sub
    Private Sub ArchiveTime_CheckedChanged(sender As Object, e As EventArgs)
        archiveChecker()
    End Sub

    ''' <summary>
    ''' The read type reads(1) carries no temperature, so the temperature display is disabled. An
    ''' empty box falls back to reads(1).
    ''' </summary>
    Private Sub ReadTypeBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ReadTypeBox.SelectedIndexChanged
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
        ' Help opens at the main form's top-left corner.
        HelpPage.StartPosition = FormStartPosition.Manual
        HelpPage.Location = Me.Bounds.Location
        HelpPage.Show()
    End Sub

    ''' <summary>
    ''' These handlers all run archiveChecker, which refreshes both the interval fields and the
    ''' stop-rule inputs.
    ''' </summary>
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

    ''' <summary>
    ''' Order matters here. The panels are locked and recording is on before GetTimeParams resets
    ''' samplesTaken and the stop times from this press, so the stop rules count from now.
    ''' </summary>
    Private Sub RecordBtn_Click(sender As Object, e As EventArgs) Handles RecordBtn.Click
        StopBtn.Visible = True
        recording = True
        RecWindowHide.Enabled = False

        enableRecordingChoices()

        sampleCount = 1
        GetTimeParams()
        save2Disk.fileExistHandler(SaveFile.FileName)

        ' Check archive time parameters are valid.
        ' If the archive sample interval is not valid, then generate an error message and return to the GUI.
        If ArchiveTime.Checked Then
            ' Example: 0 h, 1 min, 30 s gives 90 seconds, so WriteTimer.Interval becomes 90000 ms.
            Dim interval_seconds As Double = Convert.ToDouble(NumericUpDown1.Value) * 60 * 60 + Convert.ToDouble(NumericUpDown2.Value) * 60 + Convert.ToDouble(NumericUpDown3.Value)
            If interval_seconds <= 0 Then
                MsgBox("""Record Every"" Time must be greater than zero", MsgBoxStyle.ApplicationModal, "Archive Time Error")
                ' An invalid interval undoes the recording state set above before returning.
                stopClick()
                Exit Sub
            Else
                WriteTimer.Interval = CType(interval_seconds * 1000, Integer)
                WriteTimer.Enabled = True
            End If
        End If
    End Sub

    Private Sub StopBtn_Click(sender As Object, e As EventArgs) Handles StopBtn.Click
        stopClick()
    End Sub
    ''' <summary>
    ''' Ends recording. It is reached from the Stop button, from stopping reading, from an invalid
    ''' interval and from recordSample when a stop rule is met.
    ''' </summary>
    Public Sub stopClick()
        StopBtn.Visible = False
        recording = False
        enableRecordingChoices()
        WriteTimer.Enabled = False
        RecWindowHide.Enabled = True 'restores disabled memory buttons upon stop button push
    End Sub
    Private Sub AddressDropDn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AddressDropDn.SelectedIndexChanged
        ' addy maps the list position to the bus address; both read paths send to partAddress.
        partAddress = addy(AddressDropDn.SelectedIndex)
        MCP.reset()
        enableButton1()
    End Sub

    ''' <summary>
    ''' Maps the read type to a byte count, 2, 3 or 4, which decodeFrame and showTemp depend on. The
    ''' list position is shifted by one into readValues.
    ''' </summary>
    Private Function byteReadConv() As Integer
        Return readValues(ReadTypeBox.SelectedIndex + 1)

    End Function

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The lookup tables are filled before the combo boxes take them.
        UnitConversion.pressureRanges()
        UnitConversion.temperUnits()
        UnitConversion.family()
        UnitConversion.readCmbo()
        UnitConversion.addresses()
        ' The unit lists are filled before loadSettings, which selects the saved units by name
        ' with FindStringExact.
        PressureUnits.Items.AddRange(pressurePulldown)
        PressureUnits.SelectedIndex = 0
        TempUnits.Items.AddRange(temperUnits)
        TempUnits.SelectedIndex = 0
        AddressDropDn.Items.AddRange(addrs)
        ' The read type is hidden: every read returns pressure and temperature.
        ReadTypeBox.SelectedIndex = ReadTypeBox.FindStringExact(reads(3))
        ' The MCP2221's USB vendor and product ids.
        VID = &H4D8
        PID = &HDD
        loadSettings()
        comportFinder()
        pickAPort()
        ' With no serial port that answers as a USB-ISS, the driver may be missing.
        If Not comportselect.Items.Cast(Of String).Any(Function(port) port.Contains("COM")) Then
            DriverInstallForm.ShowDialog()
        End If
        updateScreen.Start()
    End Sub

    ''' <summary>
    ''' Lists the serial ports (only those that answer as a USB-ISS unless showAllComPorts), one
    ''' miniPek entry per sensor series, and the entry that switches between the two modes.
    ''' </summary>
    Public Sub comportFinder()
        ' Clearing also drops the placeholder, so every caller follows with pickAPort. A port
        ' whose probe throws is left out.
        comportselect.Items.Clear()
        For Each sp As String In SerialPort.GetPortNames()
            If sp.Contains("COM") Then
                Try
                    If showAllComPorts OrElse usbToI2c.areYouUSBISS(sp) Then
                        comportselect.Items.Add(sp)
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
        ' One entry per series; comportselect_SelectedIndexChanged matches these digits in the
        ' entry text.
        For Each series As String In {" 1420", " 1440", " 1510", " 1610"}
            comportselect.Items.Add(NewPek & series)
        Next
        If showAllComPorts Then
            comportselect.Items.Add("Show Only SoldaVik Com Ports")
        Else
            comportselect.Items.Add("Show All Com Ports")
        End If
    End Sub

    Private Sub comportselect_Click(sender As Object, e As EventArgs) Handles comportselect.Click
        ' Until an eligible port is chosen, each click looks for the ports again.
        If comportselect.Text = "Pick An Eligible Port" Or comportselect.Text = "" Then
            comportFinder()
            pickAPort()
        End If
    End Sub

    Public Function NewPekQuery() As Boolean
        ' A new MCP2221_CLASS is made on every query, using the VID and PID set in Main_Load.
        MCP = New MCP2221_CLASS(VID, PID)
        Return MCP.amIsetup()
    End Function

    ''' <summary>
    ''' Points UnitConversion at the transfer function of the family shown, Custom's four values
    ''' included.
    ''' </summary>
    Private Sub AssignCustomTransfer()
        UnitConversion.family()
        Dim index As Integer = Array.IndexOf(FamilyCombo, FamilyCmboBox.Text)
        ' A text that is not in FamilyCombo, such as the placeholder, leaves the previous transfer
        ' function in place.
        If index >= 0 Then
            setLow(familyPressureLow(index))
            setHigh(familyPressureHigh(index))
            setLowPercent(familyPressureLowPercent(index))
            setHighPercent(familyPressureHighPercent(index))
        End If
    End Sub

    ''' <summary>
    ''' Reads the miniPek. LP (1420) and hts (1510) frames decode as the COM port's, hts with one
    ''' status bit; R3241 (1440, 1610) frames are a status byte and a 24-bit pressure count.
    ''' </summary>
    Private Sub getPressureUSB(data As sampleData)
        Dim readValue As Integer = byteReadConv()
        ' R3241 frames always take four bytes, whatever the read type.
        If R3241 Then readValue = 4
        Dim reply As List(Of Byte) = MCP.readI2C(partAddress, readValue)
        Dim bytes(3) As Integer
        ' A reply longer than four bytes has its extra bytes ignored.
        For iStep = 0 To Math.Min(reply.Count, bytes.Length) - 1
            bytes(iStep) = reply(iStep)
        Next
        ' A short or empty reply decodes as a failed read.
        If reply.Count < readValue Then readValue = 0
        ' decodeFrame also runs for R3241, which fills the byte strings and units. Its status and
        ' pressure are then replaced below. Example: bytes 64, 18, 52, 86 give Status 64 and
        ' pressure 1179648 + 13312 + 86 = 1193046.
        decodeFrame(data, bytes, readValue, If(hts, 128, 192))
        If R3241 And readValue = 4 Then
            data.Status = bytes(0)
            data.pressure = (bytes(1) << 16) + (bytes(2) << 8) + bytes(3)
            data.temperature = -1
        End If
    End Sub

    ''' <summary>
    ''' The raw modes show the count as it stands, without averaging. Every other mode converts the
    ''' count, passing flow through Pascal first, and averages the result. When Status is -1, shown
    ''' stays 0 and the graphs get nothing.
    ''' </summary>
    Private Sub updatePressures()
        Dim shown As Double
        If dataIn.Status = -1 Then
            PressureLabel.Text = "Not Found"
        ElseIf PressureUnits.Text = "Raw (hex)" Then
            PressureLabel.Text = Hex(dataIn.pressure) & pressureDisplayUnits(PressureUnitSelection)
            shown = dataIn.pressure
        ElseIf PressureUnits.Text = "Raw(decimal)" Then
            PressureLabel.Text = dataIn.pressure & pressureDisplayUnits(PressureUnitSelection)
            shown = dataIn.pressure
        Else
            If PressureUnits.Text = "Flow (150Pa Only)" Then
                shown = Flow.CFM(ConvertForGraphics(dataIn.pressure, "Pascal"))
            Else
                shown = ConvertForGraphics(dataIn.pressure, PressureUnits.Text)
            End If
            shown = averageSample(shown)
            PressureLabel.Text = shown.ToString("0.000") & " " & pressureDisplayUnits(PressureUnitSelection)
        End If
        ' The OfType check looks for an open demo form, so its default instance is not created
        ' just to copy the text.
        If Application.OpenForms.OfType(Of DemoForm1).Any() Then DemoForm1.PressureLabel1.Text = PressureLabel.Text
        For Each graph As GraphForm In {lineGraph, barGraph}
            ' Graphs receive the same value the label shows, and only for a good read while the
            ' graph is open.
            If dataIn.Status <> -1 And graph IsNot Nothing AndAlso Not graph.IsDisposed Then graph.AddReading(shown, pressureDisplayUnits(PressureUnitSelection))
        Next
    End Sub

    Private Sub ScrollGraph_Click(sender As Object, e As EventArgs) Handles ScrollGraph.Click
        lineGraph = toggleGraph(lineGraph, False)
    End Sub

    Private Sub chart_Click(sender As Object, e As EventArgs) Handles chart.Click
        barGraph = toggleGraph(barGraph, True)
    End Sub

    ''' <summary>
    ''' Closes the graph if it is open, else opens a new one; returns the one open, if any.
    ''' </summary>
    Private Function toggleGraph(graph As GraphForm, bar As Boolean) As GraphForm
        ' A graph the user closed reports IsDisposed, so the next click opens a new one instead of
        ' closing it.
        If graph IsNot Nothing AndAlso Not graph.IsDisposed Then
            graph.Close()
            Return Nothing
        End If
        graph = New GraphForm(bar)
        graph.Show()
        Return graph
    End Function

    ''' <summary>
    ''' With Average Samples on, the mean of the last AverageSamplesTxt values shown.
    ''' </summary>
    Private Function averageSample(value As Double) As Double
        If Not AvgSamplesCheckBox.Checked Then Return value
        If firstSampleAvg Then
            ReDim samples(Math.Max(CInt(AverageSamplesTxt.Value), 1) - 1)
            sampIndex = 0
            firstSampleAvg = False
        End If
        samples(sampIndex Mod samples.Length) = value
        sampIndex += 1
        Return samples.Take(Math.Min(sampIndex, samples.Length)).Average()
    End Function

    Private Sub updateTemperatures()
        Dim shown As String
        ' Positions 0 to 2 are converted to Celsius, Fahrenheit and Kelvin, position 3 is shown in
        ' hex, and any other is shown as the raw value.
        Select Case TempUnits.SelectedIndex
            Case 0
                shown = RawToC(dataIn.temperature).ToString("0.0")
            Case 1
                shown = rawToF(dataIn.temperature).ToString("0.0")
            Case 2
                shown = rawToK(dataIn.temperature).ToString("0.0")
            Case 3
                shown = Hex(dataIn.temperature)
            Case Else
                shown = dataIn.temperature.ToString
        End Select
        ' -1 means the temperature was not read.
        If dataIn.temperature = -1 Then shown = ""
        ' A blank value also drops its unit text.
        TempBlueLabel.Text = shown & If(shown = "", "", temperDisplayUnits(TempUnits.SelectedIndex))
    End Sub

    Private Sub unitChanger()
        PressureUnitSelection = PressureUnits.SelectedIndex
        ' Each pressure unit has its own label font size.
        PressureLabel.Font = New Font(PressureLabel.Font.FontFamily, pressureDisplaySize(PressureUnitSelection))
        ' A read of more than two bytes carries temperature, which decides the columns
        ' recordSample writes.
        showTemp = byteReadConv() > 2
        ' Values averaged in the old unit must not mix with the new one.
        firstSampleAvg = True
    End Sub

    ''' <summary>
    ''' The set-up choices cannot change while reading.
    ''' </summary>
    Private Sub enabler(state As Boolean)
        comportselect.Enabled = state
        FamilyCmboBox.Enabled = state
        AddressDropDn.Enabled = state
        UpdateInterval.Enabled = state
        Panel3.Enabled = state
    End Sub

    Private Sub GetTimeParams()
        updateTimer.Interval = CInt(UpdateInterval.Value)
        endTime = DateTime.Now.AddMinutes(MinutesUpDn.Value)
        ' The day comes from DateUpDn and the clock time from TimeUpDn.
        stopTime = DateUpDn.Value.Date + TimeUpDn.Value.TimeOfDay
        samplesTaken = 0
    End Sub

    Private Sub updateTimer_Tick(sender As Object, e As EventArgs) Handles updateTimer.Tick
        ' Each tick takes a reading; with ArchiveEachSample checked, every reading is also
        ' written.
        getSample()
        If recording And ArchiveEachSample.Checked Then recordSample()
    End Sub

    Private Sub WriteTimer_Tick(sender As Object, e As EventArgs) Handles WriteTimer.Tick
        ' WriteTimer only records the values last shown; it takes no reading of its own.
        If recording And ArchiveTime.Checked Then recordSample()
    End Sub

    Private Sub updateScreen_Tick(sender As Object, e As EventArgs) Handles updateScreen.Tick
        Update()
    End Sub

    ''' <summary>
    ''' Both unit boxes share this handler, so either change resets averaging and redraws both
    ''' labels.
    ''' </summary>
    Private Sub PressureUnits_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PressureUnits.SelectedIndexChanged, TempUnits.SelectedIndexChanged
        unitChanger()
        ' Punits is set by the first reading; before it there is nothing to show again.
        If dataIn.Punits IsNot Nothing Then
            updatePressures()
            updateTemperatures()
        End If
    End Sub

    Private Sub singleRead_CheckedChanged(sender As Object, e As EventArgs) Handles singleRead.CheckedChanged, multRead.CheckedChanged
        ' In Single Read, Start takes one reading, so there is no sample rate and no recording.
        UpdateInterval.Enabled = multRead.Checked
        RecordBtn.Enabled = multRead.Checked
    End Sub

    ''' <summary>
    ''' Toggling averaging starts the buffer over.
    ''' </summary>
    Private Sub AvgSamplesCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AvgSamplesCheckBox.CheckedChanged
        AverageSamplesTxt.Enabled = AvgSamplesCheckBox.Checked
        firstSampleAvg = True
    End Sub

    Public Sub fileNameUpdate()
        FileName.Text = SaveFile.FileName
    End Sub

    Private Sub saveDateName_Click(sender As Object, e As EventArgs) Handles saveDateName.Click
        ' The chosen name is shown right after the dialog closes.
        saveArchive()
        fileNameUpdate()
    End Sub

    ''' <summary>
    ''' The recording choices cannot change while recording.
    ''' </summary>
    Private Sub enableRecordingChoices()
        Panel1.Enabled = Not recording
        Panel2.Enabled = Not recording
    End Sub

    Private Sub archiveChecker()
        ' The interval fields are used only when recording at a fixed time.
        NumericUpDown1.Enabled = ArchiveTime.Checked
        NumericUpDown2.Enabled = ArchiveTime.Checked
        NumericUpDown3.Enabled = ArchiveTime.Checked
        archivestop()
    End Sub

    ''' <summary>
    ''' Writes one row in the columns of SaveMe's header, then ends the recording when its stop
    ''' choice is reached.
    ''' </summary>
    Private Sub recordSample()
        Dim row As String = Now.ToShortDateString & "," & Now.ToLongTimeString & "," & shownValue(PressureLabel.Text, dataIn.Punits) & "," & dataIn.Punits
        If showTemp Then
            row = row & "," & shownValue(TempBlueLabel.Text, dataIn.Tunits) & "," & dataIn.Tunits & "," & dataIn.byte0 & "," & dataIn.byte1 & "," & dataIn.byte2 & "," & dataIn.byte3
        Else
            row = row & "," & dataIn.byte0 & "," & dataIn.byte1 & "," & dataIn.pressure
        End If
        save2Disk.saveDataToDisk(SaveFile.FileName, row)
        samplesTaken += 1
        If (archiveType = 1 And samplesTaken >= SamplesUpDn.Value) Or (archiveType = 2 And Now >= endTime) Or (archiveType = 3 And Now >= stopTime) Then
            stopClick()
        End If
    End Sub

    ''' <summary>
    ''' A displayed value without its unit text.
    ''' </summary>
    Private Function shownValue(shown As String, units As String) As String
        Return shown.Replace(units, "").Trim()
    End Function

    Private Sub TareButton_Click(sender As Object, e As EventArgs) Handles TareButton.Click
        ' A second press removes the offset.
        If tarred Then
            tareValue = 0
            tarred = False
            TareButton.Text = "Perform Auto Zero"
            Exit Sub
        End If
        ' The tare is cleared first so that the measured count carries no old offset.
        tareValue = 0
        ' A read that fails leaves Status at -1.
        dataIn.Status = -1
        ' Reads without updating the display.
        getSample(True)
        ' The transfer function is linear, so its zero lies at -RawToPSI(0) / slope.
        Dim zeroCount As Double = -RawToPSI(0) / (RawToPSI(1) - RawToPSI(0))
        If dataIn.Status <> -1 And Not Double.IsNaN(zeroCount) And Not Double.IsInfinity(zeroCount) Then
            ' Example: RawToPSI(0) = -2 and a slope of 0.001 put zero at count 2000; a reading of
            ' 2150 gives tareValue -150, so 2150 later reads as 2000, which is zero pressure. A
            ' flat transfer function gives NaN or Infinity and sets no tare.
            tareValue = CInt(Math.Round(zeroCount - dataIn.pressure))
            tarred = True
            TareButton.Text = "Remove Auto Zero"
        End If
    End Sub

    Private Sub RecWindowHide_Click(sender As Object, e As EventArgs) Handles RecWindowHide.Click
        ' Hiding stores the full height first and shrinks the form to the top of SaveBox; showing
        ' restores the stored height.
        showRecWindow = Not showRecWindow
        If showRecWindow Then
            ClientSize = New Size(ClientSize.Width, recWindowHeight)
            RecWindowHide.Text = "Hide Recording Info"
        Else
            recWindowHeight = ClientSize.Height
            ClientSize = New Size(ClientSize.Width, SaveBox.Top)
            RecWindowHide.Text = "Show Recording Info"
        End If
    End Sub

    Private Sub onTopCheck_CheckedChanged(sender As Object, e As EventArgs) Handles onTopCheck.CheckedChanged
        TopMost = onTopCheck.Checked
    End Sub

    Private Sub DemoBTN_Click(sender As Object, e As EventArgs) Handles DemoBTN.Click
        DemoForm1.Show()
        ' Hiding keeps the timers running, so readings still reach the demo form through
        ' updatePressures.
        Hide()
    End Sub

    Private Sub PressureLabel_Click(sender As Object, e As EventArgs) Handles PressureLabel.Click
        ' In Single Read, a click on the reading takes another, as Start does.
        If singleRead.Checked And Button1.Enabled Then Button1_Click(sender, e)
    End Sub

    Private Sub Main_Click(sender As Object, e As EventArgs) Handles Me.Click
        ' A click anywhere on the form re-evaluates Start.
        enableButton1()
    End Sub

    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' closedForm runs on both closing and closed, and each run stops the timers and rewrites
        ' the settings file.
        closedForm()
    End Sub

    Private Sub Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        closedForm()
    End Sub

    ''' <summary>
    ''' Stops reading and keeps the settings in homeDirectory &amp; fileNameXML.
    ''' </summary>
    Private Sub closedForm()
        ' The timers stop before the port closes, so no tick reads from a closed port.
        updateTimer.Stop()
        WriteTimer.Stop()
        usbToI2c.closePort()
        stationdata.archiveFile = SaveFile.FileName
        stationdata.pressureUnit = PressureUnits.Text
        stationdata.temperatureUnit = TempUnits.Text
        stationdata.sampleRate = UpdateInterval.Value
        stationdata.CustPressLow = CustPressLow
        stationdata.CustPressHigh = CustPressHigh
        stationdata.custPercentLow = custPercentLow
        stationdata.custPercentHigh = custPercentHigh
        Try
            ' The settings directory is created if missing. Any failure in writing is absorbed, so
            ' closing always completes.
            IO.Directory.CreateDirectory(homeDirectory)
            Using writer As New IO.StreamWriter(homeDirectory & fileNameXML)
                Dim serializer As New Xml.Serialization.XmlSerializer(GetType(SaveData))
                serializer.Serialize(writer, stationdata)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the kept settings back; a missing or unreadable file leaves the defaults.
    ''' </summary>
    Private Sub loadSettings()
        Try
            Using reader As New IO.StreamReader(homeDirectory & fileNameXML)
                Dim serializer As New Xml.Serialization.XmlSerializer(GetType(SaveData))
                stationdata = serializer.Deserialize(reader)
            End Using
            SaveFile.FileName = stationdata.archiveFile
            fileNameUpdate()
            ' A saved unit name that is no longer listed gives -1 from FindStringExact, so the
            ' first unit is used.
            PressureUnits.SelectedIndex = Math.Max(PressureUnits.FindStringExact(stationdata.pressureUnit), 0)
            TempUnits.SelectedIndex = Math.Max(TempUnits.FindStringExact(stationdata.temperatureUnit), 0)
            ' A value that UpdateInterval rejects throws. The catch then skips the custom values
            ' that follow, and they keep their defaults.
            UpdateInterval.Value = stationdata.sampleRate
            CustPressLow = stationdata.CustPressLow
            CustPressHigh = stationdata.CustPressHigh
            custPercentLow = stationdata.custPercentLow
            custPercentHigh = stationdata.custPercentHigh
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills sample from the bytes of one read, for the COM port and the miniPek alike.
    ''' </summary>
    Private Sub decodeFrame(sample As sampleData, data() As Integer, readValue As Integer, statusMask As Integer)
        ' The byte strings and unit names are filled for every read, failed ones included, since
        ' recordSample writes them.
        sample.byte0 = data(0).ToString
        sample.byte1 = data(1).ToString
        sample.byte2 = data(2).ToString
        sample.byte3 = data(3).ToString
        ' The units come from the boxes' current selections, which are also what recordSample
        ' strips from the labels.
        sample.Punits = pressureDisplayUnits(PressureUnits.SelectedIndex)
        sample.Tunits = temperDisplayUnits(TempUnits.SelectedIndex)
        Select Case readValue
            Case 2
                ' The top bits of the first byte that statusMask covers are the status:
                ' two (mask 192 = 11000000) for the COM port and LP, one (mask 128) for
                ' hts; the remaining bits are the high part of the pressure count.
                sample.Status = (data(0) And statusMask)
                ' Subtracting the status strips those bits, leaving a 14-bit (15-bit
                ' for hts) count. Example: data(0)=90, data(1)=16 gives status 64, then (26 <<
                ' 8) + 16 = 6672.
                sample.pressure = ((data(0) - sample.Status) << 8) + data(1)
                sample.temperature = -1
            Case 3
                sample.Status = (data(0) And statusMask)
                sample.pressure = ((data(0) - sample.Status) << 8) + data(1)
                'get temp data
                sample.temperature = (data(2) << 3)
            Case 4
                sample.Status = (data(0) And statusMask)
                sample.pressure = ((data(0) - sample.Status) << 8) + data(1)
                ' The top three bits of the fourth byte fill those low bits. Example: 100 and 224
                ' give 800 + 7 = 807.
                sample.temperature = (data(2) << 3) + (data(3) >> 5)
            Case Else
                ' A readValue of 0, from a failed read or short reply, or any other count marks
                ' the whole sample as not read.
                sample.Status = -1
                sample.pressure = -1
                sample.temperature = -1
        End Select
    End Sub

End Class
