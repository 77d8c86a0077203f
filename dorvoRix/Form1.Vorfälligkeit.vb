Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'für die berechnung der vorfälligkeitsentschädigung erforderlich
    Private Sub Vorfälligkeit_berechnen()
        Dim davor As Date
        Dim dnach As Date
        Dim [Date] As Date
        Dim restschuld As Double
        Dim dafür As Date
        Dim fg1 As C1FlexGrid
        Dim termin As Date
        Dim dende As Date
        Dim tage1 As Integer
        Dim tage2 As Integer
        Dim jahre As Integer
        Dim jahre2 As Integer
        Dim zins1 As Double
        Dim zins2 As Double
        Dim summe As Double
        Dim extralaufzeit As Integer
        Dim CR As CellRange
        Try
            'hilfsflexgrid initialisieren
            fg1 = New C1FlexGrid
            fg1.Cols.Count = 2
            'flextabelle
            fgV.Rows.Count = fg.Rows.Count + 650
            fgV.Cols(0).Width = 0
            fgV.Cols(1).Width = 70
            fgV.Cols(2).Width = 140
            fgV.Cols(3).Width = 90
            fgV.Cols(4).Width = 90
            fgV.Cols(5).Width = 80
            fgV.Cols(6).Width = 45
            fgV.Cols(7).Width = 100
            fgV.Cols(8).Width = 90
            fgV.Cols(9).Width = 90
            fgV.Cols(10).Width = 100
            fgV.Width = 920

            ' j is the last filled row of fgV, and reschuld keeps the pro-rated balance for the
            ' summary rows and Ablösungsbetrag at the end.
            j = 0
            reschuld = 0
            [Date] = Ablösetermin.Text
            ' The pro-rated residual row is only written when the payoff date is after the loan
            ' date; otherwise j stays 0 and the copied schedule rows start at row 1.
            If [Date] > CDate(Kreditdatum.Text) Then
                For i = 1 To fg.Rows.Count - 1
                    If CDate(fg(i, 2)) > [Date] Then
                        j = j + 1
                        davor = fg(i - 1, 2)
                        restschuld = fg(i - 1, 19) + fg(i - 1, 18) - fg(i - 1, 17) - fg(i - 1, 12) 'nominal p.v.
                        Call ZinstagePANGV(davor, [Date], tage1)
                        dnach = fg(i, 2)
                        Call ZinstagePANGV(davor, dnach, tage2)
                        ' Adds the share of the previous row's column 17 amount that falls between
                        ' that row and the payoff date; with 15 of 30 days, half of it is added.
                        restschuld = restschuld + (tage1 / tage2) * fg(i - 1, 17)
                        reschuld = restschuld
                        ' Row 1 holds the residual as a negative amount with discount factor 1, so
                        ' its column 8 value later cancels reschuld inside abzinsraten.
                        fgV(1, 1) = [Date]
                        fgV(1, 2) = "Restschuld"
                        fgV(1, 3) = -restschuld
                        fgV(1, 7) = 1
                        fgV(1, 9) = restschuld
                        Exit For
                    End If
                Next i
            End If

            ' Copies every schedule row dated after the payoff date, continuing after row 1 when
            ' the residual row was written.
            For i = 1 To fg.Rows.Count - 1
                If CDate(fg(i, 2)) > CDate(Ablösetermin.Value) Then
                    j = j + 1
                    fgV(j, 1) = fg(i, 2)
                    fgV(j, 2) = fg(i, 4)
                    If i <> fg.Rows.Count - 1 Then
                        fgV(j, 3) = fg(i, 5) - fg(i, 6) - fg(i, 7)
                        fgV(j, 4) = fg(i, 19)
                    Else
                        fgV(j, 2) = CStr(fgV(j, 2)) & " /+ Restschuld"
                        fgV(j, 3) = fg(i, 5) + fg(i, 19)
                        fgV(j, 4) = 0
                    End If
                    ' Column 9 carries the outstanding balance per row; the risk-saving loop uses
                    ' changes in it to find interest periods.
                    fgV(j, 9) = fg(i, 19) + fg(i, 18) - fg(i, 17) - fg(i, 12)
                End If
            Next i

            fgV.Rows.Count = j + 1


            'verwaltungskosten berücksichtigen

            If VerwKost.Value <> 0 Then
                ' Maps the chosen interval to 1, 3, 6 or 12 months and to the end of the first
                ' period in the payoff year.
                Select Case Combo8.SelectedIndex
                    Case 0 : extralaufzeit = 1 : [dafür] = "31.01." & Str(Year(Ablösetermin.Value))
                    Case 1 : extralaufzeit = 3 : [dafür] = "31.03." & Str(Year(Ablösetermin.Value))
                    Case 2 : extralaufzeit = 6 : [dafür] = "30.06." & Str(Year(Ablösetermin.Value))
                    Case 3 : extralaufzeit = 12 : [dafür] = "31.12." & Str(Year(Ablösetermin.Value))
                End Select
                termin = dafür
                If [Date] > termin Then
                    ' Steps whole periods until the fee date reaches the payoff date. After each
                    ' step the date is moved to its month end: 31.03 plus 3 months clamps to
                    ' 30.06, then 30.06 plus 3 gives 30.09, and 30.09 plus 3 gives 30.12, which
                    ' becomes 31.12.
                    Do
                        termin = DateAdd(DateInterval.Month, extralaufzeit, termin)
                        Dim dummy As Date = termin
                        Do
                            dummy = DateAdd(DateInterval.Day, 1, dummy)
                        Loop While Month(dummy) = Month(termin)
                        termin = DateAdd(DateInterval.Day, -1, dummy)
                    Loop Until [Date] <= termin
                End If

                ' Fee rows are appended after the copied schedule rows and run until the last
                ' schedule date.
                startzeile = fgV.Rows.Count
                dende = fg(fg.Rows.Count - 1, 2)
                Call Verwaltungskosten_Termine(fgV, termin, "Verwaltungskosten", -VerwKost.Value, extralaufzeit, 1, dende, 1, startzeile)
            End If

            ' Sorting by the date column interleaves fee rows with schedule rows, which the day
            ' counts and the balance tracking below rely on.
            fgV.Sort(SortFlags.Ascending, 1, 1)

            For i = 1 To fgV.Rows.Count - 1
                Call ZinstagePANGV([Date], fgV(i, 1), tage)

                fgV(i, 6) = tage 'Zinstage

                'abzinsungsfaktor über jahre
                If tage <= 30 Then
                    fgV(i, 5) = CDbl(fgWZins(1, 2))
                ElseIf tage > 30 And Fix(tage / 360) <> tage / 360 Then
                    jahre = Fix(tage / 360)
                    tage1 = tage - jahre * 360
                    If jahre > 11 Then jahre = 11
                    jahre2 = jahre + 1
                    If jahre2 > 11 Then jahre2 = 11
                    tage2 = 360 - tage1
                    zins1 = fgWZins(jahre + 1, 2)
                    zins2 = fgWZins(jahre2 + 1, 2)
                    fgV(i, 5) = (zins1 * tage2 + zins2 * tage1) / 360
                Else
                    jahre = Fix(tage / 360)
                    If jahre > 11 Then jahre = 11
                    fgV(i, 5) = fgWZins(jahre + 1, 2)
                End If

            Next i

            'hilfsflex füllen, dort sind die abzinsungsfaktoren

            jahre = 1 + DateDiff(DateInterval.Year, [Date], CDate(fgV(fgV.Rows.Count - 1, 1)))
            fg1.Rows.Count = jahre + 1
            summe = 0
            For i = 1 To jahre
                Dim zins As Double


                ' Years beyond the rate table reuse its last rate.
                If i <= fgWZins.Rows.Count - 2 Then
                    zins = fgWZins(i + 1, 2) / 100
                Else
                    zins = fgWZins(fgWZins.Rows.Count - 1, 2) / 100
                End If
                fg1(i, 0) = 1 / (1 + zins)
                ' Each year's factor is bootstrapped from the sum of the earlier factors. With 2%
                ' then 3%, year 1 gives 1/1.02 = 0.98039, and year 2 gives (1 - 0.03*0.98039)/1.03
                ' = 0.94232, for a running sum of 1.92271.
                fg1(i, 0) = fg1(i, 0) * (1 - zins * summe)
                summe = fg1(i, 0) + summe

                fg1(i, 1) = summe
            Next i

            'gewünschte ausgabe berechnen
            For i = 1 To fgV.Rows.Count - 1
                ' The factor combines simple discounting for the leftover days with the cumulative
                ' yearly factors up to the last whole year, both at the row's interpolated rate.
                jahre = Fix(fgV(i, 6) / 360)
                tage1 = fgV(i, 6) - jahre * 360
                fgV(i, 7) = 1 / (1 + fgV(i, 5) / 100 * tage1 / 360)
                fgV(i, 7) = fgV(i, 7) * (1 - fgV(i, 5) / 100 * fg1(jahre, 1))
                fgV(i, 8) = fgV(i, 3) * fgV(i, 7)
                Call runden(fgV(i, 8), 2)
            Next i

            ' Risk saving is interest at RZins on the previous balance, for the days since that
            ' balance took effect, discounted with the row's factor. Rows with a zero or unchanged
            ' balance are skipped, so the interval stretches over them.
            davor = fgV(1, 1)
            restschuld = fgV(1, 9)
            j = 1
            For i = 2 To fgV.Rows.Count - 1
                If fgV(i, 9) <> 0 AndAlso fgV(i, 9) <> restschuld Then
                    dnach = fgV(i, 1)
                    Call ZinstagePANGV(dnach, davor, tage)
                    fgV(i, 10) = restschuld * (RZins.Value / 100) * tage / 360 * fgV(i, 7)
                    Call runden(fgV(i, 10), 2)
                    restschuld = fgV(i, 9)
                    davor = fgV(i, 1)
                End If
            Next i


            'summieren
            abzinsraten = 0
            Risikoersparnis = 0
            For i = 1 To fgV.Rows.Count - 1
                abzinsraten = abzinsraten + fgV(i, 8)
                Risikoersparnis = Risikoersparnis + fgV(i, 10)
            Next i
            fgV.Rows.Count = fgV.Rows.Count + 1
            fgV(fgV.Rows.Count - 1, 2) = "Summe"
            fgV(fgV.Rows.Count - 1, 8) = abzinsraten
            fgV(fgV.Rows.Count - 1, 10) = Risikoersparnis

            'Kreditkosten berechnen
            j = fgV.Rows.Count - 1
            fgV.Rows.Count = fgV.Rows.Count + 20

            fgV(j + 3, 2) = "Saldo per " & Ablösetermin.Text
            fgV(j + 3, 4) = reschuld
            fgV(j + 4, 2) = "+ abgezinste Beträge"
            fgV(j + 4, 3) = abzinsraten
            fgV(j + 5, 2) = "- Risiko-Ersparnis"
            fgV(j + 5, 3) = Risikoersparnis
            fgV(j + 6, 2) = "+ Bearbeitungskosten"
            fgV(j + 6, 3) = BebGeb.Value
            fgV(j + 7, 2) = "Summe Kosten"
            fgV(j + 7, 4) = abzinsraten + Risikoersparnis + BebGeb.Value
            fgV(j + 8, 2) = "= Kreditablösungsbetrag"
            ' The Disagio refund is subtracted here but appears in the table only in the note text
            ' below.
            Ablösungsbetrag = reschuld + (abzinsraten + Risikoersparnis + BebGeb.Value) - Disagioerstattung
            fgV(j + 8, 4) = Ablösungsbetrag


            fgV.Styles.Normal.WordWrap = True
            fgV.AllowMerging = AllowMergingEnum.Free
            ' Merging is only allowed for the note rows, so each note spreads across the full
            ' width.
            For i = j + 10 To fgV.Rows.Count - 1
                fgV.Rows(i).AllowMerging = True
            Next i

            'Disagioerstattung 
            CR = fgV.GetCellRange(j + 10, 1, j + 10, fgV.Cols.Count - 1)
            CR.Data = "Im Kreditablösungsbetrag ist eine Disagiorückerstattung in Höhe von € " & Disagioerstattung & " zu Gunsten des Kreditnehmers berücksichtigt."

            'erläuterungen
            CR = fgV.GetCellRange(j + 12, 1, j + 12, fgV.Cols.Count - 1)
            CR.Data = "Aktiv-Passiv - Vergleich:"
            CR = fgV.GetCellRange(j + 13, 1, j + 13, fgV.Cols.Count - 1)
            CR.Data = "Die Abzinsungstabelle gibt den planmäßigen Verlauf des Restdarlehens wieder."
            CR = fgV.GetCellRange(j + 14, 1, j + 14, fgV.Cols.Count - 1)
            CR.Data = "Die einzelnen Beträge (Spalte Beschreibung) werden mit den entsprechenden Zerobondabzinsungsfaktoren abgezinst"
            CR = fgV.GetCellRange(j + 15, 1, j + 15, fgV.Cols.Count - 1)
            CR.Data = "Als Wiederanlagezinssätze wurden die Renditen von Pfandbriefen mit entsprechenden Restlaufzeiten ab Ablösedatum herangezogen."
            CR = fgV.GetCellRange(j + 16, 1, j + 16, fgV.Cols.Count - 1)
            CR.Data = "Zwischenwerte wurden durch Interpolation ermittelt."
            CR = fgV.GetCellRange(j + 17, 1, j + 17, fgV.Cols.Count - 1)
            CR.Data = "Diese mathematische Vorgehensweise entspricht der Forderung des BGH."

            fgErgebnisKurz(13, 1) = "Saldo per " & Ablösetermin.Text

        Catch ex As Exception
            ' Any failure only shows its message, and fgV is left as far as it was filled.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


End Class
