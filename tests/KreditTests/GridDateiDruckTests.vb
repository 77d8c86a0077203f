Imports System.Drawing
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

''' <summary>
''' Typing into the input grids, .PKR/.RAK files, the settings file and the print preview, through
''' the forms' own handlers.
''' </summary>
Public Class GridDateiDruckTests

    ' Puts the cursor on the cell and types as a user's keystrokes arrive: each character as a
    ' KeyPress, Enter after each entry as a KeyDown (it moves across to the next cell).
    Private Shared Sub Tippe(ByVal fg As C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer, ParamArray eingaben() As String)
        ' The selection sets the cursor, so the key events that follow edit this cell.
        fg.Select(zeile, spalte, zeile, spalte)
        For Each eingabe In eingaben
            For Each c As Char In eingabe
                ' The protected OnKeyPress is called by name, one character at a time, as real
                ' typing would deliver it.
                Rufe(fg, "OnKeyPress", New KeyPressEventArgs(c))
            Next
            ' Enter moves the cursor right, so several entries fill neighbouring columns. For
            ' example, "010124" and "1234,5" go to columns 1 and 2.
            Rufe(fg, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Next
    End Sub

    ' A new form, shown and loaded.
    Private Shared Function Gezeigt(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        ' DoEvents lets the Load handlers run before the form is used.
        Application.DoEvents()
        Return f
    End Function

    ' Clicks a menu item; the file dialog it opens gets the file name and is accepted (Save/Open).
    Private Shared Sub MitDatei(ByVal f As Form, ByVal menü As String, ByVal dialog As String, ByVal datei As String)
        ' The file name is set on the form's own dialog, so accepting the dialog hands that name
        ' to the menu handler.
        Feld(f, dialog).FileName = datei
        ' AcceptButton is the dialog's default button, which is Save or Open depending on the
        ' dialog.
        MitDialogen(Sub() Feld(f, menü).PerformClick(), Sub(d) d.AcceptButton.PerformClick())
    End Sub

    ' Closes the form, answering "No" to the question whether to save.
    Private Shared Sub Schließe(ByVal f As Form)
        MitDialogen(Sub() f.Close(), Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "No").PerformClick())
    End Sub

    Private Shared Function Texte(ByVal fg As C1FlexGrid, ByVal zeile As Integer, ByVal spalten As Integer) As String()
        ' Reads columns 1 through spalten of one row as text; for example, spalten 2 reads columns
        ' 1 and 2.
        Return Enumerable.Range(1, spalten).Select(Function(c) CStr(fg(zeile, c))).ToArray()
    End Function

    <Fact>
    Public Sub Einzelkredit_öffnet_die_getippten_Eingaben_wieder()
        ' A GUID name keeps parallel or repeated runs from sharing a file.
        Dim datei = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".PKR")
        Dim vorher, nachher As New List(Of String)
        AufUI(Sub()
                  Dim f = Gezeigt(Of dorvoRix.Form1)()
                  Dim stilg As C1FlexGrid = Feld(f, "fgstilg")
                  Dim zins As C1FlexGrid = Feld(f, "fgzins")
                  Tippe(stilg, 1, 1, "010124", "1234,5")
                  ' Day 32 is rejected: the cell stays empty, takes the "red" style, and TTs shows
                  ' the error text.
                  Tippe(stilg, 2, 1, "320124")
                  Assert.Equal("", CStr(stilg(2, 1)))
                  Assert.Same(stilg.Styles("red"), stilg.GetCellRange(2, 1, 2, 1).Style)
                  Assert.Equal("Das eingegebene Datum war fehlerhaft", Feld(f, "TTs").Text)
                  ' A dotted short date such as "1.2.24" is normalised to "01.02.2024", as the
                  ' assertion at the end expects.
                  Tippe(zins, 1, 1, "1.2.24", "3,25")
                  ' The umlaut, ß and € check that non-ASCII text survives the file round trip.
                  Feld(f, "Bezeichnung").Text = "Haus Müllerstraße €"
                  vorher.AddRange(Texte(stilg, 1, 2).Concat(Texte(zins, 1, 2)))
                  vorher.Add(Feld(f, "Bezeichnung").Text)
                  MitDatei(f, "SpeichernUnterToolStripMenuItem1", "SaveFileDialog1", datei)
                  Schließe(f)

                  Dim g = Gezeigt(Of dorvoRix.Form1)()
                  MitDatei(g, "ÖffnenToolStripMenuItem", "OpenFileDialog1", datei)
                  ' After the file is opened, TTs shows its path.
                  Assert.Equal(datei, Feld(g, "TTs").Text)
                  nachher.AddRange(Texte(Feld(g, "fgstilg"), 1, 2).Concat(Texte(Feld(g, "fgzins"), 1, 2)))
                  nachher.Add(Feld(g, "Bezeichnung").Text)
                  g.Close()
              End Sub)
        IO.File.Delete(datei)
        Assert.Equal({"01.01.2024", "1234,5", "01.02.2024", "3,25", "Haus Müllerstraße €"}, vorher)
        Assert.Equal(vorher, nachher)
    End Sub

    <Fact>
    Public Sub Ratenkredit_öffnet_die_getippten_Raten_wieder()
        Dim datei = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".RAK")
        Dim vorher, nachher As New List(Of String)
        AufUI(Sub()
                  Dim f = Gezeigt(Of dLL_Ratenkredit.Form1)()
                  Feld(f, "Combo13").SelectedIndex = 1
                  Dim raten As C1FlexGrid = Feld(f, "fgRKredit")
                  ' Date, rate, interval (a typed character picks it from the list) and count; the
                  ' end date follows when the row is left.
                  Tippe(raten, 1, 1, "010124", "250,5", "1", "12")
                  Tippe(raten, 2, 1, "1.2.24")
                  Tippe(raten, 3, 1, "320124")
                  Assert.Equal("", CStr(raten(3, 1)))
                  Assert.Same(raten.Styles("red"), raten.GetCellRange(3, 1, 3, 1).Style)
                  Feld(f, "RKreditbezeichnung").Text = "Haus Müllerstraße €"
                  ' Row 1 is read in columns 1 to 5, including the derived end date, plus the date
                  ' in row 2.
                  vorher.AddRange(Texte(raten, 1, 5).Concat(Texte(raten, 2, 1)))
                  vorher.Add(Feld(f, "RKreditbezeichnung").Text)
                  MitDatei(f, "SpeichernUnterToolStripMenuItem1", "SaveFileDialog1", datei)
                  Schließe(f)

                  Dim g = Gezeigt(Of dLL_Ratenkredit.Form1)()
                  MitDatei(g, "ÖffnenToolStripMenuItem", "OpenFileDialog1", datei)
                  nachher.AddRange(Texte(Feld(g, "fgRKredit"), 1, 5).Concat(Texte(Feld(g, "fgRKredit"), 2, 1)))
                  nachher.Add(Feld(g, "RKreditbezeichnung").Text)
                  g.Close()
              End Sub)
        IO.File.Delete(datei)
        Assert.Equal({"01.01.2024", "250,5", "1 Monate", "12", "01.12.2024", "01.02.2024", "Haus Müllerstraße €"}, vorher)
        Assert.Equal(vorher, nachher)
    End Sub

    ' Saved and opened again, then a folder stands in the file's place: the next Speichern
    ' fails, and a typed entry still counts as not saved (closing asks again).
    <Fact>
    Public Sub Fehlgeschlagenes_Speichern_lässt_die_Eingaben_ungespeichert()
        Dim ungespeichert As New List(Of Boolean)
        AufUI(Sub()
                  For Each f As Form In {Gezeigt(Of dorvoRix.Form1)(), Gezeigt(Of dLL_Ratenkredit.Form1)()}
                      ' A GUID file name without extension is used, and the form stores it in
                      ' Dateiname.
                      MitDatei(f, "SpeichernUnterToolStripMenuItem1", "SaveFileDialog1", IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N")))
                      Dim datei As String = Feld(f, "Dateiname")
                      ' Opening the saved file makes that path the target of the plain Speichern
                      ' that follows.
                      MitDatei(f, "ÖffnenToolStripMenuItem", "OpenFileDialog1", datei)
                      IO.File.Delete(datei)
                      ' A folder now sits at the file's path, so writing the file there fails.
                      IO.Directory.CreateDirectory(datei)
                      Tippe(Feld(f, If(TypeOf f Is dorvoRix.Form1, "fgstilg", "fgRKredit")), 1, 1, "010124", "250,5")
                      ' The error message from the failed save is answered with its first button.
                      MitDialogen(Sub() Feld(f, "ToolStripButtonSpeichern").PerformClick(), Sub(d) d.Controls.OfType(Of Button)().First().PerformClick())
                      ' datenänderung must still be True, because the failed save left the typed
                      ' entry unsaved.
                      ungespeichert.Add(Feld(f, "datenänderung"))
                      Schließe(f)
                      ' The folder is removed only after the form is closed, since the close
                      ' dialog is answered first.
                      IO.Directory.Delete(datei)
                  Next
              End Sub)
        Assert.Equal({True, True}, ungespeichert)
    End Sub

    ' The settings file goes to a temp folder, which is removed afterwards; Professionell (the
    ' level of a first start) is set again at the end.
    <Fact>
    Public Sub Anwendungslevel_ist_nach_Verwaltungladen_noch_da()
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' The original paths are kept and restored in Finally, so other tests see the module's
        ' paths unchanged even when this one fails.
        Dim pfad = dorvoRix.Module1.appdatapath
        Dim datei = dorvoRix.Module1.dateiVerwaltung
        IO.Directory.CreateDirectory(ordner)
        dorvoRix.Module1.appdatapath = ordner
        dorvoRix.Module1.dateiVerwaltung = IO.Path.Combine(ordner, "VerwDBC")
        Dim geladen As String() = Nothing
        Try
            AufUI(Sub()
                      Dim f = Gezeigt(Of dorvoRix.Form1)()
                      dorvoRix.Module1.fgVW(2, 1) = "Meine Bank"
                      ' After this click, the reload below expects the name and level 2 back from
                      ' the file.
                      Feld(f, "EasyStandardToolStripMenuItem").PerformClick()
                      ' The in-memory values are cleared so that only Verwaltungladen can restore
                      ' them.
                      dorvoRix.Module1.fgVW(2, 1) = ""
                      dorvoRix.Module1.fgVW(24, 1) = "0"
                      dorvoRix.Module5.Situ2 = 0
                      dorvoRix.Module1.Verwaltungladen()
                      geladen = {CStr(dorvoRix.Module1.fgVW(24, 1)), CStr(dorvoRix.Module1.fgVW(2, 1)), CStr(dorvoRix.Module5.Situ2)}
                      Feld(f, "ProfessionellToolStripMenuItem").PerformClick()
                      f.Close()
                  End Sub)
        Finally
            dorvoRix.Module1.appdatapath = pfad
            dorvoRix.Module1.dateiVerwaltung = datei
            ' The recursive delete removes the settings file together with the folder.
            IO.Directory.Delete(ordner, True)
        End Try
        Assert.Equal({"2", "Meine Bank", "2"}, geladen)
    End Sub

    ' The bond index workbook (a real .xls, dates and numbers): the last row dated on or before
    ' the Ablösetermin fills fgWZins, row 1 one step below row 2 (2,10 - 0,30).
    <Fact>
    Public Sub Pfandbriefrenditen_kommen_aus_der_xls_Datei()
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim pfad = dorvoRix.Module1.appdatapath
        IO.Directory.CreateDirectory(ordner)
        Dim buch As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim blatt = buch.CreateSheet("PEX")
        Dim datum = buch.CreateCellStyle()
        ' Built-in format 14 is a short date format, so the cell reads back as a date rather than
        ' a plain number.
        datum.DataFormat = 14
        blatt.CreateRow(0).CreateCell(1).SetCellValue("Datum")
        For i = 1 To 2
            Dim zeile = blatt.CreateRow(i)
            zeile.CreateCell(1).SetCellValue(New Date(2019 + i, 1, 1))
            zeile.GetCell(1).CellStyle = datum
            For j = 2 To 11
                ' The value is i + 0.3·j + 0.5. Sheet row 1 therefore runs from 1 + 0.6 + 0.5 =
                ' 2.1 in column 2 up to 1 + 3.3 + 0.5 = 4.8 in column 11.
                zeile.CreateCell(j).SetCellValue(i + 0.3 * j + 0.5)
            Next
        Next
        Using datei = IO.File.Create(IO.Path.Combine(ordner, "PEX_Renditen_ab_1987.xls"))
            buch.Write(datei)
        End Using
        Dim renditen As Double() = Nothing
        Try
            dorvoRix.Module1.appdatapath = ordner
            AufUI(Sub()
                      Dim f = Gezeigt(Of dorvoRix.Form1)()
                      ' 15.06.2020 lies between the rows' dates of 01.01.2020 and 01.01.2021, so
                      ' sheet row 1 is the last row on or before it.
                      Feld(f, "Ablösetermin").Value = New Date(2020, 6, 15)
                      ' PEX_übernehmen is called directly by name.
                      Rufe(f, "PEX_übernehmen")
                      Dim wzins As C1FlexGrid = Feld(f, "fgWZins")
                      renditen = {CDbl(wzins(1, 2)), CDbl(wzins(2, 2)), CDbl(wzins(12, 2))}
                      Schließe(f)
                  End Sub)
        Finally
            dorvoRix.Module1.appdatapath = pfad
            IO.Directory.Delete(ordner, True)
        End Try
        Assert.Equal({1.8, 2.1, 4.8}, renditen)
    End Sub

    ' The computed schedule (10 % Tilgung: about a dozen pages) in the preview: every page is in
    ' landscape and holds rows of the table, text above its header row (the page header) and text
    ' below its last row (the footer). The preview opens through the form's own
    ' VorschauTilgungsplan.
    <Fact>
    Public Sub Vorschau_des_Tilgungsplans_zeigt_alle_Seiten_mit_Kopf_und_Fuß()
        Dim seiten As New List(Of String)
        AufUI(Sub()
                  Dim f = Gezeigt(Of dorvoRix.Form1)()
                  Feld(f, "Tzins").Value = 10
                  MitDialogen(Sub() Feld(f, "Berechnen").PerformClick(),
                              Sub(d)
                                  ' The Berechnen dialog is confirmed with OK; any other dialog is
                                  ' answered with its first button.
                                  If TypeOf d Is dorvoRix.BerechnenButton Then Feld(d, "OK_Button").PerformClick() Else d.Controls.OfType(Of Button)().First().PerformClick()
                              End Sub)
                  MitDialogen(Sub() Rufe(f, "VorschauTilgungsplan"),
                              Sub(d)
                                  Dim vorschau = CType(d, PrintPreviewDialog).PrintPreviewControl
                                  ' page_infos stays Nothing until the preview has rendered its
                                  ' pages, so messages are pumped until it is set.
                                  Do While Feld(vorschau, "page_infos") Is Nothing
                                      Application.DoEvents()
                                  Loop
                                  For Each seite As PreviewPageInfo In Feld(vorschau, "page_infos")
                                      Dim zeilen = Farbzeilen(seite.Image)
                                      ' kopf is the topmost pixel row in the header colour and
                                      ' ende the lowest row in LightGray; DefaultIfEmpty gives -1
                                      ' when a colour is absent, which the checks below treat as
                                      ' missing.
                                      Dim kopf = zeilen(SystemColors.Control.ToArgb()).DefaultIfEmpty(-1).Min()
                                      Dim ende = zeilen(Color.LightGray.ToArgb()).DefaultIfEmpty(-1).Max()
                                      Dim schrift = zeilen(Color.Black.ToArgb())
                                      ' A page is landscape when it is wider than high. It gets
                                      ' "Kopf" when dark text lies above the header row, and "Fuß"
                                      ' when dark text lies below the lowest LightGray row.
                                      seiten.Add(If(seite.Image.Width > seite.Image.Height, "quer", "hoch") &
                                                 If(kopf > 0 AndAlso schrift.Any(Function(y) y < kopf), " Kopf", "") &
                                                 If(ende > 0 AndAlso schrift.Any(Function(y) y > ende), " Fuß", ""))
                                  Next
                                  ' Closing the preview ends the dialog, so the helper call can
                                  ' return.
                                  d.Close()
                              End Sub)
                  Schließe(f)
              End Sub)
        ' About a dozen pages are expected; the range allows for different fonts and page sizes.
        Assert.InRange(seiten.Count, 5, 30)
        Assert.All(seiten, Sub(s) Assert.Equal("quer Kopf Fuß", s))
    End Sub

    ' For the grid's colours and black (any dark pixel): the rows of the page that hold them.
    Private Shared Function Farbzeilen(ByVal bild As Image) As Dictionary(Of Integer, List(Of Integer))
        ' LockBits in 32bppArgb yields four bytes per pixel, so the copy into punkte gives one
        ' ARGB Integer per pixel at index y·Width + x.
        Dim daten = CType(bild, Bitmap).LockBits(New Rectangle(Point.Empty, bild.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim punkte(bild.Width * bild.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(daten.Scan0, punkte, 0, punkte.Length)
        ' The pixels have already been copied, so the bitmap can be unlocked before the scan.
        CType(bild, Bitmap).UnlockBits(daten)
        Dim zeilen As New Dictionary(Of Integer, List(Of Integer))
        For Each farbe In {SystemColors.Control, Color.LightGray, Color.Black}
            zeilen(farbe.ToArgb()) = New List(Of Integer)
        Next
        For y = 0 To bild.Height - 1
            For Each farbe In zeilen.Keys.ToList()
                For x = 0 To bild.Width - 1
                    Dim p = Color.FromArgb(punkte(y * bild.Width + x))
                    ' For black, any pixel with all three channels below 90 counts, which catches
                    ' anti-aliased text. Exit For records each row at most once per colour.
                    If p.ToArgb() = farbe OrElse (farbe = Color.Black.ToArgb() AndAlso p.R < 90 AndAlso p.G < 90 AndAlso p.B < 90) Then
                        zeilen(farbe).Add(y)
                        Exit For
                    End If
                Next
            Next
        Next
        Return zeilen
    End Function
End Class
