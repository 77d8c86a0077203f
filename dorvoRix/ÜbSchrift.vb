''' <summary>
''' Asks for an extra headline before export and print (shown when fgVW(23, 1) is "1"). OK keeps
''' the text in Plus_Headline; Abbrechen leaves Plus_Headline empty.
''' </summary>
Public Class ÜbSchrift

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Plus_Headline.Text = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
