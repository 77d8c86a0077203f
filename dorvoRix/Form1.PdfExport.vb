' Exports one of the form's FlexGrid tables to PDF when the Export button is clicked. The handler
' first runs the form's PDF setup routines. Then, only when Tableauart is 0, it picks a grid by
' Combo6's selected index, marks every fortieth row in that grid's UserData, and hands the grid
' with Kopfzeile and Fußzeile to FlexPdfCreator, which saves it. Every branch repeats the same
' steps on a different grid. Errors while exporting the grid are reported in TTs, and earlier
' errors in a message box.
Imports System.Data.OleDb

Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf

Imports System
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Two nested Try blocks split error reporting: failures in the setup steps surface through
    ''' MsgBox, while failures while building or saving the PDF are shown in the TTs field.
    ''' </summary>
    Private Sub Export_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Export.ButtonClick

        Try

            ' pdf_Tabelle is set and both setup routines run before any grid is touched, so they
            ' also run when Tableauart is not 0 and nothing is exported.
            pdf_Tabelle = 1
            Call pdf_Überschrift()
            Call Druckformatierung_pdf()

            ' Clears a highlight left by an earlier failed export; the inner Catch sets the colour
            ' again if this attempt fails.
            TTs.BackColor = Color.Empty

            Try

                ' Any other Tableauart value skips the export without a message or any change to
                ' TTs.
                If Tableauart = 0 Then

                    ' Indices 0 and 2 share the fg grid. Index 1 and any index not listed below,
                    ' including -1 when nothing is selected, fall through to the final Else and
                    ' export fgD.
                    If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then  ' Leasingtilgungstableau

                        ' Collapses any user selection to the top-left cell before the grid is
                        ' handed to the PDF creator.
                        fg.Select(0, 0, 0, 0)
                        ' The wait cursor is reset at the end of each branch or in the inner
                        ' Catch, so both the success path and the error path restore it.
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fg.Cols.Count
                        For i = fg.Rows.Fixed To fg.Rows.Count - 1
                            ' Rows whose index is a multiple of 40 get "*" and all others get
                            ' Nothing, which also erases marks from an earlier export. Example:
                            ' with 1 fixed row and 95 rows, rows 40 and 80 are marked; row 0 is
                            ' fixed and never visited.
                            fg.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fg.Cols.Fixed To fg.Cols.Count - 1
                            ' Because j stays below Cols.Count, j Mod spaltenzahl is 0 only for j
                            ' = 0, which the loop reaches only when the grid has no fixed column.
                            ' Example: 8 columns with 1 fixed gives j = 1 to 7, none divisible by
                            ' 8, so every column's UserData becomes Nothing.
                            fg.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        ' The creator receives the grid together with the header and footer texts.
                        ' Save writes the document, so any error it raises lands in the inner
                        ' Catch.
                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 3 Then 'Jahresbarwerttableau (Leasingtilgung)

                        ' Same steps as the fg branch, applied to fgV.
                        fgV.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgV.Cols.Count
                        For i = fgV.Rows.Fixed To fgV.Rows.Count - 1
                            fgV.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgV.Cols.Fixed To fgV.Cols.Count - 1
                            fgV.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgV, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 4 Then ' Disagio-Tableau

                        fgDis.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgDis.Cols.Count
                        For i = fgDis.Rows.Fixed To fgDis.Rows.Count - 1
                            fgDis.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgDis.Cols.Fixed To fgDis.Cols.Count - 1
                            fgDis.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgDis, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 5 Then ' RAP-Tableau (Disagio)

                        fgRAP.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgRAP.Cols.Count
                        For i = fgRAP.Rows.Fixed To fgRAP.Rows.Count - 1
                            fgRAP.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgRAP.Cols.Fixed To fgRAP.Cols.Count - 1
                            fgRAP.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgRAP, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 6 Then ' Efferktivzins-Tableau (4.Vergleichsinstrument)

                        fgEfftableau.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgEfftableau.Cols.Count
                        For i = fgEfftableau.Rows.Fixed To fgEfftableau.Rows.Count - 1
                            fgEfftableau.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgEfftableau.Cols.Fixed To fgEfftableau.Cols.Count - 1
                            fgEfftableau.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        ' Each branch pairs True with Save(1) or False with Save(0). This branch
                        ' and the fgBarwerttableau branch are the only ones using False and 0.
                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgEfftableau, Kopfzeile, Fußzeile, False)
                        pdf_Export.Save(0)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 7 Then ' Barwerttableau (4.Vergleichsinstrument)

                        fgBarwerttableau.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgBarwerttableau.Cols.Count
                        For i = fgBarwerttableau.Rows.Fixed To fgBarwerttableau.Rows.Count - 1
                            fgBarwerttableau.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgBarwerttableau.Cols.Fixed To fgBarwerttableau.Cols.Count - 1
                            fgBarwerttableau.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgBarwerttableau, Kopfzeile, Fußzeile, False)
                        pdf_Export.Save(0)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 8 Then ' Sondertilgungstableau (Barwert)

                        fgS.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgS.Cols.Count
                        For i = fgS.Rows.Fixed To fgS.Rows.Count - 1
                            fgS.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgS.Cols.Fixed To fgS.Cols.Count - 1
                            fgS.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgS, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    ElseIf Combo6.SelectedIndex = 9 Then ' Strukturierungstableau (Sondertilgung)

                        fgSt.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgSt.Cols.Count
                        For i = fgSt.Rows.Fixed To fgSt.Rows.Count - 1
                            fgSt.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgSt.Cols.Fixed To fgSt.Cols.Count - 1
                            fgSt.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgSt, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    Else

                        ' Fallback branch for fgD, reached for every index not handled above.
                        fgD.Select(0, 0, 0, 0)
                        Me.Cursor = Cursors.WaitCursor

                        Dim i, j, spaltenzahl, seitewechsel As Integer

                        seitewechsel = 40
                        spaltenzahl = fgD.Cols.Count
                        For i = fgD.Rows.Fixed To fgD.Rows.Count - 1
                            fgD.Rows(i).UserData = IIf(i Mod seitewechsel = 0, "*", Nothing)
                        Next i

                        For j = fgD.Cols.Fixed To fgD.Cols.Count - 1
                            fgD.Cols(j).UserData = IIf(j Mod spaltenzahl = 0, "*", Nothing)
                        Next j

                        Dim pdf_Export As FlexPdfCreator = New FlexPdfCreator(fgD, Kopfzeile, Fußzeile, True)
                        pdf_Export.Save(1)
                        Me.Cursor = Cursors.Default

                    End If

                End If

            Catch

                ' Any exception from selecting, marking, creating or saving is shown by tinting
                ' TTs and setting its text to fehlertext rather than the exception's own message.
                ' The cursor is then restored.
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = fehlertext
                Me.Cursor = Cursors.Default

            End Try

        Catch ex As Exception

            ' Reached for exceptions from the setup calls or the colour reset. Export errors are
            ' handled by the inner Catch and arrive here only if that Catch itself throws.
            MsgBox("Fehler: " & ex.Message)

        End Try


    End Sub


End Class
