' Builds a deferral schedule in the grid fgRAP from the payment schedule in fg, with one row per
' period-end cutoff date. When BerechnenAktion is 20, each row is extended with a tax calculation
' using the rate table fgSteu. Disagio_Abgrenzung first derives the total disagio (gesamt) and a
' reference amount (rest) from the fg rows up to Verteilungsdatum. It then walks fg while a cutoff
' date advances in steps of one, three, six or twelve months, each landing on a month end.
' Depending on GB_combo3_index, the disagio used per period is either proportional to the settled
' share of rest or linear in the day count since Kreditdatum, and all day counts come from
' ZinstagePANGV, whose third argument receives the result.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Disagio_Abgrenzung()
        Dim rest, abzinssatz, zinssatzzaehler, disagioverbrauch, gebverbrauch As Double
        Dim gesamt As Object
        Dim testdatum, datum1, datum2, stichtag, abgrenzbeginn, hilfsdatum, periodenBeginn, KredEndDatum, naechsterAbgrenzstichtag As Date
        Dim k, tg360, tg360ende, Zinstage, Monate, zeile As Integer
        Dim abgegrenzt1, abgegrenzt2, schritt21, offen_gestellt1, offen_gestellt2 As Integer
        Try
            ' Clears contents left from an earlier run; the row count is set to the written rows
            ' only at the end.
            fgRAP.Clear()
            ' Finds k, the last filled row of fgSteu column 1. The first empty row ends the scan
            ' one row back, e.g. rows 1–3 filled and row 4 empty give k = 3. If row 1 is already
            ' empty, k = 0 and the tax-rate search below finds no row.
            For k = 1 To fgSteu.Rows.Count - 1
                If fgSteu(k, 1) = "" Then
                    k -= 1
                    Exit For
                End If
            Next
            ' When no empty row is found, the For loop leaves k one past the last index, so it is
            ' pulled back to the last row.
            If k > fgSteu.Rows.Count - 1 Then k = fgSteu.Rows.Count - 1
            rest = 0
            gesamt = 0
            disagioverbrauch = 0
            gebverbrauch = 0
            abzinssatz = GB_AbzinsSt
            ' Barwert is reset here but only summed in the tax part, so it stays 0 unless
            ' BerechnenAktion is 20 and rows are written.
            Barwert = 0
            ' Opening balances: for each fg row dated on or before Verteilungsdatum, rest sums
            ' column 15 minus column 29 and gesamt sums column 7. The loop stops at the first
            ' later row, so fg must be sorted by its date in column 2.
            For i = 1 To fg.Rows.Count - 1    'anfangsbestand
                If fg(i, 2) <= Verteilungsdatum Then
                    rest = rest + fg(i, 15) - fg(i, 29)
                    gesamt = gesamt + fg(i, 7)
                Else
                    Exit For
                End If
                If i < fg.Rows.Count - 1 Then
                    ' For the row strictly before Verteilungsdatum whose successor lies after it,
                    ' the elapsed part of that interval is added pro rata as (d1/d2)·col17 + col18
                    ' − col17. Example: 30 of 90 days, col17 = 900 and col18 = 1000 give 300 +
                    ' 1000 − 900 = 400. A zero-day interval adds nothing, and a row dated exactly
                    ' on Verteilungsdatum is already fully counted above.
                    If fg(i + 1, 2) > Verteilungsdatum And fg(i, 2) < Verteilungsdatum Then
                        datum1 = fg(i, 2)
                        ZinstagePANGV(datum1, Verteilungsdatum, abgegrenzt1)
                        datum2 = fg(i + 1, 2)
                        ZinstagePANGV(datum1, datum2, abgegrenzt2)


                        If abgegrenzt2 <> 0 Then
                            hi1 = ((abgegrenzt1 / abgegrenzt2) * fg(i, 17) + fg(i, 18)) - fg(i, 17)
                            rest += hi1
                            runden(rest, 2)

                        End If
                    End If
                End If
            Next

            ' tg360ende, the days from Kreditdatum to Verteilungsdatum, is the denominator of the
            ' linear disagio split in the second method below.
            ZinstagePANGV(Kreditdatum.Value, Verteilungsdatum, tg360ende)
            ' The period choice sets the step in months and the first candidate cutoff, which is
            ' the end of the first such period in the year of GB_Firstabgrenzdatum. CDate parses
            ' day.month.year text, so it relies on a culture that reads that form. Only indices 0
            ' to 3 are handled.
            Select Case GB_combo2_index
                Case 0
                    Monate = 1
                    naechsterAbgrenzstichtag = CDate("31.01." & Str(Year(GB_Firstabgrenzdatum)))
                Case 1
                    Monate = 3
                    naechsterAbgrenzstichtag = CDate("31.03." & Str(Year(GB_Firstabgrenzdatum)))
                Case 2
                    Monate = 6
                    naechsterAbgrenzstichtag = CDate("30.06." & Str(Year(GB_Firstabgrenzdatum)))
                Case 3
                    Monate = 12
                    naechsterAbgrenzstichtag = CDate("31.12." & Str(Year(GB_Firstabgrenzdatum)))
            End Select

            testdatum = naechsterAbgrenzstichtag
            abgrenzbeginn = GB_Firstabgrenzdatum

            ' Moves testdatum forward one period at a time until it lies after
            ' GB_Firstabgrenzdatum. Each step adds Monate months, then walks day by day to the
            ' last day of that month. The snap matters because DateAdd keeps the day number: 30.09
            ' plus three months is 30.12, which becomes 31.12. Example, quarterly with 15.05.2023:
            ' 31.03.2023 becomes 30.06.2023, which is later, so testdatum = 30.06.2023.
            Do While testdatum <= abgrenzbeginn
                testdatum = DateAdd(DateInterval.Month, Monate, testdatum)
                hilfsdatum = testdatum
                Do
                    hilfsdatum = DateAdd(DateInterval.Day, 1, hilfsdatum)
                Loop Until Month(hilfsdatum) <> Month(testdatum)
                testdatum = DateAdd(DateInterval.Day, -1, hilfsdatum)
            Loop

            ' j counts fgRAP output rows; rows 0 and 1 hold headings, so the first data row
            ' written is j = 2.
            j = 1
            stichtag = GB_Firstabgrenzdatum 'der Wert muss aus dem eingabedialog kommen
            ' The schedule is built only when the first cutoff lies after the first payment date;
            ' otherwise fgRAP keeps just its headings and the totals row.
            If stichtag > CDate(fg(1, 2)) Then

                ' Running totals persist across cutoffs; the _vor copies hold the totals at the
                ' previous written row so per-period differences can be formed.
                Dim aufgezinsen_bwt_abgrenz1 As Double = 0
                Dim aufgezinsen_bwt_abgrenz2 As Double = 0
                Dim aufgezinsen_bwt_abgrenz1_vor As Double = 0
                Dim aufgezinsen_bwt_abgrenz2_vor As Double = 0
                Dim abgegrenzt_bewertung1, abgegrenzt_bewertung2, abgrenzsumme As Double

                periodenBeginn = CDate(Kreditdatum.Value)


                For i = 1 To fg.Rows.Count - 1

                    ' Each fg row up to the current cutoff adds to the totals: column 15 minus 29,
                    ' column 29 alone, column 7 to disagioverbrauch and column 8 to gebverbrauch.
                    ' offen_gestellt2 remembers the last row taken in.
                    If i <> offen_gestellt1 And fg(i, 2) <= stichtag Then

                        aufgezinsen_bwt_abgrenz1 = aufgezinsen_bwt_abgrenz1 + fg(i, 15) - fg(i, 29)
                        aufgezinsen_bwt_abgrenz2 += fg(i, 29)
                        disagioverbrauch += fg(i, 7)

                        gebverbrauch += fg(i, 8)
                        offen_gestellt2 = i
                    End If
                    ' A row dated after the cutoff, or the last fg row, closes the period: one
                    ' fgRAP row is written for the cutoff, the cutoff moves on, and the scan
                    ' resumes just after offen_gestellt2. Several cutoffs between two payment
                    ' dates therefore each get a row.
                    If CDate(fg(i, 2)) > stichtag Or i = fg.Rows.Count - 1 Then

                        ' Index 0 derives the remaining disagio from the share of rest already
                        ' settled; any other index spreads gesamt linearly over days.
                        If GB_combo3_index = 0 Then
                            j += 1
                            ' Grows the grid by blocks of 100 rows before j comes within three
                            ' rows of its end.
                            If j >= fgRAP.Rows.Count - 3 Then
                                fgRAP.Rows.Count = j + 100
                            End If


                            ' Elapsed fraction of the running interval: days from the previous
                            ' payment row to the cutoff, over the days of the whole interval.
                            datum1 = CDate(fg(i - 1, 2))
                            ZinstagePANGV(datum1, stichtag, abgegrenzt1)

                            datum2 = CDate(fg(i, 2))
                            ZinstagePANGV(datum1, datum2, abgegrenzt2)


                            If abgegrenzt2 <> 0 Then
                                ' Same pro-rata formula as for the opening balance, on columns
                                ' 17/18 for the first series and 27/28 for the second; a zero-day
                                ' interval contributes 0.
                                abgegrenzt_bewertung1 = ((abgegrenzt1 / abgegrenzt2) * fg(i - 1, 17) + fg(i - 1, 18)) - fg(i - 1, 17)
                                abgegrenzt_bewertung2 = ((abgegrenzt1 / abgegrenzt2) * fg(i - 1, 27) + fg(i - 1, 28)) - fg(i - 1, 27)
                            Else
                                abgegrenzt_bewertung1 = 0
                                abgegrenzt_bewertung2 = 0
                            End If

                            abgrenzsumme = aufgezinsen_bwt_abgrenz1 + abgegrenzt_bewertung1

                            fgRAP(j, 1) = stichtag
                            ' Remaining disagio scales gesamt by the unsettled share of rest.
                            ' Example: gesamt 1000, rest 50000 and abgrenzsumme 12500 give 1000 ×
                            ' 37500 / 50000 = 750. Negative results are floored at 0.
                            fgRAP(j, 11) = gesamt * ((rest - abgrenzsumme) / rest) 'restdisagio
                            If fgRAP(j, 11) < 0 Then
                                fgRAP(j, 11) = 0
                            End If
                            runden(fgRAP(j, 11), 2)

                            ' Disagio used in the period (G) is the drop in remaining disagio
                            ' since the previous row; the first row measures from gesamt, here
                            ' 1000 − 750 = 250.
                            If j > 2 Then
                                fgRAP(j, 9) = fgRAP(j - 1, 11) - fgRAP(j, 11) 'Disagioverbrauch
                            Else
                                fgRAP(j, 9) = gesamt - fgRAP(j, 11)
                            End If

                            ' Columns A and D show only what was settled since the previous row,
                            ' as differences of running totals; the first row takes the totals
                            ' themselves.
                            If j > 2 Then
                                fgRAP(j, 2) = aufgezinsen_bwt_abgrenz1 - aufgezinsen_bwt_abgrenz1_vor
                                fgRAP(j, 5) = aufgezinsen_bwt_abgrenz2 - aufgezinsen_bwt_abgrenz2_vor
                            Else
                                fgRAP(j, 2) = aufgezinsen_bwt_abgrenz1
                                fgRAP(j, 5) = aufgezinsen_bwt_abgrenz2
                            End If
                            aufgezinsen_bwt_abgrenz1_vor = aufgezinsen_bwt_abgrenz1
                            aufgezinsen_bwt_abgrenz2_vor = aufgezinsen_bwt_abgrenz2

                            ' B and E hold the accrual at this cutoff, while C and F repeat the
                            ' previous row's accrual. The column 8 sum A+B−C+D+E−F thus adds each
                            ' accrual at one cutoff and removes it at the next.
                            fgRAP(j, 3) = abgegrenzt_bewertung1
                            fgRAP(j, 6) = abgegrenzt_bewertung2

                            If j > 2 Then
                                fgRAP(j, 4) = fgRAP(j - 1, 3)
                                fgRAP(j, 7) = fgRAP(j - 1, 6)
                            Else
                                fgRAP(j, 4) = 0
                                fgRAP(j, 7) = 0
                            End If
                            fgRAP(j, 8) = fgRAP(j, 2) + fgRAP(j, 3) - fgRAP(j, 4) + fgRAP(j, 5) + fgRAP(j, 6) - fgRAP(j, 7) 'Zinsaufwand
                            ' Interest expense H is the column 8 sum plus the disagio used, G.
                            fgRAP(j, 10) = fgRAP(j, 8) + fgRAP(j, 9)

                            ' After the first row, which uses GB_Firstabgrenzdatum itself, the
                            ' cutoff jumps to testdatum, the first regular period end after it.
                            ' Later cutoffs add Monate months and snap to month end.
                            If j = 2 Then
                                stichtag = testdatum
                            Else
                                stichtag = DateAdd(DateInterval.Month, Monate, stichtag)
                                hilfsdatum = stichtag
                                Do
                                    hilfsdatum = DateAdd(DateInterval.Day, 1, hilfsdatum)
                                Loop Until Month(hilfsdatum) <> Month(stichtag)
                                stichtag = DateAdd(DateInterval.Day, -1, hilfsdatum)
                            End If


                            ' Tax base: combo10 index 0 takes settled interest A + D plus the
                            ' column 7 disagio taken in since the last row, while any other index
                            ' takes column 8 and G. Fees are added in both cases.
                            If BerechnenAktion = 20 Then
                                If combo10.SelectedIndex = 0 Then
                                    fgRAP(j, 13) = fgRAP(j, 2) + fgRAP(j, 5)
                                    fgRAP(j, 14) = disagioverbrauch
                                Else
                                    fgRAP(j, 13) = fgRAP(j, 8)
                                    fgRAP(j, 14) = fgRAP(j, 9)
                                End If
                                fgRAP(j, 15) = gebverbrauch
                                fgRAP(j, 16) = fgRAP(j, 13) + fgRAP(j, 14) + fgRAP(j, 15)
                                ' Only KProz percent of the sum enters the tax.
                                fgRAP(j, 17) = (KProz.Value / 100) * fgRAP(j, 16)
                                z = k
                                ' Searches fgSteu from the last filled row upward for the first
                                ' row whose year in column 1 is not after the row's year. With
                                ' ascending years, that is the rate in force; if none matches,
                                ' column 18 is not written.
                                Do While z >= 1
                                    If CInt(fgSteu(z, 1)) <= Year(fgRAP(j, 1)) Then
                                        fgRAP(j, 18) = CDbl(fgSteu(z, 2))
                                        Exit Do
                                    Else
                                        z = z - 1
                                    End If
                                Loop
                                fgRAP(j, 19) = (fgRAP(j, 17) * fgRAP(j, 18)) / 100
                                ' Discounts the tax back to the first payment date: the day count
                                ' splits into whole 360-day years, which are compounded, and a
                                ' simple-interest remainder. Example: 5 % and 450 days give 1.05 ×
                                ' (1 + 90 × 0.05 / 360) = 1.063125.
                                ZinstagePANGV(CDate(fg(1, 2)), fgRAP(j, 1), Zinstage)
                                tg360 = Fix(Zinstage / 360)
                                Zinstage = Zinstage - (tg360 * 360)
                                zinssatzzaehler = ((1 + (abzinssatz / 100)) ^ tg360) * (1 + ((Zinstage * (abzinssatz / 100)) / 360))
                                fgRAP(j, 20) = (fgRAP(j, 19) * 1) / zinssatzzaehler
                                Barwert += fgRAP(j, 20)
                                ' Reset so the next row's base covers only fg rows taken in after
                                ' this cutoff.
                                disagioverbrauch = 0
                                gebverbrauch = 0
                            End If
                            ' Setting the loop variable back to the last row taken in makes Next
                            ' continue with the row that passed the cutoff, testing it against the
                            ' new cutoff.
                            i = offen_gestellt2
                        Else
                            ' Second method: the disagio used per period is proportional to its
                            ' days; the accrual columns are built as in the first method.
                            j += 1
                            If j >= fgRAP.Rows.Count - 3 Then
                                fgRAP.Rows.Count = j + 100
                            End If

                            datum1 = CDate(fg(i - 1, 2))
                            ZinstagePANGV(datum1, stichtag, abgegrenzt1)

                            datum2 = CDate(fg(i, 2))
                            ZinstagePANGV(datum1, datum2, abgegrenzt2)

                            If abgegrenzt2 <> 0 Then
                                abgegrenzt_bewertung1 = ((abgegrenzt1 / abgegrenzt2) * fg(i - 1, 17) + fg(i - 1, 18)) - fg(i - 1, 17)
                                abgegrenzt_bewertung2 = ((abgegrenzt1 / abgegrenzt2) * fg(i - 1, 27) + fg(i - 1, 28)) - fg(i - 1, 27)
                            Else
                                abgegrenzt_bewertung1 = 0
                                abgegrenzt_bewertung2 = 0
                            End If

                            abgrenzsumme = aufgezinsen_bwt_abgrenz1 + abgegrenzt_bewertung1

                            ' The period's day count runs from periodenBeginn to the cutoff,
                            ' capped at enddatum and floored at 0 once the cutoff passes that
                            ' date.
                            KredEndDatum = stichtag
                            If KredEndDatum > CDate(enddatum) Then KredEndDatum = CDate(enddatum)

                            ZinstagePANGV(periodenBeginn, KredEndDatum, schritt21)
                            If schritt21 < 0 Then schritt21 = 0

                            fgRAP(j, 1) = stichtag
                            ' Linear share of gesamt, e.g. gesamt 1200, tg360ende 360 and a 90-day
                            ' period give 300. It is capped at the previous row's remaining
                            ' disagio, or at gesamt on the first row, so it cannot overshoot the
                            ' residual.
                            fgRAP(j, 9) = (gesamt * schritt21) / tg360ende
                            If j > 2 Then
                                If fgRAP(j, 9) > fgRAP(j - 1, 11) Then
                                    fgRAP(j, 9) = fgRAP(j - 1, 11)
                                End If
                            Else
                                If fgRAP(j, 9) > gesamt Then
                                    fgRAP(j, 9) = gesamt
                                End If
                            End If

                            If j > 2 Then
                                fgRAP(j, 11) = fgRAP(j - 1, 11) - fgRAP(j, 9)
                            Else
                                fgRAP(j, 11) = gesamt - fgRAP(j, 9)
                            End If
                            runden(fgRAP(j, 11), 2)

                            If j > 2 Then
                                fgRAP(j, 2) = aufgezinsen_bwt_abgrenz1 - aufgezinsen_bwt_abgrenz1_vor
                                fgRAP(j, 5) = aufgezinsen_bwt_abgrenz2 - aufgezinsen_bwt_abgrenz2_vor
                            Else
                                fgRAP(j, 2) = aufgezinsen_bwt_abgrenz1
                                fgRAP(j, 5) = aufgezinsen_bwt_abgrenz2
                            End If
                            aufgezinsen_bwt_abgrenz1_vor = aufgezinsen_bwt_abgrenz1
                            aufgezinsen_bwt_abgrenz2_vor = aufgezinsen_bwt_abgrenz2

                            fgRAP(j, 3) = abgegrenzt_bewertung1
                            fgRAP(j, 6) = abgegrenzt_bewertung2

                            If j > 2 Then
                                fgRAP(j, 4) = fgRAP(j - 1, 3)
                                fgRAP(j, 7) = fgRAP(j - 1, 6)
                            Else
                                fgRAP(j, 4) = 0
                                fgRAP(j, 7) = 0
                            End If
                            fgRAP(j, 8) = fgRAP(j, 2) + fgRAP(j, 3) - fgRAP(j, 4) + fgRAP(j, 5) + fgRAP(j, 6) - fgRAP(j, 7) 'Zinsaufwand
                            fgRAP(j, 10) = fgRAP(j, 8) + fgRAP(j, 9)

                            ' The next period starts at this cutoff but not before Kreditdatum, so
                            ' day counts are not taken from before the loan date.
                            periodenBeginn = stichtag
                            If periodenBeginn < Kreditdatum.Value Then
                                periodenBeginn = CDate(Kreditdatum.Value)
                            End If

                            If j = 2 Then
                                stichtag = testdatum
                            Else
                                stichtag = DateAdd(DateInterval.Month, Monate, stichtag)
                                hilfsdatum = stichtag
                                Do
                                    hilfsdatum = DateAdd(DateInterval.Day, 1, hilfsdatum)
                                Loop Until Month(hilfsdatum) <> Month(stichtag)
                                stichtag = DateAdd(DateInterval.Day, -1, hilfsdatum)
                            End If

                            If BerechnenAktion = 20 Then
                                If combo10.SelectedIndex = 0 Then
                                    fgRAP(j, 13) = fgRAP(j, 2) + fgRAP(j, 5)
                                    fgRAP(j, 14) = disagioverbrauch
                                Else
                                    fgRAP(j, 13) = fgRAP(j, 8)
                                    fgRAP(j, 14) = fgRAP(j, 9)
                                End If
                                fgRAP(j, 15) = gebverbrauch
                                fgRAP(j, 16) = fgRAP(j, 13) + fgRAP(j, 14) + fgRAP(j, 15)
                                fgRAP(j, 17) = (KProz.Value / 100) * fgRAP(j, 16)
                                z = k
                                Do While z >= 1
                                    If CInt(fgSteu(z, 1)) <= Year(fgRAP(j, 1)) Then
                                        fgRAP(j, 18) = CDbl(fgSteu(z, 2))
                                        Exit Do
                                    Else
                                        z = z - 1
                                    End If
                                Loop
                                fgRAP(j, 19) = (fgRAP(j, 17) * fgRAP(j, 18)) / 100
                                ZinstagePANGV(CDate(fg(1, 2)), fgRAP(j, 1), Zinstage)
                                tg360 = Fix(Zinstage / 360)
                                Zinstage = Zinstage - (tg360 * 360)
                                zinssatzzaehler = ((1 + (abzinssatz / 100)) ^ tg360) * (1 + ((Zinstage * (abzinssatz / 100)) / 360))
                                fgRAP(j, 20) = (fgRAP(j, 19) * 1) / zinssatzzaehler
                                Barwert += fgRAP(j, 20)
                                disagioverbrauch = 0
                                gebverbrauch = 0
                            End If
                            i = offen_gestellt2
                        End If
                    End If
                Next
            End If

            ' Trims the grid to the written rows plus one more row, which receives the totals.
            fgRAP.Rows.Count = j + 2

            If BerechnenAktion = 20 Then
                z = fgRAP.Rows.Count - 1
                fgRAP(z, 1) = "Summe"
                ' Totals row: each column from 13 onward sums data rows 2 to j.
                For i = 13 To fgRAP.Cols.Count - 1
                    ' Column 18 holds tax rates, which are not added up.
                    If i = 18 Then i = 19
                    fgRAP(z, i) = 0
                    For zeile = 2 To fgRAP.Rows.Count - 2
                        fgRAP(z, i) += fgRAP(zeile, i)
                    Next
                Next


                ' Steuerersparnis takes the formatted total of the tax column 19.
                Steuerersparnis = Format(fgRAP(fgRAP.Rows.Count - 1, 19), "###,#0.00")

                ' Styles come from fgSt's style collection; the total tax cell is marked yellow.
                Dim bereich As C1.Win.C1FlexGrid.CellRange = fgRAP.GetCellRange(1, 1, fgRAP.Rows.Count - 1, fgRAP.Cols.Count - 1)
                bereich.Style = fgSt.Styles("white")
                Dim bereich1 As C1.Win.C1FlexGrid.CellRange = fgRAP.GetCellRange(fgRAP.Rows.Count - 1, 19, fgRAP.Rows.Count - 1, 19)
                bereich1.Style = fgSt.Styles("yellow")
            End If

            'formate zuweisen und format 
            For i = 2 To fgRAP.Cols.Count - 1
                fgRAP.Cols(i).Width = 100
            Next

            ' Width 0 hides a column, here the row-header column 0 and the helper sum in column 8.
            fgRAP.Cols(0).Width = 0
            fgRAP.Cols(1).Width = 65
            fgRAP.Cols(2).Width = 80
            fgRAP.Cols(3).Width = 80
            fgRAP.Cols(8).Width = 0
            fgRAP.Cols(10).Width = 80
            fgRAP.Cols(11).Width = 80
            fgRAP.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
            Dim aaktiv As C1.Win.C1FlexGrid.CellRange = fgRAP.GetCellRange(0, 0, 1, fgRAP.Cols.Count - 1)
            aaktiv.Style = fgRAP.Styles("Ausrichtung")
            fgRAP.Width = 915
            ' Tax mode hides the deferral columns 2–12 and shows the date and tax columns;
            ' otherwise every column from 12 on is hidden.
            If BerechnenAktion = 20 Then
                For i = 2 To 12
                    fgRAP.Cols(i).Width = 0
                Next
            Else
                For i = 12 To fgRAP.Cols.Count - 1
                    fgRAP.Cols(i).Width = 0
                Next
            End If

            fgRAP(0, 1) = "Datum"
            fgRAP(0, 2) = "Verr. Zinsen"
            fgRAP(1, 2) = "A"
            fgRAP(0, 3) = "abg. Zinsen"
            fgRAP(1, 3) = "B"
            fgRAP(0, 4) = "abg. Zinsen t-1"
            fgRAP(1, 4) = "C"
            fgRAP(0, 5) = "Verr. B-Zinsen"
            fgRAP(1, 5) = "D"


            fgRAP(0, 6) = "abg. B-Zinsen"
            fgRAP(1, 6) = "E"
            fgRAP(0, 7) = "abg. B-Zinsen t-1"
            fgRAP(1, 7) = "F"
            fgRAP(0, 8) = "Summe A+B-C+D+E-F"
            fgRAP(0, 9) = "Verbrauch Disagio"
            fgRAP(1, 9) = "G"
            fgRAP(0, 10) = "Zinsaufwand"
            fgRAP(1, 10) = "H"
            fgRAP(0, 11) = "Rest-Disagio"
            fgRAP(1, 11) = "I"
            fgRAP(0, 13) = "Zinsaufwand"
            fgRAP(0, 14) = "Disagio"
            fgRAP(0, 15) = "Gebühren"
            fgRAP(0, 16) = "Summe"
            fgRAP(0, 17) = "Abzug " & KProz.Text & " %"
            fgRAP(0, 18) = "Steuersatz %"
            fgRAP(0, 19) = "Steuern"
            fgRAP(0, 20) = "Barwert " & abzinssatz & " %"

            For i = 2 To fgRAP.Cols.Count - 1
                fgRAP.Cols(i).Format = "##,##0.00"
            Next
            ' Moves the selection to the top-left cell.
            fgRAP.Select(0, 0, 0, 0)
        Catch ex As Exception
            ' Any error ends the run with a message box; rows already written stay in fgRAP.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
