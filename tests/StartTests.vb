''' <summary>
''' Checks a freshly started program: the main window, its title, its port list, its temperature
''' display and the two tabs of its help page. Every form access goes through program.Run, which
''' returns the value of the function it runs, so results come back to the test for asserting.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsMainWithTheStandInPort()
        Dim program As Program = Program.Started
        Assert.True(program.Run(Function() program.Form.Visible))
        Assert.Equal("SoldaVik Eval Software", program.Run(Function() program.Form.Text))
        Assert.Contains("/dev/ttyUSB-COM7", program.Run(Function() program.Form.comportselect.Items.Cast(Of String).ToList()))
        ' The read type, Four Byte Read, returns temperature: its display is enabled.
        Assert.True(program.Run(Function() program.Form.TempBlueLabel.Enabled))
    End Sub

    <Fact>
    Public Sub HelpOpensWithItsTwoTabs()
        Dim program As Program = Program.Started
        Dim tabs As String = program.Run(Function()
                                             program.Form.HelpBtn.PerformClick()
                                             ' Single fails if the click opened no HelpPage or
                                             ' more than one, and the page is closed before
                                             ' returning so no help window is left open.
                                             Dim help As WeltaLia.HelpPage = Application.OpenForms.OfType(Of WeltaLia.HelpPage).Single()
                                             Dim names As String = String.Join(",", help.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
                                             help.Close()
                                             Return names
                                         End Function)
        Assert.Equal("FAQ,EULA", tabs)
    End Sub
End Class
