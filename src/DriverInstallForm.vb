''' <summary>
''' Probes serial ports for the evaluation kit and reports the result in the Results label, and
''' centers itself when loaded. Button3 asks Main.usbToI2c.areYouUSBISS about each port name and
''' stops at the first that answers true. Button4 asks Main.NewPekQuery instead, and Button1
''' disposes the form. The comfinds field counts probes that returned without throwing, and no shown
''' code resets it between clicks.
''' </summary>
Public Class DriverInstallForm
    Private success As Boolean = False
    Private comfinds As Integer = 0

    Private Sub DriverInstallForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Center window
        Dim r As Rectangle
        ' With a parent, centers over its client area in screen coordinates, else over the working
        ' area of the current screen; for example r.Width 1000 and Width 400 at Left 0 gives x =
        ' 300.
        If (Not Me.Parent Is Nothing) Then
            r = Parent.RectangleToScreen(Parent.ClientRectangle)
        Else
            r = Screen.FromPoint(Me.Location).WorkingArea()
        End If
        Dim x As Integer = r.Left + ((r.Width - Me.Width) \ 2)
        Dim y As Integer = r.Top + ((r.Height - Me.Height) \ 2)
        Me.Location = New Point(x, y)
        Me.Show()

    End Sub

    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        Dim success2 As Boolean = False
        Dim resultstring As String = "No MULPEK Com Port Found"
        ' When a probe throws, success keeps its false value from the line before the probe, so
        ' that port counts as not found. With no ports at all, the default message stays.
        success = False
        For Each sp As String In IO.Ports.SerialPort.GetPortNames
            Try
                success = success2 Or success
                success2 = Main.usbToI2c.areYouUSBISS(sp)
                success = success2
                comfinds += 1
            Catch
            End Try
            If success Then
                resultstring = "LP Evaluation Kit found on " + sp + vbCr
                Exit For
            Else
                resultstring = "No MULPEK Com Port Found"
            End If
        Next

        Results.Text = resultstring
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If Main.NewPekQuery() Then
            Results.Text = "miniPek is communicating"
        Else
            Results.Text = "miniPek is can not be found"
        End If

    End Sub
End Class
