''' <summary>Auto zero, window tools, demo, driver check and kept settings.</summary>
Public Class ToolsTests
    ''' <summary>
    ''' Each test instance gets Program.Started, and the constructor idles it.
    ''' </summary>
    Private ReadOnly program As Program = Program.Started

    Public Sub New()
        program.Idle()
    End Sub

    <Fact>
    Public Sub AutoZeroReadsZeroUntilRemoved()
        program.UseStandInWithCustom01()
        program.Run(Sub() program.Form.TareButton.PerformClick())
        ' The first click zeroes the reading, and the second restores 0.500 psi, the same pressure
        ' the recording tests see after this setup call.
        Assert.StartsWith("0.000 psi", program.ReadOnce())
        Assert.Equal("Remove Auto Zero", program.Run(Function() program.Form.TareButton.Text))
        program.Run(Sub() program.Form.TareButton.PerformClick())
        Assert.StartsWith("0.500 psi", program.ReadOnce())
        Assert.Equal("Perform Auto Zero", program.Run(Function() program.Form.TareButton.Text))
    End Sub

    <Fact>
    Public Sub RecordingInfoHidesAndWindowStaysOnTop()
        ' state joins the client height and the RecWindowHide caption. Once hidden, the height
        ' must equal SaveBox.Top, so the window is cut off at the top of the save box, and a
        ' second click must restore both values exactly.
        Dim state = Function() program.Run(Function() program.Form.ClientSize.Height & " " & program.Form.RecWindowHide.Text)
        Dim shown As String = state()
        program.Run(Sub() program.Form.RecWindowHide.PerformClick())
        Assert.Equal(program.Run(Function() program.Form.SaveBox.Top) & " Show Recording Info", state())
        program.Run(Sub() program.Form.RecWindowHide.PerformClick())
        Assert.Equal(shown, state())
        program.Run(Sub() program.Form.onTopCheck.Checked = True)
        Assert.True(program.Run(Function() program.Form.TopMost))
        program.Run(Sub() program.Form.onTopCheck.Checked = False)
        Assert.False(program.Run(Function() program.Form.TopMost))
    End Sub

    <Fact>
    Public Sub DemoModeShowsTheLivePressure()
        program.UseStandInWithCustom01()
        ' Multiple reads are started first so the demo form has a live pressure to show, and the
        ' 600 ms wait lets a reading reach PressureLabel1.
        program.StartMultipleReads()
        program.Run(Sub() program.Form.DemoBTN.PerformClick())
        Program.Wait(600)
        Dim demo As WeltaLia.DemoForm1 = program.Run(Function() Application.OpenForms.OfType(Of WeltaLia.DemoForm1).Single())
        ' The demo form must be showing and the main form hidden, and engModeBtn brings the main
        ' form back.
        Assert.Equal({"True", "False", "0.500 psi"}, program.Run(Function() {demo.Visible.ToString, program.Form.Visible.ToString, demo.PressureLabel1.Text}))
        program.Run(Sub() demo.engModeBtn.PerformClick())
        Assert.True(program.Run(Function() program.Form.Visible))
    End Sub

    <Fact>
    Public Sub CheckMulpekFindsTheStandInPort()
        Dim search = Function()
                         Dim found As String = Nothing
                         ' ShowDialog blocks inside Run, so the handler does the work. It acts
                         ' only on a visible DriverInstallForm and only once, because found is set
                         ' after the first search. Button3 runs the search, Results is captured,
                         ' and Button2 closes the dialog so ShowDialog returns.
                         program.Run(Sub() WeltaLia.My.MyProject.Forms.DriverInstallForm.ShowDialog(),
                                     Sub(f)
                                         Dim check As WeltaLia.DriverInstallForm = TryCast(f, WeltaLia.DriverInstallForm)
                                         If check Is Nothing OrElse Not check.Visible Or found IsNot Nothing Then Return
                                         check.Button3.PerformClick()
                                         found = check.Results.Text
                                         check.Button2.PerformClick()
                                     End Sub)
                         Return found
                     End Function
        ' The expected result ends with vbCr, as Results.Text does.
        Assert.Equal("LP Evaluation Kit found on /dev/ttyUSB-COM7" & vbCr, search())
        ' With no serial ports, the same search must report that no port was found.
        Program.WithoutSerialPorts(Sub() Assert.Equal("No MULPEK Com Port Found", search()))
    End Sub

    ''' <summary>Closes the driver check with Close and Continue, noting that it opened.</summary>
    Private Shared Sub CloseDriverCheck(open As Form, opened As List(Of String))
        Dim check As WeltaLia.DriverInstallForm = TryCast(open, WeltaLia.DriverInstallForm)
        ' Other forms and a check form that is not yet visible are ignored, so each check is noted
        ' only once it is actually showing.
        If check Is Nothing OrElse Not check.Visible Then Return
        opened.Add(check.Text)
        check.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub StartWithoutStandInOpensTheDriverCheck()
        Dim opened As New List(Of String)
        Program.WithoutStandIn(Sub()
                                   ' A new Program opens the driver check during start-up, so
                                   ' opened must hold exactly one title.
                                   Dim other As New Program(Sub(f) CloseDriverCheck(f, opened))
                                   Assert.Equal({"USB Driver Installation"}, opened)
                                   Assert.DoesNotContain("/dev/ttyUSB-COM7", other.Run(Function() other.Form.comportselect.Items.Cast(Of String).ToList()))
                                   ' Choosing this port entry must enable FamilyCmboBox even when
                                   ' the other port is absent.
                                   other.Run(Sub() other.Form.comportselect.SelectedItem = "miniPek 1420")
                                   Assert.True(other.Run(Function() other.Form.FamilyCmboBox.Enabled))
                                   ' The extra program is closed so its window does not outlive
                                   ' the test.
                                   other.Close()
                               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsComeBackAtTheNextStart()
        ' kept is the settings file the program reads at start. Deleting it later shows the
        ' defaults.
        Dim kept As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/SoldaVik/RenveLio.txt"
        Dim opened As New List(Of String)
        ' state joins six values with ";" so the test can compare one string: both unit names, the
        ' interval, the two custom highs and the file name.
        Dim state As Func(Of Program, String) = Function(p) p.Run(Function() String.Join(";", p.Form.PressureUnits.Text, p.Form.TempUnits.Text, p.Form.UpdateInterval.Value, p.Form.CustPressHigh, p.Form.custPercentHigh, p.Form.FileName.Text))
        Program.WithoutStandIn(Sub()
                                   Dim first As New Program(Sub(f) CloseDriverCheck(f, opened))
                                   first.Run(Sub()
                                                 first.Form.PressureUnits.SelectedItem = "millibar"
                                                 first.Form.TempUnits.SelectedIndex = 1
                                                 first.Form.UpdateInterval.Value = 500
                                                 first.Form.SaveFile.FileName = "/tmp/kept.csv"
                                                 first.Form.fileNameUpdate()
                                                 first.Form.comportselect.SelectedItem = "miniPek 1420"
                                             End Sub)
                                   ' SaveCustom fills the custom set-up form, and the restart
                                   ' reads back CustPressHigh 2 and custPercentHigh 0.8 from the
                                   ' entries "2" and "80".
                                   first.Run(Sub() first.Form.FamilyCmboBox.SelectedItem = "Custom Set Up", Sub(f) Program.SaveCustom(f, "0", "2", "10", "80"))
                                   first.Close()
                                   Dim again As New Program(Sub(f) CloseDriverCheck(f, opened))
                                   ' Every change from the first run returns, with TempUnits index
                                   ' 1 read back as Fahrenheit(°F).
                                   Assert.Equal("millibar;Fahrenheit(°F);500;2;0.8;/tmp/kept.csv", state(again))
                                   again.Close()
                                   File.Delete(kept)
                                   Dim fresh As New Program(Sub(f) CloseDriverCheck(f, opened))
                                   ' Without the settings file, a new program starts with the
                                   ' default units, 250 interval, zero custom highs and the
                                   ' default file name.
                                   Assert.Equal("psi;Celsius (°C);250;0;0;!", state(fresh))
                                   fresh.Close()
                               End Sub)
    End Sub
End Class
