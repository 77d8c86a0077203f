' Rebuilds the repayment schedule in grid fg from the form's inputs, then runs the follow-up
' calculation chosen by BerechnenAktion. Rows are appended in blocks: payouts, an optional
' commitment-interest row, rate series, interest, commitment-interest and repayment settlement
' dates, special repayments, fees and interest-rate changes. startzeile marks where each block
' begins and is mostly reset to fg.Rows.Count before a block. Column 2 holds the date and column 3
' a kind code (0 for lines without an amount, 1 payout, 2 rate); the grid is sorted on these
' before Tilgungsplan_negativeTilgung_Ratenänderung computes the plan. Form-level fields such as
' startzeile, rechendatum, Betrag and DeltaletzteRAte pass values between steps, and
' DeltaletzteRAte also carries a value into the next call.
Option Explicit On
Imports System.Drawing.Printing
Imports C1
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Globalization.CultureInfo



Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Runs top to bottom with no early return; any exception ends it with a message box and leaves
    ''' fg filled only up to the step that failed.
    ''' </summary>
    Public Sub rechnenHaupt()

        ' Holds the date of the last valid payout row, or the credit date when there is none; the
        ' commitment-interest rows are added only when their start date lies before it.
        Dim dat1a As Date
        Dim us As Object

        Try


            ' fg and fgV start again with 50 rows; later steps grow fg through Rows.Count and
            ' append at fg.Rows.Count.
            fg.Clear()
            fg.Rows.Count = 50 ' neu 14.10.2013
            fgV.Clear()
            fgV.Rows.Count = 50 ' neu 14.10.2013 
            fgKZ.Clear()
            sortiergrid(fgzins, 1)
            sortiergrid(fgstilg, 1)
            sortiergrid(fggebühr, 1)
            sortiergrid(fgrate, 1)
            sortiergrid(fgAusz, 1)
            ergebnisanzeige()
            ' Row 1 opens the schedule with the credit date and the base interest rate in column
            ' 9; kind code 0 marks it as a line without an amount.
            fg.Item(1, 2) = Me.Kreditdatum.Value
            fg.Item(1, 4) = "Zinssatz " & zins.Text & "%"
            fg.Item(1, 3) = 0 ' Kennung für Leerzeile auf Abrechnung
            fg.Item(1, 9) = zins.Value

            '------------ Auszahlung -----------------

            If Len(Me.fgAusz.Item(1, 1)) > 0 And Len(Me.fgAusz.Item(1, 2)) > 0 Then
                ' With j = 1, payout row i of fgAusz lands in fg row i + 1, right after the
                ' opening row.
                j = 1
                For i = 1 To fgAusz.Rows.Count - 1
                    If Len(Me.fgAusz.Item(i, 2)) > 0 And IsDate(Me.fgAusz.Item(i, 1)) Then
                        fg.Item(j + i, 2) = CDate(Me.fgAusz.Item(i, 1))
                        fg.Item(j + i, 3) = 1
                        fg.Item(j + i, 4) = "Auszahlung"
                        dat1a = Me.fgAusz.Item(i, 1)

                        ' With even spreading, each payout gets a share of Dis_agio in proportion
                        ' to its amount, and the first payout also counts the processing fee:
                        ' Dis_agio 1000, fee 500, TAuszSumme 50000 and payouts 20000 and 30000
                        ' give 1000*20500/50500 ≈ 405.94 and 1000*30000/50500 ≈ 594.06, together
                        ' 1000.
                        If check1.Checked = True Then ' wenn Disagio gleichmäßig auszahlen
                            ' 05.05.2017 wenn Geb. Disagio zahlung wird, dann Geb. abziehen
                            If i = 1 Then fg.Item(j + i, 7) = (Dis_agio * (fgAusz.Item(i, 2) + Bearb_Gebühr)) / (TAuszSumme + Bearb_Gebühr) Else fg.Item(j + i, 7) = (Dis_agio * fgAusz.Item(i, 2)) / (TAuszSumme + Bearb_Gebühr) ' neu 05.05.2017 Geb. Disagio zahlung wird, dann Geb. abziehen
                            fg.Item(j + i, 6) = CDbl(Me.fgAusz.Item(i, 2))
                        Else
                            ' Otherwise the whole disagio, Disagio.Value percent of Anfangsschuld,
                            ' is booked on the first payout and later payouts carry 0.
                            If i = 1 Then
                                fg.Item(j + i, 7) = (Anfangsschuld * Disagio.Value) / 100
                                fg.Item(j + i, 6) = CDbl(Me.fgAusz.Item(i, 2))
                            Else
                                fg.Item(j + i, 7) = 0
                                fg.Item(j + i, 6) = CDbl(Me.fgAusz.Item(i, 2))
                            End If
                        End If
                    Else
                        ' The first row lacking a date or an amount ends the payouts, and the fg
                        ' row it would have used becomes startzeile for the next blocks.
                        startzeile = j + i ' neue Startzeile, Startzeile nach Leerzeile die erste Zeile in der 'KreditZahlungsreihe' werden soll (Zinsabrechnung
                        Exit For
                    End If
                Next

                ' neue Zeilen nach Leerzeile
                ' Bereitstellungszinszeile wird im 'Zinstermine' (am zinsdatum) erzeugt, deshalb hier nicht erstellt, von Zeile 36-42
            Else
                ' keine Auszahlung bis jetzt, nur Anfangsschuld zum Beginn eingeben.
                dat1a = Me.Kreditdatum.Value ' 17.11.2019
                ' Without entered payouts, a single payout at the credit date is written net of
                ' disagio and processing fee, e.g. 100000 - 1000 - 500 = 98500 in column 6.
                fg.Item(2, 2) = Me.Kreditdatum.Value
                fg.Item(2, 4) = "Auszahlung"
                fg.Item(2, 3) = 1 'Muss auf 1 gesetzt werden, da sonst bei Eingabe weiterer Auszahlungen (fgausz um Zeile 44) die Disagioaufteilung falsch berechnet wird.
                fg.Item(2, 7) = Dis_agio
                fg.Item(2, 6) = Anfangsschuld - Dis_agio - Bearb_Gebühr
                startzeile = 3
            End If
            '----------------------------------------------------------------------------------------------------------
            If check3.Checked = True And B_Zins.Value > 0 And B_Zinsbeginn.Value < dat1a Then
                ' The commitment-interest row goes in at startzeile, with its own rate in column
                ' 26 and Anfangsschuld as the base in column 25; startzeile then moves past it.
                fg.Item(startzeile, 2) = B_Zinsbeginn.Value
                fg.Item(startzeile, 4) = "Ber.Zins " & B_Zins.Text & "%"
                fg.Item(startzeile, 3) = 0 ' Kennung für Leerzeile auf Abrechnung
                fg.Item(startzeile, 9) = zins.Value
                If combo12.SelectedIndex = 0 Then
                    fg.Item(startzeile, 26) = B_Zins.Value
                Else
                    ' Any index other than 0 treats the entered rate as monthly and annualizes it,
                    ' e.g. 0.25 becomes 3.
                    fg.Item(startzeile, 26) = 12 * B_Zins.Value
                End If
                fg.Item(startzeile, 25) = Anfangsschuld

                startzeile = startzeile + 1
            End If

            ' Tilgung
            '---------------------- Berechnung und Eintragung Rate

            Select Case Combo2.SelectedIndex
                ' Maps the Combo2 choice to a payment interval of 1, 3, 6 or 12 months; with no
                ' selection Abstand keeps its previous value. Combo4, Combo13 and Combo3 below use
                ' the same mapping.
                Case 0
                    Abstand = 1
                Case 1
                    Abstand = 3
                Case 2
                    Abstand = 6
                Case 3
                    Abstand = 12

            End Select

            Einheit = 1
            If RadioButton1.Checked = True Then
                If combo1.SelectedIndex = 0 Then
                    ' The rate per interval comes from annual percentages: Anfangsschuld times
                    ' percent divided by 1200/Abstand. For example, 100000 at 3 % interest plus 2
                    ' % repayment gives 100000*5/1200 ≈ 416.67 monthly or 100000*5/400 = 1250
                    ' quarterly. Other combo1 choices use the repayment percentage only.
                    Betrag = (Anfangsschuld * (zins.Value + Tzins.Value)) / (1200 / Abstand)
                    runden(Betrag, 2)
                Else
                    Betrag = (Anfangsschuld * Tzins.Value) / (1200 / Abstand)
                    runden(Betrag, 2)
                End If
            ElseIf RadioButton2.Checked = True Then
                ' A fixed rate is taken as entered; with term extension (RadioButton6) Betrag is
                ' not set here and keeps its previous value.
                Betrag = Rate.Value
            ElseIf RadioButton6.Checked = True Then
                ' bei Laufzeitverlängerung 
            End If

            Datum = CDate(Zahlungsdatum.Value)
            Beschreibung = "Rate"
22:
            ultimo = 1

            ' The first rate series ends the day before the first entered rate change if that
            ' change lies before enddatum, otherwise at enddatum; term extension ignores rate
            ' changes.
            If Len(fgrate.Item(1, 2)) > 0 And IsDate(fgrate.Item(1, 1)) _
            And Me.RadioButton6.Checked = False Then ' Bei Laufzeitverlängerung darf es keine Ratenänderungen geben.
                If CDate(fgrate.Item(1, 1)) < CDate(enddatum) Then
                    rechendatum = fgrate.Item(1, 1)
                    ' Replaces the assignment above, so the first series stops one day before the
                    ' change date.
                    rechendatum = DateAdd(DateInterval.Day, -1, CDate(fgrate.Item(1, 1)))
                Else
                    rechendatum = CDate(enddatum)

                End If
            Else
                rechendatum = CDate(enddatum)
            End If



            ' Rateneintragung und Zinsen und Zinszahlung
            KreditZahlungsreihe(fg, Datum, Betrag, Beschreibung, anzahl, Abstand, Einheit, Stufen, Dynbetrag, Dynprozent, Maxbetrag, Minbetrag, rechendatum, ultimo, False, startzeile, 2)
            ' Letzer Rate einfügen 
            If combo1.SelectedIndex = 2 And fg.Item(fg.Rows.Count - 1, 2) <> rechendatum Then
                ' For combo1 index 2, a closing rate row dated rechendatum with amount 0 and kind
                ' code 2 is appended, unless the last row already has that date.
                fg.Rows.Count = fg.Rows.Count + 1
                fg.Item(fg.Rows.Count - 1, 0) = False
                fg.Item(fg.Rows.Count - 1, 2) = rechendatum
                fg.Item(fg.Rows.Count - 1, 4) = Beschreibung
                fg.Item(fg.Rows.Count - 1, 3) = 2 ' Rate
                fg.Item(fg.Rows.Count - 1, 5) = 0 ' Rate
            End If
            ' bei Laufzeitverlängerung die Rate um die akumulierte letzte Rate erhören, welche durch Neuberechnung den Ratenintervall kleiner geworden ist.
            If RadioButton6.Checked = True And iterationsende = True Then

                ' After an iteration with term extension, the last rate row (kind 2), found by
                ' scanning upward, is raised by DeltaletzteRAte, which was computed at the end of
                ' the previous call.
                For i = fg.Rows.Count - 1 To 1 Step -1
                    If fg.Item(i, 3) = 2 Then ''' "2 entspricht Rate"
                        fg.Item(i, 5) = fg.Item(i, 5) + DeltaletzteRAte
                        runden(fg.Item(i, 5), 2)
                        Exit For
                    End If
                Next
            End If

            If RadioButton6.Checked = False And combo1.SelectedIndex <> 2 Then
                ' Each further rate series runs from its change date to the day before the next
                ' change, or to enddatum for the last one. Stopping at Rows.Count - 2 keeps the
                ' lookup of row i + 1 inside the grid, and the first incomplete row ends the loop.
                For i = 1 To fgrate.Rows.Count - 2
                    If Len(fgrate.Item(i, 2)) > 0 _
                    And IsDate(fgrate.Item(i, 1)) Then
                        ' The first two characters of column 3 give the interval in months; blank
                        ' means 1.
                        us = Trim(Mid(CStr(fgrate.Item(i, 3)), 1, 2))
                        If Len(fgrate.Item(i + 1, 2)) > 0 _
                                And IsDate(fgrate.Item(i + 1, 1)) Then
                            rechendatum = DateAdd(DateInterval.Day, -1, CDate(fgrate.Item(i + 1, 1)))
                            Betrag = fgrate.Item(i, 2)
                        Else
                            rechendatum = CDate(enddatum)
                            Betrag = fgrate.Item(i, 2)
                        End If
                        startzeile = fg.Rows.Count ' startzeile
                        If us = "" Then us = 1
                        ' Grid, Datum, Betrag, Beschreibung, Anzahl, Abstand, Einheit, Stufen, Dynbetrag, Dynprozent, Maxbetrag, Minbetrag, berechnungsenddatum, ultimo, 1:Betrag bleibt nach der Aufteilung auf den Zeilen erhalten (Annuität etc.), startzeile, Returnzeile,
                        KreditZahlungsreihe(fg, CDate(fgrate.Item(i, 1)), Betrag, Beschreibung, anzahl, us, 1, 0, 0, 0, 0, 0, rechendatum, 1, CBool(fgrate.Item(i, 4)), startzeile, 2)
                    Else
                        Exit For
                    End If
                Next
            End If

            ' Zinsenzahlungstermine
            '-----------------------

            Select Case Combo4.SelectedIndex
                Case 0
                    abstand2 = 1
                Case 1
                    abstand2 = 3
                Case 2
                    abstand2 = 6
                Case 3
                    abstand2 = 12
            End Select

            startzeile = fg.Rows.Count
            ' Interest settlement dates run from Zinsdatum up to rechendatum as the rate steps
            ' left it, appended at the end of fg.
            Kreditzinsverrechnungstermine(fg, CDate(Zinsdatum.Value), "Zinsen", 0, abstand2, Einheit, rechendatum, 1, startzeile)
            ' Bereitstellungszinszahlungstermine, erst bei Auszahlung erzeugt, daher die Verrechnungstermine am Zeile 36-42
            If check3.Checked = True And B_Zins.Value > 0 And B_Zinsbeginn.Value < dat1a Then
                Select Case Combo13.SelectedIndex
                    Case 0
                        abstand4 = 1
                    Case 1
                        abstand4 = 3
                    Case 2
                        abstand4 = 6
                    Case 3
                        abstand4 = 12
                End Select
                startzeile = fg.Rows.Count
                ' Commitment-interest settlement dates need the same condition as the
                ' commitment-interest row and end at the credit date.
                Kreditzinsverrechnungstermine_Bereitstellung(fg, CDate(B_Zinsdatum.Value), "Ber.Zinsen", 0, abstand4, Einheit, CStr(Kreditdatum.Value), 1, startzeile)
            End If


            ' Tilgungstermine

            '-----------------------

            Select Case Combo3.SelectedIndex
                Case 0
                    abstand3 = 1
                Case 1
                    abstand3 = 3
                Case 2
                    abstand3 = 6
                Case 3
                    abstand3 = 12
            End Select

            '        StartDatum, Beschreibung, Betrag, Verrechnungsart, Abst, Einheit, berechnungsenddatum, ultimo, startzeile
            startzeile = fg.Rows.Count
            ' Repayment settlement dates run from Tilgungsdatum to rechendatum at the Combo3
            ' interval.
            KreditTilgungsverrechnungstermine(fg, CDate(Tilgungsdatum.Value), "Tilgung", 0, abstand3, Einheit, rechendatum, 1, startzeile)


            ' Sondertilgungstermine
            '----------------------------

            For i = 1 To fgstilg.Rows.Count - 1

                ' Special repayments dated after rechendatum are skipped but the loop continues;
                ' the first row without an amount or a date ends it.
                If Len(fgstilg.Item(i, 2)) > 0 _
                    And IsDate(fgstilg.Item(i, 1)) Then
                    If CDate(fgstilg.Item(i, 1)) <= rechendatum Then
                        us = Trim(Mid(CStr(fgstilg.Item(i, 3)), 1, 2))
                        ' 'Ei' or a blank interval gives a single payment. Any other two-character
                        ' code is passed as the interval, with column 4 as the count (blank or '0'
                        ' passed as 0) and column 5 as a flag.
                        If us = "Ei" Or us = "" Then
                            startzeile = fg.Rows.Count ' startzeile
                            Sondertilgungstermine(fg, CDate(fgstilg.Item(i, 1)), "Sondertilgung", CDbl(fgstilg.Item(i, 2)), CBool(fgstilg.Item(i, 5)), 1, 1, 1, "", 1, startzeile)
                        Else
                            startzeile = fg.Rows.Count ' startzeile

                            abst = Trim(Mid(CStr(fgstilg.Item(i, 3)), 1, 2))
                            If fgstilg.Item(i, 4) = "" Or fgstilg.Item(i, 4) = "0" Then
                                Sondertilgungstermine(fg, CDate(fgstilg.Item(i, 1)), "Sondertilgung", CDbl(fgstilg.Item(i, 2)), CBool(fgstilg.Item(i, 5)), 0, abst, 1, rechendatum, 1, startzeile)
                            Else
                                Sondertilgungstermine(fg, CDate(fgstilg.Item(i, 1)), "Sondertilgung", CDbl(fgstilg.Item(i, 2)), CBool(fgstilg.Item(i, 5)), CInt(fgstilg.Item(i, 4)), abst, 1, rechendatum, 1, startzeile)
                            End If
                        End If
                    End If
                Else
                    Exit For
                End If
            Next

            ' Gebührentermine
            startzeile = fg.Rows.Count
            ' The processing fee is passed once at the credit date, before the entered fees.
            Gebührentermine(fg, CDate(Kreditdatum.Value), "Bearb.Gebühr", Bearb_Gebühr, False, 1, 1, 1, "", 1, startzeile)

            For i = 1 To fggebühr.Rows.Count - 1
                If Len(fggebühr.Item(i, 3)) > 0 _
                    And IsDate(fggebühr.Item(i, 1)) Then
                    ' The fee loop stops at the first fee dated after rechendatum, so later fees
                    ' are handled correctly only when fggebühr is in date order.
                    If CDate(fggebühr.Item(i, 1)) > rechendatum Then
                        Exit For
                    End If
                    ' Column 4 holds the interval code, with the same 'Ei'/blank rule as special
                    ' repayments; column 2 is the fee text and column 3 the amount.
                    us = Trim(Mid(CStr(fggebühr.Item(i, 4)), 1, 2))
                    If us = "Ei" Or us = "" Then
                        startzeile = fg.Rows.Count ' startzeile
                        Gebührentermine(fg, CDate(fggebühr.Item(i, 1)), CStr(fggebühr.Item(i, 2)), CDbl(fggebühr.Item(i, 3)), CBool(fggebühr.Item(i, 5)), 1, 1, 1, "", 1, startzeile)
                    Else
                        startzeile = fg.Rows.Count ' startzeile
                        abst = Trim(Mid(CStr(fggebühr.Item(i, 4)), 1, 2))

                        Gebührentermine(fg, CDate(fggebühr.Item(i, 1)), CStr(fggebühr.Item(i, 2)), CDbl(fggebühr.Item(i, 3)), CBool(fggebühr.Item(i, 5)), 0, abst, 1, rechendatum, 1, startzeile)
                    End If
                Else
                    Exit For
                End If
            Next

            ' Zinsen einsetzen
            '------------------
            startzeile = fg.Rows.Count - 1

            ' Interest-rate changes are written from fg row startzeile + 1, the first row past the
            ' current end.
            For i = 1 To Me.fgzins.Rows.Count - 1

                If Len(fgzins.Item(i, 2)) > 0 _
                    And IsDate(fgzins.Item(i, 1)) Then
                    If CDate(fgzins.Item(i, 1)) <= rechendatum Then
                        ' This is always true on the first pass, since startzeile is Rows.Count -
                        ' 1, so 600 spare rows are added before writing; e.g. 120 rows become 719
                        ' and row 120 takes the first change.
                        If (fg.Rows.Count - 2) <= startzeile Then ' neu, damit grid allocation error (index > count) bei vielen ratenänderungen nicht wieder auftritt, Datum: 25.10.2018
                            fg.Rows.Count = startzeile + 600
                        End If
                        fg.Item(i + startzeile, 2) = CDate(fgzins.Item(i, 1))
                        fg.Item(i + startzeile, 3) = 0 ' Leerzeile
                        fg.Item(i + startzeile, 4) = "Zinssatz " & CStr(fgzins.Item(i, 2)) & " %"
                        fg.Item(i + startzeile, 9) = fgzins.Item(i, 2)

                        ' Maxbetrag ends up holding the rate of the last change written.
                        Maxbetrag = fgzins.Item(i, 2)
                    Else
                        ' Trims the spare rows so the grid ends right after the last written
                        ' change; with startzeile 119 and two changes, i = 3 leaves 122 rows.
                        fg.Rows.Count = i + startzeile
                        Exit For
                    End If
                Else
                    ' The same trim applies when an incomplete row ends the list.
                    fg.Rows.Count = i + startzeile
                    Exit For
                End If
            Next

            ' sortieren
            startzeile = fg.Rows.Count
            ' Sorting on date (column 2) and then kind code (column 3) interleaves the separately
            ' appended blocks by date. On equal dates, code-0 lines come before payouts (1) and
            ' rates (2).
            fg.Sort(SortFlags.Ascending, 2, 3)

            '-------- Startdatum Tilgung feststellen ----------------

            If IsDate(Me.fgrate.Item(1, 1)) Then dat1 = CDate(Me.fgrate.Item(1, 1)) Else dat1 = CDate("31.12.9999")

            '-------------------------------------------------------
            Tilgungsplan_negativeTilgung_Ratenänderung(Bearb_Gebühr, Tzins.Value, Me.Check2.Checked, combo11.SelectedIndex, Anfangsschuld, Abstand, abstand3, dat1, fg, combo1.SelectedIndex, combo5.SelectedIndex, Me.Zahlungsdatum.Value, Me.Tilgungsdatum.Value, Me.Zinsdatum.Value, Abb, fgVW.Item(22, 1))
            ' Copies column 19 of the last row into column 20 once the plan has been computed.
            fg.Item(fg.Rows.Count - 1, 20) = fg.Item(fg.Rows.Count - 1, 19)
            ' The gap between the final balance in column 19 and RSchuld.Value is kept for the
            ' next call, where term extension adds it to the last rate.
            DeltaletzteRAte = fg.Item(fg.Rows.Count - 1, 19) - RSchuld.Value

            '------------------------------------------------------------------------------------------

            ' Hauptberechnung und Ausgabe Ergebnisse
            If BerechnenAktion = 2 Then ' Vorfälligkeitsberechnung
                ' For early repayment, the disagio refund is computed only for a positive disagio
                ' and is otherwise set to 0; the prepayment calculation runs only for Combo9
                ' indexes below 2.
                If Disagio.Value > 0 Then
                    Disagio_Erstattung()
                Else
                    Disagioerstattung = 0
                End If
                If Me.Combo9.SelectedIndex < 2 Then
                    Vorfälligkeit_berechnen()
                End If
            ElseIf BerechnenAktion = 3 Then ' Hauptberechnung bis Geschäftsjahresende oder Disagioabgrenzung nur in GJE gefragtem Berechnungszeitraum
                ' When Aufrufmodus is not 0, the first accrual date becomes 31 December of the
                ' credit year.
                If Aufrufmodus <> 0 Then
                    GB_Firstabgrenzdatum = "31.12." & Year(Kreditdatum.Value)
                    GB_combo2_index = 3
                End If
                ' BerechnenAktion is 3 in this branch, so Disagio_Abgrenzung runs whatever the
                ' value of Dis_berechnen.
                If Dis_berechnen = True Or BerechnenAktion = 3 Then
                    Disagio_Abgrenzung()
                End If
            ElseIf BerechnenAktion = 20 Then ' Disagioabgrenzung -
                ' BerechnenAktion 20 runs only the disagio accrual; any other value has no
                ' follow-up step after the plan.
                Disagio_Abgrenzung()
            End If


        Catch ex As Exception
            ' Errors are only shown as a message and are not rethrown.
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub


End Class
