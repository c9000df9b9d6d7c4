''' <summary>Main window: ports, family, reading, units.</summary>
Public Class ReadingTests
    Private ReadOnly program As Program = Program.Started

    ''' <summary>
    ''' All tests share the program started by Program.Started, so each begins by undoing what an
    ''' earlier test left running or set.
    ''' </summary>
    Public Sub New()
        program.Idle()
    End Sub

    Private Function Items(box As ComboBox) As List(Of String)
        Return program.Run(Function() box.Items.Cast(Of String).ToList())
    End Function

    <Fact>
    Public Sub PortChoiceOffersItsSeriesFamiliesAndAddresses()
        program.Run(Sub() program.Form.comportselect.SelectedItem = "miniPek 1420")
        ' Of the 10 families listed for the 1420 port, 7 belong to that series; the 1510 port
        ' below narrows the address list to 0x28 alone.
        Assert.Equal(10, Items(program.Form.FamilyCmboBox).Count)
        Assert.Equal(7, Items(program.Form.FamilyCmboBox).Where(Function(f) f.StartsWith("1420")).Count)
        Assert.Equal(7, Items(program.Form.AddressDropDn).Count)
        program.Run(Sub() program.Form.comportselect.SelectedItem = "miniPek 1510")
        Assert.Equal(7, Items(program.Form.FamilyCmboBox).Where(Function(f) f.StartsWith("1510")).Count)
        Assert.Equal({"Address 0x28"}, Items(program.Form.AddressDropDn))
        ' The -5 to 100 cmH2O family: 10 % of the 24-bit count is -5 cmH2O (-0.0711 psi).
        program.Run(Sub()
                        program.Form.comportselect.SelectedItem = "miniPek 1610"
                        program.Form.FamilyCmboBox.SelectedItem = "1610-1P4G-1012-011 (-5 - 100 cmH20 Gauge)"
                    End Sub)
        ' Checked right after the 1610 family is chosen, to 4 decimal places; 2 ^ 24 / 10 is
        ' 1677721.6, the 10 % count.
        Assert.Equal(-0.0711, program.Run(Function() WeltaLia.UnitConversion.RawToPSI(2 ^ 24 / 10)), 4)
        program.Run(Sub() program.Form.comportselect.SelectedItem = "/dev/ttyUSB-COM7")
        Assert.Equal({"Select SoldaVik Family", "Custom", "Custom Set Up"}, Items(program.Form.FamilyCmboBox))
    End Sub

    <Fact>
    Public Sub CustomSetUpAndSingleReadShowPressureAndTemperature()
        program.UseStandInWithCustom01()
        Assert.Equal("Custom", program.Run(Function() program.Form.FamilyCmboBox.Text))
        Assert.Equal("0.500 psi 8.6°C", program.ReadOnce())
        ' A click on the reading takes another.
        program.Run(Sub() program.Form.PressureLabel.Text = "")
        ' The label is cleared first, so the text asserted next can only come from the read this
        ' click starts; Click goes through OnClick because a Label has no PerformClick.
        program.Run(Sub() Program.Click(program.Form.PressureLabel))
        Assert.Equal("0.500 psi", program.Run(Function() program.Form.PressureLabel.Text))
    End Sub

    <Fact>
    Public Sub UnitsShowTheLastReadingAgain()
        program.UseStandInWithCustom01()
        program.ReadOnce()
        Dim shown = Function(pressure As String, temperature As String)
                        Return program.Run(Function()
                                               program.Form.PressureUnits.SelectedItem = pressure
                                               program.Form.TempUnits.SelectedIndex = program.Form.TempUnits.FindStringExact(temperature)
                                               Return program.Form.PressureLabel.Text & " " & program.Form.TempBlueLabel.Text
                                           End Function)
                    End Function
        ' Each pair is the one reading converted: 0.500 psi × 68.948 is 34.474 mbar and × 6894.757
        ' is 3447.379 Pa, 8.6 × 1.8 + 32 is 47.5 °F, and the raw forms show the counts 8192 and
        ' 600 in hex and decimal.
        Assert.Equal("34.474 mbar 47.5°F", shown("millibar", "Fahrenheit(°F)"))
        Assert.Equal("3447.379 Pa 281.7°K", shown("Pascal", "Kelvin(°K)"))
        Assert.Equal("2000h 258h", shown("Raw (hex)", "Raw (hex)"))
        Assert.Equal("8192d 600d", shown("Raw(decimal)", "Raw (decimal)"))
        ' 0.8446 × √3447.379 = 0.8446 × 58.714 = 49.590 CFM, so the flow follows the shown
        ' pressure, not a fixed 150 Pa.
        Assert.Equal("49.590 CFM 8.6°C", shown("Flow (150Pa Only)", "Celsius (°C)"))
        Assert.Equal("0.500 psi 8.6°C", shown("psi", "Celsius (°C)"))
    End Sub

    <Fact>
    Public Sub MultipleReadsReadOnEveryTickWithTheSetUpLocked()
        program.UseStandInWithCustom01()
        program.StartMultipleReads()
        Program.Wait(800)
        ' After 800 ms at a 100 ms interval the reading is shown, Start has become Stop and the
        ' port cannot be changed while reading.
        Assert.Equal({"0.500 psi", "Stop", "False"}, program.Run(Function() {program.Form.PressureLabel.Text, program.Form.Button1.Text, program.Form.comportselect.Enabled.ToString}))
        program.Run(Sub() program.Form.PressureLabel.Text = "")
        ' With the label cleared, a wait of five intervals shows the timer keeps writing new
        ' readings.
        Program.Wait(500)
        Assert.Equal("0.500 psi", program.Run(Function() program.Form.PressureLabel.Text))
        program.Run(Sub() program.Form.Button1.PerformClick())
        Assert.Equal({"Start Reading", "True", "True"}, program.Run(Function() {program.Form.Button1.Text, program.Form.comportselect.Enabled.ToString, program.Form.FamilyCmboBox.Enabled.ToString}))
    End Sub

    <Fact>
    Public Sub AverageSamplesShowsTheMeanOfTheLastValues()
        program.UseStandInWithCustom01()
        program.Run(Sub()
                        program.Form.multRead.Checked = True
                        program.Form.AvgSamplesCheckBox.Checked = True
                        program.Form.AverageSamplesTxt.Value = 2
                        program.Form.Button1.PerformClick()
                        ' The timer is stopped at once so the test drives each tick itself through
                        ' updateTimer_Tick and knows exactly which samples are in the mean.
                        program.Form.updateTimer.Stop()
                    End Sub)
        Dim tick = Function()
                       program.CallPrivate("updateTimer_Tick", Nothing, EventArgs.Empty)
                       Return program.Run(Function() program.Form.PressureLabel.Text)
                   End Function
        ' With two samples averaged, 0.5 and 0.5 give 0.500 psi on both ticks.
        Assert.Equal("0.500 psi", tick())
        Assert.Equal("0.500 psi", tick())
        ' After the auto zero the readings are 0: the mean of the last two is first 0.25.
        program.Run(Sub() program.Form.TareButton.PerformClick())
        Assert.Equal("0.250 psi", tick())
        Assert.Equal("0.000 psi", tick())
        program.Run(Sub()
                        ' Reading stopped, auto zero and averaging undone, so later tests start
                        ' from plain readings.
                        program.Form.Button1.PerformClick()
                        program.Form.TareButton.PerformClick()
                        program.Form.AvgSamplesCheckBox.Checked = False
                    End Sub)
    End Sub

    <Fact>
    Public Sub MiniPekWithoutABoardShowsNotFound()
        program.Run(Sub()
                        program.Form.comportselect.SelectedItem = "miniPek 1420"
                        program.Form.FamilyCmboBox.SelectedItem = "1420-1P0G (0 to 1.0 psi)"
                        program.Form.singleRead.Checked = True
                    End Sub)
        ' Without a board the setup check is false, and the read writes Not Found with an empty
        ' temperature, hence the trailing space.
        Assert.False(program.Run(Function() program.Form.MCP.amIsetup()))
        Assert.Equal("Not Found ", program.ReadOnce())
    End Sub

    <Fact>
    Public Sub AddressWithoutAnswerShowsDeviceReadErrorAndStopsReading()
        program.UseStandInWithCustom01()
        Dim answered As New List(Of String)
        ' Single Read: one message box, and no further reading after it.
        program.Run(Sub() program.Form.AddressDropDn.SelectedItem = "Address 0x38")
        ' The answer callback closes each visible message box and keeps its caption; nothing
        ' answers at address 0x38, so one error box is expected.
        program.Run(Sub() program.Form.Button1.PerformClick(), Sub(f) Program.CloseMessageBox(f, answered))
        Assert.Single(answered)
        Assert.Equal("Not Found", program.Run(Function() program.Form.PressureLabel.Text))
        program.Run(Sub() program.Form.AddressDropDn.SelectedItem = "Address 0x28")
        Assert.Equal("0.500 psi 8.6°C", program.ReadOnce())
        answered.Clear()
        program.Run(Sub()
                        program.Form.multRead.Checked = True
                        program.Form.AddressDropDn.SelectedItem = "Address 0x38"
                    End Sub)
        program.Run(Sub()
                        program.Form.Button1.PerformClick()
                        Dim until As Date = Now.AddSeconds(5)
                        ' Run holds the program's thread, so DoEvents pumps its messages: the
                        ' reading timer ticks and the answering timer can close the box; the loop
                        ' gives up after 5 s.
                        While answered.Count = 0 And Now < until
                            Application.DoEvents()
                        End While
                    End Sub, Sub(f) Program.CloseMessageBox(f, answered))
        Assert.Single(answered)
        Assert.Equal("Start Reading", program.Run(Function() program.Form.Button1.Text))
        ' The port gone before the first Start: its open error, then the read error, and reading
        ' stops. Looking for the ports again, as at the start, closes the port.
        program.Run(Sub() program.Form.comportFinder())
        program.UseStandInWithCustom01()
        answered.Clear()
        ' WithoutStandIn moves the device link only while this action runs, so the port fails to
        ' open on Start.
        Program.WithoutStandIn(Sub() program.Run(Sub()
                                                     program.Form.multRead.Checked = True
                                                     program.Form.Button1.PerformClick()
                                                     Dim until As Date = Now.AddSeconds(5)
                                                     While answered.Count < 2 And Now < until
                                                         Application.DoEvents()
                                                     End While
                                                 End Sub, Sub(f) Program.CloseMessageBox(f, answered)))
        Program.Wait(500)
        Assert.Equal({2, "Start Reading"}, program.Run(Function() New Object() {answered.Count, program.Form.Button1.Text}))
        program.Run(Sub() Program.Click(program.Form.comportselect))
    End Sub

    <Fact>
    Public Sub CustomSetUpRejectsHighPressureBelowLow()
        program.Run(Sub() program.Form.comportselect.SelectedItem = "/dev/ttyUSB-COM7")
        Dim answered As New List(Of String)
        Dim stillOpen As Boolean
        Dim saves As Integer = 0
        ' One save for each message box answered: first high below low, then right.
        program.Run(Sub() program.Form.FamilyCmboBox.SelectedItem = "Custom Set Up",
                    Sub(f)
                        Program.CloseMessageBox(f, answered)
                        ' A save is made only when as many boxes have been answered as saves made:
                        ' the first tick saves high 0 below low 1, closing the Error box raises
                        ' answered to 1, and the next tick saves 0 to 1.
                        If TypeOf f Is WeltaLia.CustomSensor And saves = answered.Count Then
                            ' Left as it was at the second save, it shows the dialog stayed open
                            ' after the rejected one.
                            stillOpen = f.Visible
                            saves += 1
                            Program.SaveCustom(f, If(saves = 1, "1", "0"), If(saves = 1, "0", "1"), "10", "90")
                        End If
                    End Sub)
        Assert.Equal({"Error"}, answered)
        Assert.True(stillOpen)
        Assert.Equal(1.0, program.Run(Function() program.Form.CustPressHigh))
    End Sub

    <Fact>
    Public Sub FramesDecodeByTheirStatusBits()
        Dim decode = Function(data As Integer(), readValue As Integer, statusMask As Integer)
                         Dim sample As New WeltaLia.sampleData
                         program.CallPrivate("decodeFrame", sample, data, readValue, statusMask)
                         Return {sample.Status, sample.pressure, sample.temperature}
                     End Function
        ' Two status bits and a 14-bit count (COM port, LP), or one and a 15-bit count (hts).
        Assert.Equal({64, 6672, -1}, decode({90, 16, 0, 0}, 2, 192))
        ' Three bytes: &HC0 And 63 is 0, so the pressure is 16, and the temperature is 100 × 8 =
        ' 800 without the fourth byte's bits.
        Assert.Equal({192, 16, 800}, decode({&HC0, 16, 100, 0}, 3, 192))
        ' Mask 128 leaves 7 pressure bits: (&HC0 And 127) × 256 + 16 = &H4010, and 224 >> 5 = 7
        ' added to 800 gives 807.
        Assert.Equal({128, &H4010, 807}, decode({&HC0, 16, 100, 224}, 4, 128))
        Assert.Equal({-1, -1, -1}, decode({0, 0, 0, 0}, 0, 192))
    End Sub

    <Fact>
    Public Sub FlowFollowsTheSquareRootOfThePressure()
        Dim flow As New WeltaLia.airFlow
        ' √400 = 20 is twice √100 = 10, so the flow doubles; the last argument compares to 6
        ' decimal places.
        Assert.Equal(2 * flow.CFM(100), flow.CFM(400), 6)
        ' A negative pressure gives a flow of the same size with the opposite sign.
        Assert.Equal(-flow.CFM(150), flow.CFM(-150), 6)
    End Sub
End Class
