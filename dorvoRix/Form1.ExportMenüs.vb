' Handles the menu, toolbar and context-menu commands that export the form's grids as PDF or Excel
' and that print them. For the table PDF, one grid is chosen by Tableauart and Combo6, and its
' rows are marked with page breaks in UserData. The grid then goes to FlexPdfCreator together with
' the shared Kopfzeile and Fußzeile strings. Exporting or printing the result grid is wrapped
' between Ergebnis_Voreinstellung, which sets rows to height 20, and Ergebnis_Nacheinstellung,
' which collapses rows to height 0 again, so the two must always run as a pair. Export errors show
' in the TTs status field, and errors outside the export go to a message box.
Imports C1.C1Excel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Variablendeklaration "

#End Region

#Region " Menüstreifen "
    ''' <summary>
    ''' Table PDF export. The value 1 in pdf_Tabelle separates this path from the result export,
    ''' which sets 2, before the shared heading and footer routines run.
    ''' </summary>
    Private Sub TabelleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelleToolStripMenuItem.Click
        Try
            ' The inner Catch colours TTs salmon, so it is reset first to stop an earlier error
            ' highlight from staying through a successful export.
            TTs.BackColor = Color.Empty          ' Liste aufräumen
            pdf_Tabelle = 1
            pdf_Überschrift()                   'Überschriftstext
            Druckformatierung_pdf()             'Fußzeile
            Try

#Region "Tableauart"
                ' Only Tableauart 0 produces a PDF; any other value leaves the outer If without
                ' doing anything and without a message.
                If Tableauart = 0 Then          ' Zins und 2 Tilgungstableau
                    ' The grid is chosen by Combo6: 0 or 2 use fg, 3 fgV, 5 fgRAP, 6 fgEfftableau,
                    ' 7 fgBarwerttableau, 8 fgS, 9 fgSt. Every other index, including 1, 4, values
                    ' above 9 and -1 for no selection, falls through to fgD.
                    If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then
                        ' Collapses any cell selection to cell 0,0 before the grid is handed to
                        ' the PDF creator.
                        fg.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 

                        ' Every row whose index is a multiple of 40 gets "*" as its page-break
                        ' mark. Example: with one fixed row and 100 rows, rows 40 and 80 are
                        ' marked.
                        seitewechsel = 40
                        ' The column mark tests k Mod Cols.Count while k only runs from Cols.Fixed
                        ' to Count-1. A result of 0 is therefore possible only for k = 0 when
                        ' there are no fixed columns. Example: 6 columns with 1 fixed gives k =
                        ' 1..5, none divisible by 6, so no column is marked.
                        seiten_k = fg.Cols.Count
                        For j = fg.Rows.Fixed To fg.Rows.Count - 1
                            ' Rows that are not break rows are set to Nothing, so marks left from
                            ' an earlier export of the same grid, which may have had a different
                            ' row count, do not carry over.
                            fg.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fg.Cols.Fixed To fg.Cols.Count - 1
                            ' Every scanned column is written, so this loop also clears older
                            ' column marks.
                            fg.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next

                        Dim pdf As FlexPdfCreator
                        ' fg, fgV, fgRAP, fgS, fgSt and fgD are built with True and saved with
                        ' Save(1). fgEfftableau, fgBarwerttableau and the result grid use False
                        ' with Save(0); keep each flag matched with its Save argument when adding
                        ' a branch.
                        pdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                        pdf.Save(1)
                        ' Resets the cursor on success; the Catch below does the same on failure.
                        Cursor = Cursors.Default

                        '########################################################################################################################
                    ElseIf Combo6.SelectedIndex = 3 Then
                        fgV.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 

                        seitewechsel = 40
                        seiten_k = fgV.Cols.Count
                        For j = fgV.Rows.Fixed To fgV.Rows.Count - 1
                            fgV.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgV.Cols.Fixed To fgV.Cols.Count - 1
                            fgV.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next

                        Dim pdf As FlexPdfCreator
                        pdf = New FlexPdfCreator(fgV, Kopfzeile, Fußzeile, True)
                        pdf.Save(1)
                        Cursor = Cursors.Default
                        '########################################################################################################################
                    ElseIf Combo6.SelectedIndex = 5 Then
                        fgRAP.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 
                        seitewechsel = 40
                        seiten_k = fgRAP.Cols.Count
                        For j = fgRAP.Rows.Fixed To fgRAP.Rows.Count - 1
                            fgRAP.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgRAP.Cols.Fixed To fgRAP.Cols.Count - 1
                            fgRAP.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next
                        Dim pdf As FlexPdfCreator
                        pdf = New FlexPdfCreator(fgRAP, Kopfzeile, Fußzeile, True)
                        pdf.Save(1)
                        Cursor = Cursors.Default
                    ElseIf Combo6.SelectedIndex = 6 Then
                        fgEfftableau.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 
                        seitewechsel = 40
                        seiten_k = fgEfftableau.Cols.Count
                        For j = fgEfftableau.Rows.Fixed To fgEfftableau.Rows.Count - 1
                            fgEfftableau.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgEfftableau.Cols.Fixed To fgEfftableau.Cols.Count - 1
                            fgEfftableau.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next
                        Dim pdf As FlexPdfCreator
                        ' Unlike most other table branches, this grid is passed with False and
                        ' saved with Save(0).
                        pdf = New FlexPdfCreator(fgEfftableau, Kopfzeile, Fußzeile, False)
                        pdf.Save(0)
                        Cursor = Cursors.Default

                        '########################################################################################################################
                    ElseIf Combo6.SelectedIndex = 7 Then
                        fgBarwerttableau.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 

                        seitewechsel = 40
                        seiten_k = fgBarwerttableau.Cols.Count
                        For j = fgBarwerttableau.Rows.Fixed To fgBarwerttableau.Rows.Count - 1
                            fgBarwerttableau.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgBarwerttableau.Cols.Fixed To fgBarwerttableau.Cols.Count - 1
                            fgBarwerttableau.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next

                        Dim pdf As FlexPdfCreator
                        pdf = New FlexPdfCreator(fgBarwerttableau, Kopfzeile, Fußzeile, False)
                        pdf.Save(0)
                        Cursor = Cursors.Default
                    ElseIf Combo6.SelectedIndex = 8 Then
                        fgS.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 
                        seitewechsel = 40
                        seiten_k = fgS.Cols.Count
                        For j = fgS.Rows.Fixed To fgS.Rows.Count - 1
                            fgS.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgS.Cols.Fixed To fgS.Cols.Count - 1
                            fgS.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next
                        Dim pdf As FlexPdfCreator
                        pdf = New FlexPdfCreator(fgS, Kopfzeile, Fußzeile, True)
                        pdf.Save(1)
                        Cursor = Cursors.Default
                    ElseIf Combo6.SelectedIndex = 9 Then
                        fgSt.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer    'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 
                        seitewechsel = 40
                        seiten_k = fgSt.Cols.Count
                        For j = fgSt.Rows.Fixed To fgSt.Rows.Count - 1
                            fgSt.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgSt.Cols.Fixed To fgSt.Cols.Count - 1
                            fgSt.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next
                        Dim pdf As FlexPdfCreator
                        pdf = New FlexPdfCreator(fgSt, Kopfzeile, Fußzeile, True)
                        pdf.Save(1)
                        Cursor = Cursors.Default
                    Else
                        'Else-Zweig sonst alle Tilgungstableaus konstante Zahlung, Annuität und Anfangstilgungfix
                        fgD.Select(0, 0, 0, 0)
                        Cursor = Cursors.WaitCursor
                        Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                        Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 

                        seitewechsel = 40
                        seiten_k = fgD.Cols.Count
                        For j = fgD.Rows.Fixed To fgD.Rows.Count - 1
                            fgD.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                        Next
                        For k = fgD.Cols.Fixed To fgD.Cols.Count - 1
                            fgD.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                        Next

                        Dim pdf As FlexPdfCreator
                        pdf = New FlexPdfCreator(fgD, Kopfzeile, Fußzeile, True)
                        pdf.Save(1)
                        Cursor = Cursors.Default
                    End If

                End If
#End Region

            Catch
                ' Errors during marking or PDF creation show the shared fehlertext in the status
                ' field, not the exception text. Failures in pdf_Überschrift or
                ' Druckformatierung_pdf reach the outer Catch and show a message box instead.
                Cursor = Cursors.Default
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = fehlertext
            End Try
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Result PDF export. The result grid's hidden rows are raised to height 20 before the PDF is
    ''' built and collapsed again afterwards, on both the success path and the error path.
    ''' </summary>
    Private Sub ErgebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErgebnisToolStripMenuItem.Click
        Try
            ' Must come before the PDF is created, because rows at height 0 would be missing from
            ' the output.
            Ergebnis_Voreinstellung()
            TTs.BackColor = Color.Empty          ' Liste aufräumen
            pdf_Tabelle = 2                      'Einstellung Ergebnis 
            pdf_Überschrift()                    'Überschriftstext
            Druckformatierung_pdf()              'Fußzeile
            Try
                'Erstellung des PDF Dokuments
                fgErgebnisKurz.Select(0, 0, 0, 0)
                Cursor = Cursors.WaitCursor
                Dim seitewechsel, j, k As Integer     'Seiten umbruch Zeile u Spalte
                Dim seiten_j, seiten_k As Integer       'Seiten=Gesamtanzahl 

                seitewechsel = 40
                seiten_k = fgErgebnisKurz.Cols.Count
                For j = fgErgebnisKurz.Rows.Fixed To fgErgebnisKurz.Rows.Count - 1
                    fgErgebnisKurz.Rows(j).UserData = IIf((j Mod seitewechsel = 0), "*", Nothing)
                Next
                For k = fgErgebnisKurz.Cols.Fixed To fgErgebnisKurz.Cols.Count - 1
                    fgErgebnisKurz.Cols(k).UserData = IIf((k Mod seiten_k = 0), "*", Nothing)
                Next

                Dim pdf As FlexPdfCreator
                pdf = New FlexPdfCreator(fgErgebnisKurz, Kopfzeile, Fußzeile, False)
                pdf.Save(0)
                Cursor = Cursors.Default
                ' Restores the on-screen row layout after saving; the Catch repeats this so a
                ' failed export does not leave the grid expanded.
                Ergebnis_Nacheinstellung()
            Catch
                Cursor = Cursors.Default
                Ergebnis_Nacheinstellung()
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = fehlertext
            End Try
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        ' The toolbar button and the context-menu table entry both go through EXC, so both produce
        ' the same Excel export.
        EXC()
    End Sub
#End Region

#Region " Kontextmenü "
    Private Sub TabelleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelleToolStripMenuItem1.Click
        EXC()                                               'Excel Export  
    End Sub

    ''' <summary>
    ''' Result Excel export. The footer and header strings use Excel page-setup codes: &amp;L for
    ''' the left section, &amp;R for the right section, &amp;D for the date, &amp;P for the page
    ''' number and &amp;N for the page count.
    ''' </summary>
    Private Sub ErgebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErgebnisToolStripMenuItem1.Click
        Try
            ' Using disposes the heading dialog even when the export throws.
            Using dlg As New ÜbSchrift
                With dlg
                    Dim k As Integer
                    Dim zeile As String
                    Dim schrift_winkel As Integer

                    Ergebnis_Voreinstellung()
                    ' fgVW rows 13 to 16 act as switches in column 1: when a cell is non-empty,
                    ' the matching text is appended to the footer. The filename is used for row
                    ' 14, row 2 for row 15, row 11 for row 13, and row 16 is both the switch and
                    ' the text.
                    zeile = Dateiname                                       'Excel&Schriftgröße alle Zeilen 
                    Fußzeile = ""
                    ' Example: if only row 14 is filled, the footer becomes "&L" plus the
                    ' filename, a carriage return, then "&D&RSeite: &P/&N".
                    If Convert.ToString(fgVW(14, 1)) <> "" Then             'Pfad und Dateiname ausschreiben
                        Fußzeile = ("&L" & zeile)
                    End If
                    If Convert.ToString(fgVW(15, 1)) <> "" Then             'Anwender 
                        Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
                    End If
                    If Convert.ToString(fgVW(13, 1)) <> "" Then             ' Firma
                        Fußzeile = Fußzeile + " - " + fgVW(11, 1)
                    End If
                    If Convert.ToString(fgVW(16, 1)) <> "" Then             ' Kommentar
                        Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
                    End If
                    Fußzeile = Fußzeile & vbCr & "&D" & "&R" & "Seite: " & "&P" & "/" & "&N"
                    ' Both strings are cleared first so a headline from an earlier export cannot
                    ' leak into this one when the dialog is skipped.
                    Extra_Headline = ""
                    Kopfzeile = ""
                    ' The headline dialog appears only when fgVW(23,1) is exactly "1". Otherwise
                    ' Kopfzeile stays empty until the line below.
                    If fgVW(23, 1) = "1" Then                     'Header EXCEL
                        .ShowDialog()
                        If Not .Plus_Headline.Text = "" Then
                            Extra_Headline = .Plus_Headline.Text
                        End If
                        ' A headline made only of spaces is ignored here, even though it was
                        ' copied into Extra_Headline above.
                        If Not Trim(Extra_Headline) = "" Then
                            Kopfzeile = "&L" & (Extra_Headline)
                        End If
                    End If

                    ' The combo1 text and Bezeichnung are always added as a second header line,
                    ' after the optional extra headline.
                    Kopfzeile = "&L" & Kopfzeile & vbCr & combo1.Text & " " & Bezeichnung.Text
                    ' Finally collapses the rows again even if Excel_Export throws; the exception
                    ' then goes on to the outer Catch.
                    Try
                        With fgErgebnisKurz
                            Excel_Export(fgErgebnisKurz, Excel_Speicherort, False)
                        End With
                    Finally
                        Ergebnis_Nacheinstellung()
                    End Try
                End With
            End Using
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        ' The toolbar print button and the table preview item both set Druckart 1, so they behave
        ' the same; 2 is direct printing, and 3 and 4 are the result variants below.
        Druckart = 1                                                      'Drucken formatieren                          
        Druckformatierung()
        drucken()
    End Sub
    Private Sub TabelleVorschauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelleVorschauToolStripMenuItem.Click
        Druckart = 1
        Druckformatierung()
        drucken()
    End Sub
    Private Sub TabelleDirektdruckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelleDirektdruckToolStripMenuItem.Click
        Druckart = 2
        Druckformatierung()
        drucken()
    End Sub
#Region " Ergebnis drucken "
    ''' <summary>
    ''' With BerechnenAktion 2 and Combo9 index 0 or 1, every row from 1 to the end is shown.
    ''' Otherwise only rows 1–10 and from 19 onward are set to 20, and rows 11–18 keep their current
    ''' height. Row 0 is never touched. The Else branch needs at least 11 rows.
    ''' </summary>
    Private Sub Ergebnis_Voreinstellung()
        If BerechnenAktion = 2 And Combo9.SelectedIndex < 2 Then
            For i = 1 To fgErgebnisKurz.Rows.Count - 1
                fgErgebnisKurz.Rows(i).Height = 20                              'Zahlungsbetrag anzeigen
            Next

        Else                                                                    'Zahlungsbetrag ausblenden
            For i = 1 To 10
                fgErgebnisKurz.Rows(i).Height = 20
            Next
            For i = 19 To fgErgebnisKurz.Rows.Count - 1
                fgErgebnisKurz.Rows(i).Height = 20
            Next
        End If
    End Sub
    ''' <summary>
    ''' Must test the same condition as Ergebnis_Voreinstellung; if BerechnenAktion or Combo9
    ''' changes between the two calls, the wrong rows are collapsed. Rows from 25 onward are always
    ''' hidden, so the grid needs at least 25 rows. Example: with 30 rows and the condition true,
    ''' rows 1–29 are shown for output, then 17–29 are hidden, leaving rows 1–16 on screen.
    ''' </summary>
    Private Sub Ergebnis_Nacheinstellung()
        If BerechnenAktion = 2 And Combo9.SelectedIndex < 2 Then
            For i = 17 To 24                                                   'Zahlungsbetrag anzeigen
                fgErgebnisKurz.Rows(i).Height = 0
            Next

        Else                                                                    'Zahlungsbetrag ausblenden
            ' In this branch row 10, which Voreinstellung showed, is hidden again, so the screen
            ' keeps only rows 1–9.
            For i = 10 To 24
                fgErgebnisKurz.Rows(i).Height = 0
            Next
        End If
        For i = 25 To fgErgebnisKurz.Rows.Count - 1
            fgErgebnisKurz.Rows(i).Height = 0
        Next
    End Sub
    ''' <summary>
    ''' Result preview: the rows are expanded only while Druckformatierung and drucken run, and are
    ''' collapsed again afterwards.
    ''' </summary>
    Private Sub ErgebnisVorschauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErgebnisVorschauToolStripMenuItem.Click
        Druckart = 3
        Ergebnis_Voreinstellung()
        Druckformatierung()
        drucken()
        Ergebnis_Nacheinstellung()
    End Sub
    Private Sub ERgebnisDirektdruckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ERgebnisDirektdruckToolStripMenuItem.Click
        ' Direct print of the result uses the same expand, print and collapse order as the
        ' preview, with Druckart 4.
        Druckart = 4
        Ergebnis_Voreinstellung()
        Druckformatierung()
        drucken()
        Ergebnis_Nacheinstellung()
    End Sub
#End Region
End Class
