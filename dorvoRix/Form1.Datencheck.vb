' Validates the loan calculation inputs on the form before a calculation runs and reports the
' first problem it finds. datenchcheck clears the status field TTs, turns empty numeric inputs
' into zero, checks the five schedule grids for partly filled rows, then derives the credit date,
' the full-payout date and the calculation end date and tests dates and amounts against one
' another. Each failed check switches to the tab page holding the bad input, colours it and TTs
' with the error colour, writes a German message and leaves the method. The shared flag datenok
' becomes True only when every check passes. Depending on BerechnenAktion, extra checks cover the
' yield table and redemption date, the tax table and the disagio distribution date. Along the way
' the shared fields enddatum, Vollauszahlungsdatum, Verteilungsdatum and Laufzeitanpassen are set
' for later use.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, so the user sees one error
    ''' per call; the outcome is reported only through datenok and the text in TTs.
    ''' </summary>
    Private Sub datenchcheck()
        Try
            ' The status line and datenok are reset first, so every early Exit Sub below leaves
            ' datenok False and only the final lines set it True.
            Cursor = Cursors.Default
            TTs.Text = ""
            TTs.BackColor = Color.Empty
            datenok = False

            ' Empty numeric inputs become zero so that later tests on Value, such as
            ' Darlehensbetrag.Value = 0, compare numbers rather than empty fields.
            If Darlehensbetrag.Text = "" Then Darlehensbetrag.Value = 0
            If Disagio.Text = "" Then Disagio.Value = 0
            If zins.Text = "" Then zins.Value = 0
            If Tzins.Text = "" Then Tzins.Value = 0
            If Rate.Text = "" Then Rate.Value = 0
            If Zinsbindung.Text = "" Then Zinsbindung.Value = 0
            If KProz.Text = "" Then KProz.Value = 0

            ' The grid scans share one pattern: hi8 counts the empty cells of a row. A full row
            ' leaves it 0 and the scan moves on, a fully empty row ends the table, and anything in
            ' between is an incomplete entry. The loop leaves at the first non-zero count, so hi8
            ' is effectively per row. Example for fgrate: date and amount filled but column 3
            ' empty gives hi8 = 1 and the error; all three empty gives 3 and ends the scan.
            hi8 = 0
            ' The grid is sorted on column 1 before the scan, which stops at the first fully empty
            ' row and never looks at the rows after it.
            sortiergrid(fgrate, 1)
            For i = 1 To 49
                If fgrate(i, 1) = "" Then hi8 += 1
                If fgrate(i, 2) = "" Then hi8 += 1
                If fgrate(i, 3) = "" Then hi8 += 1
                If hi8 = 3 Then
                    ' Resets the whole input area, rows 1 to 49 and columns 1 to 3, to the White
                    ' style once the end of the table is reached.
                    Dim cr As CellRange = fgrate.GetCellRange(1, 1, 49, 3)
                    cr.Style = fgrate.Styles("White")
                    Exit For
                ElseIf hi8 < 3 And hi8 > 0 Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 4
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Exit Sub
                End If
            Next

            hi8 = 0

            ' Same scan for fgzins with two columns: 0 empty cells is a complete row and 2 ends
            ' the table.
            sortiergrid(fgzins, 1)
            For i = 1 To 49
                If fgzins(i, 1) = "" Then hi8 += 1
                If fgzins(i, 2) = "" Then hi8 += 1
                If hi8 = 2 Then
                    Dim cr As CellRange = fgzins.GetCellRange(1, 1, 49, 2)
                    cr.Style = fgzins.Styles("White")
                    Exit For
                ElseIf hi8 < 2 And hi8 > 0 Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 2
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile der Tabelle enthält unvollständige Eingaben"
                    Exit Sub
                End If
            Next


            hi8 = 0
            ' Same scan for fgstilg over three columns, with one extra rule: a row whose first
            ' three cells are empty but whose column 4 is filled still counts as incomplete.
            sortiergrid(fgstilg, 1)
            For i = 1 To 49
                If fgstilg(i, 1) = "" Then hi8 += 1
                If fgstilg(i, 2) = "" Then hi8 += 1
                If fgstilg(i, 3) = "" Then hi8 += 1
                If hi8 = 3 Then
                    If fgstilg(i, 4) = "" Then
                        Dim cr As CellRange = fgstilg.GetCellRange(1, 1, 49, 3)
                        cr.Style = fgstilg.Styles("White")
                    Else
                        Tabzeigen(1)
                        TabC.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                        Exit Sub
                    End If
                    Exit For
                ElseIf hi8 < 3 And hi8 > 0 Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Exit Sub
                End If
            Next

            hi8 = 0
            ' Same scan for fggebühr over four columns, so only 4 empty cells end the table.
            sortiergrid(fggebühr, 1)
            For i = 1 To 49
                If fggebühr(i, 1) = "" Then hi8 += 1
                If fggebühr(i, 2) = "" Then hi8 += 1
                If fggebühr(i, 3) = "" Then hi8 += 1
                If fggebühr(i, 4) = "" Then hi8 += 1
                If hi8 = 4 Then
                    Dim cr As CellRange = fggebühr.GetCellRange(1, 1, 49, 4)
                    cr.Style = fggebühr.Styles("White")
                    Exit For
                ElseIf hi8 < 4 And hi8 > 0 Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 3
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Exit Sub
                End If
            Next

            hi8 = 0
            ' Same scan for the payout grid fgAusz, with the date in column 1 and the amount in
            ' column 2.
            sortiergrid(fgAusz, 1)
            For i = 1 To 49
                If fgAusz(i, 1) = "" Then hi8 += 1
                If fgAusz(i, 2) = "" Then hi8 += 1
                If hi8 = 2 Then
                    Dim cr As CellRange = fgAusz.GetCellRange(1, 1, 49, 2)
                    cr.Style = fgAusz.Styles("White")
                    Exit For
                ElseIf hi8 < 2 And hi8 > 0 Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 5
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Exit Sub
                End If
            Next
            ' When the first payout row has a valid date and an amount, that date becomes
            ' Kreditdatum, so every later check against the credit date uses the first payout.
            If IsDate(fgAusz(1, 1)) And Len(fgAusz(1, 2)) > 0 Then
                Kreditdatum.Value = fgAusz(1, 1)
            End If

            ' A loan amount of zero is rejected, and that includes a field left empty, which was
            ' turned into zero above.
            If Darlehensbetrag.Value = 0 Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den Darlehensbetrag ein."
                Darlehensbetrag.BackColor = Color.FromArgb(255, 160, 122)
                Darlehensbetrag.Focus()
                Exit Sub
            Else
                Darlehensbetrag.BackColor = Color.Empty
            End If

            If Disagio.Text = "" Then
                Disagio.Text = 0
            End If

            If zins.Text = "" Then
                zins.Text = 0
            End If

            ' With RadioButton4 a term in months is required, and with RadioButton5 an end date;
            ' both cases show the same message.
            If RadioButton4.Checked And Zinsbindung.Text = "" Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Zinsbindungsdauer ein."
                Zinsbindung.BackColor = Color.FromArgb(255, 160, 122)
                Zinsbindung.Focus()
                Exit Sub
            Else
                Zinsbindung.BackColor = Color.Empty
            End If

            If RadioButton5.Checked And Zinsbindungsdatum.Text = "" Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Zinsbindungsdauer ein."
                Zinsbindungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zinsbindungsdatum.Focus()
                Exit Sub
            Else
                Zinsbindungsdatum.BackColor = Color.Empty
            End If
            ' With RadioButton1 the initial repayment rate Tzins must be entered.
            If RadioButton1.Checked And Tzins.Text = "" Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den anfänglichen Tilgungssatz in % ein"
                Tzins.BackColor = Color.FromArgb(255, 160, 122)
                Tzins.Focus()
                Exit Sub
            Else
                Tzins.BackColor = Color.Empty
            End If

10:
            ' RSchuld is set to zero when empty because the residual-debt check further down
            ' compares its Value with the loan amount.
            If RSchuld.Text = "" Then RSchuld.Value = 0
            ' The RadioButton6 repayment option is refused when combo1 is at index 2 or
            ' RadioButton3 is checked, the two cases the message names.
            If RadioButton6.Checked And (combo1.SelectedIndex = 2 Or RadioButton3.Checked) Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Diese Tilgungsvariante ist bei Festdarlehen oder Zinsbindung bis Darlehensende nicht zulässig."
                RadioButton6.BackColor = Color.FromArgb(255, 160, 122)
                RadioButton6.Focus()
                Exit Sub
            Else
                RadioButton6.BackColor = Color.Empty
            End If

            ' Moves Kreditdatum back to the first payout date if that date lies earlier; CDate
            ' reads both texts in the current culture's date format.
            If fgAusz(1, 2) <> "" And fgAusz(1, 1) <> "" Then
                If CDate(fgAusz(1, 1)) < CDate(Kreditdatum.Text) Then
                    Kreditdatum.Value = fgAusz(1, 1)
                End If
            End If


            ' Anfschuld is called only after the inputs above have passed and Kreditdatum has been
            ' aligned with the payout table.
            Anfschuld()

            ' Sums the payout amounts into hi4 and takes the date of the last filled payout row as
            ' Vollauszahlungsdatum. Example: rows dated D1 with 20000 and D2 with 30000 give hi4 =
            ' 50000 and the full-payout date D2. Partly filled rows were rejected above, so each
            ' row reached here has an amount for CDbl. Without payout rows hi4 stays 0 and the
            ' credit date serves as the full-payout date.
            hi4 = 0
            If IsDate(fgAusz(1, 1)) Then
                For i = 1 To fgAusz.Rows.Count - 1
                    If fgAusz(i, 1) = "" Then Exit For
                    hi4 += CDbl(fgAusz(i, 2))
                    Vollauszahlungsdatum = CDate(fgAusz(i, 1))
                Next
                runden(hi4, 2)

            Else
                Vollauszahlungsdatum = Kreditdatum.Value
            End If

            ' dat2 is the end of the fixed period. For RadioButton4 it is the entered number of
            ' months after the credit date, for RadioButton5 the entered date, and otherwise a
            ' far-future literal read by CDate in the current culture, so the next test cannot
            ' fail.
            If RadioButton4.Checked Then
                dat2 = DateAdd(DateInterval.Month, CDbl(Zinsbindung.Value), CDate(Kreditdatum.Value))
            ElseIf RadioButton5.Checked Then
                dat2 = CDate(Zinsbindungsdatum.Value)
            Else
                dat2 = CDate("31.12.9999")
            End If
            ' The fixed period must end strictly after full payout; a date equal to the
            ' full-payout date is rejected too.
            If dat2 <= Vollauszahlungsdatum Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Berechnungsdatum muss nach dem Datum liegen, an dem der Kredit voll ausbezahlt worden ist."
                If RadioButton4.Checked Then
                    Zinsbindung.BackColor = Color.FromArgb(255, 160, 122)
                    Zinsbindung.Focus()
                ElseIf RadioButton5.Checked Then
                    Zinsbindungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    Zinsbindungsdatum.Focus()
                End If
                Exit Sub
            Else
                Zinsbindung.BackColor = Color.Empty
                Zinsbindungsdatum.BackColor = Color.Empty
            End If

            ' When payout rows exist (hi4 > 0), their total must equal TAuszSumme exactly.
            ' Example: TAuszSumme 100000 with payouts of 60000 and 30000 fails and the message
            ' states the expected 100000. Without payout rows the check is skipped.
            If TAuszSumme <> hi4 And hi4 > 0 Then
                Tabzeigen(1)
                TabC.SelectedIndex = 5
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Summe aller Teilauszahlungen muss " & TAuszSumme & " € ergeben !."

                Exit Sub
            End If

            ' The first payment, interest and repayment dates may equal the credit date but must
            ' not lie before it.
            If CDate(Zahlungsdatum.Value) < CDate(Kreditdatum.Value) Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Zahlungsdatum darf nicht vor dem Kreditauszahlungsdatum liegen."
                Zahlungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zahlungsdatum.Focus()
                Exit Sub
            Else
                Zahlungsdatum.BackColor = Color.Empty
            End If

            If CDate(Zinsdatum.Value) < CDate(Kreditdatum.Value) Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Zinsverrechnungsdatum darf nicht vor dem Kreditauszahlungsdatum liegen."
                Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zinsdatum.Focus()
                Exit Sub
            Else
                Zinsdatum.BackColor = Color.Empty
            End If

            If CDate(Tilgungsdatum.Value) < CDate(Kreditdatum.Value) Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Tilgungsverrechnungsdatum darf nicht vor dem Kreditauszahlungsdatum liegen."
                Tilgungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Tilgungsdatum.Focus()
                Exit Sub
            Else
                Tilgungsdatum.BackColor = Color.Empty
            End If

            ' Only for the combo1 choice at index 2 must the first interest date not lie before
            ' the first payment date.
            If combo1.SelectedIndex = 2 Then
                If CDate(Zinsdatum.Value) < CDate(Zahlungsdatum.Value) Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das 1. Zinsverrechnungsdatum darf nicht vor dem 1. Zahlungsdatum liegen."
                    Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    Zinsdatum.Focus()
                    Exit Sub
                Else
                    Zinsdatum.BackColor = Color.Empty
                End If
            End If

            ' Catches a term of zero months for RadioButton4, which the test for empty text above
            ' does not.
            If RadioButton4.Checked And Zinsbindung.Value = 0 Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die die Laufzeit des Kredites bis zur Ablösung in Monaten ein."
                Zinsbindung.BackColor = Color.FromArgb(255, 160, 122)
                Zinsbindung.Focus()
                Exit Sub
            Else
                Zinsbindung.BackColor = Color.Empty
            End If

            ' Only an end date before the credit date fails here; a date equal to the credit date
            ' passes this test.
            If RadioButton5.Checked And CDate(Zinsbindungsdatum.Value) < CDate(Kreditdatum.Value) Then
                Tabzeigen(1)
                TabC.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Kreditablösdatum muss nach dem Kreditauszahlungsdatum liegen"
                Zinsbindungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zinsbindungsdatum.Focus()
                Exit Sub
            Else
                Zinsbindungsdatum.BackColor = Color.Empty
            End If

            ' The residual debt for RadioButton6 must be strictly below the loan amount; for
            ' example, a loan of 100000 with a residual of 100000 fails.
            If RadioButton6.Checked And RSchuld.Value >= Darlehensbetrag.Value Then
                Tabzeigen(1)
                TabC.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Restschuld muss kleiner als der Darlehensbetrag sein."
                RSchuld.BackColor = Color.FromArgb(255, 160, 122)
                RSchuld.Focus()
                Exit Sub
            Else
                RSchuld.BackColor = Color.Empty
            End If

            ' Only row 1 of each schedule grid is compared with a base date. The first rate change
            ' must lie strictly after the first payment date, while special repayments and fees
            ' may fall on the credit date itself. On an error the grid cursor is placed on row 1,
            ' column 1.
            If fgrate(1, 1) <> "" And fgrate(1, 2) <> "" Then
                If CDate(fgrate(1, 1)) <= CDate(Zahlungsdatum.Text) Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 4
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der 1.Ratenänderung muss nach dem Datum des 1.Zahlungsdatums ('Grunddaten)' liegen."
                    fgrate.Row = 1
                    fgrate.Col = 1
                    Exit Sub
                End If
            End If

            If fgstilg(1, 1) <> "" And fgstilg(1, 2) <> "" Then
                If CDate(fgstilg(1, 1)) < CDate(Kreditdatum.Text) Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der 1.Sondertilgung darf nicht vor dem Datum der Kreditauszahlung liegen."
                    fgstilg.Row = 1
                    fgstilg.Col = 1
                    Exit Sub
                End If
            End If

            If fggebühr(1, 1) <> "" And fggebühr(1, 2) <> "" Then
                If CDate(fggebühr(1, 1)) < CDate(Kreditdatum.Text) Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 3
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der 1.Gebührenzahlung darf nicht vor dem Datum der Kreditauszahlung liegen."
                    fggebühr.Row = 1
                    fggebühr.Col = 1
                    Exit Sub
                End If
            End If


            ' berechnungsende is a fixed 900 months after the credit date for RadioButton3, the
            ' entered months for RadioButton4 and the entered date for RadioButton5.
            Dim berechnungsende As Date
            If RadioButton3.Checked Then
                berechnungsende = DateAdd(DateInterval.Month, 900, CDate(Kreditdatum.Value))
            ElseIf RadioButton4.Checked Then
                berechnungsende = DateAdd(DateInterval.Month, CDbl(Zinsbindung.Value), CDate(Kreditdatum.Value))
            ElseIf RadioButton5.Checked Then
                berechnungsende = CDate(Zinsbindungsdatum.Value)
            End If

            ' The first payment, repayment and interest dates must not lie after berechnungsende;
            ' a date equal to it passes.
            If Zahlungsdatum.Value > berechnungsende Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Zahlungsdatum darf nicht nach dem Berechnungsenddatum " & berechnungsende & " liegen."
                Zahlungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zahlungsdatum.Focus()
                Exit Sub
            Else
                Zahlungsdatum.BackColor = Color.Empty
            End If

            If Tilgungsdatum.Value > berechnungsende Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Tilgungsverrechnungsdatum darf nicht nach dem Berechnungsenddatum " & berechnungsende & " liegen."
                Tilgungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Tilgungsdatum.Focus()
                Exit Sub
            Else
                Tilgungsdatum.BackColor = Color.Empty
            End If

            If Zinsdatum.Value > berechnungsende Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Zinsverrechnungsdatum darf nicht nach dem Berechnungsenddatum " & berechnungsende & " liegen."
                Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zinsdatum.Focus()
                Exit Sub
            Else
                Zinsdatum.BackColor = Color.Empty
            End If


            ' With check3 set, the interest start B_Zinsbeginn may equal the full-payout date, but
            ' the first interest settlement B_Zinsdatum must lie strictly before it.
            If check3.Checked Then
                If CDate(B_Zinsbeginn.Value) > Vollauszahlungsdatum Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 2
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der Verzinsungsbeginn muß vor dem Datum der Vollauszahlung " & Vollauszahlungsdatum & " liegen."
                    B_Zinsbeginn.BackColor = Color.FromArgb(255, 160, 122)
                    B_Zinsbeginn.Focus()
                    Exit Sub
                Else
                    B_Zinsbeginn.BackColor = Color.Empty
                End If
                If CDate(B_Zinsdatum.Value) >= Vollauszahlungsdatum Then
                    Tabzeigen(1)
                    TabC.SelectedIndex = 2
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die 1. Zinsverrechnung muß vor dem Datum der Vollauszahlung " & Vollauszahlungsdatum & " liegen."
                    B_Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    B_Zinsdatum.Focus()
                    Exit Sub
                Else
                    B_Zinsdatum.BackColor = Color.Empty
                End If
            End If

            ' enddatum is stored as a string and read back later with CDate. A True
            ' Laufzeitanpassen left by an earlier Yes answer gives 126 months after the credit
            ' date once; the flag is then cleared, and only a new Yes below sets it again.
            If Not Laufzeitanpassen Then
                If RadioButton3.Checked Then
                    enddatum = CStr(DateAdd(DateInterval.Month, 900, CDate(Kreditdatum.Value)))

                ElseIf RadioButton4.Checked Then
                    enddatum = CStr(DateAdd(DateInterval.Month, CDbl(Zinsbindung.Value), CDate(Kreditdatum.Value)))
                ElseIf RadioButton5.Checked Then
                    enddatum = CStr(Zinsbindungsdatum.Value)
                End If
            Else
                enddatum = CStr(DateAdd(DateInterval.Month, 126, CDate(Kreditdatum.Value)))

            End If

            Laufzeitanpassen = False

            ' Only for BerechnenAktion 2 with Combo9 not at index 2: ZinstagePANGV is called with
            ' the credit date and enddatum, and tage is read afterwards. If tage exceeds 3780 the
            ' user is asked, and Yes cuts enddatum to 126 months after the credit date (the ten
            ' and a half years the message names) and sets Laufzeitanpassen.
            If BerechnenAktion = 2 And Not Combo9.SelectedIndex = 2 Then
                ZinstagePANGV(Kreditdatum.Value, enddatum, tage)
                If tage > 3780 Then
                    reply = MsgBox("Laut BGB § 609a ist ein Darlehen nach 10 Jahren kündbar. Die Zinsbindungsdauer/Disagioverteilungsdauer wird für die Berechnung auf 10,5 Jahre (6 Monate Karenzzeit) verkürzt. Soll entsprechend dieser gültigen Gesetzeslage gerechnet werden.", MsgBoxStyle.YesNo)
                    If reply = MsgBoxResult.Yes Then
                        Laufzeitanpassen = True
                        enddatum = CStr(DateAdd(DateInterval.Month, 126, CDate(Kreditdatum.Value)))
                    End If
                End If


                ' Every row of fgWZins needs a value in column 2. The first empty cell is styled
                ' red, selected and focused; filled cells are styled White.
                For i = 1 To fgWZins.Rows.Count - 1
                    If Len(fgWZins(i, 2)) > 0 Then
                        Dim cr As CellRange = fgWZins.GetCellRange(i, 2, i, 2)
                        cr.Style = fggebühr.Styles("White")
                    Else
                        ' Unlike the earlier checks, these errors select page 6 without calling
                        ' Tabzeigen(1).
                        TabC.SelectedIndex = 6
                        Dim cr0 As CellRange = fgWZins.GetCellRange(i, 2, i, 2)
                        cr0.Style = fggebühr.Styles("red")
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Geben Sie bitte die Renditen für Pfandbriefe ein."
                        fgWZins.Focus()
                        fgWZins.Row = i
                        fgWZins.Col = 2
                        Exit Sub
                    End If
                Next
                ' The redemption date Ablösetermin must lie strictly before enddatum and must not
                ' lie before the credit date; a date equal to the credit date passes.
                dat2 = CDate(Ablösetermin.Value)
                If CDate(enddatum) <= dat2 Then
                    TabC.SelectedIndex = 6
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Ablösdatum darf nicht nach dem Laufzeitende des Darlehens " & enddatum & " liegen."
                    Ablösetermin.BackColor = Color.FromArgb(255, 160, 122)
                    Ablösetermin.Focus()
                    Exit Sub
                Else
                    Ablösetermin.BackColor = Color.Empty
                End If
                Ablösetermin.BackColor = Color.Empty
                dat1 = CDate(Kreditdatum.Value)
                dat2 = CDate(Ablösetermin.Value)
                If dat2 < dat1 Then
                    TabC.SelectedIndex = 6
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Ablösdatum darf nicht vor dem Kreditauszahlungsdatum " & Kreditdatum.Text & " liegen."
                    Ablösetermin.BackColor = Color.FromArgb(255, 160, 122)
                    Ablösetermin.Focus()
                    Exit Sub
                Else
                    Ablösetermin.BackColor = Color.Empty
                End If

            End If

            ' BerechnenAktion 20 validates the tax table fgSteu. Its whole area is first reset to
            ' White so that only the cell found faulty in this run ends up red.
            If BerechnenAktion = 20 Then
                Dim cr As CellRange = fgSteu.GetCellRange(1, 1, fgSteu.Rows.Count - 1, 2)
                cr.Style = fgSteu.Styles("White")
                'Nur für die Steuerberechnung zuständig
                For i = 1 To fgSteu.Rows.Count - 2
                    If fgSteu(i, 1) = "" Then Exit For
                    For j = i + 1 To fgSteu.Rows.Count - 1
                        If fgSteu(i, 1) = fgSteu(j, 1) Then
                            TabC.SelectedIndex = 7
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Das Jahr ist in der Tabelle doppelt aufgeführt"
                            Dim cr1 As CellRange = fgSteu.GetCellRange(j, 1, j, 1)
                            cr1.Style = fgzins.Styles("red")
                            fgSteu.Select(0, 0, 0, 0)
                            Exit Sub
                        End If
                    Next
                Next

                ' The first year must not be greater than the year of B_Zinsbeginn when check3 is
                ' set and B_Zins is positive, and otherwise not greater than the credit year.
                ' Example: credit in year Y with a first row of Y+1 fails, while Y-1 or Y passes.
                ' An empty row 1 means no tax rates were entered.
                If fgSteu(1, 1) <> "" Then
                    If check3.Checked And B_Zins.Value > 0 Then
                        If fgSteu(1, 1) > Year(B_Zinsbeginn.Value) Then
                            TabC.SelectedIndex = 7
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Das erste Jahr darf nicht größer sein als das Jahr für den Verzinsungsbeginn der Bereitstellungszinsen"
                            Dim cr1 As CellRange = fgSteu.GetCellRange(1, 1, 1, 1)
                            cr1.Style = fgzins.Styles("red")
                            fgSteu.Select(1, 1, 1, 1)
                            Exit Sub
                        Else
                            Dim cr1 As CellRange = fgSteu.GetCellRange(1, 1, 1, 1)
                            cr1.Style = fgzins.Styles("white")
                        End If
                    Else
                        If fgSteu(1, 1) > Year(Kreditdatum.Value) Then
                            TabC.SelectedIndex = 7
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Das erste Jahr darf nicht größer als das Jahr der Kreditauszahlung sein !"
                            Dim cr1 As CellRange = fgSteu.GetCellRange(1, 1, 1, 1)
                            cr1.Style = fgzins.Styles("red")
                            fgSteu.Select(1, 1, 1, 1)
                            Exit Sub
                        Else
                            Dim cr1 As CellRange = fgSteu.GetCellRange(1, 1, 1, 1)
                            cr1.Style = fgzins.Styles("white")
                        End If
                    End If
                Else
                    TabC.SelectedIndex = 7
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es fehlen Steuersätze !"
                    Dim cr1 As CellRange = fgSteu.GetCellRange(1, 1, 1, 1)
                    cr1.Style = fgzins.Styles("red")
                    fgSteu.Select(0, 0, 0, 0)
                    Exit Sub
                End If

            End If

            ' Verteilungsdatum is computed for actions 3 and 20: a fixed 900 months after the
            ' credit date for rb1, Dis_Monate months for rb2, and the entered Dis_Datum for rb3.
            If BerechnenAktion = 3 Or BerechnenAktion = 20 Then
                If rb1.Checked Then
                    Verteilungsdatum = DateAdd(DateInterval.Month, 900, CDate(Kreditdatum.Value))
                ElseIf rb2.Checked Then
                    Verteilungsdatum = DateAdd(DateInterval.Month, CDbl(Dis_Monate.Value), CDate(Kreditdatum.Value))
                ElseIf rb3.Checked Then
                    Verteilungsdatum = CDate(Dis_Datum.Value)
                End If
            End If

            ' Only action 3 compares it with enddatum. Example: enddatum 120 months after the
            ' credit date and Dis_Monate of 130 give a later distribution date and fail. On
            ' success the colours of rb1 to rb3 are reset.
            If BerechnenAktion = 3 And (Verteilungsdatum > CDate(enddatum)) Then
                Tabzeigen(1)
                TabC.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Kreditberechnungsdauer darf nicht kürzer sein als die Zinsbindungsfrist."
                If rb1.Checked Then
                    rb1.BackColor = Color.FromArgb(255, 160, 122)
                    rb1.Focus()
                    datenok = False
                    Exit Sub
                ElseIf rb2.Checked Then
                    rb2.BackColor = Color.FromArgb(255, 160, 122)
                    rb2.Focus()
                    datenok = False
                    Exit Sub
                ElseIf rb3.Checked Then
                    rb3.BackColor = Color.FromArgb(255, 160, 122)
                    rb3.Focus()
                    datenok = False
                    Exit Sub
                End If
            Else
                rb1.BackColor = Color.Empty
                rb2.BackColor = Color.Empty
                rb3.BackColor = Color.Empty
            End If
            ' This point is reached only when every check above has passed, so datenok is set True
            ' here alone and the status line is cleared.
            datenok = True
            TTs.Text = ""

            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' Any exception, for example CDate on a cell that holds no date, is shown in a message
            ' box; datenok keeps the False value set at the start.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
End Class
