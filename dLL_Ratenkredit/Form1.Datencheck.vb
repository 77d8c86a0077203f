' Turns a dated payment schedule into yearly totals and checks the input fields of two
' calculations before they run. JahresweiseGesamtprojekt reads fggestilgplan top to bottom and
' writes one fgD row per calendar year. daten_Nebenrechnung_check and datencheckRKredit replace
' empty or negative entries with 0 and stop at the first failed check. On a failed check they
' colour the status strip TTs and the offending field, and their result flags datok2 and datenok
' stay False. A flag becomes True only when its method reaches its last line. Changing Combo6
' redraws the result display through ergebnisanzeige.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Imports System.Math
Imports C1.C1Pdf


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups by calendar year by comparing each row's date with the date of the row above it, so
    ''' fggestilgplan must be in date order. For example, rows dated 28.08.2008, 28.09.2008 and
    ''' 28.01.2009 give a 2008 row holding the sum of the first two and a 2009 row holding the
    ''' third.
    ''' </summary>
    Sub JahresweiseGesamtprojekt()
        '-----------------------------------------------------------------------------------------------
        'füllen des Grids Gesamtprojekt
        '-----------------------------------------------------------------------------------------------
        Try
            fgD.Clear()
            ' fgD is first sized like the source grid, so even one output row per source row fits;
            ' the surplus rows are cut off after the loop.
            fgD.Rows.Count = fggestilgplan.Rows.Count
            fgD.Cols.Count = fggestilgplan.Cols.Count
            fgD.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgD(0, 1) = "Jahr"
            fgD(0, 4) = "Zahlung"
            fgD(0, 5) = "Auszahlung"
            fgD(0, 6) = "Disagio"
            fgD(0, 7) = "Gebühren"
            fgD(0, 8) = "Zinsen"
            fgD(0, 9) = "Tilgung"
            fgD(0, 10) = "Restschuld"
            fgD.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
            ' Every column is hidden first, so only columns 1 and 4 to 10 get a visible width
            ' below; column 0, columns 2 and 3 and any column past 10 stay at width 0.
            For i = 0 To fgD.Cols.Count - 1
                fgD.Cols(i).Width = 0
            Next i
            fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgD.Cols(1).Width = 80
            fgD.Cols(2).Width = 0
            fgD.Cols(3).Width = 0
            fgD.Cols(4).Width = 80
            fgD.Cols(5).Width = 80
            fgD.Cols(6).Width = 80
            fgD.Cols(7).Width = 80
            fgD.Cols(8).Width = 80
            fgD.Cols(9).Width = 80
            fgD.Cols(10).Width = 80
            fgD.Width = 665

            For i = 4 To 10
                fgD.Cols(i).Format = "##,##0.00"
            Next i

            ' j is the fgD row for the current year. Source row 1 seeds it directly, so the loop
            ' can start at row 2 and always has a previous row to compare with.
            j = 1
            fgD(j, 1) = Microsoft.VisualBasic.Year(CDate(fggestilgplan(1, 1)))   'Manchmal startet der Plan mit z. B. 28.08.2008, d. h. die 1. Rate ist getilgt

            fgD(j, 4) = fggestilgplan(1, 4)
            fgD(j, 5) = fggestilgplan(1, 5)
            fgD(j, 6) = fggestilgplan(1, 6)
            fgD(j, 7) = fggestilgplan(1, 7)
            fgD(j, 8) = fggestilgplan(1, 8)
            fgD(j, 9) = fggestilgplan(1, 9)
            fgD(j, 10) = fggestilgplan(1, 10)

            For i = 2 To fggestilgplan.Rows.Count - 1
                ' The comparison is with the previous source row, not with the years already
                ' written to fgD, so an out-of-order date opens a second row for a year that
                ' already has one.
                If Microsoft.VisualBasic.Year(CDate(fggestilgplan(i, 1))) = Microsoft.VisualBasic.Year(CDate(fggestilgplan(i - 1, 1))) Then

                    fgD(j, 1) = Microsoft.VisualBasic.Year(CDate(fggestilgplan(i, 1)))
                    ' Payment, payout, discount, fee, interest and repayment are added up across
                    ' the year.
                    fgD(j, 4) += fggestilgplan(i, 4)
                    fgD(j, 5) += fggestilgplan(i, 5)
                    fgD(j, 6) += fggestilgplan(i, 6)
                    fgD(j, 7) += fggestilgplan(i, 7)
                    fgD(j, 8) += fggestilgplan(i, 8)
                    fgD(j, 9) += fggestilgplan(i, 9)
                    ' Restschuld is overwritten rather than summed, so each year ends up showing
                    ' the balance of its last dated row.
                    fgD(j, 10) = fggestilgplan(i, 10)

                Else
                    j += 1
                    fgD(j, 1) = Microsoft.VisualBasic.Year(CDate(fggestilgplan(i, 1)))
                    fgD(j, 4) = fggestilgplan(i, 4)
                    fgD(j, 5) = fggestilgplan(i, 5)
                    fgD(j, 6) = fggestilgplan(i, 6)
                    fgD(j, 7) = fggestilgplan(i, 7)
                    fgD(j, 8) = fggestilgplan(i, 8)
                    fgD(j, 9) = fggestilgplan(i, 9)
                    fgD(j, 10) = fggestilgplan(i, 10)
                End If
            Next i
            ' Keeps the header plus one row per year; three distinct years give j = 3 and 4 rows.
            fgD.Rows.Count = j + 1
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' datok2 is cleared first and set only after every check passes, so callers must read it after
    ''' this method returns.
    ''' </summary>
    Private Sub daten_Nebenrechnung_check()
        Try
            datok2 = False

            'Werte auf 0 setzen, falls das Feld leer ist
            If Kredit.Text = "" Then
                Kredit.Value = 0
            End If

            If Zins_2.Text = "" Then
                Zins_2.Value = 0
            End If

            If Bearbeitungssatz.Text = "" Then
                Bearbeitungssatz.Value = 0
            End If

            If Rate.Text = "" Then
                Rate.Value = 0
            End If

            If Laufmona.Text = "" Then
                Laufmona.Value = 0
            End If


            'Negative Werte auf 0 setzen
            If Kredit.Value < 0 Then
                Kredit.Value = 0
            End If
            If Zins_2.Value < 0 Then
                Zins_2.Value = 0
            End If
            If Bearbeitungssatz.Value < 0 Then
                Bearbeitungssatz.Value = 0
            End If
            If Rate.Value < 0 Then
                Rate.Value = 0
            End If
            If Laufmona.Value < 0 Then
                Laufmona.Value = 0
            End If

            ' The ComboN selection exempts one field each: index 2 skips the Kredit check, index 0
            ' skips Laufmona and index 3 skips Rate; with index 1 all three are required.
            If Kredit.Value = 0 And ComboN.SelectedIndex <> 2 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den Kreditbetrag ein."
                Kredit.BackColor = Color.FromArgb(255, 160, 122)
                Kredit.Focus()
                ' Only the first missing field is highlighted and focused; fields checked later
                ' keep whatever back colour they had before.
                Exit Sub
            Else
                Kredit.BackColor = Color.Empty
            End If


            If Laufmona.Value = 0 And ComboN.SelectedIndex <> 0 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Laufzeit in Monaten ein."
                Laufmona.BackColor = Color.FromArgb(255, 160, 122)
                Laufmona.Focus()
                Exit Sub
            Else
                Laufmona.BackColor = Color.Empty
            End If

            If Rate.Value = 0 And ComboN.SelectedIndex <> 3 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Höhe der monatlichen Rate ein."
                Rate.BackColor = Color.FromArgb(255, 160, 122)
                Rate.Focus()
                Exit Sub
            Else
                Rate.BackColor = Color.Empty
            End If
            datok2 = True
        Catch ex As Exception
            ' An exception is shown in a message box and datok2 stays False.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With Combo13 at index 0, the check requires a count, a loan amount and a first-rate date on
    ''' or after payout. Any other index checks the rows of fgRKredit instead. datenok turns True
    ''' only at the end of the method.
    ''' </summary>
    Private Sub datencheckRKredit()
        'Datencheck
        Try
            ' The status strip is cleared first so that a message left by an earlier run does not
            ' stay visible after a passing check.
            TTs.Text = ""
            TTs.BackColor = Color.Empty
            datenok = False

            'Werte auf 0 setzen, falls das Feld leer ist
            If RDarlehensbetrag.Text = "" Then
                RDarlehensbetrag.Value = 0
            End If
            If RZins.Text = "" Then
                RZins.Value = 0
            End If
            If RAnzahl.Text = "" Then
                RAnzahl.Value = 0
            End If
            If RBebkost.Text = "" Then
                RBebkost.Value = 0
            End If
            If RCourtage.Text = "" Then
                RCourtage.Value = 0
            End If
            If RKost.Text = "" Then
                RKost.Value = 0
            End If
            If RSVMonatsrate.Text = "" Then
                RSVMonatsrate.Value = 0
            End If
            If RSVGesamtsumme.Text = "" Then
                RSVGesamtsumme.Value = 0
            End If

            If DBetrag.Text = "" Then
                DBetrag.Value = 0
            End If

            If BKosten.Text = "" Then
                BKosten.Value = 0
            End If

            If SOkosten.Text = "" Then
                SOkosten.Value = 0
            End If

            If RVersicherung.Text = "" Then
                RVersicherung.Value = 0
            End If


            'Checken, ob die Raten in sensiblen Bereichen liegen

            Dim aArry As CellRange
            sortiergrid(fgRKredit, 1)

            If Combo13.SelectedIndex = 1 Then
                ' hi8 is reset only once, before the row loop, so the count of empty cells adds up
                ' across rows 1 to 49. Complete rows add 0. A running count of 4, such as the
                ' first fully empty row after complete ones, restyles the block to "White" and
                ' ends the scan. A count of 1 to 3 ends the whole check with the incomplete-row
                ' message.
                hi8 = 0
                For i = 1 To 49
                    'Test, ob einzelne Textboxen in einer Zeile fehlen

                    If fgRKredit(i, 1) = "" Then
                        hi8 += 1
                    End If

                    If fgRKredit(i, 2) = "" Then
                        hi8 += 1
                    End If

                    If fgRKredit(i, 3) = "" Then
                        hi8 += 1
                    End If

                    If fgRKredit(i, 4) = "" Then
                        hi8 += 1
                    End If

                    If hi8 = 4 Then
                        aArry = fgRKredit.GetCellRange(1, 1, 49, 4)
                        aArry.Style = fgRKredit.Styles("White")
                        Exit For
                    ElseIf hi8 < 4 And hi8 > 0 Then
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                        Exit Sub
                    End If
                Next i
            End If

            If Combo13.SelectedIndex = 0 Then

                ' Single-amount mode checks the count first, then the amount, then the dates, so
                ' at most one field is marked per run.
                If RAnzahl.Value = 0 Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte geben Sie die Ratenanzahl ein."
                    RAnzahl.BackColor = Color.FromArgb(255, 160, 122)
                    RAnzahl.Focus()
                    Exit Sub
                Else
                    RAnzahl.BackColor = System.Drawing.Color.Empty
                End If

                If RDarlehensbetrag.Value = 0 Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte geben Sie den Darlehensbetrag ein."
                    RDarlehensbetrag.BackColor = Color.FromArgb(255, 160, 122)
                    RDarlehensbetrag.Focus()
                    Exit Sub
                Else
                    RDarlehensbetrag.BackColor = Color.Empty
                End If

                ' Payout and first-rate date may be equal; only a first rate that is strictly
                ' earlier is rejected.
                If CDate(RRatbeginndatum.Value) < CDate(RAuszDatum.Value) Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die 1. Rate darf nicht vor dem Auszahlungsdatum liegen."
                    RRatbeginndatum.BackColor = Color.FromArgb(255, 160, 122)
                    RRatbeginndatum.Focus()
                    Exit Sub
                Else
                    RRatbeginndatum.BackColor = Color.Empty
                End If
            Else
                If DBetrag.Value = 0 Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte geben Sie den Kreditbetrag ein."
                    DBetrag.BackColor = Color.FromArgb(255, 160, 122)
                    DBetrag.Focus()
                    Exit Sub
                Else
                    DBetrag.BackColor = Color.Empty
                End If

                ' The grid-mode date checks move the grid cursor to row 1, column 1 instead of
                ' focusing a control.
                If Not IsDate(fgRKredit(1, 1)) Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte geben Sie das 1. Ratenzahlungsdatum ein."
                    fgRKredit.Row = 1
                    fgRKredit.Col = 1
                    Exit Sub
                End If

                If CDate(fgRKredit(1, 1)) < KAuszDatum.Value Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die 1. Rate darf nicht vor dem Auszahlungsdatum liegen."
                    fgRKredit.Row = 1
                    fgRKredit.Col = 1
                    Exit Sub
                End If
            End If


            If Combo13.SelectedIndex = 1 Then
                Dim hi7 As Double = 0
                ' Sums column 2 times column 4 for consecutive rows that have both cells filled,
                ' stopping at the first row missing either. For example, a row with 2 and 500 adds
                ' 1000. Val reads only the leading number of each cell.
                For i = 1 To fgRKredit.Rows.Count - 1
                    If (fgRKredit(i, 2) <> "" And fgRKredit(i, 4) <> "") Then

                        hi7 += (Val(fgRKredit(i, 2)) * (Val(fgRKredit(i, 4))))   'Summe aller Ratenzahlungen
                    Else
                        Exit For
                    End If
                Next i

                ' The sum is measured against RDarlehensbetrag. With an amount of 10000, a sum of
                ' 8500 asks whether to cancel, and 6000 or 7000 fails the check. A sum of 7500,
                ' exactly 8000, or 10000 and above passes without any message.
                If hi7 > 0.8 * RDarlehensbetrag.Value And hi7 < RDarlehensbetrag.Value Then
                    Dim hii = MsgBox("Die Summe der Rückzahlungsraten ist kleiner als der Kreditbetrag ! - Abbrechen ?", MsgBoxStyle.YesNo, "Abbrechen")
                    If hii = MsgBoxResult.Yes Then
                        ' After neu() the check exits, so datenok stays False.
                        neu()
                        Exit Sub
                    End If

                ElseIf hi7 <= 0.7 * RDarlehensbetrag.Value Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Summe der Kreditrückzahlungsraten ist deutlich kleiner als der Kreditbetrag."
                    fgRKredit.Row = 1
                    fgRKredit.Col = 2
                    Exit Sub
                End If
            End If
            ' Reached only when no check above has exited, so this is the only place datenok
            ' becomes True.
            datenok = True
            TTs.BackColor = Color.Empty
            TTs.Text = ""
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' The handler redraws the results straight away and runs neither input check first.
    ''' </summary>
    Private Sub Combo6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo6.SelectedIndexChanged
        ergebnisanzeige()
    End Sub

End Class
