' Exports whichever result grid matches the Combo6 view to Excel, with a page header and footer
' built from the form and from settings cells in fgVW, and holds the smaller form handlers. The
' menu handlers write a level value into fgVW, save it, then reload and redisplay. Other handlers
' fetch a yield file, copy one dated row of it into fgWZins, open web pages, preview grids for
' printing, sync unit labels and edit the quick memo.
Imports System.Math
Imports System.IO
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1Input
Imports System.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global Druckparameter"
#End Region

#Region "Excel-Export"
    Private Sub EXC()
        Try
            Dim Ü As New ÜbSchrift
            ' Fußzeile and Kopfzeile use Excel header codes: &L and &R start the left and right
            ' sections, &D is the date, &P/&N is page and page count, and Chr(13) breaks the line.
            Dim p As String = Dateiname
            Fußzeile = ""
            ' Each footer part is added only when its flag cell in fgVW is non-empty. If only row
            ' 14 is set, the footer is "&L" + Dateiname, a line break, &D, then "&R Seite: &P/&N",
            ' a line break and Firmenname. Without row 14 there is no leading &L.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + p
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            ' The flag is row 13, but the text appended is row 11.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: &P/&N" + Chr(13) + Firmenname
            Kopfzeile = ""
            Extra_Headline = ""
            ' The extra headline dialog appears only when fgVW(23, 1) is exactly "1". If it is
            ' left blank, Kopfzeile stays empty and every branch below starts the header with an
            ' empty first line.
            If fgVW(23, 1) = "1" Then
                Ü.ShowDialog()
                If Ü.Plus_Headline.Text <> "" Then Extra_Headline = Ü.Plus_Headline.Text
                If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            End If
            ' Each branch sets its header, exports one grid and exits. Index 1, and any index not
            ' listed, falls through to fgD at the end.
            If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text
                ' The date column is typed as DateTime before export so Excel gets its values as
                ' dates. fgDis and fgD get no such retyping.
                fg.Cols(2).DataType = GetType(System.DateTime)
                Excel_Export(fg, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 3 Then
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " " + Combo9.Text
                fgV.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgV, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 4 Then
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " " + Combo9.Text
                Excel_Export(fgDis, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 5 Then
                ' Only when BerechnenAktion is 3 does the RAP header say Disagioabgrenzung. Any
                ' other value labels it as tax saving and its present value.
                If BerechnenAktion = 3 Then
                    Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " : Disagioabgrenzung"
                Else
                    Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " : Steuerersparnis und Barwert Steuerersparnis"
                End If
                fgRAP.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgRAP, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 6 Then
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " : Effektivzinssatz : " & effzi & " % / " & effmethode
                fgEfftableau.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgEfftableau, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 7 Then
                ' Format output follows the current culture. For example, Barwert 12345.6 gives
                ' 12,345.60 with English separators and 12.345,60 with German ones, and BWzi is
                ' shown to five decimals.
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " : Barwert : " + Format(Barwert, "###,#0.00") + " € / " + Format(BWzi, "###,#0.00000") + "% /" + GB_combo5_Text
                fgBarwerttableau.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgBarwerttableau, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 8 Then
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text
                fgS.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgS, Excel_Speicherort, True)
                Exit Sub
            End If
            If Combo6.SelectedIndex = 9 Then
                ' ComboW.Text is built into the format string, so it prints as a unit after the
                ' amount.
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text + " : Steuerersparnis : " + Format(Steuerersparnis, "###,#0.00 " + ComboW.Text)
                fgSt.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgSt, Excel_Speicherort, True)
                Exit Sub
            End If
            Kopfzeile = "&L" + Kopfzeile + Chr(13) + combo1.Text + " " + Bezeichnung.Text
            Excel_Export(fgD, Excel_Speicherort, True)
        Catch ex As Exception

            ' Any failure during header building or export only shows a message box, and nothing
            ' is retried.
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' KeyPreview is turned off while QE has focus, so the form's own key handling does not see
    ''' keys typed into the memo. It is turned back on when focus leaves.
    ''' </summary>
    Private Sub QE_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QE.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub QE_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QE.LostFocus
        Me.KeyPreview = True
    End Sub
#Region "Zugangsschutz"

    Private Sub ToolStripButton2_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.ButtonClick
        ' The level value must be saved to dateiVerwaltung before Verwaltungladen runs, because
        ' the reload reads that file back. Verwaltung_Darstellung then applies the reloaded value.
        fgVW(24, 1) = "1"
        fgVW.SaveGrid(dateiVerwaltung, FileFormatEnum.Excel, FileFlags.AsDisplayed)
        Verwaltungladen()
        Verwaltung_Darstellung()
    End Sub
    Private Sub EasyStandardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EasyStandardToolStripMenuItem.Click
        fgVW(24, 1) = "2"
        fgVW.SaveGrid(dateiVerwaltung, FileFormatEnum.Excel, FileFlags.AsDisplayed)
        Verwaltungladen()
        Verwaltung_Darstellung()
    End Sub
    Private Sub EasyMaximalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EasyMaximalToolStripMenuItem.Click
        fgVW(24, 1) = "1"
        fgVW.SaveGrid(dateiVerwaltung, FileFormatEnum.Excel, FileFlags.AsDisplayed)
        Verwaltungladen()
        Verwaltung_Darstellung()
    End Sub
    Private Sub ProfessionellToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfessionellToolStripMenuItem.Click
        fgVW(24, 1) = "0"
        fgVW.SaveGrid(dateiVerwaltung, FileFormatEnum.Excel, FileFlags.AsDisplayed)
        Verwaltungladen()
        Verwaltung_Darstellung()

    End Sub
    ''' <summary>
    ''' The Verwaltung dialog is modal, so the display refreshes only after it closes.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim f As New Verwaltung
        f.ShowDialog()
        Verwaltung_Darstellung()

    End Sub
#End Region


#Region "Forward"
    ' Forward-Rates
    Private Sub PEX_Datei_downloaden()
        Try
            ' DownloadFile overwrites this path under appdatapath. The inner catch covers a
            ' network failure or a file locked by an open workbook, and shows a hint plus the raw
            ' error. The outer catch reports anything else.
            Dim Datei As String = appdatapath + "\PEX_Renditen_ab_1987.xls"
            Dim URL As String
            URL = "http://www.pfandbrief.de/d/internet.nsf/0/051348945197FC09C12576660045E5B7/$FILE/PEX_Renditen_ab_1987.xls"
            Dim dw As New WebClient
            Try

                dw.DownloadFile(URL, Datei)

            Catch ex As Exception
                Dim mgb = MsgBox("Stellen Sie eine Verbindung zum Internet her und schließen Sie ggf. die Excel-Datei PEX_Renditen_ab1987.xls.", , "Datei schließen")
                MessageBox.Show(ex.Message.ToString(), "Info")

            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Info")
        End Try
    End Sub
    Private Sub PEX_übernehmen()
        Cursor = Cursors.WaitCursor
        Dim fgPEX As New C1FlexGrid
        ' The yield table comes from CPath and is scanned from the last row upward. The first row
        ' dated on or before Ablösetermin is copied, then the loop stops. If no row qualifies,
        ' fgWZins is left unchanged. A date cell that cannot be converted raises an exception that
        ' this method does not handle.
        fgPEX.LoadExcel(CPath)
        For i = fgPEX.Rows.Count - 1 To 1 Step -1
            If CDate(fgPEX(i, 1)) <= Ablösetermin.Value Then
                fgWZins(2, 2) = CDbl(fgPEX(i, 2))
                fgWZins(3, 2) = CDbl(fgPEX(i, 3))
                fgWZins(3, 2) = CDbl(fgPEX(i, 3))
                fgWZins(4, 2) = CDbl(fgPEX(i, 4))
                fgWZins(5, 2) = CDbl(fgPEX(i, 5))
                fgWZins(6, 2) = CDbl(fgPEX(i, 6))
                fgWZins(7, 2) = CDbl(fgPEX(i, 7))
                fgWZins(8, 2) = CDbl(fgPEX(i, 8))
                fgWZins(9, 2) = CDbl(fgPEX(i, 9))
                fgWZins(10, 2) = CDbl(fgPEX(i, 10))
                fgWZins(11, 2) = CDbl(fgPEX(i, 11))
                fgWZins(12, 2) = CDbl(fgPEX(i, 11))
                ' Row 1 is extrapolated one step below row 2 using the gap from row 2 to row 3.
                ' For example, 2.0 and 2.5 give a gap of 0.5 and a row 1 value of 1.5. The gap is
                ' held as Single, so some precision is lost.
                Dim hilf1 As Single = fgWZins(3, 2) - fgWZins(2, 2)
                fgWZins(1, 2) = CDbl(fgWZins(2, 2) - hilf1)
                For j = 1 To 12
                    runden(fgWZins(j, 2), 5)
                Next


                Exit For
            End If

        Next
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Process.Start with a web address opens it in the default browser. A failure is swallowed,
    ''' and only the cursor is reset.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Cursor = Cursors.WaitCursor
            Process.Start("http://www.faz.net/f30/finanzen/renten.aspx")
            Cursor = Cursors.Default
        Catch
            Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Cursor = Cursors.WaitCursor
            Process.Start("http://www.pfandbrief.org/cms/_internet.nsf/tindex/en_82.htm")
            Cursor = Cursors.Default
        Catch
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Cursor = Cursors.WaitCursor
            Process.Start("http://www.bundesbank.de/download/statistik/stat_geldmarkts.pdf")
            Cursor = Cursors.Default
        Catch
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim Quelle_hilf As String
        Dim Teil1 As String = "http://www.bundesbank.de/download/volkswirtschaft/kapitalmarktstatistik/"
        Dim Teil3 As String = "/kapitalmarktstatistik"
        Dim Teil2_Jahr As String = CStr(Year(Today))
        ' Targets the previous month. In January the month becomes 0, so it switches to 12 and the
        ' year drops by one.
        Dim Teil2_Monat As String = CStr(Month(Today) - 1)
        If CDbl(Teil2_Monat) = 0 Then
            Teil2_Monat = CStr(12)
            Teil2_Jahr = CStr(CDbl(Teil2_Jahr) - 1)
        End If
        ' Single-digit months get a leading zero, so month 2 becomes "02". The address is the
        ' base, the year folder, the fixed segment, then MMYYYY.pdf.
        If CInt(Teil2_Monat) < 10 Then Teil2_Monat = Trim("0" + Teil2_Monat)
        Dim Teil2 As String = Trim(Teil2_Monat + Teil2_Jahr + ".pdf")
        Quelle_hilf = Teil1 + Teil2_Jahr + Teil3 + Teil2
        Process.Start(Quelle_hilf)


    End Sub
#End Region

#Region "Druckvorschau Drucken Aktion beschleunigen"
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' These width, height and fixed-column changes are made to the on-screen fg itself and
        ' stay after the preview closes.
        For i = 0 To fg.Cols.Count - 1
            fg.Cols(i).Width = 60
        Next
        fg.Cols.Fixed = 0
        For i = 0 To fg.Rows.Count - 1
            fg.Rows(i).Height = 20
        Next
        With fg.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            Dim pd As System.Drawing.Printing.PrintDocument = fg.PrintParameters.PrintDocument
            With pd.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch, so 1 leaves almost no
                ' border.
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With
        fg.PrintGrid("", PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Column 0 is left out of the number format, and only columns 1 onward get two decimals
        ' with thousands grouping.
        For i = 1 To fgRAP.Cols.Count - 1
            fgRAP.Cols(i).Format = "##,##0.00"
        Next

        For i = 0 To fgRAP.Cols.Count - 1
            fgRAP.Cols(i).Width = 100
        Next
        fgRAP.Cols.Fixed = 0
        For i = 0 To fgRAP.Rows.Count - 1
            fgRAP.Rows(i).Height = 20
        Next
        With fgRAP.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            Dim pd As System.Drawing.Printing.PrintDocument = fgRAP.PrintParameters.PrintDocument
            With pd.DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With
        fgRAP.PrintGrid("", PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub
#End Region


#Region "Stützzinsen"
    ' Stützzinsen
    Private Sub RatenAnpassung_combo()
        ' When RadioButton1 is off, combo11 is reset to its first entry before being locked. A
        ' later read therefore never sees a stale choice.
        If RadioButton1.Checked = True Then
            combo11.Enabled = True
        Else
            combo11.SelectedIndex = 0
            combo11.Enabled = False
        End If
    End Sub
#End Region


    Private Sub ComboW_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboW.SelectedIndexChanged
        ' The same ComboW text later serves as the unit suffix in the index 9 export header.
        Label24.Text = ComboW.Text
        Label25.Text = ComboW.Text
        Label17.Text = ComboW.Text
        Label19.Text = ComboW.Text
    End Sub


#Region "Quick-Memo"
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Dim frm As New Notizblock
        ' Notiz_string is set before the note dialog opens. Afterwards, whatever the dialog's QE
        ' holds replaces the memo text, even if it is empty.
        Notiz_string = QE.Text
        frm.ShowDialog()
        QE.Text = frm.QE.Text

    End Sub


#End Region



End Class
