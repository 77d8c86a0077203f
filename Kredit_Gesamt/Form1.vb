' Main launcher window for the loan calculators. Its buttons and menu items either open a
' calculator form from a referenced library as a modal dialog, or start the separate
' KreditrechnerB.exe from the program's own folder, or open web pages in the default browser. On
' load, the form sets the tooltips and computes the program folder into aPath. The handlers that
' start KreditrechnerB.exe depend on that load step having run first.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports C1.C1Excel 
Imports C1.C1Excel.Utility 
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Public Class Form1

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A new dialog instance is created on each click, so no state is carried over from a
            ' previous run of the calculator.
            Dim eRechner As dorvoRix.Form1 = New dorvoRix.Form1
            eRechner.ShowDialog()
            ' Forms shown with ShowDialog are not disposed when closed, so the dialog's resources
            ' are released explicitly here.
            eRechner.Dispose()
            Me.Cursor = Cursors.Default
        Catch : End Try
    End Sub
   
    Private Sub RatenkreditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RatenkreditToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim eRechner As dLL_Ratenkredit.Form1 = New dLL_Ratenkredit.Form1
            eRechner.ShowDialog()
            eRechner.Dispose()
            Me.Cursor = Cursors.Default
        Catch : End Try
    End Sub
    ''' <summary>
    ''' This handler is the menu twin of Button2 and does exactly the same thing.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' VB names are case-insensitive, so apath is the aPath set by AusgangsOrdner. For
            ' example, an assembly at X:\App\Kredit.exe gives X:\App, and this call starts
            ' X:\App\KreditrechnerB.exe.
            Process.Start(apath + "\KreditrechnerB.exe")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset before the message box, so the user is not left with a wait
            ' cursor while reading the error.
            Me.Cursor = Cursors.Default
            MsgBox("KreditrechnerB.exe konnte nicht gestartet werden." + ControlChars.Cr + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button1 and the Neu menu item get identical text, as do Button2 and the Öffnen item.
        ' ControlChars.Cr splits each tooltip into lines.
        ToolTip1.SetToolTip(Button1, "Einzelkredite:" + ControlChars.Cr + ControlChars.Cr + "Annuitätendarlehen, Tilgungsdarlehen, Festdarlehen." + ControlChars.Cr + ControlChars.Cr + _
        "Vorfälligkeitsentschädigung, Disagio- u. Zinsabgrenzung, Steuerersparnis," + ControlChars.Cr + "Barwert der Steuerersparnis, Barwert, Effektivzins")
        ToolTip1.SetToolTip(Button2, "Gesamtfinanzierung (mehrere Darlehen):" + ControlChars.Cr + ControlChars.Cr + "Annuitätendarlehen, Tilgungsdarlehen, Festdarlehen, Ratenkredite, Lebensversicherungen, Investments." + _
        ControlChars.Cr + ControlChars.Cr + "Tilgungspläne, Effektivzins der Mischfinanzierung, Barwert der Mischfinanzierung")
        NeuToolStripMenuItem.ToolTipText = "Einzelkredite:" + ControlChars.Cr + ControlChars.Cr + "Annuitätendarlehen, Tilgungsdarlehen, Festdarlehen." + ControlChars.Cr + ControlChars.Cr + _
        "Vorfälligkeitsentschädigung, Disagio- u. Zinsabgrenzung, Steuerersparnis," + ControlChars.Cr + "Barwert der Steuerersparnis, Barwert, Effektivzins"
        ÖffnenToolStripMenuItem.ToolTipText = "Gesamtfinanzierung (mehrere Darlehen):" + ControlChars.Cr + ControlChars.Cr + "Annuitätendarlehen, Tilgungsdarlehen, Festdarlehen, Ratenkredite, Lebensversicherungen, Investments." + _
        ControlChars.Cr + ControlChars.Cr + "Tilgungspläne, Effektivzins der Mischfinanzierung, Barwert der Mischfinanzierung"
        ' This runs last in Load. aPath must be set before Button2 or the Öffnen item build the
        ' path to KreditrechnerB.exe.
        AusgangsOrdner()
    End Sub

    ''' <summary>
    ''' This handler duplicates NeuToolStripMenuItem_Click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim eRechner As dorvoRix.Form1 = New dorvoRix.Form1
            eRechner.ShowDialog()
            eRechner.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Process.Start(apath + "\KreditrechnerB.exe")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("KreditrechnerB.exe konnte nicht gestartet werden." + ControlChars.Cr + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' This handler duplicates RatenkreditToolStripMenuItem_Click.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim eRechner As dLL_Ratenkredit.Form1 = New dLL_Ratenkredit.Form1
            eRechner.ShowDialog()
            eRechner.Dispose()
            Me.Cursor = Cursors.Default
        Catch : End Try
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising the forms' closing events.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        End
    End Sub

    Private Sub FreischaltcodeEingebenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreischaltcodeEingebenToolStripMenuItem.Click
        ' This uses VB's default instance of Form34, shown modally.
        Form34.ShowDialog()
    End Sub

    Private Sub GibtEsEinAktuellesUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GibtEsEinAktuellesUpdateToolStripMenuItem.Click
        UP_Date()
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        Try
            ' Passing a URL to Process.Start hands it to the shell's default browser. Any failure
            ' is ignored silently.
            Process.Start("http://www.syvibex-soft.com")
        Catch : End Try
    End Sub

    Private Sub BeratungsleistungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeratungsleistungenToolStripMenuItem.Click
        Try
            Process.Start("http://www.syvibex-soft.de")
        Catch : End Try
    End Sub

    Private Sub FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem.Click
        Try
            Process.Start("http://www.syvibex-soft.de/download/Verbesserungen.htm")
        Catch : End Try
    End Sub
    Private Sub UP_Date()
        Try
            ' If the browser cannot be started, the user is asked to check the internet connection
            ' instead.
            Process.Start("http://www.syvibex-soft.de/download/Kredit_Neues.htm")
        Catch
            prompt = "Prüfen Sie Internetverbindung"
            reply = MsgBox(prompt, MsgBoxStyle.OkCancel, "OK")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Process.Start("http://www.syvibex-soft.com")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' This gets the folder of the running assembly. The first module's FullyQualifiedName gives
    ''' the full file path, and GetDirectoryName removes the file name. If anything throws, aName
    ''' and aPath keep whatever values they had before.
    ''' </summary>
    Private Sub AusgangsOrdner()
        Try
            Dim asm As Reflection.Assembly
            Dim mdl As System.Reflection.Module
            asm = Reflection.Assembly.GetExecutingAssembly
            ' GetModules()(0) takes the first module the assembly reports. Its full file name is
            ' used as the assembly's location.
            mdl = asm.GetModules()(0)
            aName = mdl.FullyQualifiedName
            aPath = Path.GetDirectoryName(aName)
        Catch
        End Try
    End Sub

   
End Class
