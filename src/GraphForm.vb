''' <summary>
''' The pressure as the display shows it, in its unit: the last readings as a scrolling line,
''' newest at the right, or the current reading as one bar.
''' </summary>
Public Class GraphForm
    Inherits Form

    ''' <summary>How many readings the line keeps.</summary>
    Private Const kept As Integer = 100
    Private ReadOnly bar As Boolean
    Public ReadOnly Points As New List(Of Double)
    Private units As String = ""

    Public Sub New(bar As Boolean)
        Me.bar = bar
        Text = If(bar, "Bar Graph", "Line Graph")
        ClientSize = New Size(420, 260)
        BackColor = Color.White
        DoubleBuffered = True
    End Sub

    Public Sub AddReading(value As Double, units As String)
        ' Readings in another unit start the graph afresh.
        If units <> Me.units Then Points.Clear()
        Me.units = units
        Points.Add(value)
        If Points.Count > If(bar, 1, kept) Then Points.RemoveAt(0)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Points.Count = 0 Then Return
        ' The range runs from the lowest to the highest reading, and takes in zero.
        Dim low As Double = Math.Min(0, Points.Min())
        Dim high As Double = Math.Max(0, Points.Max())
        If high = low Then high = low + 1
        Dim area As New Rectangle(70, 20, ClientSize.Width - 90, ClientSize.Height - 40)
        Dim y = Function(value As Double) CSng(area.Bottom - (value - low) / (high - low) * area.Height)
        e.Graphics.DrawRectangle(Pens.Gray, area)
        e.Graphics.DrawString(units, Font, Brushes.Black, 4, 2)
        e.Graphics.DrawString(high.ToString("0.###"), Font, Brushes.Black, 4, area.Top)
        e.Graphics.DrawString(low.ToString("0.###"), Font, Brushes.Black, 4, area.Bottom - Font.Height)
        If bar Then
            Dim top As Single = Math.Min(y(Points(0)), y(0))
            e.Graphics.FillRectangle(Brushes.DarkBlue, area.Left + area.Width \ 3, top, area.Width \ 3, Math.Abs(y(Points(0)) - y(0)))
        Else
            Dim stepX As Single = CSng(area.Width / (kept - 1))
            Dim line As PointF() = Points.Select(Function(p, i) New PointF(area.Right - (Points.Count - 1 - i) * stepX, y(p))).ToArray()
            If line.Length > 1 Then e.Graphics.DrawLines(Pens.DarkBlue, line)
            e.Graphics.FillEllipse(Brushes.DarkBlue, line.Last().X - 2, line.Last().Y - 2, 4, 4)
        End If
    End Sub
End Class
