' Recalculates a repayment schedule in a C1FlexGrid, one row at a time, in which payments pile up
' instead of lowering the balance. Column 3 of each row selects how that row derives its opening
' balance, payment, cumulative payments, day-based interest and closing balance from the row
' above. A second interest track runs in columns 25 to 28. State carries from row to row: the
' first type-1 date, the fee total, a fixed modus-2 payment, and a date, rate and balance captured
' at a normal row that later payment changes build on. Any exception ends the pass with a message
' box.
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports C1.C1Excel
Imports System.Windows.Forms.Cursors

Partial Public Module Module2

    ''' <summary>
    ''' modus picks how type-2 payments are derived, and only Darlehensart 0 uses those formulas.
    ''' Only rows dated before Änderungsende_date are recomputed. abbruch = 1 lets type-2 and type-3
    ''' rows cut the schedule short. DeltaletzteRate_Proz adds a percentage of the payment to the
    ''' shortfall test. Erste_zeitanteilig turns on pro-rating of the first payment.
    ''' </summary>
    Public Sub Tilgungsplan_negativeTilgung_Ratenänderung(ByRef Bearb_Gebühr As Double, ByVal Tzins As Double, ByVal Erste_zeitanteilig As Boolean, ByVal modus As Short, ByVal Anfangsschuld As Double, ByVal Abstand As Short, ByVal Tilgungsabstand As Short, ByVal Änderungsende_date As Date, ByRef fg As C1FlexGrid, ByVal Darlehensart As Byte, ByVal Tilgungsaussetzung As Byte, ByVal Erstes_Zahlungsdatum As Date, ByVal Tilgungsdatum As Date, ByVal Erstes_Zinsverrechnungsdatum As Date, ByVal abbruch As Integer, ByVal DeltaletzteRate_Proz As Single)

        ' d_zeitR1 holds 31.12.9999 until the first type-1 row sets it to that row's date. Until
        ' then, "Tilgungsdatum > d_zeitR1" is false, so no pro-rating happens, and type-6 rows
        ' take their "not after" branch.
        Dim d1 As Date, d_zeitR1 As Date
        ' Tgzahl is reused for three things: the shortfall in type 2 and 3, the pro-rata factor,
        ' and the type-5 copy of column 18. neuzaehler counts type-2 rows, so a value of 1 marks
        ' the first one.
        Dim Tgzahl As Object, neuzaehler As Integer, Ratensumme As Double
        Dim Zinstage As Double


        Try

            ' Until a normal row after row 1 captures its own values, the captured date and rate
            ' default to row 1's columns 2 and 9. The flag means a capture is pending for the next
            ' modus-2 type-2 row.
            Dim augmentierungbei_negativentilgung As Boolean = False
            Dim Augmentierungsdatum_bei_negativentilgung As Date = fg(1, 2)
            Dim Zins1bei_negativentilgung As Double = fg(1, 9)

            ' RückzahlGesamt is the full modus-2 payment, before any pro-rating. Later type-2 rows
            ' repeat it or build on it.
            Dim RückzahlGesamt As Double = 0
            neuzaehler = 0
            ' Gebuehr_ges totals the fees from type-1 rows. When it equals Anfangsschuld, the
            ' modus-2 payment is recomputed once more, and Gebührenübernahme stops that from
            ' happening again.
            Dim Gebuehr_ges As Double = 0
            Dim Gebührenübernahme As Boolean = False
            ' Holds the closing balance of the row whose date matches the captured date. It scales
            ' the rate-difference increment in modus 2.
            Dim Tilgungstage_RD_bei_RD_geändert As Double = 0

            ' Index of the latest type-2 row. While it is 0, type 5 cannot rewind.
            Dim letztezeile_mItlg As Short = 0

            ' Type 5 sets this after overwriting a type-2 payment, so that the re-run of that row
            ' keeps the value instead of recomputing it for Darlehensart 2. Type 2 clears it.
            Dim RAten_in_reAllast_verrechnen As Boolean = False

            'Wird benötigt für diverse DAten
            d_zeitR1 = CDate("31.12.9999")

            With fg
                ' Row 0 is skipped because every row reads zeile - 1. The upper bound is evaluated
                ' once, but type 5 may set zeile back to rewind.
                For zeile As Integer = 1 To .Rows.Count - 1
                    Select Case .Item(zeile, 3)

                        Case 2      'Zins/Tilgungs/Gebühren und Rate ändern
                            neuzaehler += 1
                            ' Shortfall = previous closing balance + previous cumulative interest
                            ' - previous cumulative payments - this payment, minus
                            ' DeltaletzteRate_Proz percent of the payment. A negative result means
                            ' this payment would overpay.
                            Tgzahl = .Item(zeile - 1, 19) + .Item(zeile - 1, 18) - .Item(zeile - 1, 12) - .Item(zeile, 5) - .Item(zeile, 5) * (DeltaletzteRate_Proz / 100)
                            If Tgzahl < 0 And abbruch = 1 Then
                                .Item(zeile, 1) = .Item(zeile - 1, 19)
                                ' The percentage terms cancel, so the payment becomes exactly what
                                ' is still owed. Example: previous balance 10000, interest 500 and
                                ' payments 10200 give a payment of 300, whatever the entered
                                ' amount was.
                                .Item(zeile, 5) = .Item(zeile, 5) + Tgzahl + .Item(zeile, 5) * (DeltaletzteRate_Proz / 100)
                                runden(.Item(zeile, 5), 2)
                                .Item(zeile, 9) = .Item(zeile - 1, 9)
                                .Item(zeile, 11) = .Item(zeile - 1, 12) + .Item(zeile, 5)
                                .Item(zeile, 12) = .Item(zeile - 1, 12) + .Item(zeile, 5)

                                .Item(zeile, 14) = 0
                                .Item(zeile, 15) = .Item(zeile - 1, 18)
                                .Item(zeile, 16) = 0
                                .Item(zeile, 17) = 0
                                .Item(zeile, 18) = 0
                                .Item(zeile, 19) = 0
                                .Item(zeile, 11) = .Item(zeile - 1, 19) - .Item(zeile, 19)
                                ' This row becomes the last one. Every row below is dropped and
                                ' the pass ends here.
                                .Rows.Count = zeile + 1
                                Exit Sub
                            Else
                                .Item(zeile, 1) = .Item(zeile - 1, 19)
                                .Item(zeile, 9) = .Item(zeile - 1, 9)
                                Ratensumme = .Item(zeile, 5)
                                ' Rows dated on or after Änderungsende_date keep the payment
                                ' entered in column 5.
                                If .Item(zeile, 2) < Änderungsende_date Then
                                    If modus = 1 Then           '-----------------------z.B bei Neuer ZE oder RWÄ
                                        If Darlehensart = 0 Then
                                            'RWÄ mit Ratenanpassung (Restwertänderung mit nachfolgender Ratenanpassung)
                                            If CDate(.Item(zeile, 2)) > Augmentierungsdatum_bei_negativentilgung Then
                                                ' Payment = Anfangsschuld × Abstand/12 × (Tzins +
                                                ' rate)/100. Column 9 already holds the previous
                                                ' row's rate. Example: 100000, Abstand 1, Tzins 2
                                                ' and rate 3 give 416.67. Rows on or before the
                                                ' captured date use the captured rate instead.
                                                .Item(zeile, 5) = (Anfangsschuld * (Abstand / 12)) * (Tzins + .Item(zeile, 9)) / 100
                                                If Erste_zeitanteilig And neuzaehler = 1 Then
                                                    ' Pro-rating applies only when Tilgungsdatum lies
                                                    ' strictly between the first type-1 date and that
                                                    ' date plus Tilgungsabstand months. The factor is
                                                    ' days/360 divided by Abstand/12, capped at 1.
                                                    ' Example: Abstand 3 and 45 days give 45/360/0.25 =
                                                    ' 0.5, which halves the payment.
                                                    d1 = DateAdd(DateInterval.Month, Tilgungsabstand, d_zeitR1)
                                                    If Tilgungsdatum > d_zeitR1 And Tilgungsdatum < d1 Then
                                                        ZinstagePANGV(d_zeitR1, Tilgungsdatum, Zinstage)
                                                        Tgzahl = Zinstage / 360 / (Abstand / 12)
                                                        If Tgzahl > 1 Then Tgzahl = 1
                                                        .Item(zeile, 5) = .Item(zeile, 5) * Tgzahl
                                                        runden(.Item(zeile, 5), 2)
                                                    End If
                                                End If
                                                runden(.Item(zeile, 5), 2)
                                            Else
                                                ' Uses the captured rate, which defaults to row 1's
                                                ' rate, because the row is not after the captured
                                                ' date.
                                                .Item(zeile, 5) = Anfangsschuld * (Abstand / 12) * (Tzins + Zins1bei_negativentilgung) / 100
                                                runden(.Item(zeile, 5), 2)
                                                If Erste_zeitanteilig And neuzaehler = 1 Then
                                                    d1 = DateAdd(DateInterval.Month, Tilgungsabstand, d_zeitR1)
                                                    If Tilgungsdatum > d_zeitR1 And Tilgungsdatum < d1 Then
                                                        ZinstagePANGV(d_zeitR1, Tilgungsdatum, Zinstage)

                                                        Tgzahl = Zinstage / 360 / (Abstand / 12)
                                                        If Tgzahl > 1 Then Tgzahl = 1
                                                        .Item(zeile, 5) = .Item(zeile, 5) * Tgzahl
                                                        runden(.Item(zeile, 5), 2)
                                                    End If
                                                End If
                                            End If

                                        ElseIf Darlehensart = 1 Then

                                        End If
                                    ElseIf modus = 2 Then         '--------------------------z.B bei Neuer ZE ohne RWÄ
                                        If Darlehensart = 0 Then
                                            ' ohne Restwertänderung (jedoch mit Ratenanpassung)    
                                            If Darlehensart = 0 Then
                                                ' And binds tighter than Or. The branch runs for the
                                                ' first type-2 row, or when the fee total equals
                                                ' Anfangsschuld and it has not yet been taken over.
                                                If neuzaehler = 1 Or Gebuehr_ges = Anfangsschuld And Not Gebührenübernahme Then
                                                    '26.09.2014
                                                    .Item(zeile, 5) = (Anfangsschuld * (Abstand / 12)) * (Tzins + .Item(zeile, 9)) / 100
                                                    runden(.Item(zeile, 5), 2)
                                                    ' The payment is stored before pro-rating, so only
                                                    ' this row is reduced and later rows repeat the full
                                                    ' amount. Unlike modus 1, this pro-rating does not
                                                    ' check neuzaehler.
                                                    RückzahlGesamt = .Item(zeile, 5)
                                                    If Erste_zeitanteilig Then
                                                        d1 = DateAdd(DateInterval.Month, Tilgungsabstand, d_zeitR1)
                                                        If Tilgungsdatum > d_zeitR1 And Tilgungsdatum < d1 Then
                                                            ZinstagePANGV(d_zeitR1, Tilgungsdatum, Zinstage)
                                                            Tgzahl = Zinstage / 360 / (Abstand / 12)
                                                            If Tgzahl > 1 Then Tgzahl = 1
                                                            .Item(zeile, 5) = .Item(zeile, 5) * Tgzahl
                                                            runden(.Item(zeile, 5), 2)
                                                        End If
                                                    End If
                                                    ' Clearing the flag lets the next normal row capture
                                                    ' a new date and rate.
                                                    augmentierungbei_negativentilgung = False
                                                    If Gebuehr_ges = Anfangsschuld Then
                                                        Gebührenübernahme = True
                                                    End If

                                                ElseIf CDate(.Item(zeile, 2)) > Augmentierungsdatum_bei_negativentilgung And augmentierungbei_negativentilgung Then
                                                    '26.09.2014
                                                    .Item(zeile, 5) = RückzahlGesamt + (Tilgungstage_RD_bei_RD_geändert * (Abstand / 12)) * (.Item(zeile, 9) - Zins1bei_negativentilgung) / 100
                                                    ' The increment applies the rate rise since the
                                                    ' capture to the captured balance. Example: balance
                                                    ' 50000, Abstand 1, rate 4 against a captured 3 adds
                                                    ' 50000 × 1/12 × 1/100 = 41.67 to RückzahlGesamt.
                                                    runden(.Item(zeile, 5), 2)
                                                    RückzahlGesamt = .Item(zeile, 5)
                                                    augmentierungbei_negativentilgung = False
                                                Else
                                                    ' No rate change is pending, so the stored payment
                                                    ' repeats unchanged.
                                                    .Item(zeile, 5) = RückzahlGesamt
                                                End If
                                            ElseIf Darlehensart = 1 Then

                                            End If
                                        End If
                                    ElseIf modus = 0 Then
                                        If Darlehensart = 0 Then
                                            ' Modus 0 keeps the entered payment and only pro-rates
                                            ' the first type-2 row.
                                            If Erste_zeitanteilig And neuzaehler = 1 Then
                                                d1 = DateAdd(DateInterval.Month, Tilgungsabstand, d_zeitR1)
                                                If Tilgungsdatum > d_zeitR1 And Tilgungsdatum < d1 Then
                                                    ZinstagePANGV(d_zeitR1, Tilgungsdatum, Zinstage)
                                                    Tgzahl = Zinstage / 360 / (Abstand / 12)
                                                    If Tgzahl > 1 Then Tgzahl = 1
                                                    .Item(zeile, 5) = .Item(zeile, 5) * Tgzahl
                                                    runden(.Item(zeile, 5), 2)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If


                            End If
                            ' The payment only adds to the cumulative column 12. Column 13 stays
                            ' at the opening balance, so the balance does not fall.
                            .Item(zeile, 12) = .Item(zeile - 1, 12) + .Item(zeile, 5)
                            .Item(zeile, 13) = .Item(zeile, 1)
                            ' ZinstagePANGV is relied on to write the day count from this row's
                            ' date to the next row's date into its third argument. The last row
                            ' gets 0 days and so no interest.
                            If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                            Else
                                .Item(zeile, 14) = 0
                            End If
                            .Item(zeile, 16) = .Item(zeile, 13)             'Auszahlsumme ist identisch mit Restschuld + gutgeschriebene Einzahlung !!
                            ' Interest = rate/100 × days/360 × base, left unrounded. Example: 3 %,
                            ' 30 days on 10000 gives 25.00. Column 18 accumulates it.
                            .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                            .Item(zeile, 18) = .Item(zeile - 1, 18) + .Item(zeile, 17)
                            .Item(zeile, 19) = .Item(zeile, 16)
                            runden(.Item(zeile, 19), 2)

                            ' The second track carries its base and rate down and charges interest
                            ' on column 25 the same way, accumulating in column 28.
                            .Item(zeile, 25) = .Item(zeile - 1, 25)
                            .Item(zeile, 26) = .Item(zeile - 1, 26)
                            .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                            .Item(zeile, 28) = .Item(zeile - 1, 28) + .Item(zeile, 27)


                            ' For Darlehensart 2, the payment equals the cumulative interest of
                            ' both tracks, unless type 5 has just fixed it, in which case the flag
                            ' is consumed instead.
                            If Darlehensart = 2 And Not RAten_in_reAllast_verrechnen Then    'Setzen der Laufzeit bei Annuitätendarlehen und Gebühren später rück (RückzahlGesamt)
                                .Item(zeile, 5) = .Item(zeile, 18) + .Item(zeile, 28)
                                runden(.Item(zeile, 5), 2)
                                .Item(zeile, 12) = .Item(zeile - 1, 12) + .Item(zeile, 5)
                            ElseIf Darlehensart = 2 And RAten_in_reAllast_verrechnen Then
                                RAten_in_reAllast_verrechnen = False
                            End If
                            ' Type 5 may rewind the loop to this row.
                            letztezeile_mItlg = zeile

                        Case 5      'ändert Nebenkosten
                            ' Column 11 takes the previous column 12, so column 12 ends up equal
                            ' to this row's column 5. Column 13 nets the accumulated payments off
                            ' the balance. Example: balance 10000 and payments 1200 give 8800.
                            .Item(zeile, 0) = .Item(zeile - 1, 0)
                            .Item(zeile, 1) = .Item(zeile - 1, 19)
                            .Item(zeile, 9) = .Item(zeile - 1, 9)
                            .Item(zeile, 11) = .Item(zeile - 1, 12)
                            .Item(zeile, 12) = .Item(zeile - 1, 12) + .Item(zeile, 5) - .Item(zeile, 11)
                            .Item(zeile, 13) = .Item(zeile, 1) - .Item(zeile, 11)
                            runden(.Item(zeile, 13), 2)
                            If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                            Else
                                .Item(zeile, 14) = 0
                            End If
                            .Item(zeile, 16) = .Item(zeile, 13)
                            .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                            .Item(zeile, 18) = .Item(zeile - 1, 18) + .Item(zeile, 17)
                            .Item(zeile, 19) = .Item(zeile, 16)
                            runden(.Item(zeile, 19), 2)

                            .Item(zeile, 25) = .Item(zeile - 1, 25)
                            .Item(zeile, 26) = .Item(zeile - 1, 26)
                            .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                            .Item(zeile, 28) = .Item(zeile - 1, 28) + .Item(zeile, 27)

                            ' If the last type-2 payment differs from this row's cumulative
                            ' interest, it is replaced with that interest. Setting zeile to one
                            ' below that row makes Next resume there, so every row in between is
                            ' recalculated with the new payment.
                            If Darlehensart = 2 And Not CDate(Erstes_Zahlungsdatum) = Erstes_Zinsverrechnungsdatum Then  'Setzen der Laufzeit bei Annuitätendarlehen und Gebühren später rück (RückzahlGesamt)
                                If letztezeile_mItlg > 0 Then 'Ist Gebühr > Unterschied dann berichtigen für letzteZeile
                                    Tgzahl = .Item(zeile, 18)             'Wandelt .item in Object um
                                    runden(Tgzahl, 2)
                                    If .Item(letztezeile_mItlg, 5) <> Tgzahl Then
                                        .Item(letztezeile_mItlg, 5) = Tgzahl
                                        zeile = letztezeile_mItlg - 1
                                        RAten_in_reAllast_verrechnen = True
                                    End If
                                End If
                            End If

                        ' The balance and cumulative payments carry over. Column 15 collects the
                        ' accrued interest of both tracks.
                        Case 6      'ändert Restschuld = Vorlast
                            .Item(zeile, 0) = .Item(zeile - 1, 0)
                            .Item(zeile, 1) = .Item(zeile - 1, 19)
                            .Item(zeile, 9) = .Item(zeile - 1, 9)
                            .Item(zeile, 12) = .Item(zeile - 1, 12)      'Rückzahlgesamt ändert sich nur wenn Ratenrückrechnung bei neg. Tilgung
                            .Item(zeile, 13) = .Item(zeile, 1)           'Restschuld
                            If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                            Else
                                .Item(zeile, 14) = 0
                            End If
                            .Item(zeile, 15) = .Item(zeile - 1, 18) + .Item(zeile - 1, 28)
                            runden(.Item(zeile, 15), 2)

                            ' Once past the first type-1 date, accrued interest is either paid as
                            ' this row's payment or added to the interest base. Payment happens
                            ' for Darlehensart 2 before the first payment date, when column 0 is
                            ' set, when Tilgungsaussetzung is 0 before the first payment date, or
                            ' for Darlehensart 1 from Tilgungsdatum on.
                            If CDate(.Item(zeile, 2)) > d_zeitR1 Then
                                If Darlehensart = 2 And CDate(.Item(zeile, 2)) < Erstes_Zahlungsdatum Then
                                    .Item(zeile, 5) = .Item(zeile, 15)
                                    .Item(zeile, 16) = .Item(zeile, 13)
                                ElseIf .Item(zeile, 0) Or (Tilgungsaussetzung = 0 And CDate(.Item(zeile, 2)) < Erstes_Zahlungsdatum) Then
                                    .Item(zeile, 5) = .Item(zeile, 15)
                                    .Item(zeile, 16) = .Item(zeile, 13)
                                ElseIf Darlehensart = 1 And CDate(.Item(zeile, 2)) >= Tilgungsdatum Then
                                    .Item(zeile, 5) = .Item(zeile, 15)
                                    .Item(zeile, 16) = .Item(zeile, 13)
                                Else
                                    ' Capitalisation: for example, 10000 plus 120 accrued interest
                                    ' makes the base 10120.
                                    .Item(zeile, 16) = .Item(zeile, 13) + .Item(zeile, 15)
                                End If
                            Else
                                ' Before the first type-1 date, the base stays the same and the
                                ' payment is the previous second-track cumulative interest.
                                .Item(zeile, 16) = .Item(zeile, 13)
                                .Item(zeile, 5) = .Item(zeile - 1, 28)
                            End If

                            runden(.Item(zeile, 5), 2)
                            .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                            ' Column 18 restarts at this row's interest instead of adding to the
                            ' previous total. Column 28 restarts the same way, with the previous
                            ' total kept in column 29.
                            .Item(zeile, 18) = .Item(zeile, 17)
                            .Item(zeile, 19) = .Item(zeile, 16)
                            runden(.Item(zeile, 19), 2)
                            ' Column 11 is the drop in balance, so it is negative when interest is
                            ' capitalised: 10000 to 10120 gives -120.
                            .Item(zeile, 11) = .Item(zeile - 1, 19) - .Item(zeile, 19)

                            .Item(zeile, 25) = .Item(zeile - 1, 25)
                            .Item(zeile, 26) = .Item(zeile - 1, 26)
                            .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)

                            .Item(zeile, 29) = .Item(zeile - 1, 28)
                            .Item(zeile, 28) = .Item(zeile, 27)

                        Case 3          'Zins/Tilgungsänderung ohne laufende Rate
                            .Item(zeile, 0) = .Item(zeile - 1, 0)

                            ' The same shortfall test as type 2, but using the amount in column
                            ' 10.
                            Tgzahl = .Item(zeile - 1, 19) + .Item(zeile - 1, 18) - .Item(zeile - 1, 12) - .Item(zeile, 10)
                            If Tgzahl < 0 And abbruch = 1 Then          'durch Änderung in Zukunft wird Restschuld < 0
                                .Item(zeile, 1) = .Item(zeile - 1, 19)
                                ' Column 5 and column 10 are cut by the shortfall so that the
                                ' amount settles exactly what is owed. Column 18 becomes 0, since
                                ' column 15 equals the previous column 18 and column 17 is 0.
                                .Item(zeile, 5) = .Item(zeile, 10) + Tgzahl
                                .Item(zeile, 9) = .Item(zeile - 1, 9)
                                .Item(zeile, 10) = .Item(zeile, 10) + Tgzahl
                                .Item(zeile, 11) = .Item(zeile - 1, 12) + .Item(zeile, 5)
                                .Item(zeile, 12) = .Item(zeile - 1, 12) + .Item(zeile, 5)

                                .Item(zeile, 14) = 0
                                .Item(zeile, 15) = .Item(zeile - 1, 18)
                                .Item(zeile, 16) = 0
                                .Item(zeile, 17) = 0
                                .Item(zeile, 18) = .Item(zeile - 1, 18) - .Item(zeile, 15) + .Item(zeile, 17)
                                .Item(zeile, 19) = 0
                                .Item(zeile, 11) = .Item(zeile - 1, 19) - .Item(zeile, 19)
                                .Rows.Count = zeile + 1
                                Exit Sub
                            Else
                                .Item(zeile, 1) = .Item(zeile - 1, 19)
                                .Item(zeile, 9) = .Item(zeile - 1, 9)

                                ' Column 10 adds to the cumulative payments, and column 11 comes
                                ' off both the cumulative payments and the balance.
                                .Item(zeile, 12) = .Item(zeile - 1, 12) + .Item(zeile, 10) - .Item(zeile, 11)
                                .Item(zeile, 13) = .Item(zeile, 1) - .Item(zeile, 11)            'Restschuld()
                                If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                    ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                                Else
                                    .Item(zeile, 14) = 0
                                End If
                                .Item(zeile, 16) = .Item(zeile, 13)
                                .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                                .Item(zeile, 18) = .Item(zeile - 1, 18) + .Item(zeile, 17)
                                .Item(zeile, 19) = .Item(zeile, 16)
                                runden(.Item(zeile, 19), 2)

                                .Item(zeile, 25) = .Item(zeile - 1, 25)
                                .Item(zeile, 26) = .Item(zeile - 1, 26)
                                .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                                .Item(zeile, 28) = .Item(zeile - 1, 28) + .Item(zeile, 27)
                            End If
                        Case 4      ' TilgAussetz-Datum  ohne laufende Rate
                            .Item(zeile, 0) = .Item(zeile - 1, 0)
                            .Item(zeile, 1) = .Item(zeile - 1, 19)
                            .Item(zeile, 9) = .Item(zeile - 1, 9)
                            ' Column 5 counts as a balance reduction in column 11, and column 8 is
                            ' added to the balance, while cumulative payments stay unchanged.
                            .Item(zeile, 11) = .Item(zeile, 5)
                            .Item(zeile, 12) = .Item(zeile - 1, 12)
                            .Item(zeile, 13) = .Item(zeile, 1) + .Item(zeile, 8) - .Item(zeile, 5)
                            If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                            Else
                                .Item(zeile, 14) = 0
                            End If
                            .Item(zeile, 16) = .Item(zeile, 13)
                            .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                            .Item(zeile, 18) = .Item(zeile - 1, 18) + .Item(zeile, 17)
                            .Item(zeile, 19) = .Item(zeile, 16)
                            runden(.Item(zeile, 19), 2)
                            .Item(zeile, 25) = .Item(zeile - 1, 25)
                            .Item(zeile, 26) = .Item(zeile - 1, 26)
                            .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                            .Item(zeile, 28) = .Item(zeile - 1, 28) + .Item(zeile, 27)

                        Case 0      'normale Rate
                            ' The first normal row after row 1 with no pending capture records its
                            ' date and the previous row's rate, which later modus-2 type-2 rows
                            ' compare against.
                            If zeile > 1 Then
                                If Not augmentierungbei_negativentilgung Then
                                    Augmentierungsdatum_bei_negativentilgung = CDate(.Item(zeile, 2))
                                    Zins1bei_negativentilgung = .Item(zeile - 1, 9)
                                    augmentierungbei_negativentilgung = True
                                End If
                                .Item(zeile, 0) = .Item(zeile - 1, 0)
                                .Item(zeile, 1) = .Item(zeile - 1, 19)
                                .Item(zeile, 12) = .Item(zeile - 1, 12)      'Rückzahlgesamt ändert sich nur wenn Ratenrückrechnung bei neg. Tilgung
                                .Item(zeile, 13) = .Item(zeile, 1)           'Restschuld


                                If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                    ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                                Else

                                    .Item(zeile, 14) = 0
                                End If
                                .Item(zeile, 16) = .Item(zeile, 13)
                                .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                                .Item(zeile, 18) = .Item(zeile - 1, 18) + .Item(zeile, 17)
                                .Item(zeile, 19) = .Item(zeile, 16)
                                runden(.Item(zeile, 19), 2)

                                .Item(zeile, 25) = .Item(zeile - 1, 25)
                                ' A row that already has its own second-track rate keeps it. Only
                                ' an empty cell inherits the rate from the row above.
                                If .Item(zeile, 26) = Nothing Then
                                    .Item(zeile, 26) = .Item(zeile - 1, 26)
                                End If
                                .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                                .Item(zeile, 28) = .Item(zeile - 1, 28) + .Item(zeile, 27)

                            ElseIf zeile = 1 Then
                                If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                    ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                                Else

                                    .Item(zeile, 14) = 0
                                End If
                                .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                                .Item(zeile, 28) = .Item(zeile, 27)
                            End If


                        Case 1      'Tilgungsdatum bei PAnAnVario
                            .Item(zeile, 0) = .Item(zeile - 1, 0)
                            .Item(zeile, 1) = .Item(zeile - 1, 19)
                            ' The payment is 0. Columns 6, 7 and 8 are added to the balance.
                            .Item(zeile, 5) = 0
                            .Item(zeile, 9) = .Item(zeile - 1, 9)
                            .Item(zeile, 12) = .Item(zeile - 1, 12)
                            .Item(zeile, 13) = .Item(zeile, 1) + .Item(zeile, 6) + .Item(zeile, 7) + .Item(zeile, 8)
                            If zeile < .Rows.Count - 1 Then              'Taggenaue Zinsberechnung
                                ZinstagePANGV(.Item(zeile, 2), .Item(zeile + 1, 2), .Item(zeile, 14))
                            Else
                                .Item(zeile, 14) = 0
                            End If
                            .Item(zeile, 16) = .Item(zeile, 13)
                            .Item(zeile, 17) = (.Item(zeile, 9) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 16)
                            .Item(zeile, 18) = .Item(zeile - 1, 18) + .Item(zeile, 17)
                            .Item(zeile, 19) = .Item(zeile, 16)
                            runden(.Item(zeile, 19), 2)
                            ' Bearb_Gebühr is added only while the total is still zero, which
                            ' normally means once, at the first type-1 row.
                            If Gebuehr_ges = 0 Then
                                Gebuehr_ges = Gebuehr_ges + .Item(zeile, 6) + .Item(zeile, 7) + Bearb_Gebühr
                            Else
                                Gebuehr_ges = Gebuehr_ges + .Item(zeile, 6) + .Item(zeile, 7)
                            End If

                            ' The first type-1 row's date replaces the sentinel and becomes the
                            ' start for pro-rating and the type-6 comparison.
                            If d_zeitR1 = CDate("31.12.9999") Then d_zeitR1 = CDate(.Item(zeile, 2))
                            ' The second-track base is Anfangsschuld less the fees accumulated so
                            ' far.
                            .Item(zeile, 25) = Anfangsschuld - Gebuehr_ges
                            .Item(zeile, 26) = .Item(zeile - 1, 26)
                            .Item(zeile, 27) = (.Item(zeile, 26) / 100) * .Item(zeile, 14) / 360 * .Item(zeile, 25)
                            .Item(zeile, 28) = .Item(zeile - 1, 28) + .Item(zeile, 27)
                    End Select
                    ' Captures the closing balance of the row dated on the captured date, for use
                    ' in the modus-2 increment.
                    If augmentierungbei_negativentilgung And .Item(zeile, 2) = Augmentierungsdatum_bei_negativentilgung Then
                        Tilgungstage_RD_bei_RD_geändert = .Item(zeile, 19)
                    End If
                Next
            End With
        Catch ex As Exception
            ' Rows already processed keep their new values, and later rows stay as they were.
            prompt = "Ein Rechenfehler ist aufgetreten. Prüfen Sie bitte die Eingabedaten."
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End Try
    End Sub



End Module
