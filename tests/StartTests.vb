Public Class StartTests
    <Fact>
    Public Sub StartShowsMainWithTheStandInPort()
        Dim program As Program = Program.Started
        Assert.True(program.Run(Function() program.Form.Visible))
        Assert.Equal("SoldaVik Eval Software", program.Run(Function() program.Form.Text))
        Assert.Contains("/dev/ttyUSB-COM7", program.Run(Function() program.Form.comportselect.Items.Cast(Of String).ToList()))
    End Sub
End Class
