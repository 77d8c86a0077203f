Imports dLL_Zahlungsreihe

Partial Public Class Form1

    ''' <summary>
    ''' Profi calculation of the instalment credit: fills fg, fgErgebnisKurz, fgR and fgRAP.
    ''' The rates (fgR: column 1 date, column 4 rate) pay off the interest-bearing Anfangsschuld
    ''' at the monthly rate Zm: each period bears Zm per month of its 30/360 days, rounded to the
    ''' cent. Combo13 0 computes the rates as an annuity, Combo13 1 takes the rates of fgRKredit
    ''' and finds Zm. Jahresvergleichszins = 12 * Zm. The costs go into the interest table by
    ''' their Kostenverteilung, which never changes the rates.
    ''' </summary>
    Private Sub rechnenRKredit()
        Dim Monate(), Raten(), Zi(), Nv() As Double
        Dim n, m, t As Integer
        Dim Netto, Courtage, Bk, Uk, Rsv, Unverzinst, Sofort, Zinsvert, Gleich, Zm, r, Rest, Saldo, a, oben, unten, kum, kum2 As Double
        Dim Tage As Object = 0

        fgR.Clear()
        fgR.Rows.Count = 1
        If Combo13.SelectedIndex = 0 Then
            Kreditdatum = RAuszDatum.Value
            Netto = RDarlehensbetrag.Value
            n = RAnzahl.Value
            m = Choose(Combo16.SelectedIndex + 1, 1, 3, 6, 12)
            ' Courtage on the amount, Bearbeitungskosten on amount + Courtage; both and the
            ' insurance sum are added to the Anfangsschuld. The monthly insurance premium and the
            ' unverzinsliche Kosten are paid in equal parts with the rates, free of interest.
            Courtage = Netto * RCourtage.Value / 100
            runden(Courtage, 2)
            Bk = (Netto + Courtage) * RBebkost.Value / 100
            runden(Bk, 2)
            Uk = RKost.Value
            Anfangsschuld = Netto + Courtage + Bk
            Unverzinst = Uk
            If RadioButton15.Checked Then
                Rsv = RSVMonatsrate.Value * m * n
                Unverzinst += Rsv
            ElseIf RadioButton16.Checked Then
                Rsv = RSVGesamtsumme.Value
                Anfangsschuld += Rsv
            End If
            Sofort = Courtage
            Kostenverteilung(Bk, Combo11.SelectedIndex, Sofort, Zinsvert, Gleich)
            Kostenverteilung(Uk, Combo14.SelectedIndex, Sofort, Zinsvert, Gleich)
            Kostenverteilung(Rsv, Combo15.SelectedIndex, Sofort, Zinsvert, Gleich)
            Zahlungsreihe(fgR, RRatbeginndatum.Value, 0, "Rate", n, m, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, "", 1, False, 1, 2, 1, 0)
        Else
            Kreditdatum = KAuszDatum.Value
            Netto = DBetrag.Value
            Bk = BKosten.Value
            Uk = SOkosten.Value
            Rsv = RVersicherung.Value
            Anfangsschuld = Netto + Bk + Uk + Rsv
            Kostenverteilung(Bk, Combo17.SelectedIndex, Sofort, Zinsvert, Gleich)
            Kostenverteilung(Uk, combo18.SelectedIndex, Sofort, Zinsvert, Gleich)
            Kostenverteilung(Rsv, combo19.SelectedIndex, Sofort, Zinsvert, Gleich)
            ' Each row of fgRKredit is a series: first date, rate, interval ("Einmalig" or
            ' "n Monate") and count.
            For t = 1 To fgRKredit.Rows.Count - 1
                If Not IsDate(fgRKredit(t, 1)) Then Exit For
                m = 1
                If Trim(Mid(fgRKredit(t, 3), 1, 2)) <> "Ei" Then m = CInt(Trim(Mid(fgRKredit(t, 3), 1, 2)))
                Zahlungsreihe(fgR, CDate(fgRKredit(t, 1)), CDbl(fgRKredit(t, 2)), "Rate", CInt(fgRKredit(t, 4)), m, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, "", 1, False, fgR.Rows.Count, 2, 1, 0)
            Next
            sortiergrid(fgR, 1)
        End If
        n = fgR.Rows.Count - 1

        ReDim Monate(n), Raten(n), Zi(n), Nv(n)
        For t = 1 To n
            ZinstagePANGV(If(t = 1, Kreditdatum, fgR(t - 1, 1)), fgR(t, 1), Tage)
            Monate(t) = Tage / 30
            Raten(t) = fgR(t, 4)
            Nv(t) = Anteil(Unverzinst, t, t - 1, n)
        Next

        If Combo13.SelectedIndex = 0 Then
            Zm = RZins.Value / 100
            If Combo9.SelectedIndex = 1 Then Zm = Zm / 12
            ' Without Check3 the first period counts as a regular one, whatever its length.
            If Not Check3.Checked Then Monate(1) = m
            ' Annuity with a first period of Monate(1) months: Anfangsschuld * (1 + Zm * Monate(1))
            ' = rate * (1 + a), a the annuity factor of the other n - 1 rates at Zm * m.
            a = n - 1
            If Zm <> 0 Then a = (1 - (1 + Zm * m) ^ -(n - 1)) / (Zm * m)
            r = Anfangsschuld * (1 + Zm * Monate(1)) / (1 + a) + Unverzinst / n
            ' Rundung: 0 all rates to the cent; 1/2 the following rates down/up to combo10 €,
            ' the first rate takes the rest; 3/4 the same for the starting rates and the last one.
            Select Case Combo12.SelectedIndex
                Case 1, 3
                    r = Int(r / CDbl(combo10.Text)) * CDbl(combo10.Text)
                Case 2, 4
                    r = -Int(-r / CDbl(combo10.Text)) * CDbl(combo10.Text)
                Case Else
                    runden(r, 2)
            End Select
            For t = 1 To n
                Raten(t) = r
            Next
            If Combo12.SelectedIndex = 1 Or Combo12.SelectedIndex = 2 Then
                ' What the rounded rates leave open, discounted to the first rate.
                Rest = Zinsstaffel(Zm, Monate, Raten, Nv, Zi, True)
                For t = 2 To n
                    Rest = Rest / (1 + Zm * Monate(t))
                Next
                Raten(1) += Rest
                runden(Raten(1), 2)
            End If
            ' The last rate pays off what is left to the cent.
            Raten(n) += Zinsstaffel(Zm, Monate, Raten, Nv, Zi, True)
            runden(Raten(n), 2)
        Else
            ' The rates are given: Zm by bisection on the unrounded interest, in the annual range
            ' effzinsglobal searches.
            unten = -0.99
            oben = 10
            For t = 1 To 200
                Zm = (unten + oben) / 24
                If Zinsstaffel(Zm, Monate, Raten, Nv, Zi, False) > 0 Then oben = Zm * 12 Else unten = Zm * 12
            Next
            ' The cents the rounding leaves go to the last interest.
            Zi(n) -= Zinsstaffel(Zm, Monate, Raten, Nv, Zi, True)
            runden(Zi(n), 2)
        End If
        Jahresvergleichszins = Zm * 12 * 100
        Gesamtbetrag = 0
        geszinsen = 0
        For t = 1 To n
            Gesamtbetrag += Raten(t)
            geszinsen += Zi(t)
        Next
        runden(geszinsen, 2)

        ' Interest table: 1 date, 2 fees, 4 payout or rate, 7 text, 20 interest, 21 balance.
        ' Sofort costs are fees at the payout, gleiche Raten fees in equal parts with the rates,
        ' Zins-Verteilung costs interest in proportion to each rate's interest.
        fgKZ.Clear()
        fgKZ.Cols.Count = 22
        fgKZ.Rows.Count = n + 2
        fgKZ(1, 1) = Kreditdatum
        fgKZ(1, 2) = Sofort
        fgKZ(1, 4) = -Netto
        fgKZ(1, 7) = "Auszahlung"
        fgKZ(1, 20) = 0
        fgKZ(1, 21) = -Netto - Sofort
        For t = 1 To n
            kum2 = kum + Zi(t)
            fgKZ(t + 1, 1) = fgR(t, 1)
            fgKZ(t + 1, 2) = Anteil(Gleich, t, t - 1, n)
            fgKZ(t + 1, 4) = Raten(t)
            fgKZ(t + 1, 7) = "Rate"
            If geszinsen <> 0 Then
                fgKZ(t + 1, 20) = -Zi(t) - Anteil(Zinsvert, kum2, kum, geszinsen)
            Else
                fgKZ(t + 1, 20) = -Zi(t) - Anteil(Zinsvert, t, t - 1, n)
            End If
            Saldo = fgKZ(t, 21) + Raten(t) - fgKZ(t + 1, 2) + fgKZ(t + 1, 20)
            runden(Saldo, 2)
            fgKZ(t + 1, 21) = Saldo
            fgR(t, 4) = Raten(t)
            kum = kum2
        Next
        fg.Clear()
        ZinsstaffelRatenkreditKreditübertragung(fgKZ, fg)

        fgErgebnisKurz(16, 2) = Format(Netto, "###,#0.00 €")
        fgErgebnisKurz(17, 2) = Format(Rsv, "###,#0.00 €")
        fgErgebnisKurz(18, 2) = Format(Courtage, "###,#0.00 €")
        fgErgebnisKurz(19, 2) = Format(Rsv + Courtage, "###,#0.00 €")
        fgErgebnisKurz(20, 2) = Format(Bk, "###,#0.00 €")
        fgErgebnisKurz(22, 2) = Format(Uk, "###,#0.00 €")

        Zinsabgrenzung()
    End Sub

    ''' <summary>
    ''' Index 0 Zins-Verteilung, 2 gleiche Raten, any other Sofort Aufwand.
    ''' </summary>
    Private Sub Kostenverteilung(ByVal Betrag As Double, ByVal Verteilung As Integer, ByRef Sofort As Double, ByRef Zinsvert As Double, ByRef Gleich As Double)
        Select Case Verteilung
            Case 0
                Zinsvert += Betrag
            Case 2
                Gleich += Betrag
            Case Else
                Sofort += Betrag
        End Select
    End Sub

    ''' <summary>
    ''' The part of Betrag that falls on the slice von to bis of Ganzes, to the cent: the running
    ''' share at bis less the one at von, so the parts of consecutive slices add up to Betrag.
    ''' </summary>
    Private Function Anteil(ByVal Betrag As Double, ByVal bis As Double, ByVal von As Double, ByVal Ganzes As Double) As Double
        Dim vorher As Double = Betrag * von / Ganzes
        Anteil = Betrag * bis / Ganzes
        runden(Anteil, 2)
        runden(vorher, 2)
        Anteil -= vorher
        runden(Anteil, 2)
    End Function

    ''' <summary>
    ''' Pays off the Anfangsschuld with the rates net of their interest-free part Nv; Zi gets each
    ''' period's interest, rounded to the cent with aufCent. Returns the debt left after the last
    ''' rate.
    ''' </summary>
    Private Function Zinsstaffel(ByVal Zm As Double, ByVal Monate() As Double, ByVal Raten() As Double, ByVal Nv() As Double, ByVal Zi() As Double, ByVal aufCent As Boolean) As Double
        Dim t As Integer
        Zinsstaffel = Anfangsschuld
        For t = 1 To UBound(Raten)
            Zi(t) = Zinsstaffel * Zm * Monate(t)
            If aufCent Then runden(Zi(t), 2)
            Zinsstaffel += Zi(t) - (Raten(t) - Nv(t))
        Next
    End Function

    ''' <summary>
    ''' Accruals at each 31.12. from fg: A the interest of the rates in the year, B the part of the
    ''' next rate's interest that has run by the year end (30/360 days), C the B of the year before.
    ''' Zinsaufwand = A + B - C.
    ''' </summary>
    Private Sub Zinsabgrenzung()
        Dim Stichtag As Date
        Dim k, z As Integer
        Dim A, B, C As Double
        Dim t1 As Object = 0, t2 As Object = 0

        fgRAP.Clear()
        fgRAP.Cols.Count = 6
        fgRAP.Rows.Count = 2
        fgRAP(0, 1) = "Datum"
        fgRAP(0, 2) = "Verr. Zinsen"
        fgRAP(1, 2) = "A"
        fgRAP(0, 3) = "abg. Zinsen"
        fgRAP(1, 3) = "B"
        fgRAP(0, 4) = "abg. Zinsen t-1"
        fgRAP(1, 4) = "C"
        fgRAP(0, 5) = "Zinsaufwand"
        fgRAP(1, 5) = "A+B-C"
        fgRAP.GetCellRange(1, 1, 1, 5).Style = fgRAP.Styles("Ausrichtung")
        fgRAP.Cols(0).Width = 0
        For z = 2 To 5
            fgRAP.Cols(z).Format = "##,##0.00"
        Next
        Stichtag = New Date(Year(fg(1, 2)), 12, 31)
        k = 1
        z = 1
        Do
            A = 0
            Do While k < fg.Rows.Count
                If fg(k, 2) > Stichtag Then Exit Do
                A += fg(k, 15)
                k += 1
            Loop
            B = 0
            If k < fg.Rows.Count Then
                ZinstagePANGV(fg(k - 1, 2), Stichtag, t1)
                ZinstagePANGV(fg(k - 1, 2), fg(k, 2), t2)
                If t2 <> 0 Then B = fg(k, 15) * t1 / t2
                runden(B, 2)
            End If
            z += 1
            fgRAP.Rows.Count = z + 1
            fgRAP(z, 1) = Stichtag
            fgRAP(z, 2) = A
            fgRAP(z, 3) = B
            fgRAP(z, 4) = C
            fgRAP(z, 5) = A + B - C
            C = B
            Stichtag = Stichtag.AddYears(1)
        Loop While k < fg.Rows.Count
    End Sub

    ''' <summary>
    ''' Present value of the schedule at the caller's rate Abzi, method AIDB.
    ''' </summary>
    Private Sub Barwert_Berechnen()
        Dim c As C1.Win.C1FlexGrid.CellRange
        fgBarwerttableau.Clear()
        BWZi = Abzi
        BarwertAIDBBAR(fgeffzins, BWZi, "", 1, Barwert, fgBarwerttableau)
        runden(Barwert, 2)
        fgBarwerttableau.Row = fgBarwerttableau.Rows.Count - 1
        c = fgBarwerttableau.GetCellRange(fgBarwerttableau.Rows.Count - 1, 8, fgBarwerttableau.Rows.Count - 1, 8)
        c.Style = fgBarwerttableau.Styles("yellow")
    End Sub

    ''' <summary>
    ''' A new choice of the value to solve for makes the shown result stale.
    ''' </summary>
    Private Sub ComboN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboN.SelectedIndexChanged
        GroupBoxE1.Visible = False
    End Sub

    ''' <summary>
    ''' Detailberechnung: the side calculation's credit as a Profi calculation with given rates.
    ''' As in Nebenrechnungen, Kredit is paid out today and the Laufmona rates follow monthly from
    ''' one month later; the Bearbeitungskosten are in the rates.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim t, s As Integer
        Combo13.SelectedIndex = 1
        DBetrag.Value = Kredit.Value
        KAuszDatum.Value = Today
        BKosten.Value = Kredit.Value * Bearbeitungssatz.Value / 100
        SOkosten.Value = 0
        RVersicherung.Value = 0
        For t = 1 To fgRKredit.Rows.Count - 1
            For s = 1 To fgRKredit.Cols.Count - 1
                fgRKredit(t, s) = ""
            Next
        Next
        fgRKredit(1, 1) = CStr(DateAdd(DateInterval.Month, 1, Today))
        fgRKredit(1, 2) = CStr(Rate.Value)
        fgRKredit(1, 3) = "1 Monate"
        fgRKredit(1, 4) = CStr(Laufmona.Value)
        Nebenrechnen = True
        Detailberechnung = True
        Rechnen()
        Detailberechnung = False
    End Sub
End Class
