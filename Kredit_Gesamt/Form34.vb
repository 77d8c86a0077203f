''' <summary>
''' Activation-code dialog: the registered name goes into Reg(1) and Reg(2), the code into Reg(3).
''' OK runs the version check and tells the user whether the program is now registered.
''' </summary>
Public Class Form34

    Private Sub Form34_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Convert.ToString(Reg(1))
        TextBox2.Text = Convert.ToString(Reg(2))
        TextBox3.Text = Convert.ToString(Reg(3))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Reg(1) = TextBox1.Text
        Reg(2) = TextBox2.Text
        Reg(3) = TextBox3.Text
        Vollversionscheck()
        If Vollversion Then
            MsgBox("Registriert für " + Reg(1) + " " + Reg(2), MsgBoxStyle.Information, "Freischaltcode")
        Else
            MsgBox("Der Freischaltcode ist ungültig. Das Programm bleibt eine Testversion.", MsgBoxStyle.Exclamation, "Freischaltcode")
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
