Imports C1.Win.C1FlexGrid
Imports NPOI.HSSF.UserModel
Imports dorvoRix.Module1

''' <summary>
''' Excel and PDF export, the headline dialog, the settings dialog and the launcher's
''' Gesamtprojekt, each through the forms' own handlers. Files go to a folder of the test's own.
''' </summary>
Public Class ExportTests
    ''' <summary>
    ''' Shared, so every test in the class uses the same folder. CreateDirectory returns the folder
    ''' when it already exists, so files from earlier runs can still be there; that is why the tests
    ''' delete their target file before exporting.
    ''' </summary>
    Private Shared ReadOnly Ordner As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "KreditExportTests")).FullName

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor runs before every test and
    ''' points the module's global paths into the shared folder.
    ''' </summary>
    Public Sub New()
        appdatapath = Ordner
        ' This path has no extension; the Excel tests open it with ".xls" appended once the export
        ' has run.
        Excel_Speicherort = IO.Path.Combine(Ordner, "Export")
        dateiVerwaltung = IO.Path.Combine(Ordner, "VerwDBC")
    End Sub

    ' Answers the save dialog as a user does: the file name typed in, then Save.
    Private Shared Sub Speichern(ByVal d As Form, ByVal datei As String)
        ' The whole control tree is flattened because the dialog's name box and buttons can sit
        ' inside nested containers rather than directly on the form.
        Dim alle = Steuerelemente(d)
        ' The editable name box is the first combo in DropDown style. First throws when none is
        ' found, which fails the test instead of clicking blindly.
        alle.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = datei
        ' The button is matched by its caption, so this only works while the dialog's button reads
        ' "Save".
        alle.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>
    ''' The walk is depth first and pre-order: each control comes before its children, so First
    ''' returns the outermost match.
    ''' </summary>
    Private Shared Function Steuerelemente(ByVal c As Control) As List(Of Control)
        Dim liste As New List(Of Control)
        For Each k As Control In c.Controls
            liste.Add(k)
            liste.AddRange(Steuerelemente(k))
        Next
        Return liste
    End Function

    ' The PDF's pages as text (pdftotext of poppler-utils).
    Private Shared Function Seiten(ByVal datei As String) As String()
        ' -layout keeps each printed line together with its spacing, which the regex checks rely
        ' on. The trailing "-" sends the text to stdout, and reading stdout requires
        ' UseShellExecute False.
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & datei & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
        ' The output is read completely before WaitForExit, so the child can never block on a full
        ' pipe.
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Each page ends in a form feed, so the trailing one is trimmed before the split. For
        ' example, "A\fB\f" becomes "A\fB", which splits into two pages with no empty third
        ' element.
        Return text.TrimEnd(ControlChars.FormFeed, ControlChars.Lf).Split(ControlChars.FormFeed)
    End Function

    <Fact>
    Public Sub Excel_Tabelle_schreibt_den_Tilgungsplan_mit_dem_Anwender_in_der_Fußzeile()
        Dim datei = Excel_Speicherort & ".xls"
        Dim plan As C1FlexGrid = Nothing
        ' File.Delete does nothing for a missing file. Removing the old export ensures the file
        ' opened below was written by this run.
        IO.File.Delete(datei)
        AufUI(Sub()
                  Dim f = Berechnet("rb1")
                  ' Cell (2,1) is the value the footer assertion looks for later.
                  fgVW(2, 1) = "Erika Mustermann"
                  fgVW(15, 1) = "1"
                  fgVW(23, 1) = ""
                  ' Excel is not on these machines: the failed open is reported, the file stays.
                  MitDialogen(Sub() Feld(f, "TabelleToolStripMenuItem1").PerformClick(),
                              Sub(d) d.Controls.OfType(Of Button)().First().PerformClick())
                  ' View Kurz: the schedule is fgS (Combo6 index 8).
                  plan = Feld(f, "fgS")
                  ' plan keeps the grid object after the form closes; its cells are read after
                  ' AufUI returns.
                  f.Close()
              End Sub)
        ' FileMode.Open throws when the export wrote nothing, so a missing file fails the test
        ' here.
        Using s As New IO.FileStream(datei, IO.FileMode.Open)
            Dim blatt = New HSSFWorkbook(s).GetSheetAt(0)
            ' Only the shown columns, side by side; fgS holds the dates in column 1, Zahlung in 3.
            Dim gezeigt = Enumerable.Range(0, plan.Cols.Count).Where(Function(c) plan.Cols(c).Width > 0).ToList()
            Assert.Equal(gezeigt.Select(Function(c) CStr(plan(0, c))), blatt.GetRow(0).Cells.Select(Function(z) z.StringCellValue))
            ' IndexOf maps grid columns 1 and 3 to their sheet columns. If either column were
            ' hidden the result would be -1, and GetCell would find no cell.
            Dim datum = gezeigt.IndexOf(1), zahlung = gezeigt.IndexOf(3)
            ' Rows 1, 3 and 100 sample the start and a later part of the plan; row 100 requires
            ' the schedule to have at least 101 rows.
            For Each i In {1, 3, 100}
                Assert.Equal(CDate(plan(i, 1)), CDate(blatt.GetRow(i).GetCell(datum).DateCellValue))
                Assert.Equal(CDbl(plan(i, 3)), blatt.GetRow(i).GetCell(zahlung).NumericCellValue)
            Next
            Assert.Equal("##,##0.00", blatt.GetRow(3).GetCell(zahlung).CellStyle.GetDataFormatString())
            ' LastRowNum is zero-based, so adding 1 gives the sheet's row count, header row
            ' included, which must equal the grid's row count.
            Assert.Equal(plan.Rows.Count, blatt.LastRowNum + 1)
            Assert.Contains("Erika Mustermann", blatt.Footer.Left)
            ' Only the first line of the right footer is compared; &P and &N are Excel's
            ' page-number and page-count codes.
            Assert.Equal("Seite: &P/&N", blatt.Footer.Right.Split(ControlChars.Lf)(0))
            Assert.True(blatt.PrintSetup.Landscape)
        End Using
    End Sub

    <Fact>
    Public Sub Export_Ergebnis_schreibt_die_Kurzübersicht_mit_der_Überschrift_ins_PDF()
        Dim datei = IO.Path.Combine(Ordner, "Ergebnis.pdf")
        IO.File.Delete(datei)
        AufUI(Sub()
                  Dim f = Berechnet("rb1")
                  ' With this cell set to "1" the headline dialog appears before the save dialog,
                  ' so the handler below tells the two dialogs apart by type.
                  fgVW(23, 1) = "1"
                  MitDialogen(Sub() Feld(f, "ErgebnisToolStripMenuItem").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dorvoRix.ÜbSchrift Then
                                      Element(Of TextBox)(d, "Plus_Headline").Text = "Angebot Müller"
                                      Element(Of Button)(d, "OK_Button").PerformClick()
                                  Else
                                      ' Any dialog that is not the headline dialog is taken to be
                                      ' the save dialog and is given the file name.
                                      Speichern(d, datei)
                                  End If
                              End Sub)
                  f.Close()
              End Sub)
        ' A PDF file starts with the four characters "%PDF".
        Assert.Equal("%PDF", IO.File.ReadAllText(datei).Substring(0, 4))
        ' Assert.Single fails unless exactly one page exists, and returns that page.
        Dim seite = Assert.Single(Seiten(datei))
        Assert.Contains("Angebot Müller", seite)
        ' " +" accepts whatever spacing -layout puts between the label and the amount; the amount
        ' uses German formatting, with a dot for thousands and a comma for decimals.
        Assert.Matches("Darlehensbetrag +100\.000,00 €", seite)
        Assert.Contains("© syvibex-soft", seite)
    End Sub

    <Fact>
    Public Sub Abbrechen_im_Überschriftdialog_lässt_die_Überschrift_weg()
        Dim datei = Excel_Speicherort & ".xls"
        AufUI(Sub()
                  Dim f = Berechnet("rb1")
                  fgVW(23, 1) = "1"
                  MitDialogen(Sub() Feld(f, "ErgebnisToolStripMenuItem1").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dorvoRix.ÜbSchrift Then
                                      Element(Of TextBox)(d, "Plus_Headline").Text = "Angebot Müller"
                                      Element(Of Button)(d, "Cancel_Button").PerformClick()
                                  Else
                                      ' The message shown after the export is answered with its
                                      ' first button.
                                      d.Controls.OfType(Of Button)().First().PerformClick()
                                  End If
                              End Sub)
                  f.Close()
              End Sub)
        Using s As New IO.FileStream(datei, IO.FileMode.Open)
            Dim blatt = New HSSFWorkbook(s).GetSheetAt(0)
            ' After Cancel, the left header holds only a line feed followed by the loan type with
            ' a trailing space; nothing comes before the line feed.
            Assert.Equal(vbLf & "Annuitätendarlehen ", blatt.Header.Left)
            ' Portrait, unlike the landscape schedule in the first test.
            Assert.False(blatt.PrintSetup.Landscape)
        End Using
    End Sub

    ' Ratenkredit's present-value table in Excel: the header names the method picked in the
    ' Berechnen dialog.
    <Fact>
    Public Sub Ratenkredit_Barwert_in_Excel_nennt_die_gewählte_Methode()
        Dim datei = Excel_Speicherort & ".xls"
        IO.File.Delete(datei)
        AufUI(Sub()
                  Dim r As New dLL_Ratenkredit.Form1
                  r.Show()
                  ' DoEvents lets the form's Load and Shown handlers finish before the test
                  ' touches its controls.
                  Application.DoEvents()
                  fgVW(23, 1) = ""
                  MitDialogen(Sub() Feld(r, "Berechnen").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dLL_Ratenkredit.BerechnenButton Then
                                      ' rb5 together with item 2 of Combo5 is the choice whose
                                      ' method name the header must end with.
                                      Feld(d, "rb5").Checked = True
                                      Feld(d, "Combo5").SelectedIndex = 2
                                      Feld(d, "OK_Button").PerformClick()
                                  Else
                                      d.Controls.OfType(Of Button)().First().PerformClick()
                                  End If
                              End Sub)
                  MitDialogen(Sub() Feld(r, "TabelleToolStripMenuItem1").PerformClick(), Sub(d) d.Controls.OfType(Of Button)().First().PerformClick())
                  r.Close()
              End Sub)
        Using s As New IO.FileStream(datei, IO.FileMode.Open)
            ' Only the end of the left header is checked, so any text before the method name is
            ' allowed.
            Assert.EndsWith("% /AIDB ISMA", New HSSFWorkbook(s).GetSheetAt(0).Header.Left)
        End Using
    End Sub

    ' fgEfftableau: 904 payment rows, "*" on every 40th row; each page fits more than 40 rows, so
    ' the pages break at the marks alone, and each page has the footer.
    ' 001's effective-rate tableau (portrait) and 003's plan of 120 rates (landscape, whose rows
    ' would fill a page after 36): 40 rows a page, each page from one marked row to the next.
    <Fact>
    Public Sub PDF_Seiten_brechen_an_den_markierten_Zeilen_um()
        ' dateien(k) and tabellen(k) belong together: index 0 is the rate tableau, index 1 the
        ' rate plan.
        Dim dateien = {IO.Path.Combine(Ordner, "Effektivzins.pdf"), IO.Path.Combine(Ordner, "Ratenplan.pdf")}
        Dim tabellen(1) As C1FlexGrid
        For Each datei In dateien
            IO.File.Delete(datei)
        Next
        AufUI(Sub()
                  Dim f = Berechnet("rb4")
                  fgVW(23, 1) = ""
                  MitDialogen(Sub() Feld(f, "TabelleToolStripMenuItem").PerformClick(), Sub(d) Speichern(d, dateien(0)))
                  tabellen(0) = Feld(f, "fgEfftableau")
                  f.Close()
                  Dim r As New dLL_Ratenkredit.Form1
                  r.Show()
                  Application.DoEvents()
                  ' 120 rates give the 122 grid rows asserted after the UI block.
                  Feld(r, "RAnzahl").Value = 120
                  fgVW(23, 1) = ""
                  MitDialogen(Sub() Feld(r, "Berechnen").PerformClick(),
                              Sub(d) CType(If(TypeOf d Is dLL_Ratenkredit.BerechnenButton, Feld(d, "OK_Button"), d.Controls.OfType(Of Button)().First()), Button).PerformClick())
                  MitDialogen(Sub() Feld(r, "TabelleToolStripMenuItem").PerformClick(), Sub(d) Speichern(d, dateien(1)))
                  tabellen(1) = Feld(r, "fg")
                  r.Close()
              End Sub)
        Assert.Equal(122, tabellen(1).Rows.Count)
        For k = 0 To 1
            Dim pdf = Seiten(dateien(k))
            Dim tableau = tabellen(k)
            ' The date sits in column k+1: column 1 of the tableau and column 2 of the plan. The
            ' format matches the dates as they appear in the PDF text.
            Dim datum = Function(i As Integer) CDate(tableau(i, k + 1)).ToString("dd.MM.yyyy")
            ' There is one page for every 40 data rows, rounded up. For the plan, 122 rows give
            ' 121 \ 40 + 1 = 4 pages.
            Assert.Equal((tableau.Rows.Count - 1) \ 40 + 1, pdf.Length)
            Assert.All(pdf, Sub(s) Assert.Contains("© syvibex-soft", s))
            ' Row 39 is the last row on page 1 and row 40 opens page 2; rows 79 and 80 check the
            ' next break the same way.
            Assert.Contains(datum(39), pdf(0))
            Assert.DoesNotContain(datum(40), pdf(0))
            Assert.Contains(datum(40), pdf(1))
            Assert.Contains(datum(79), pdf(1))
            Assert.DoesNotContain(datum(80), pdf(1))
        Next
    End Sub

    ' Needs the grid stand-in's Excel SaveGrid/LoadGrid and Verwaltungladen reading Excel (other
    ' branches): passes once those are merged.
    <Fact>
    Public Sub Einstellungen_OK_ändert_fgVW_und_übersteht_Verwaltungladen()
        AufUI(Sub()
                  Dim f As New dorvoRix.Form1
                  f.Show()
                  Application.DoEvents()
                  MitDialogen(Sub() Feld(f, "VerwaltungToolStripMenuItem").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dorvoRix.Verwaltung Then
                                      Element(Of TextBox)(d, "Anwender").Text = "Max Muster"
                                      Element(Of ComboBox)(d, "Anwendungslevel").SelectedIndex = 2
                                      ' Clicked after this answer, so a message that OK shows is answered too.
                                      d.BeginInvoke(New Action(AddressOf Element(Of Button)(d, "OK_Button").PerformClick))
                                  Else
                                      d.Controls.OfType(Of Button)().First().PerformClick()
                                  End If
                              End Sub)
                  f.Close()
              End Sub)
        Assert.Equal("Max Muster", fgVW(2, 1))
        ' The in-memory values are cleared so that only reloading from the settings file can bring
        ' them back.
        fgVW(2, 1) = ""
        fgVW(24, 1) = "0"
        Verwaltungladen()
        Assert.Equal("Max Muster", CStr(fgVW(2, 1)))
        ' The level picked as item 2 must come back both in row 24 and in Situ2.
        Assert.Equal("2", CStr(fgVW(24, 1)))
        Assert.Equal(2, dorvoRix.Module5.Situ2)
    End Sub

    <Fact>
    Public Sub Gesamtprojekt_startet_KreditrechnerB()
        Dim gestartet As Process = Nothing
        AufUI(Sub()
                  Dim start As New Kredit_Gesamt.Form1
                  start.Show()
                  Application.DoEvents()
                  ' Button2 is the button that should start the separate calculator process.
                  Element(Of Button)(start, "Button2").PerformClick()
                  start.Close()
              End Sub)
        ' The loop polls up to 50 times at 200 ms intervals, which is about 10 seconds for the
        ' process to appear.
        For i = 1 To 50
            gestartet = Process.GetProcesses().FirstOrDefault(Function(p) Befehlszeile(p).Contains("KreditrechnerB.exe"))
            If gestartet IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(gestartet)
        ' The started process is killed so it does not outlive the test.
        gestartet.Kill()
    End Sub

    Private Shared Function Befehlszeile(ByVal p As Process) As String
        Try
            ' /proc/<pid>/cmdline holds the NUL-separated arguments, so Contains finds the exe
            ' name in any of them. A process that has exited or cannot be read throws, and an
            ' empty string is returned for it.
            Return IO.File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch
            Return ""
        End Try
    End Function
End Class
