Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WeltaLia.Main
        End Sub

    End Class

End Namespace
