' Handles the form's start and its file menu: loading calls laden, Enter acts like Tab, and the
' menu and toolbar items lead to open, save, save-as, new, exit and help routines. Opening a .PKR
' file loads it as comma text into grid EG, keeps the path in Dateiname, sets openmoken, then
' calls öffnen and shows the first tab. ausblenden and einblenden switch the same group boxes and
' print and export controls as one set.
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Net.Mail
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Menue"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        laden()
    End Sub

#End Region


    'Tastenbelegungen
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a forward Tab step so input moves to the next control; Handled
        ' keeps the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Hides both group boxes and disables printing and export together; einblenden undoes exactly
    ''' this set.
    ''' </summary>
    Private Sub ausblenden()
        Try
            GroupBox2.Visible = False
            GroupBox6.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem1.Enabled = False
            Export.Enabled = False
            ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub einblenden()
        Try
            GroupBox2.Visible = True
            GroupBox6.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem1.Enabled = True
            Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------


    'Öffnen öffnen
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        openmaker()
    End Sub

    Private Sub openmaker()
        Try
            OpenFileDialog1.Filter = "Kreditdateien (*.PKR)|*.PKR"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim s As String
                s = OpenFileDialog1.FileName
                ' Takes the last four characters of the path, e.g. "C:\k\plan.pkr" has length 13,
                ' so Mid starts at 10 and returns ".pkr", which UCase turns into ".PKR".
                s = Mid$(s, Len(s) - 3, 4)
                If UCase(s) <> ".PKR" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & ".PKR sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    ' openmoken tells whether a file was opened: it is cleared on a wrong
                    ' extension and on cancel, and set only after the check passes.
                    openmoken = False
                    Exit Sub
                End If
                TTs.BackColor = Color.Empty
                openmoken = True
                ' The file is read as comma-separated text in the system default encoding before
                ' öffnen runs, so öffnen works on the new grid contents; Dateiname changes only if
                ' this load succeeds.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = OpenFileDialog1.FileName
                Dim Size As Integer = 4400 '12 Bereiche (ca.) á 25 Monate


                öffnen()
                TabC.SelectedIndex = 0
            Else
                openmoken = False
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    'Speichern oder Speichern unter
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' The grid gets focus before saving, as with the toolbar button; save-as calls
        ' speichernunter without this step.
        Me.EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Me.EG.Focus()
        speichern()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neuStepA()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HilfeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem1.Click
        ' Sends F1 to the form, so help opens the same way as a real F1 press; True waits until
        ' the key is processed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
        Exit Sub

    End Sub

End Class
