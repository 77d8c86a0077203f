' Sets up the loan form, offers a calling program a way to pass in loan data and get result grids
' back, and handles the open, save, new, exit and help menu commands. Datenübernahme_Ratenkredit
' copies the caller's amount, payout date and rate grid into the form, runs laden, computes, and
' returns references to the form's grids. laden runs both from there and from Form1_Load; it
' registers grid styles, tooltips, the labels and layout of the short result grid, and the column
' layout of the schedule grids. Aufrufmodus, syvibex, openmoken and fehlertext are form-wide state
' read across these methods. ausblenden and einblenden switch the same result panels and
' print/export commands off and on.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for a calling program. Aufrufmodus and syvibex must be set before laden() runs,
    ''' because laden reads both: neu() runs only in mode 0, and the version check runs only when
    ''' syvibex is True. Mode 0 shows the BerechnenButton dialog, mode 3 also computes present
    ''' values, and modes 1, 2 and 3 choose which grids are handed back.
    ''' </summary>
    Public Sub Datenübernahme_Ratenkredit(ByRef fgÜ As C1FlexGrid, ByRef fgKE As C1FlexGrid, ByRef fg_RAP As C1FlexGrid, ByRef fg_D As C1FlexGrid, ByRef fgBW As C1FlexGrid, ByVal E_DBetrag As Double, ByVal E_KAuszdatum As Date, ByVal E_fgRKredit As C1FlexGrid, ByVal AM As Byte, ByVal abzins As Double, ByVal Syvibex_Soft As Boolean)
        Aufrufmodus = AM
        syvibex = Syvibex_Soft
        Combo13.SelectedIndex = 1   'immer Annuitätenmethode
        DBetrag.Value = E_DBetrag  'Am 27.5.2022 von Kreditrechnerfinanz übergebene Daten
        KAuszDatum.Value = E_KAuszdatum
        Abzi = abzins
        ' Both loops start at 1, so row 0 and column 0 of the caller's grid are never copied. They
        ' are bounded by the size of E_fgRKredit, so fgRKredit must have at least as many rows and
        ' columns. Values are copied cell by cell, so fgRKredit keeps its own styles and layout.
        For i = 1 To E_fgRKredit.Rows.Count - 1   'Vororganisation
            For j = 1 To E_fgRKredit.Cols.Count - 1
                fgRKredit(i, j) = E_fgRKredit(i, j)   'Zeile 17 Raten werden übergeben; da in der zugehörigen Spalte das Datum fehlt, hier ohne Datum
            Next
        Next
        ' By now the copied values are already in the controls, so in mode 0 the neu() call inside
        ' laden runs after them.
        laden()
        If Aufrufmodus = 0 Then   'Modus
            Dim Bb As New BerechnenButton
            Bb.ShowDialog()
            ' A form opened with ShowDialog is not disposed when it closes, so the dialog is
            ' disposed explicitly here.
            Bb.Dispose()
        Else
            If Aufrufmodus = 3 Then
                ' Mode 3 fixes the calculation choice without the dialog. Modes 1 and 2 leave
                ' BerechnenAktion at whatever value it already had.
                BerechnenAktion = 1
            End If
        End If
        Nebenrechnen = False      'normales rechnen, damit Ansicht wieder optimal
        ' Rechnen runs in every mode, after the dialog in mode 0 and directly otherwise.
        Rechnen()
        If Aufrufmodus = 3 Then
            Barwert_Berechnen()
        End If
        ' The ByRef parameters receive references to this form's own grids, not copies, so later
        ' changes to these grids on the form show up in the caller's variables. In mode 0 fgÜ,
        ' fg_D and fgBW keep the caller's values. In mode 2 only fgÜ is replaced, here by fgS
        ' instead of fg.
        If Aufrufmodus = 1 Or Aufrufmodus = 3 Then
            fgÜ = fg             'Übernahme der FGs
            fg_D = fgD
            fgBW = fgBarwerttableau
        Else
            If Aufrufmodus = 2 Then
                fgÜ = fgS
            End If
        End If
        ' Returned in every mode, including mode 0.
        fgKE = fgErgebnisKurz
        fg_RAP = fgRAP
    End Sub


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the entry point has already run laden and the form is then shown, laden runs a
        ' second time from this handler.
        laden()
    End Sub
    Private Sub laden()      'Start
        Dim fm As CellStyle
        Dim rm As CellStyle
        Dim wm As CellStyle
        Dim gm As CellStyle
        ' File.Exists tests for a file, so for a folder path it is False and the Else branch runs.
        ' DirectoryInfo.Create does nothing when the folder already exists, so the branch only
        ' ensures that the folder is there.
        If File.Exists(appdatapath) Then
        Else
            Dim dic As New DirectoryInfo(appdatapath)
            dic.Create()
        End If

        'Ausrichtung SOkosten
        fm = fgRAP.Styles.Add("Ausrichtung")  '96,50 - Zeile 44 z.B.
        fm.TextAlign = TextAlignEnum.CenterCenter
        rm = fgRKredit.Styles.Add("red")  '94,35 - 
        rm.BackColor = Color.OrangeRed
        wm = fgRKredit.Styles.Add("white")
        wm.BackColor = Color.White
        gm = fgBarwerttableau.Styles.Add("yellow")
        gm.BackColor = Color.Yellow
        'VERSCHIEDENES
        Try
            Rem TRY
            Text = ("Ratenkredit" & Programmname)

            ' With KeyPreview set, Form1_Keydown receives Enter before the focused control does.
            KeyPreview = True   'Pfeiltasten nach oben*unten
            Me.Location = New System.Drawing.Point(0, 0)   'damit Fenster in Mitte optimal
            Rem HELP LÖSUNG HELP-DATEI
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\KreditrechnerGe.chm"
            Me.Location = New System.Drawing.Point(0, 0)   'damit Fenster in Mitte optimal
            öffnenstart = True       'öffnen
            ' The result panels and the print and export commands stay hidden or disabled until
            ' einblenden is called.
            ausblenden()
            ' One shared text for the six cost-distribution combo boxes set below. It explains the
            ' three choices: interest spreading, immediate expense and equal instalments.
            Dim gm1 As String = "Die Auswahl steuert allein, wie die Kosten und Zinsen zeitlich verteilt werden." & vbCr &
                                "Die Auswahl beeinflußt nicht die Höhe der Raten oder Kosten." & vbCr & vbCr &
                                "Zins-Verteilung:" & vbCr &
                                "Die Gebühren/Kosten werden als Zinsaufwand behandelt. Sie werden gem. Zinsstaffelmethode über die Kreditlaufzeit verteilt." & vbCr &
                                "Sie werden im Tilgungsplan nicht gesondert dargestellt, sondern sind im Zinsaufwand enthalten." & vbCr &
                                "Es handelt sich um laufzeitabhängige Kosten." & vbCr & vbCr &
                                "sofortiger Aufwand:" & vbCr &
                                "Die Gebühren/Kosten werden der Darlehensschuld bei Auszahlung zugeschlagen. Es handelt sich um sofort abzugsfähigen Aufwand, der nicht laufzeitabhängig ist." & vbCr & vbCr &
                                "gleiche Raten:" & vbCr &
                                "Die Gebühren-Raten werden gesondert vom Zinsaufwand in gleichen Raten auf die Kreditlaufzeit verteilt." & vbCr &
                                "z.B. monatliche Kontoführungsgebühren, die in den Kreditkosten enthalten sind."


            ToolTip1.SetToolTip(Me.RDarlehensbetrag, "Es handelt sich um den Auszahlungsbetrag (ohne Gebühren und Zinskosten).")
            ToolTip1.SetToolTip(Me.Combo9, "p.m. : Zinssatz pro Monat = Standard bei Ratenkrediten!" & vbCr &
                                "p.a. : Zinssatz pro Jahr = 12 x Monatszins")
            ToolTip1.SetToolTip(Me.RZins, "Zinssatz in %")
            ToolTip1.SetToolTip(Me.RAnzahl, "Anzahl der Zahlungsraten. Die Raten enthalten Zinsen und Tilgung. Mit Zahlung der letzten Rate ist der Kredit getilgt.")
            ToolTip1.SetToolTip(Me.RBebkost, "Die Bearbeitungskosten in % werden berechnet auf Basis von Darlehensbetrag + Courtage." & vbCr &
                            "Sie werden der Anfangsschuld hinzugerechnet und über die monatlichen Ratenzahlungen mit getilgt.")
            ToolTip1.SetToolTip(Me.RCourtage, "Die Courtage in % wird berechnet auf Basis des Darlehensbetrages" & vbCr &
                            "Sie wird der Anfangsschuld hinzugerechnet und über die monatlichen Ratenzahlungen mit getilgt." & vbCr &
                            "Es handelt sich um verzinsliche Kosten.")

            ToolTip1.SetToolTip(Me.Combo11, gm1)
            ToolTip1.SetToolTip(Me.Combo14, gm1)
            ToolTip1.SetToolTip(Me.Combo15, gm1)
            ToolTip1.SetToolTip(Me.Combo17, gm1)
            ToolTip1.SetToolTip(Me.combo18, gm1)
            ToolTip1.SetToolTip(Me.combo19, gm1)
            ToolTip1.SetToolTip(Me.GroupBox20, "Optional / sofern bekannt:" & vbCr & vbCr &
                                   "Die Raten stehen fest. Die Kosten sind in den Raten enthalten." & vbCr &
                                   "Das Programm prüft, wie die Kosten zeitlich zu verteilen sind.")
            ToolTip1.SetToolTip(Me.DBetrag, "Es handelt sich um den Auszahlungsbetrag (ohne Gebühren und Zinskosten).")
            ToolTip1.SetToolTip(Me.BKosten, "Optional / sofern bekannt:" & vbCr & vbCr &
                                   "Die Raten stehen fest. Die Kosten sind in den Raten enthalten." & vbCr &
                                   "Das Programm prüft, wie die Kosten zeitlich zu verteilen sind.")
            ToolTip1.SetToolTip(Me.SOkosten, "Optional / sofern bekannt:" & vbCr & vbCr &
                                   "Die Raten stehen fest. Die Kosten sind in den Raten enthalten." & vbCr &
                                   "Das Programm prüft, wie die Kosten zeitlich zu verteilen sind.")
            ToolTip1.SetToolTip(Me.RVersicherung, "Optional / sofern bekannt:" & vbCr & vbCr &
                                   "Die Raten stehen fest. Die Versicherungskosten sind in den Raten enthalten." & vbCr &
                                   "Das Programm prüft, wie die Kosten zeitlich zu verteilen sind.")
            ToolTip1.SetToolTip(Me.fgRKredit, "Hier geben Sie die Kreditraten/Zahlungen ein:" & vbCr & vbCr &
                                "Zahlungsabstand: Hier können Sie auswählen, ob es sich um eine einmalige Zahlung oder aber wiederkehrende Zahlungen handelt." &
                                                vbCr & vbCr &
               "Anzahl (Zahlungen):" & vbCr & "Bei einmaliger Zahlung : Fest vorgegeben = 1" & vbCr &
               "keine Eingabe: regelmäßige Zahlungen bis zur Kredittilgung." & vbCr &
               "sonst = begrenzte Anzahl an Zahlungen.")
            ToolTip1.SetToolTip(Me.GroupBox15, "Standardvoreinstellung:" & vbCr &
                                "Die Gesamtsumme der Restschuldversicherungszahlungen erhöht die anfängliche Kreditschuld." & vbCr &
                                "D.h.: : Kostenverteilung = Sofortiger Aufwand")
            ToolTip1.SetToolTip(Me.Check3, "Die Zinsen werden in Abhängigkeit von der Laufzeit berechnet (Standard)." & vbCr & vbCr &
                                "keine Auswahl:" & vbCr &
                                "Die Zinsen werden unbahängig vom Beginn der Ratenzahlungen berechnet.")
            ToolTip1.SetToolTip(Me.Kredit, "Es handelt sich um den Auszahlungsbetrag (ohne Gebühren und Zinskosten).")
            ToolTip1.SetToolTip(Me.Zins_2, "Nominalzinssatz in % pro Monat. Entspricht 1/12 des Jahreszinssatzes !" & vbCr &
            "Bei Raten-/Konsumentenkrediten ist die Angabe als Monatszins üblich !")
            ToolTip1.SetToolTip(Me.Bearbeitungssatz, "Die Bearbeitungskosten in % werden berechnet auf Basis von Darlehensbetrag + Courtage." & vbCr &
                            "Sie werden der Anfangsschuld hinzugerechnet und über die monatlichen Ratenzahlungen mit getilgt.")
            ToolTip1.SetToolTip(Me.Rate, "Monatsrate")
            ToolTip1.SetToolTip(Me.Laufmona, "Laufzeit des Kredits in Monaten")
            Rem fgErgebnisKurz = Kurzergebnis
            Me.fgErgebnisKurz(1, 1) = "Darlehensbetrag"
            Me.fgErgebnisKurz(2, 1) = "Auszahlungsbetrag"
            Me.fgErgebnisKurz(3, 1) = "Zahlungen"
            Me.fgErgebnisKurz(4, 1) = "Zinsen"
            Me.fgErgebnisKurz(5, 1) = "Tilgungen"
            Me.fgErgebnisKurz(6, 1) = "Disagio"
            Me.fgErgebnisKurz(7, 1) = "Gebühren"
            Me.fgErgebnisKurz(8, 1) = "Restschuld"
            Me.fgErgebnisKurz(10, 1) = "LV-Raten"
            Me.fgErgebnisKurz(11, 1) = "LV-Ablaufleistung"
            Me.fgErgebnisKurz(13, 1) = "Inv.-Raten"
            Me.fgErgebnisKurz(14, 1) = "Inv.-Auszahlungen"
            Me.fgErgebnisKurz(16, 1) = "Nettodarlehensbetrag"
            Me.fgErgebnisKurz(17, 1) = "Restkreditversicherung"
            Me.fgErgebnisKurz(18, 1) = "+ Courtage"
            Me.fgErgebnisKurz(19, 1) = "= Finanzierungskosten"
            Me.fgErgebnisKurz(20, 1) = "+ Bearbeitungskosten"
            Me.fgErgebnisKurz(21, 1) = "+ Zinsen"
            Me.fgErgebnisKurz(22, 1) = "+ unverzinsliche Kosten"
            Me.fgErgebnisKurz(23, 1) = "Gesamtzahlungsbetrag"
            Me.fgErgebnisKurz(24, 1) = "Nominalzins"
            Me.fgErgebnisKurz(25, 1) = "Effektivzins"
            ' Row 0 and columns 0, 3, 4 and 5 get a size of 0, so only the label column and the
            ' right-aligned value column 2 show. These two add up to 220 of the grid's 245 pixels.
            With Me.fgErgebnisKurz
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).Height = 0
                .Cols(0).Width = 0
                .Cols(1).Width = 110
                .Cols(2).Width = 110
                .Cols(3).Width = 0
                .Cols(4).Width = 0
                .Cols(5).Width = 0
                .Width = 245
            End With
            Combo6.SelectedIndex = 0      'Monatsanzeige
            If Aufrufmodus = 0 Then   'Modus
                neu()
            End If
            ' Every column is first set to 60 wide, then columns 0, 7 and 8 are hidden. Column 19
            ' is formatted below, so fg must have at least 20 columns.
            For i = 1 To Me.fg.Cols.Count - 1
                Me.fg.Cols(i).Width = 60                                     'fg = Ratentilgung
            Next
            Me.fg.Cols(0).Width = 0
            Me.fg.Cols(7).Width = 0
            Me.fg.Cols(8).Width = 0
            For i = 5 To 19
                ' Two decimals with group separators. For example 1234.5 is shown as 1,234.50,
                ' with the separators of the current culture.
                Me.fg.Cols(i).Format = "##,##0.00"
            Next
            ' Visible column widths add up to 450 of the grid's 475 pixels. Column 0 is hidden, as
            ' in the other grids.
            With fgRKredit
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Cols(3).Width = 120
                .Cols(4).Width = 40
                .Cols(5).Width = 110
                .Width = 475
            End With
            Verwaltungladen()
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\KreditrechnerGe.chm"    'Andere Eingabe als Form1_Load
            Rem Info auf Statusbar und Versionscheck
            If syvibex = True Then
                Vollversionscheck()
                If Vollversion = False Then
                    ToolStripStatusLabel1.Text = "Testversion"
                Else
                    ' Reg(1) and Reg(2) are joined with a space after the fixed prefix.
                    ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
                End If
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub Form1_Keydown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Fokusfolge nach unten
        If e.KeyCode() = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of einblenden. Both switch the same six items, so a control added to one should
    ''' also be added to the other.
    ''' </summary>
    Private Sub ausblenden()   'Start
        Try
            Me.GroupBox2.Visible = False   'EG
            Me.GroupBox6.Visible = False
            Me.p.Enabled = False           'Export PDF
            Me.DruckenToolStripMenuItem1.Enabled = False
            Me.Export.Enabled = False
            Me.ToolStripExcel.Enabled = False
        Catch
            Me.TTs.Text = fehlertext
        End Try

    End Sub
    Private Sub einblenden()
        Try
            Me.GroupBox2.Visible = True   'EG
            Me.GroupBox6.Visible = True
            Me.p.Enabled = True           'Export PDF
            Me.DruckenToolStripMenuItem1.Enabled = True
            Me.Export.Enabled = True
            Me.ToolStripExcel.Enabled = True
        Catch
            Me.TTs.Text = fehlertext
        End Try
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        ' KNr is reset before every open from the menu.
        KNr = 0
        openmaker()
    End Sub
    Private Sub openmaker()             'Datei öffnen
        Dim ab As Integer
        Try
            OpenFileDialog1.Filter = "Kreditdateien (*.RAK)|*.RAK"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then  'Filter RAK 9.7.2022
                Dim Endung As String = OpenFileDialog1.FileName
                ' Mid$ takes the last four characters of the full path. The test ignores case,
                ' so a name ending in ".rak", which the dialog filter shows, is accepted as well.
                Endung = Mid$(Endung, Len(Endung) - 3, 4)
                ' openmoken records whether a usable file was chosen. It is False after a wrong
                ' extension or a cancelled dialog, and True once the extension check passes.
                If UCase(Endung) <> ".RAK" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .RAK sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    openmoken = False
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty
                    openmoken = True

                End If
                ' The file is read as comma-separated text into EG with the system's default
                ' encoding. Only then are Dateiname and öffnen given the chosen path.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = OpenFileDialog1.FileName
                ab = 4400
                öffnen()
            Else 'es wurde keine RAK-Datei gewählt
                openmoken = False
            End If
        Catch
            Me.TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Going by the calls, this handler runs speichern and the one with the suffix 1 runs
        ' speichernunter.
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSpeichern.Click
        Me.EG.Focus()
        speichern()
    End Sub
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click, ToolStripButtonNeu.Click
        ' The menu item and the toolbar button share this handler. Both run neuStepA, not the
        ' neu() called from laden.
        neuStepA()
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Close()
    End Sub
    Private Sub HilfeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HilfeToolStripMenuItem1.Click
        ' Sending F1 and waiting for it to be processed lets the HelpProvider open the .chm file
        ' whose path laden put into HelpNamespace.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
End Class
