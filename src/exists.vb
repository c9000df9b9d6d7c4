''' <summary>
''' Records the user's button choice in Main.appendDataFile: 1 for Append, 2 for Delete and 3 for
''' CreateNew.
''' </summary>
Public Class exists
    Private Sub Append_Click(sender As System.Object, e As System.EventArgs) Handles Append.Click
        Main.appendDataFile = 1
    End Sub

    Private Sub Delete_Click(sender As System.Object, e As System.EventArgs) Handles Delete.Click
        Main.appendDataFile = 2
    End Sub

    Private Sub CreateNew_Click(sender As System.Object, e As System.EventArgs) Handles CreateNew.Click
        Main.appendDataFile = 3
    End Sub

    Private Sub exists_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        closedForm()
    End Sub

    Private Sub exists_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        closedForm()
    End Sub

    ''' <summary>
    ''' Runs from both FormClosing and FormClosed, so any button choice is replaced by -1 once the
    ''' form starts closing.
    ''' </summary>
    Private Sub closedForm()
        Main.appendDataFile = -1
    End Sub
End Class
