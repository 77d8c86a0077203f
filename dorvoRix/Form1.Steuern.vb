' Builds a yearly tax table in fgSt from the rows of fg. If combo10 is at index 1, the disagio is
' spread over year-end dates; otherwise the rows of fg are grouped by calendar year. Each year row
' then gets a total of interest, disagio and fees, a deduction at KProz percent, a tax rate looked
' up by year in fgSteu, and the resulting tax. The taxes are discounted to Kreditdatum at
' GB_AbzinsSt, summed into Barwert, and closed by a "Summe" row whose tax total goes to
' Steuerersparnis. Column layout and headers are set last, and any exception is shown in a message
' box.
Imports C1.C1Pdf
Imports C1.C1Excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region

#Region "Steuern"
    ''' <summary>
    ''' Reads columns 2, 7, 8, 12, 15, 17, 18 and 19 of fg, so fg must already hold the payment
    ''' schedule. Year rows in fgSt are written from row 2 onward.
    ''' </summary>
    Private Sub Steuern()
        Dim SumZins, SumDisagio, SumGebühren, Restdisagio, SummeGesamt, Sum3, Zinsfuß, Faktor, Jahre, Tage As Double
        Dim SummeTage, Laufzeittage, Jahr2, Zeile, Zeile2, Monat, Zinstage As Integer
        Dim Länge2 As Object
        Dim Datum2, Datum3, Kreditdatum1, Datum, DatumAGAnfang, DatumAGEnde, Zinsdatum As Date
        Try
            ' Hier werden die Zinsen und Disagios nochmal berechnet und der Struktur angepasst
            ' siehe auch: Prüfung auf laufende Zinszahlung der Steuern
            ' Zeilen im Grid löschen

            fgSt.Clear()
            ' Any index other than 1, including no selection, falls to the annuity branch.
            If combo10.SelectedIndex = 1 Then
                ' Geteiltes Disagio
                ' ----------------------
                SumGebühren = 0
                SumDisagio = 0
                Länge2 = 0 'Anzahl der Tage für laufenden Zins berechnen
                ' These two totals over all rows of fg are the reference values for the
                ' remaining-disagio ratio computed further down.
                For i = 1 To fg.Rows.Count - 1
                    SumDisagio = SumDisagio + fg.Item(i, 15)
                    Länge2 = Länge2 + fg.Item(i, 7)
                Next i

                Call ZinstagePANGV(Kreditdatum.Value, enddatum, Zinstage) 'Anzahl der Tage für Zinsen berechnen
                Monat = 12 'Intervall
                ' The first interest date is 31 December of the loan year, e.g. a loan on
                ' 15.03.2020 gives 31.12.2020.
                DatumAGAnfang = "31.12." & Str(Year(Kreditdatum.Value)) 'Datum auf Jahresende setzen
                Datum = DatumAGAnfang 'Anfangsdatum setzen
                Datum3 = DatumAGAnfang

                ' Datum3 equals Datum here, so the body runs once and Datum becomes the next year
                ' end, e.g. 31.12.2021.
                Do While Datum <= Datum3
                    Datum = DateAdd(DateInterval.Month, Monat, Datum) 'Monate addieren bis Endedatum erreicht
                    DatumAGEnde = Datum
                    ' Stepping forward until the month changes and then back one day gives the
                    ' month end, e.g. 31.12.2021 becomes 01.01.2022 and then 31.12.2021 again.
                    Do
                        DatumAGEnde = DateAdd(DateInterval.Day, 1, DatumAGEnde) 'Tage addieren bis nächster Monat erreicht
                    Loop While Month(DatumAGEnde) = Month(Datum)
                    Datum = DateAdd(DateInterval.Day, -1, DatumAGEnde) 'Ein Tag abziehen
                Loop
                j = 1
                Zinsdatum = DatumAGAnfang
                ' If the first year end is not after the loan date, no year rows are written and j
                ' stays 1.
                If Zinsdatum > Kreditdatum.Text Then
                    SumZins = 0
                    Sum3 = 0
                    SumGebühren = 0
                    Jahr2 = 0 'Jahr wird auf 0 gesetzt zum Zurücksetzen jeden Jahres
                    Kreditdatum1 = Kreditdatum.Value
                    For i = 1 To fg.Rows.Count - 1
                        ' Jahr2 holds the index of the previous pass, so when i is stepped back
                        ' further down, the same row is not added to the sums a second time.
                        If i <> Jahr2 Then
                            SumZins = SumZins + fg.Item(i, 15) 'Die einzelnen Zinsen pro Jahr werden aufsummiert
                            SumGebühren = SumGebühren + fg.Item(i, 8) 'Die einzelnen Gebühren pro Jahr werden aufsummiert
                        End If
                        Jahr2 = i 'Jahr wird auf Jahr gesetzt
                        ' A year row is closed once row i lies past the current year end, or at
                        ' the last row; row i-1 is then the last row before that year end.
                        If CDate(fg.Item(i, 2)) > Zinsdatum Or i = fg.Rows.Count - 1 Then
                            j = j + 1 'Zeilencounter erhöhen
                            ' Keeps at least three spare rows by growing the grid in steps of 100.
                            If j >= fgSt.Rows.Count - 3 Then ' bei mehr als 57 Zeilen nächste 100 Zeilen bereitstellen
                                fgSt.Rows.Count = j + 100
                            End If
                            Datum2 = fg.Item(i - 1, 2)
                            Restdisagio = fg.Item(i - 1, 19) + fg.Item(i - 1, 18) - fg.Item(i - 1, 17) - fg.Item(i - 1, 12) 'Disagio-Zins aus dem Vorjahr
                            Call ZinstagePANGV(Datum2, Zinsdatum, Laufzeittage)
                            Datum3 = fg.Item(i, 2)
                            Call ZinstagePANGV(Datum2, Datum3, SummeTage) 'Anzahl Tage zwischen Zinszahlungen berechnen
                            ' Prorates column 17 of the previous row by the share of days up to
                            ' the year end, e.g. 90 of 360 days with 400 gives 100, then adds
                            ' column 18 minus column 17. Zero days skip the division.
                            If SummeTage <> 0 Then
                                Sum3 = (Laufzeittage / SummeTage) * fg.Item(i - 1, 17) + fg.Item(i - 1, 18) - fg.Item(i - 1, 17) 'Disagio-Zins für das Jahr wird berechnet
                            Else
                                Sum3 = 0
                            End If
                            SummeGesamt = SumZins + Sum3 'Summe aus Zinsen und Disagio-Zins für das Jahr
                            fgSt.Item(j, 1) = Zinsdatum 'Füllen der einzelnen Felder
                            fgSt.Item(j, 2) = SummeGesamt
                            fgSt.Item(j, 3) = Sum3
                            If j > 1 Then
                                ' Column 2 is cumulative, so column 4 is this year's increase.
                                fgSt.Item(j, 4) = fgSt.Item(j, 2) - fgSt.Item(j - 1, 2)
                            Else
                                fgSt.Item(j, 4) = fgSt.Item(j, 2)
                            End If
                            ' Column 5 scales Länge2 by the share of SumDisagio not yet reached,
                            ' e.g. 1000 * (5000 - 1250) / 5000 = 750.
                            fgSt.Item(j, 5) = Länge2 * ((SumDisagio - SummeGesamt) / SumDisagio)
                            Call runden(fgSt.Item(j, 5), 2)  '09-27-12
                            ' Rows start at j = 2, so the first year row takes its disagio as
                            ' Länge2 minus column 5, and later rows take it as the drop from the
                            ' previous row.
                            If j > 2 Then
                                fgSt.Item(j, 6) = fgSt.Item(j - 1, 5) - fgSt.Item(j, 5)
                            Else
                                fgSt.Item(j, 6) = Länge2 - fgSt.Item(j, 5)
                            End If
                            fgSt.Item(j, 7) = fgSt.Item(j, 4) + fgSt.Item(j, 6)
                            ' A fee on row i belongs to the next year, so it is taken out of this
                            ' year's total and carried over as the start of the next sum.
                            If fg.Item(i, 8) = 0 Then
                                fgSt.Item(j, 8) = SumGebühren
                                SumGebühren = 0
                            Else
                                fgSt.Item(j, 8) = SumGebühren - fg.Item(i, 8)
                                SumGebühren = fg.Item(i, 8)
                            End If

                            ' The first year row moves on to the year end computed in the loop
                            ' above, and later rows add 12 months and snap to the month end.
                            If j = 2 Then
                                Zinsdatum = Datum
                            Else
                                Zinsdatum = DateAdd(DateInterval.Month, Monat, Zinsdatum) 'Monate addieren bis Endedatum erreicht
                                DatumAGEnde = Zinsdatum
                                Do
                                    DatumAGEnde = DateAdd(DateInterval.Day, 1, DatumAGEnde) 'Tage addieren bis nächster Monat erreicht
                                Loop While Month(DatumAGEnde) = Month(Zinsdatum)
                                Zinsdatum = DateAdd(DateInterval.Day, -1, DatumAGEnde) 'Ein Tag abziehen
                            End If
                            If Zinsdatum <= fg.Item(i, 2) Then 'Fehler im Grid: Kreditdatum und Zins am selben Tag wird zu oft ausgegeben. Daher Zeilencounter zurücksetzen
                                i = i - 1
                            End If
                        End If
                    Next i
                End If

            Else
                ' Annuitätendisagio
                ' -------------------------------
                j = 2
                ' Rows in the same calendar year as the previous row add into the current fgSt
                ' row, and a change of year opens a new row labelled 31.12. of that year.
                For i = 2 To fg.Rows.Count - 1
                    If Year(fg.Item(i, 2)) = Year(fg.Item(i - 1, 2)) Then
                        fgSt.Item(j, 1) = "31.12." & Year(fg.Item(i, 2))
                        fgSt.Item(j, 6) = fgSt.Item(j, 6) + fg.Item(i, 7)
                        fgSt.Item(j, 8) = fgSt.Item(j, 8) + fg.Item(i, 8)
                        fgSt.Item(j, 4) = fgSt.Item(j, 4) + fg.Item(i, 15)
                    Else
                        j = j + 1
                        If j >= fgSt.Rows.Count - 3 Then 'bei mehr als 57 Zeilen nächste 100 Zeilen bereitstellen
                            fgSt.Rows.Count = j + 100
                        End If
                        fgSt.Item(j, 1) = "31.12." & Year(fg.Item(i, 2))
                        fgSt.Item(j, 6) = fg.Item(i, 7)
                        fgSt.Item(j, 8) = fg.Item(i, 8)
                        fgSt.Item(j, 4) = fg.Item(i, 15)

                    End If
                Next i
            End If
            ' Cuts fgSt back to the last written row, dropping the spare rows.
            fgSt.Rows.Count = j + 1
            ' Finds the last filled row of fgSteu by stopping at the first empty year cell and
            ' stepping back one. If there is no empty cell, the loop leaves Zeile one past the
            ' end, which the next line corrects.
            For Zeile = 1 To fgSteu.Rows.Count - 1
                If fgSteu.Item(Zeile, 1) = "" Then
                    Zeile = Zeile - 1
                    Exit For
                End If
            Next Zeile
            If Zeile > fgSteu.Rows.Count - 1 Then Zeile = fgSteu.Rows.Count - 1
            For i = 2 To fgSt.Rows.Count - 1
                ' Column 9 sums interest, disagio and fees, and column 10 is the deductible part,
                ' e.g. 2000 at 50 % gives 1000.
                fgSt.Item(i, 9) = fgSt.Item(i, 4) + fgSt.Item(i, 6) + fgSt.Item(i, 8)
                fgSt.Item(i, 10) = fgSt.Item(i, 9) * KProz.Value / 100
                ' Searches fgSteu backwards for the latest year not after the row's year and takes
                ' its rate. If no year qualifies, column 11 stays unset.
                For Zeile2 = Zeile To 1 Step -1
                    If CInt(fgSteu.Item(Zeile2, 1)) <= Year(fgSt.Item(i, 1)) Then
                        fgSt.Item(i, 11) = CDbl(fgSteu.Item(Zeile2, 2))
                        Exit For
                    End If
                Next Zeile2
                ' The tax is the deductible part times the rate, e.g. 1000 at 42 % gives 420.
                fgSt.Item(i, 12) = fgSt.Item(i, 10) * fgSt.Item(i, 11) / 100
            Next i

            ' Barwert von Steuern
            Barwert = 0
            Zinsfuß = GB_AbzinsSt
            For i = 2 To fgSt.Rows.Count - 1
                ' Splits the days since the loan date into whole 360-day years plus the remainder:
                ' 400 days gives 1 year and 40 days. At 5 % the factor is 1.05 * (1 + 40 * 0.05 /
                ' 360) ≈ 1.055833, so a tax of 420 is worth about 397.79.
                Call ZinstagePANGV(Kreditdatum.Value, fgSt.Item(i, 1), Tage)
                Jahre = Fix(Tage / 360)
                Tage = Tage - (Jahre * 360)
                Faktor = ((1 + (Zinsfuß / 100)) ^ Jahre) * (1 + (((Tage * (Zinsfuß / 100)) / 360)))
                fgSt.Item(i, 13) = fgSt.Item(i, 12) * 1 / Faktor
                Barwert = Barwert + fgSt.Item(i, 13)
            Next i
            ' Adds the total row. The loop stops before it so it does not sum itself, and only
            ' columns 4, 6, 8, 9, 10, 12 and 13 are totalled.
            fgSt.Rows.Count = fgSt.Rows.Count + 1
            fgSt.Item(fgSt.Rows.Count - 1, 1) = "Summe"
            For i = 2 To fgSt.Rows.Count - 2 'Summen der einzelnen Positionen erstellen
                fgSt.Item(fgSt.Rows.Count - 1, 4) = fgSt.Item(fgSt.Rows.Count - 1, 4) + fgSt.Item(i, 4)
                fgSt.Item(fgSt.Rows.Count - 1, 6) = fgSt.Item(fgSt.Rows.Count - 1, 6) + fgSt.Item(i, 6)
                fgSt.Item(fgSt.Rows.Count - 1, 8) = fgSt.Item(fgSt.Rows.Count - 1, 8) + fgSt.Item(i, 8)
                fgSt.Item(fgSt.Rows.Count - 1, 9) = fgSt.Item(fgSt.Rows.Count - 1, 9) + fgSt.Item(i, 9)
                fgSt.Item(fgSt.Rows.Count - 1, 10) = fgSt.Item(fgSt.Rows.Count - 1, 10) + fgSt.Item(i, 10)
                fgSt.Item(fgSt.Rows.Count - 1, 12) = fgSt.Item(fgSt.Rows.Count - 1, 12) + fgSt.Item(i, 12)
                fgSt.Item(fgSt.Rows.Count - 1, 13) = fgSt.Item(fgSt.Rows.Count - 1, 13) + fgSt.Item(i, 13)
            Next i
            ' Takes the tax total with thousands separators and two decimals.
            Steuerersparnis = Format(fgSt.Item(fgSt.Rows.Count - 1, 12), "###,#0.00")
            For i = 2 To fgSt.Cols.Count - 1 'Spaltenbreite anpassen
                fgSt.Cols(i).Width = 120
            Next i
            ' A width of 0 hides columns 0, 2, 3, 5 and 7 while keeping their values in the grid.
            fgSt.Cols(0).Width = 0
            fgSt.Cols(1).Width = 70
            fgSt.Cols(2).Width = 0
            fgSt.Cols(3).Width = 0
            fgSt.Cols(4).Width = 100
            fgSt.Cols(5).Width = 0
            fgSt.Cols(6).Width = 100
            fgSt.Cols(7).Width = 0
            fgSt.Cols(8).Width = 100
            fgSt.Cols(9).Width = 100
            fgSt.Cols(10).Width = 100
            fgSt.Cols(11).Width = 80
            fgSt.Cols(12).Width = 100
            fgSt.Cols(13).Width = 100

            fgSt.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)

            ' Rows 0 and 1 get the centred style. Row 1 is then hidden, since data begin at row 2.
            Dim r As C1.Win.C1FlexGrid.CellRange = fgSt.GetCellRange(0, 0, 1, fgSt.Cols.Count - 1)
            r.Style = fgSt.Styles("Ausrichtung") 'Überschriften zentrieren
            fgSt.Rows(1).Height = 0
            fgSt.Width = 875
            ' Überschrift einfügen
            fgSt.Item(0, 1) = "Datum"
            fgSt.Item(0, 2) = "kumulierte Zinsen"
            fgSt.Item(0, 3) = "abgegrenzte Zinsen"
            fgSt.Item(0, 4) = "Zinsaufwand"
            fgSt.Item(0, 5) = "Rest-Disagio"
            fgSt.Item(0, 6) = "Disagio"
            fgSt.Item(0, 7) = "Zinsen incl. Disagio"
            fgSt.Item(0, 8) = "Gebühren"
            fgSt.Item(0, 9) = "Summe"
            fgSt.Item(0, 10) = "Abzug " & KProz.Text & " %"
            fgSt.Item(0, 11) = "Steuersatz %"
            fgSt.Item(0, 12) = "Steuern"
            ' The header shows the discount rate actually used.
            fgSt.Item(0, 13) = "Barwert " & Zinsfuß & " %"
            For i = 2 To fgSt.Cols.Count - 1
                fgSt.Cols(i).Format = "##,##0.00"
            Next i
            fgSt.Select(0, 0, 0, 0)

        Catch ex As Exception
            ' An error stops the calculation wherever it happens, so fgSt may be left partly
            ' filled.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
