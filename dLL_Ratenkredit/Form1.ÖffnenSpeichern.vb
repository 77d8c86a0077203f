' Keeps a loan calculation's inputs in the grid EG and moves them between the form's controls and
' a comma-separated text file. Eingabedaten copies every input into fixed rows of EG: rows 1 to 31
' for single values, rows 32 to 80 for columns 1 to 5 of fgRKredit rows 1 to 49, and rows 85 to 89
' for a second set of values. öffnen reads back exactly those rows, so both routines must keep the
' same row layout. speichern overwrites the current Dateiname or falls back to speichernunter to
' ask for a path, while neuStepA clears the file name and EG and then calls neu to reset the
' controls.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '.......................................................................................................
    Private Sub öffnen()
        'Kreditdaten öffnen
        Try : Me.Cursor = Cursors.WaitCursor
            ' KNr is the row offset added to every EG row, so zero means the data starts at row 1.
            KNr = 0
            ' The dialog is not shown here; loading only happens if a file name is already set on
            ' OpenFileDialog1.
            If OpenFileDialog1.FileName <> "" Then
                öffnenstart = True
                ausblenden()
                ' These are the same format, flags and encoding that speichern and speichernunter
                ' use with SaveGrid, so a saved file loads back into the same rows.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = OpenFileDialog1.FileName
                ' When GesRechnen is False, neu resets every control to its default first, and the
                ' title it sets is overwritten on the next line.
                If GesRechnen = False Then neu()
                Me.Text = "Ratenkredit" & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                ' Row n, column 2 holds the nth value written by Eingabedaten; for example, row 3
                ' holds RZins.
                RDarlehensbetrag.Value = EG(KNr + 1, 2)
                ' Combo indexes are stored as numbers and skipped if empty. A cell that CByte
                ' cannot convert jumps to Catch and leaves the remaining controls unloaded.
                If EG(KNr + 2, 2) <> "" Then : Combo9.SelectedIndex = CByte(EG(KNr + 2, 2)) : End If
                RZins.Value = EG(KNr + 3, 2)
                RAnzahl.Value = EG(KNr + 4, 2)
                If EG(KNr + 5, 2) <> "" Then : combo10.SelectedIndex = CByte(EG(KNr + 5, 2)) : End If
                RBebkost.Value = EG(KNr + 6, 2)
                RCourtage.Value = EG(KNr + 7, 2)
                RKost.Value = EG(KNr + 8, 2)
                If EG(KNr + 9, 2) <> "" Then : RAuszDatum.Value = EG(KNr + 9, 2) : End If
                If EG(KNr + 10, 2) <> "" Then : RRatbeginndatum.Value = EG(KNr + 10, 2) : End If
                ' Eingabedaten writes "1" into only one of rows 11 to 13, so the non-empty row
                ' decides which radio button is checked.
                If EG(KNr + 11, 2) <> "" Then : RadioButton14.Checked = True : End If
                If EG(KNr + 12, 2) <> "" Then : RadioButton15.Checked = True : End If
                If EG(KNr + 13, 2) <> "" Then : RadioButton16.Checked = True : End If
                RSVMonatsrate.Value = EG(KNr + 14, 2)
                RSVGesamtsumme.Value = EG(KNr + 15, 2)
                RKreditbezeichnung.Text = EG(KNr + 16, 2)
                If EG(KNr + 17, 2) <> "" Then : Combo11.SelectedIndex = CByte(EG(KNr + 17, 2)) : End If
                If EG(KNr + 18, 2) <> "" Then : Combo12.SelectedIndex = CByte(EG(KNr + 18, 2)) : End If
                If EG(KNr + 19, 2) <> "" Then : Combo14.SelectedIndex = CByte(EG(KNr + 19, 2)) : End If
                If EG(KNr + 20, 2) <> "" Then : Combo15.SelectedIndex = CByte(EG(KNr + 20, 2)) : End If
                ' Unlike its neighbours, Check3 is stored in column 1, and any non-empty value
                ' counts as checked.
                If EG(KNr + 21, 1) <> "" Then : Check3.Checked = True
                Else : Check3.Checked = False
                End If
                If EG(KNr + 22, 2) <> "" Then : Combo16.SelectedIndex = CByte(EG(KNr + 22, 2)) : End If
                DBetrag.Value = EG(KNr + 23, 2)
                If EG(KNr + 24, 2) <> "" Then : KAuszDatum.Value = EG(KNr + 24, 2) : End If
                BKosten.Value = EG(KNr + 25, 2)
                SOkosten.Value = EG(KNr + 26, 2)
                RVersicherung.Value = EG(KNr + 27, 2)
                If EG(KNr + 28, 2) <> "" Then : Combo17.SelectedIndex = CByte(EG(KNr + 28, 2)) : End If
                If EG(KNr + 29, 2) <> "" Then : combo18.SelectedIndex = CByte(EG(KNr + 29, 2)) : End If
                If EG(KNr + 30, 2) <> "" Then : combo19.SelectedIndex = CByte(EG(KNr + 30, 2)) : End If
                If EG(KNr + 31, 2) <> "" Then : Combo13.SelectedIndex = CByte(EG(KNr + 31, 2)) : End If
                ' With the offset j = 31, grid row i maps to EG row 31 + i, so fgRKredit row 1 is
                ' EG row 32 and row 49 is EG row 80.
                j = 31
                For i = 1 To 49
                    fgRKredit(i, 1) = EG(KNr + (i + j), 1)
                    fgRKredit(i, 2) = EG(KNr + (i + j), 2)
                    fgRKredit(i, 3) = EG(KNr + (i + j), 3)
                    fgRKredit(i, 4) = EG(KNr + (i + j), 4)
                    fgRKredit(i, 5) = EG(KNr + (i + j), 5)
                Next

            End If

            ' Rows 85 to 89 are read outside the file-name check, so they are taken from whatever
            ' EG holds even when no file was loaded; empty cells leave the controls unchanged.
            If EG(KNr + 85, 2) <> "" Then : Kredit.Value = EG(KNr + 85, 2) : End If
            If EG(KNr + 86, 2) <> "" Then : Zins_2.Value = EG(KNr + 86, 2) : End If
            If EG(KNr + 87, 2) <> "" Then : Bearbeitungssatz.Value = EG(KNr + 87, 2) : End If
            If EG(KNr + 88, 2) <> "" Then : Rate.Value = EG(KNr + 88, 2) : End If
            If EG(KNr + 89, 2) <> "" Then : Laufmona.Value = EG(KNr + 89, 2) : End If
            öffnenstart = False
            openmoken = False
            ' The freshly loaded data is marked as unchanged.
            datenänderung = False
            KeyPreview = True
            Me.Cursor = Cursors.Default
        Catch
            ' After an error, the controls already filled keep their new values and the rest keep
            ' their old ones; only the cursor is restored.
            TTs.Text = fehlertext
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    '...........................................................................................................
    Private Sub speichernunter()
        Try
            ' EG must hold the current inputs before SaveGrid writes it out.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.RAK)|*.RAK"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The whole grid EG is written, in the same layout that öffnen reads.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
                Dateiname = SaveFileDialog1.FileName
                ' Keeping OpenFileDialog1 in step means a later öffnen uses the file just saved.
                OpenFileDialog1.FileName = Dateiname
                Me.Text = "Ratenkredit" & Programmname & "     " & Dateiname
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    '...........................................................................................................
    Private Sub speichern()
        Try

            'Speichern Ratenkredit
            If Dateiname <> "" Then
                ' If a file name already exists, the file is overwritten without a dialog.
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
            Else : SaveFileDialog1.FileName = ""
                ' With no file name, the dialog starts from an empty name.
                speichernunter()
            End If

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    '...........................................................................................
    Private Sub neuStepA()
        Try
            ' Neu 
            Dateiname = ""
            OpenFileDialog1.FileName = ""
            ' EG is emptied, so the previous file's rows cannot be saved into the new calculation.
            EG.Clear()
            datenänderung = False
            ausblenden()
            ' neu resets the controls but does not touch EG or Dateiname, which is why those are
            ' cleared here.
            neu()

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    '..............................................................................................................
    Private Sub neu()
        'Neue Berechnung anfangen
        Try
            Me.Cursor = Cursors.Default
            Me.Text = "Ratenkredit" + Programmname

            RDarlehensbetrag.Value = 0
            Combo9.SelectedIndex = 0
            RZins.Value = 0
            RAnzahl.Value = 0
            combo10.SelectedIndex = 0
            RBebkost.Value = 0
            RCourtage.Value = 0
            RKost.Value = 0
            RAuszDatum.Value = Today
            ' The first repayment defaults to one month after the payout date; for example, a
            ' payout on 15 March gives 15 April.
            RRatbeginndatum.Value = DateAdd(DateInterval.Month, 1, CDate(RAuszDatum.Value))
            RadioButton14.Checked = True
            RSVMonatsrate.Value = 0
            RSVGesamtsumme.Value = 0
            RKreditbezeichnung.Value = ""
            Combo11.SelectedIndex = 0
            Combo12.SelectedIndex = 0
            Combo13.SelectedIndex = 0
            ' Combo14 and Combo15 are the only combos whose defaults are not index 0.
            Combo14.SelectedIndex = 2
            Combo15.SelectedIndex = 1
            Combo16.SelectedIndex = 0
            DBetrag.Value = 0
            KAuszDatum.Value = Today
            BKosten.Value = 0
            SOkosten.Value = 0
            RVersicherung.Value = 0
            Combo17.SelectedIndex = 0
            combo18.SelectedIndex = 0
            combo19.SelectedIndex = 0
            Check3.Checked = True
            Kredit.Value = 0
            Zins_2.Value = 0
            Bearbeitungssatz.Value = 0
            Rate.Value = 0
            Laufmona.Value = 0

            ' Both loops start at 1, so row 0 and column 0 of fgRKredit are left as they are while
            ' every other cell is emptied.
            For i = 1 To fgRKredit.Rows.Count - 1
                For j = 1 To fgRKredit.Cols.Count - 1
                    fgRKredit(i, j) = ""
                Next
            Next
            GroupBoxE1.Visible = False
            ComboN.SelectedIndex = 0
            TTs.Text = ""
            ' Only fg is cleared here; EG stays as it was.
            fg.Clear()
            TabRatenKredit.SelectedIndex = 0
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    '...........................................................................................................
    Private Sub Eingabedaten()
        'Kreditdaten speichern
        Try
            ' The offset is zero, matching the rows that öffnen reads.
            KNr = 0
            EG(KNr + 1, 2) = RDarlehensbetrag.Value
            EG(KNr + 2, 2) = Combo9.SelectedIndex
            EG(KNr + 3, 2) = RZins.Value
            EG(KNr + 4, 2) = RAnzahl.Value
            EG(KNr + 5, 2) = combo10.SelectedIndex
            EG(KNr + 6, 2) = RBebkost.Value
            EG(KNr + 7, 2) = RCourtage.Value
            EG(KNr + 8, 2) = RKost.Value
            EG(KNr + 9, 2) = RAuszDatum.Value
            EG(KNr + 10, 2) = RRatbeginndatum.Value
            ' If none of the three buttons is checked, rows 11 to 13 keep whatever they held
            ' before.
            If RadioButton14.Checked = True Then
                EG(KNr + 11, 2) = "1"
                EG(KNr + 12, 2) = ""
                EG(KNr + 13, 2) = ""
            ElseIf RadioButton15.Checked = True Then
                EG(KNr + 11, 2) = ""
                EG(KNr + 12, 2) = "1"
                EG(KNr + 13, 2) = ""
            ElseIf RadioButton16.Checked = True Then
                EG(KNr + 11, 2) = ""
                EG(KNr + 12, 2) = ""
                EG(KNr + 13, 2) = "1"
            End If
            EG(KNr + 14, 2) = RSVMonatsrate.Value
            EG(KNr + 15, 2) = RSVGesamtsumme.Value
            EG(KNr + 16, 2) = RKreditbezeichnung.Text
            EG(KNr + 17, 2) = Combo11.SelectedIndex
            EG(KNr + 18, 2) = Combo12.SelectedIndex
            EG(KNr + 19, 2) = Combo14.SelectedIndex
            EG(KNr + 20, 2) = Combo15.SelectedIndex
            If Check3.Checked Then
                ' The stored value is 1 in column 1; öffnen only tests whether this cell is
                ' non-empty.
                EG(KNr + 21, 1) = 1
            Else
                EG(KNr + 21, 1) = ""
            End If
            EG(KNr + 22, 2) = Combo16.SelectedIndex
            EG(KNr + 23, 2) = DBetrag.Value
            EG(KNr + 24, 2) = KAuszDatum.Value
            EG(KNr + 25, 2) = BKosten.Value
            EG(KNr + 26, 2) = SOkosten.Value
            EG(KNr + 27, 2) = RVersicherung.Value
            EG(KNr + 28, 2) = Combo17.SelectedIndex
            EG(KNr + 29, 2) = combo18.SelectedIndex
            EG(KNr + 30, 2) = combo19.SelectedIndex
            EG(KNr + 31, 2) = Combo13.SelectedIndex
            j = 31
            fgRKredit.Select(0, 0, 0, 0)
            ' These are the same 49 rows and 5 columns that öffnen copies back, at EG rows 32 to
            ' 80.
            For i = 1 To 49
                EG(KNr + (i + j), 1) = fgRKredit(i, 1)
                EG(KNr + (i + j), 2) = fgRKredit(i, 2)
                EG(KNr + (i + j), 3) = fgRKredit(i, 3)
                EG(KNr + (i + j), 4) = fgRKredit(i, 4)
                EG(KNr + (i + j), 5) = fgRKredit(i, 5)
            Next

            ' Rows 81 to 84 are not written by this routine, and rows 85 to 89 match what öffnen
            ' reads.
            EG(KNr + 85, 2) = Kredit.Value
            EG(KNr + 86, 2) = Zins_2.Value
            EG(KNr + 87, 2) = Bearbeitungssatz.Value
            EG(KNr + 88, 2) = Rate.Value
            EG(KNr + 89, 2) = Laufmona.Value
        Catch
            ' On an error, EG may hold a mix of new and old values, and a save that follows still
            ' writes it out.
            TTs.Text = fehlertext
        End Try
    End Sub
End Class
