' Exports, prints and previews the calculation results, and handles a few input-panel controls and
' dialog menu items. BerechnenAktion picks the result grid (fg, fgRAP, fgEfftableau,
' fgBarwerttableau, fgS or fgD), and fgErgebnisKurz is the summary grid. Druckart picks print
' dialog or preview, and table or summary. Each path first writes the form-level fields Fußzeile,
' Kopfzeile and Extra_Headline and only then hands the grid over, so these fields must be rebuilt
' before every output. Flag cells in column 1 of fgVW decide which footer parts appear, and
' fgVW(23,1) = "1" asks for an extra headline through the ÜbSchrift dialog.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the grid of the last calculation to Excel. The footer and header strings are built
    ''' first, then BerechnenAktion picks the grid: 1 fg, 3 fgRAP, 4 fgEfftableau, 5
    ''' fgBarwerttableau, 12 fgS, 10 fgD. Any other value builds the strings but exports nothing. A
    ''' failure in any step ends in a message box with the exception text.
    ''' </summary>
    Private Sub EXC() Handles TabelleToolStripMenuItem1.Click, ToolStripExcel.ButtonClick
        Try
            Dim DName As String
            DName = Dateiname

            Dim ÜbS As New ÜbSchrift
            Dim Berechnen1 As New BerechnenButton
            Fußzeile = ""
            ' Each non-empty flag cell adds one footer part: row 14 adds the file name after "&L",
            ' row 15 adds the value of row 2 on a new line, row 13 adds the value of row 11 after
            ' a dash, and row 16 adds its own value on a new line. With only rows 14 and 13 set,
            ' the footer reads "&L<name> - <row 11>".
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & DName
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)

            ' The fixed tail uses Excel header codes: &D inserts the date, &R moves to the right
            ' section, and &P/&N give the page number and page count. Firmenname follows on the
            ' next line.
            Fußzeile = Fußzeile & vbCr & "&D&RSeite: &P/&N" & vbCr & Firmenname
            ' Both strings are reset on every call because they are form fields shared with the
            ' PDF and print paths. Leftover text would otherwise end up inside the header built
            ' below.
            Kopfzeile = ""
            Extra_Headline = ""
            ' The headline dialog opens only when fgVW(23,1) holds "1". A headline of blanks fails
            ' the Trim test, so Kopfzeile stays empty and the finished header starts with an empty
            ' line before "Ratenkredit".
            If fgVW(23, 1) = "1" Then
                ÜbS.ShowDialog()
                If ÜbS.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbS.Plus_Headline.Text
                End If
                If Trim(Extra_Headline) <> "" Then
                    Kopfzeile = "&L" & Extra_Headline
                End If
            End If

            If BerechnenAktion = 1 Then
                Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit"
                ' The date column (column 2 in fg, column 1 in the other grids) is declared
                ' DateTime just before the grid is handed to the exporter.
                Me.fg.Cols(2).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
            ElseIf BerechnenAktion = 3 Then
                Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit"
                Me.fgRAP.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgRAP, Excel_Speicherort, True)
            ElseIf BerechnenAktion = 4 Then
                ' Appends the effective rate and its method, for example effzi 4.87 gives "... :
                ' Effektivzinssatz : 4.87 % / " followed by effmethode.
                Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit" & " " & " : Effektivzinssatz : " & effzi & " % / " & effmethode
                Me.fgEfftableau.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgEfftableau, Excel_Speicherort, True)
            ElseIf BerechnenAktion = 5 Then
                ' Barwert gets digit grouping and two decimals and BWZi five decimals, in the
                ' current culture's separators. For example, Barwert 12345.6 and BWZi 3.25 give
                ' "12,345.60 € / 3.25000%" under an English culture, and GB_combo5_Text follows.
                Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit" & "  : Barwert : " & Format(Barwert, "###,#0.00") & " € / " & Format(BWZi, "###,#0.00000") & "% /" & GB_combo5_Text
                Me.fgBarwerttableau.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgBarwerttableau, Excel_Speicherort, True)
            ElseIf BerechnenAktion = 12 Then
                Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit"
                Me.fgS.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgS, Excel_Speicherort, True)
            ElseIf BerechnenAktion = 10 Then
                Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit"
                ' fgD is handed over without a column type change.
                ExcelExport1.Excel_Export(fgD, Excel_Speicherort, True)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Excel export of the result, as 001 does it (ErgebnisToolStripMenuItem1_Click there).
    ''' </summary>
    Private Sub ErgebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErgebnisToolStripMenuItem1.Click
        Try
            Dim ÜbS As New ÜbSchrift
            ' Builds the footer the same way as EXC, but without Firmenname after the page part.
            ' The header always ends in the fixed title, and only fgErgebnisKurz is exported, with
            ' False as the third argument where EXC passes True.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & Dateiname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = ""
            Extra_Headline = ""
            If fgVW(23, 1) = "1" Then
                ÜbS.ShowDialog()
                If ÜbS.Plus_Headline.Text <> "" Then Extra_Headline = ÜbS.Plus_Headline.Text
                If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            End If
            Kopfzeile = "&L" & Kopfzeile & vbCr & "Ratenkredit"
            ExcelExport1.Excel_Export(fgErgebnisKurz, Excel_Speicherort, False)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' PDF export of the table of the last calculation (the grids of EXC), as 001's Export does it.
    ''' Any other BerechnenAktion exports nothing.
    ''' </summary>
    Private Sub Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.ButtonClick, TabelleToolStripMenuItem.Click
        Try
            ' pdf_Tabelle is 1 for the table export (the summary handler below sets 2) and is set
            ' before both preparation calls. They run before PdfExport, which reads Kopfzeile and
            ' Fußzeile as they stand at that point.
            pdf_Tabelle = 1
            Call pdf_Überschrift()
            Call Druckformatierung_pdf()
            Try
                ' Grids 1, 3, 12 and 10 are passed with Querformat True and one title row, and the
                ' two tableaus 4 and 5 with False and no title row.
                If BerechnenAktion = 1 Then
                    PdfExport(fg, True, 1)
                ElseIf BerechnenAktion = 3 Then
                    PdfExport(fgRAP, True, 1)
                ElseIf BerechnenAktion = 4 Then
                    PdfExport(fgEfftableau, False, 0)
                ElseIf BerechnenAktion = 5 Then
                    PdfExport(fgBarwerttableau, False, 0)
                ElseIf BerechnenAktion = 12 Then
                    PdfExport(fgS, True, 1)
                ElseIf BerechnenAktion = 10 Then
                    PdfExport(fgD, True, 1)
                End If
            Catch
                ' A failure inside the export raises no message box: the status label TTs is
                ' coloured and shows fehlertext. Errors from the preparation calls reach the outer
                ' handler instead.
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = fehlertext
            End Try
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ErgebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErgebnisToolStripMenuItem.Click
        Try
            ' Same order as the table export, but always for fgErgebnisKurz, with Querformat False
            ' and no title row.
            pdf_Tabelle = 2
            Call pdf_Überschrift()
            Call Druckformatierung_pdf()
            Try
                PdfExport(fgErgebnisKurz, False, 0)
            Catch
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = fehlertext
            End Try
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every 40th grid row starts a new PDF page (UserData "*"); the other rows lose their mark.
    ''' </summary>
    Private Sub PdfExport(ByVal Tabelle As C1FlexGrid, ByVal Querformat As Boolean, ByVal Titelzeilen As Integer)
        Dim i As Integer
        ' Resets the selection to the single cell (0,0) before the grid is rendered.
        Tabelle.Select(0, 0, 0, 0)
        Cursor = Cursors.WaitCursor
        For i = Tabelle.Rows.Fixed To Tabelle.Rows.Count - 1
            ' The loop starts at Rows.Fixed, so fixed rows keep their UserData, but the Mod test
            ' uses the absolute row index. With one fixed row and 100 rows, rows 40 and 80 get
            ' "*". Every other data row is set to Nothing, which clears marks left by an earlier
            ' export of the same grid.
            Tabelle.Rows(i).UserData = IIf(i Mod 40 = 0, "*", Nothing)
        Next i
        ' Header and footer come from the form fields, so they must be built before this call;
        ' Titelzeilen is passed on to Save.
        Dim pdf As New FlexPdfCreator(Tabelle, Kopfzeile, Fußzeile, Querformat)
        pdf.Save(Titelzeilen)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints or previews through C1FlexGrid's PrintGrid. Druckart below 3 prints the grid chosen
    ''' by BerechnenAktion (1 print dialog, 2 preview), and 3 or more prints fgErgebnisKurz. The
    ''' footer comes from Druckformatierung, and the header is rebuilt here with line feeds.
    ''' </summary>
    Private Sub drucken()
        Cursor = Cursors.WaitCursor
        ' Runs first so Fußzeile is ready. If it fails, it shows its own message and printing goes
        ' on with the footer as far as it was built.
        Druckformatierung()
        Dim PD As PrintDocument
        Dim Berechnen1 As New BerechnenButton
        Dim ÜbS As New ÜbSchrift
        ' Unlike the Excel path, the headline goes into Kopfzeile as plain text without a section
        ' code.
        Kopfzeile = ""
        Extra_Headline = ""
        If fgVW(23, 1) = "1" Then
            ÜbS.ShowDialog()
            If ÜbS.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbS.Plus_Headline.Text
            End If
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
        End If
        Try
            If Druckart < 3 Then
                If BerechnenAktion = 1 Then
                    ' PD is this grid's own PrintDocument, so the margins and orientation set
                    ' below apply to this grid's print job.
                    PD = Me.fg.PrintParameters.PrintDocument
                    With Me.fg.PrintParameters.PrintPreviewDialog
                        .Text = docname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    fg.Select(0, 0, 0, 0)
                    Me.fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With PD.DefaultPageSettings
                        ' Margins are in hundredths of an inch, so 50 is half an inch on the left
                        ' and 180 is 1.8 inches at the bottom. That leaves room for the footer,
                        ' which Druckformatierung builds from several line-feed-separated lines.
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & "Ratenkredit"
                    ' Druckart 1 opens the print dialog; any other value below 3, which the
                    ' handlers here set to 2, opens the preview.
                    If Druckart = 1 Then
                        Me.fg.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    Else
                        Me.fg.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End If

                ElseIf BerechnenAktion = 4 Then
                    PD = Me.fgEfftableau.PrintParameters.PrintDocument
                    With Me.fgEfftableau.PrintParameters.PrintPreviewDialog
                        .Text = docname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    fgEfftableau.Select(0, 0, 0, 0)
                    Me.fgEfftableau.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With PD.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    ' Same effective-rate suffix as the Excel header, joined with a line feed
                    ' instead of a carriage return.
                    Kopfzeile = Kopfzeile & vbLf & "Ratenkredit" & " : Effektivzinssatz : " & effzi & " % / " & effmethode
                    If Druckart = 1 Then
                        Me.fgEfftableau.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    Else
                        Me.fgEfftableau.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End If
                ElseIf BerechnenAktion = 5 Then
                    PD = Me.fgBarwerttableau.PrintParameters.PrintDocument
                    With Me.fgBarwerttableau.PrintParameters.PrintPreviewDialog
                        .Text = docname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    Me.fgBarwerttableau.Select(0, 0, 0, 0)
                    Me.fgBarwerttableau.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With PD.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    ' Same Barwert and BWZi formatting as the Excel header, for example "12,345.60
                    ' € / 3.25000%" for Barwert 12345.6 and BWZi 3.25 under an English culture.
                    Kopfzeile = Kopfzeile & vbLf & "Ratenkredit" & " : Barwert : " & Format(Barwert, "###,#0.00") & " € / " & Format(BWZi, "###,#0.00000") & "% /" & GB_combo5_Text
                    If Druckart = 1 Then
                        Me.fgBarwerttableau.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    Else
                        Me.fgBarwerttableau.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End If

                ElseIf BerechnenAktion = 12 Then

                    PD = Me.fgS.PrintParameters.PrintDocument
                    With Me.fgS.PrintParameters.PrintPreviewDialog
                        .Text = docname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    fgS.Select(0, 0, 0, 0)
                    Me.fgS.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With PD.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & "Ratenkredit"
                    If Druckart = 1 Then
                        Me.fgS.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    Else
                        Me.fgS.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End If

                ElseIf BerechnenAktion = 10 Then

                    PD = Me.fgD.PrintParameters.PrintDocument
                    With Me.fgD.PrintParameters.PrintPreviewDialog
                        .Text = docname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    fgD.Select(0, 0, 0, 0)
                    Me.fgD.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With PD.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & "Ratenkredit"
                    If Druckart = 1 Then
                        Me.fgD.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    Else
                        Me.fgD.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End If

                ElseIf BerechnenAktion = 3 Then
                    PD = Me.fgRAP.PrintParameters.PrintDocument
                    With Me.fgRAP.PrintParameters.PrintPreviewDialog
                        .Text = docname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    fgRAP.Select(0, 0, 0, 0)
                    Me.fgRAP.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With PD.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    ' fgRAP is printed with the longer title "Abgegrenzte Zinsen und Zinsaufwand",
                    ' while its Excel and PDF exports carry only "Ratenkredit".
                    Kopfzeile = Kopfzeile & vbLf & "Ratenkredit - Abgegrenzte Zinsen und Zinsaufwand"
                    If Druckart = 1 Then
                        Me.fgRAP.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    Else
                        Me.fgRAP.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End If
                End If
            Else
                ' The summary branch runs for Druckart 3 and above, whatever BerechnenAktion
                ' holds, and prints in portrait.
                PD = Me.fgErgebnisKurz.PrintParameters.PrintDocument
                With Me.fgErgebnisKurz.PrintParameters.PrintPreviewDialog
                    .Text = docname
                    .StartPosition = FormStartPosition.Manual
                    .WindowState = FormWindowState.Maximized
                End With
                fgErgebnisKurz.Select(0, 0, 0, 0)
                Me.fgErgebnisKurz.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                With PD.DefaultPageSettings
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = False
                End With
                Kopfzeile = Kopfzeile & vbLf & "Ratenkredit"
                ' Druckart 3 opens the print dialog; 4, set by the Ergebnis menu item, opens the
                ' preview.
                If Druckart = 3 Then
                    Me.fgErgebnisKurz.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Else
                    Me.fgErgebnisKurz.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                End If
            End If
            ' The status colour is cleared only when the print call returned without an exception.
            TTs.BackColor = Color.Empty
        Catch
            ' On failure the cursor is reset here as well, so it does not stay on the wait cursor
            ' while the label shows fehlertext.
            Cursor = Cursors.Default
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = fehlertext
        End Try
        ÜbS.Dispose()
        ' The dialog forms are disposed on both the success and failure paths, whether or not ÜbS
        ' was shown.
        Berechnen1.Dispose()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the footer for PrintGrid. Every part starts with a line feed, so the footer always
    ''' begins with an empty line. For example, with only row 15 set it is LF, the value of row 2,
    ''' LF, Firmenname, LF, then the date and page line.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            Dim DName As String
            DName = Dateiname
            Fußzeile = ""
            If CStr(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile & vbLf & DName
            If CStr(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(2, 1)
            If CStr(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If CStr(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(16, 1)
            Fußzeile = Fußzeile & vbLf & Firmenname
            ' FußzeileB keeps a copy of the footer before the date and page line are added.
            FußzeileB = Fußzeile
            ' In PrintGrid header and footer text, tabs separate left, centre and right sections,
            ' and {0} and {1} are filled with the page number and page count. The short date
            ' therefore sits at the left and, for example, "Seite 3 / 7" at the right of the last
            ' line.
            Fußzeile = Fußzeile & vbLf & Format(Date.Now, "d") & vbTab & vbTab & "Seite {0} / {1}"
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub DruckenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem1.Click
        ' Leaves Druckart as the last caller set it, so this item repeats the last kind of output
        ' and target.
        drucken()
    End Sub

    ''' <summary>
    ''' The toolbar button and Tabelle preview the table (Druckart 2), Ergebnis the result (4); the
    ''' preview prints from its own toolbar.
    ''' </summary>
    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick, TabelleToolStripMenuItem2.Click
        Druckart = 2
        drucken()
    End Sub
    Private Sub ErgebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErgebnisToolStripMenuItem2.Click
        Druckart = 4
        drucken()
    End Sub

    ''' <summary>
    ''' Enables the credit-insurance inputs to match the chosen option. RadioButton14 turns all of
    ''' them off, 15 allows only the monthly premium, and 16 allows the total sum together with
    ''' Combo15. With no button checked nothing changes.
    ''' </summary>
    Private Sub rbRK() Handles RadioButton14.CheckedChanged, RadioButton15.CheckedChanged, RadioButton16.CheckedChanged
        ' CheckedChanged fires on the button that was cleared as well as on the one that was
        ' checked. The chain reads only the final state, so both calls end with the same Enabled
        ' values.
        Try
            If RadioButton14.Checked Then
                RSVMonatsrate.Enabled = False
                RSVGesamtsumme.Enabled = False
                Combo15.Enabled = False
            ElseIf RadioButton15.Checked Then
                RSVMonatsrate.Enabled = True
                RSVGesamtsumme.Enabled = False
                Combo15.Enabled = False
            ElseIf RadioButton16.Checked Then
                RSVMonatsrate.Enabled = False
                RSVGesamtsumme.Enabled = True
                Combo15.Enabled = True
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 turns rate rounding off, 1 and 2 round the later instalments, and 3 and 4 round the
    ''' first instalments.
    ''' </summary>
    Private Sub Combo12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo12.SelectedIndexChanged
        Try
            ' SelectedIndex -1 (no selection) or any index above 4 matches no case and leaves
            ' Label63 and combo10 as they were.
            Select Case Combo12.SelectedIndex
                Case 0
                    Label63.Text = "Rundung der Raten"
                    Label63.Enabled = False
                    combo10.Enabled = False
                Case 1
                    Label63.Text = "Folgeraten runden auf"
                    Label63.Enabled = True
                    combo10.Enabled = True
                Case 2
                    Label63.Text = "Folgeraten runden auf"
                    Label63.Enabled = True
                    combo10.Enabled = True
                Case 3
                    Label63.Text = "Startraten runden auf"
                    Label63.Enabled = True
                    combo10.Enabled = True
                Case 4
                    Label63.Text = "Startraten runden auf"
                    Label63.Enabled = True
                    combo10.Enabled = True
            End Select
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    Private Sub Combo13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo13.SelectedIndexChanged
        Try
            ' Only one of the two group boxes stays in view: the other is moved to x = 30000, far
            ' outside the visible area. Indexes other than 0 and 1 leave both where they are.
            Select Case Combo13.SelectedIndex
                Case 0
                    GroupBox13.Location = New Drawing.Point(3, 30)
                    GroupBox19.Location = New Drawing.Point(30000, 38)
                Case 1
                    GroupBox13.Location = New Drawing.Point(30000, 38)
                    GroupBox19.Location = New Drawing.Point(3, 30)
            End Select
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    Private Sub VerwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwaltungToolStripMenuItem.Click
        Dim Verwaltung1 As New Verwaltung
        ' Shown modally, so this handler returns only after the dialog is closed.
        Verwaltung1.ShowDialog()
    End Sub

    Private Sub KalenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KalenderToolStripMenuItem.Click
        Dim Kalender As New Form3a
        ' Opened modally like the Verwaltung dialog.
        Kalender.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints fgEfftableau through the print dialog with the header "Effektivzinssatz  ", the
    ''' current Kopfzeile and effzi. Kopfzeile is not rebuilt here and holds whatever the last
    ''' export or print left in it. An empty Kopfzeile with effzi 4.87 gives "Effektivzinssatz
    ''' 4.87 %". Page margins and orientation are not set here.
    ''' </summary>
    Private Sub Effdarstellung()
        Try
            With Me.fgEfftableau.PrintParameters.PrintPreviewDialog
                ' Called inside the With block so Fußzeile is rebuilt before PrintGrid reads it.
                Druckformatierung()
                .Text = docname
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With
            fgEfftableau.Select(0, 0, 0, 0)
            Me.fgEfftableau.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            Me.fgEfftableau.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, "Effektivzinssatz  " & Kopfzeile & " " & effzi & " %", Fußzeile)
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

End Class
