''' <summary>
''' Shows the shared Notiz_string text when loading; Button1 closes the form.
''' </summary>
Public Class Notizblock
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Notizblock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        QE.Text = Notiz_string
    End Sub
End Class
