' Recalculates a loan repayment schedule stored in a C1FlexGrid, one row at a time, using the
' row-type code in column 3. Each row takes its opening balance, nominal rate and running totals
' from the row above, so the rows must be processed in order. Each period's interest is the rate
' times the days to the next row's date divided by 360. Type 2 and type 3 rows can end the
' schedule early: when abbruch is 1 and the projected balance would go negative, they shorten the
' final payment, cut off all later rows and return. Any exception ends the loop and shows a
' message; rows already processed keep their new values.
Partial Public Module Module2

    Public Sub Tilgungsplan_negativeTilgung(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Darlehensart As Byte, ByVal Tilgungsaussetzung As Byte, ByVal Tilgungsdatum As Date, ByVal abbruch As Integer, ByVal DeltaletzteRate_Proz As Single)

        Dim i As Integer, Restschuld As Object

        Try
            With fg
                ' The loop starts at 1 because every branch reads row i-1, so row 0 is never
                ' recalculated and must already hold the starting values. A row whose code matches
                ' no branch below, or code 0 on row 1, only gets column 29 set.
                For i = 1 To .Rows.Count - 1 'so weiterrechnen
                    fg(i, 29) = Darlehensart 'Variable
                    ' The projected balance is the previous closing balance plus accrued interest,
                    ' minus the running total of rates, minus this rate and its percentage
                    ' surcharge. Example: 1000 + 20 - 900 - 150 with a surcharge of 0 gives -30.
                    If fg(i, 3) = 2 Then
                        'Rate/Annuität und Tilgung/Zins neu rechnen
                        Restschuld = fg(i - 1, 19) + fg(i - 1, 18) - fg(i - 1, 12) - fg(i, 5) - fg(i, 5) * (DeltaletzteRate_Proz / 100)
                        'Restschuld=Restschuld-Annuität
                        If Restschuld < 0 And abbruch = 1 Then
                            'Restschuld = 0 (0.01)
                            'Annuität+Tilgung
                            fg(i, 1) = fg(i - 1, 19)
                            ' Continuing the example, the rate becomes 150 + (-30) + 0 = 120, so
                            ' this payment takes exactly the amount still owed.
                            fg(i, 5) = fg(i, 5) + Restschuld + fg(i, 5) * (DeltaletzteRate_Proz / 100)
                            runden(fg(i, 5), 2) 'aufrunden
                            fg(i, 9) = fg(i - 1, 9)
                            'Tilgung
                            fg(i, 11) = fg(i - 1, 12) + fg(i, 5)
                            fg(i, 12) = fg(i - 1, 12) + fg(i, 5)
                            'Zins (=0) und ZinsTage
                            fg(i, 14) = 0 'Zinstage
                            fg(i, 15) = fg(i - 1, 18)
                            fg(i, 16) = 0 'Zins
                            fg(i, 17) = 0
                            'neue Restschuld
                            fg(i, 18) = 0
                            fg(i, 19) = 0
                            fg(i, 11) = fg(i - 1, 19) - fg(i, 19) 'Restschuld gesamt Vermerk Monat
                            ' Setting the row count to i + 1 deletes every later row, which makes
                            ' this row the last one, and Exit Sub stops the loop.
                            fg.Rows.Count = i + 1
                            Exit Sub
                        Else 'Restschuld =>0
                            'Annuität                       'Tilgung
                            fg(i, 1) = fg(i - 1, 19)
                            fg(i, 9) = fg(i - 1, 9)
                            ' Column 12 adds each rate to the total from the row above. Later rows
                            ' subtract that total in the balance checks.
                            fg(i, 12) = fg(i - 1, 12) + fg(i, 5)

                            'Restschuld    Summe Annuität + negative Tilgung
                            fg(i, 13) = fg(i, 1)
                            ' The last row has no following date, so its interest days are 0.
                            If i < fg.Rows.Count - 1 Then
                                ' ZinstagePANGV gets this row's date, the next row's date and
                                ' column 14 as the target for the day count.
                                ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14))
                            Else
                                fg(i, 14) = 0 'Zinstage
                            End If
                            'Zins
                            fg(i, 16) = fg(i, 13)
                            'Zins für den Zeitraum (Nominalzins · Zinstage / 360)
                            fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                            ' Interest goes into column 18 and is not added to column 19, so the
                            ' closing balance stays equal to the opening balance. The accrued
                            ' amount reaches the balance only through the projection in later type
                            ' 2 and type 3 rows.
                            fg(i, 18) = fg(i - 1, 18) + fg(i, 17)
                            fg(i, 19) = fg(i, 16)
                            runden(fg(i, 19), 2) 'aufrunden
                            ' For Darlehensart 2, the rate is set to the interest accrued so far.
                            ' The running total is then recalculated with that rate, which
                            ' replaces the value set above.
                            If Darlehensart = 2 Then 'Hier die Kreditlinien für den nächsten Monat einfügen
                                fg(i, 5) = fg(i, 18)
                                runden(fg(i, 5), 2) 'aufrunden
                                fg(i, 12) = fg(i - 1, 12) + fg(i, 5)
                            End If
                        End If
                    ElseIf fg(i, 3) = 5 Then 'Zusammenfassung für den Ausdruck
                        ' Summary rows copy column 0 from the row above, like the other types
                        ' except type 2. A flag set in column 0 therefore carries down through
                        ' them.
                        fg(i, 0) = fg(i - 1, 0)
                        fg(i, 1) = fg(i - 1, 19)
                        fg(i, 9) = fg(i - 1, 9)
                        fg(i, 11) = fg(i - 1, 12)
                        ' Column 11 has just been set to the previous total, so column 12 ends up
                        ' as this row's rate alone. Example: a previous total of 900 and a rate of
                        ' 50 give 900 + 50 - 900 = 50.
                        fg(i, 12) = fg(i - 1, 12) + fg(i, 5) - fg(i, 11) 'also gesamt in Höhe der Tilgung
                        fg(i, 13) = fg(i, 1) - fg(i, 11)
                        runden(fg(i, 13), 2) 'aufrunden
                        If i < fg.Rows.Count - 1 Then
                            ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14))
                        Else
                            fg(i, 14) = 0 'Zinstage
                        End If
                        fg(i, 16) = fg(i, 13)
                        ' Example of the interest formula: 6 percent, 30 days and a base of 10000
                        ' give 6 / 100 * 30 / 360 * 10000 = 50.
                        fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                        fg(i, 18) = fg(i - 1, 18) + fg(i, 17)
                        fg(i, 19) = fg(i, 16)
                        runden(fg(i, 19), 2) 'aufrunden
                    ElseIf fg(i, 3) = 6 Then 'variable Tilgung (Rechnung bis Datum)
                        fg(i, 0) = fg(i - 1, 0)
                        fg(i, 1) = fg(i - 1, 19)
                        fg(i, 9) = fg(i - 1, 9) 'Nomzins weitergeben
                        fg(i, 12) = fg(i - 1, 12)
                        fg(i, 13) = fg(i, 1)
                        'Zins
                        If i < fg.Rows.Count - 1 Then
                            ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14)) 'Zinstage berechnen
                        Else
                            fg(i, 14) = 0 'Zinstage
                        End If
                        ' Column 15 holds the interest accrued up to the previous row. Depending
                        ' on the condition below, it is either charged as this row's rate or added
                        ' to the balance.
                        fg(i, 15) = fg(i - 1, 18)
                        runden(fg(i, 15), 2)
                        ' Accrued interest is paid as the rate when column 0 is set, or when the
                        ' deferral flag is 0 and the date is before Tilgungsdatum. For
                        ' Darlehensart 1 it is also paid once the date has reached Tilgungsdatum.
                        If fg(i, 0) Or (Tilgungsaussetzung = 0 And CDate(fg(i, 2)) < Tilgungsdatum) Then 'Monate mit Tilgungsaussetzung
                            'Annuität/Zins
                            fg(i, 5) = fg(i, 15)
                            fg(i, 16) = fg(i, 13)
                        ElseIf Darlehensart = 1 And CDate(fg(i, 2)) >= Tilgungsdatum Then 'Tilgung zum Datum endet
                            'Annuität = Zins
                            fg(i, 5) = fg(i, 15)
                            fg(i, 16) = fg(i, 13)
                        Else
                            ' In all other cases the accrued interest is added to the interest
                            ' base, which then also becomes the closing balance.
                            fg(i, 16) = fg(i, 13) + fg(i, 15)
                        End If
                        fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                        ' Unlike the other types, column 18 restarts with this period's interest
                        ' alone. The earlier accrual has already been paid or added to the balance
                        ' through column 15.
                        fg(i, 18) = fg(i, 17)
                        fg(i, 19) = fg(i, 16)
                        runden(fg(i, 19), 2) 'aufrunden
                        ' Column 11 records the change in balance. Example: an opening balance of
                        ' 1000 with 5 of accrued interest added gives 1000 - 1005 = -5.
                        fg(i, 11) = fg(i - 1, 19) - fg(i, 19)
                    ElseIf fg(i, 3) = 3 Then 'Wechsel von neg. Annuität zu positive Tilgungsrate durch Sondertilgung
                        'Vergleich Restschuld - Tilgung
                        fg(i, 0) = fg(i - 1, 0)
                        ' The projection uses the special repayment in column 10 instead of the
                        ' rate. Example: 1000 + 20 - 900 - 150 = -30.
                        Restschuld = fg(i - 1, 19) + fg(i - 1, 18) - fg(i - 1, 12) - fg(i, 10)
                        'Restschuld kürzen
                        If Restschuld < 0 And abbruch = 1 Then
                            fg(i, 1) = fg(i - 1, 19)
                            'Tilgung/Zins
                            fg(i, 5) = fg(i, 10) + Restschuld
                            fg(i, 9) = fg(i - 1, 9) 'Nomzins weitergeben
                            fg(i, 10) = fg(i, 10) + Restschuld 'Kreditrucknahme
                            fg(i, 11) = fg(i - 1, 12) + fg(i, 5)
                            fg(i, 12) = fg(i - 1, 12) + fg(i, 5)
                            'Zins (=0) und ZinsTage
                            fg(i, 14) = 0 'Zinstage
                            fg(i, 15) = fg(i - 1, 18)
                            fg(i, 16) = 0 'Zins
                            fg(i, 17) = 0
                            fg(i, 18) = fg(i - 1, 18) - fg(i, 15) + fg(i, 17)
                            fg(i, 19) = 0
                            fg(i, 11) = fg(i - 1, 19) - fg(i, 19) 'Restschuld gesamt Vermerk Monat
                            fg.Rows.Count = i + 1
                            Exit Sub
                        Else 'Restschuld =>0
                            'Annuität                       'Tilgung                       'Kreditrucknahme entfällt
                            fg(i, 1) = fg(i - 1, 19)
                            fg(i, 9) = fg(i - 1, 9) 'Nomzins weitergeben
                            ' If the balance does not go negative, the special repayment is added
                            ' to the running total and column 11 is subtracted. The same column 11
                            ' amount is also taken off the interest base.
                            fg(i, 12) = fg(i - 1, 12) + fg(i, 10) - fg(i, 11)
                            'Restschuld    Summe Annuität + negative Tilgung
                            fg(i, 13) = fg(i, 1) - fg(i, 11)
                            If i < fg.Rows.Count - 1 Then
                                ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14)) 'Zinstage berechnen
                            Else
                                fg(i, 14) = 0 'Zinstage
                            End If
                            'Zins
                            fg(i, 16) = fg(i, 13)
                            fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                            fg(i, 18) = fg(i - 1, 18) + fg(i, 17)
                            fg(i, 19) = fg(i, 16)
                            runden(fg(i, 19), 2) 'aufrunden
                        End If
                    ElseIf fg(i, 3) = 4 Then 'Rest aufzehren
                        'Restschuld | Restschuld = 0 (0.01)
                        fg(i, 0) = fg(i - 1, 0)
                        fg(i, 1) = fg(i - 1, 19)
                        fg(i, 9) = fg(i - 1, 9) 'Nomzins weitergeben
                        fg(i, 11) = fg(i, 5) '  Tilgung
                        fg(i, 12) = fg(i - 1, 12)
                        ' Type 4 rows take the rate off the balance and add the amount in column
                        ' 8. Column 11 records that rate, while the running total stays as it was.
                        fg(i, 13) = fg(i, 1) + fg(i, 8) - fg(i, 5)
                        If i < fg.Rows.Count - 1 Then
                            ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14)) 'Zinstage berechnen
                        Else
                            fg(i, 14) = 0 'Zinstage
                        End If
                        fg(i, 16) = fg(i, 13) 'Zins
                        fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                        'neue Restschuld = Rest der Saldos
                        fg(i, 18) = fg(i - 1, 18) + fg(i, 17)
                        fg(i, 19) = fg(i, 16)
                        runden(fg(i, 19), 2) 'aufrunden
                    ElseIf fg(i, 3) = 0 And i > 1 Then 'eine Störung
                        ' Code 0 rows do not copy column 9 from the row above, so they calculate
                        ' with the nominal rate already stored in their own row.
                        fg(i, 0) = fg(i - 1, 0)
                        fg(i, 1) = fg(i - 1, 19)
                        fg(i, 12) = fg(i - 1, 12) '      Tilgung
                        fg(i, 13) = fg(i, 1)
                        If i < fg.Rows.Count - 1 Then
                            ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14)) 'Zinstage berechnen
                        Else
                            fg(i, 14) = 0 'Zinstage
                        End If
                        fg(i, 16) = fg(i, 13)
                        fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                        fg(i, 18) = fg(i - 1, 18) + fg(i, 17)
                        fg(i, 19) = fg(i, 16)
                        runden(fg(i, 19), 2) 'aufrunden
                    ElseIf fg(i, 3) = 1 Then 'kreditinterne Umschuldung durch neue Zinshöhe
                        fg(i, 0) = fg(i - 1, 0)
                        fg(i, 1) = fg(i - 1, 19) 'Restschuld VM
                        fg(i, 5) = 0 'Tilgung
                        fg(i, 9) = fg(i - 1, 9) 'Nomzins weitergeben
                        fg(i, 12) = fg(i - 1, 12) 'Tilgung kumuliert
                        ' Type 1 rows have a rate of 0 and no repayment. The amounts in columns 6,
                        ' 7 and 8 are added to the opening balance, and the nominal rate is still
                        ' taken from the row above.
                        fg(i, 13) = fg(i, 1) + fg(i, 6) + fg(i, 7) + fg(i, 8) 'Restschuld (neue Zinshöhe und einmalige Gebühr)
                        If i < fg.Rows.Count - 1 Then
                            ZinstagePANGV(fg(i, 2), fg(i + 1, 2), fg(i, 14)) 'Zinstage berechnen
                        Else
                            fg(i, 14) = 0 'Zinstage
                        End If
                        fg(i, 16) = fg(i, 13) 'Zins
                        fg(i, 17) = fg(i, 9) / 100 * fg(i, 14) / 360 * fg(i, 16)
                        fg(i, 18) = fg(i - 1, 18) + fg(i, 17)
                        fg(i, 19) = fg(i, 16)
                        runden(fg(i, 19), 2) 'aufrunden
                    End If
                Next
            End With
        Catch
            ' Every error in the loop ends here after the message, so any rows after the failing
            ' one keep their old values.
            prompt = "Ein Rechenfehler ist aufgetreten. Prüfen Sie bitte die Eingabedaten."
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End Try
    End Sub
End Module
