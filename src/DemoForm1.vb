''' <summary>
''' Keeps a repaint timer running from load to close, hands control to Main on the engineering-mode
''' button, and shows one of two label groups depending on LP2.
''' </summary>
Public Class DemoForm1

    Private Sub DemoForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        updateDemoTimer.Start()
    End Sub

    Private Sub DemoForm1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        updateDemoTimer.Stop()
    End Sub

    Private Sub updateDemoTimer_Tick(sender As Object, e As EventArgs) Handles updateDemoTimer.Tick
        Update()
    End Sub


    Private Sub engModeBtn_Click(sender As Object, e As EventArgs) Handles engModeBtn.Click
        updateDemoTimer.Stop()
        Main.Show()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Both LP1 and LP2 land here, but only LP2.Checked decides: checked shows Label4, Label5,
    ''' lp2lbl and Label7 and hides Label1, 2, 3 and 9, while unchecked reverses this.
    ''' </summary>
    Private Sub LP2_CheckedChanged(sender As Object, e As EventArgs) Handles LP2.CheckedChanged, LP1.CheckedChanged
        Dim ch As Boolean = True
        Dim cv As Boolean = False

        If LP2.Checked Then
            ch = True
            cv = False
        Else
            cv = True
            ch = False

        End If
        Label1.Visible = cv
        Label2.Visible = cv
        Label3.Visible = cv
        Label9.Visible = cv
        Label4.Visible = ch
        Label5.Visible = ch
        lp2lbl.Visible = ch
        Label7.Visible = ch

    End Sub
End Class
