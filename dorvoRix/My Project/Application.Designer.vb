Namespace My

    'Start: the main form of this program.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.dorvoRix.Form1
        End Sub
    End Class
End Namespace
