''' <summary>Line graph and bar graph windows.</summary>
Public Class GraphTests
    ''' <summary>
    ''' Every test class shares this one running program, so the constructor's Idle first stops any
    ''' reading, recording or auto zero that an earlier test left on.
    ''' </summary>
    Private ReadOnly program As Program = Program.Started

    Public Sub New()
        program.Idle()
    End Sub

    <Fact>
    Public Sub LineGraphOpensPlotsTheShownReadingAndCloses()
        program.UseStandInWithCustom01()
        ' Looked up afresh on each call, on the program's thread, so it sees graph windows opened
        ' or closed since.
        Dim graphs = Function() program.Run(Function() Application.OpenForms.OfType(Of WeltaLia.GraphForm).ToList())
        program.Run(Sub() program.Form.ScrollGraph.PerformClick())
        Dim line As WeltaLia.GraphForm = graphs().Single()
        program.ReadOnce()
        program.ReadOnce()
        Assert.Equal({0.5, 0.5}, program.Run(Function() line.Points.ToArray()))
        program.Run(Sub() program.Form.ScrollGraph.PerformClick())
        Assert.Empty(graphs())
        ' The hidden Bar Graph button: one bar, the current reading.
        program.Run(Sub() Program.Click(program.Form.chart))
        program.ReadOnce()
        program.ReadOnce()
        ' Two reads leave the bar graph with one point, where the line graph kept both.
        Assert.Equal({0.5}, program.Run(Function() graphs().Single().Points.ToArray()))
        program.Run(Sub() Program.Click(program.Form.chart))
        Assert.Empty(graphs())
    End Sub
End Class
