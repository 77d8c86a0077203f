Imports C1.Win.C1FlexGrid
Imports dLL_Barwertberechnung

''' <summary>
''' Ratenkredit (003) as the Testversion computes it: 100.000 € at 0,3 % a month, here paid out on
''' 15.01.2027 with 24 monthly rates from 15.02.2027.
''' </summary>
Public Class RatenkreditTests

    Private Shared ReadOnly Annuität As Double = Math.Round(100000 * 0.003 / (1 - 1.003 ^ -24), 2)

    ''' <summary>
    ''' OK in the Berechnen dialog (Tilgungsplan), the first button of a message box.
    ''' </summary>
    Private Shared Sub Antworten(ByVal d As Form)
        If TypeOf d Is dLL_Ratenkredit.BerechnenButton Then
            Feld(d, "OK_Button").PerformClick()
        Else
            d.Controls.OfType(Of Button)().First().PerformClick()
        End If
    End Sub

    Private Shared Function Neu() As Form
        Dim f As New dLL_Ratenkredit.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' The Profi calculation: dates and count as above, then eingaben, then Berechnen.
    ''' </summary>
    Private Shared Function Berechnet(ByVal eingaben As Action(Of Form)) As Form
        Dim f = Neu()
        Feld(f, "RAuszDatum").Value = #1/15/2027#
        Feld(f, "RRatbeginndatum").Value = #2/15/2027#
        Feld(f, "RAnzahl").Value = 24
        eingaben(f)
        MitDialogen(Sub() Feld(f, "Berechnen").PerformClick(), AddressOf Antworten)
        Return f
    End Function

    ''' <summary>
    ''' Given rates: 24 monthly rates of rate € from 15.02.2027.
    ''' </summary>
    Private Shared Sub GegebeneRaten(ByVal f As Form, ByVal rate As Double)
        Dim raten As C1FlexGrid = Feld(f, "fgRKredit")
        Feld(f, "Combo13").SelectedIndex = 1
        Feld(f, "KAuszDatum").Value = #1/15/2027#
        raten(1, 1) = "15.02.2027"
        raten(1, 2) = CStr(rate)
        raten(1, 3) = "1 Monate"
        raten(1, 4) = "24"
    End Sub

    Private Shared Function Spalte(ByVal fg As C1FlexGrid, ByVal c As Integer) As Double()
        Return Enumerable.Range(1, fg.Rows.Count - 1).Select(Function(i) CDbl(If(fg(i, c), 0))).ToArray()
    End Function

    <Fact>
    Public Sub Raten_berechnen_gibt_die_Annuität()
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x)
                                    End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Dim kurz As C1FlexGrid = Feld(f, "fgErgebnisKurz")
                  ' 300 / (1 - 1,003^-24) = 4.324,71 €; the first month's interest is 300 €, and the
                  ' last rate takes the cents the rounded interest leaves.
                  Assert.Equal(26, fg.Rows.Count)
                  Assert.Equal(100000.0, fg(1, 6))
                  Assert.All(Spalte(fg, 5).Skip(1).Take(23), Sub(r) Assert.Equal(Annuität, r, 2))
                  Assert.Equal(300.0, fg(2, 15))
                  Assert.InRange(CDbl(fg(25, 5)) - Annuität, -0.1, 0.1)
                  Assert.Equal(0.0, fg(25, 19))
                  Assert.Equal("3,60000 %", kurz(24, 2))
                  ' 1,003^12 - 1 = 3,66 %
                  Assert.StartsWith("3,660", kurz(25, 2))
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub Gegebene_Raten_ergeben_den_Zins_der_Annuität()
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x) GegebeneRaten(x, Annuität))
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Dim kurz As C1FlexGrid = Feld(f, "fgErgebnisKurz")
                  Assert.Equal(3.6, CDbl(Feld(f, "Jahresvergleichszins")), 3)
                  Assert.Equal("Nominalzins", kurz(24, 1))
                  Assert.Equal(Annuität, fg(25, 5))
                  Assert.Equal(0.0, fg(25, 19))
                  Assert.Equal(#1/15/2029#, kurz(6, 5))
                  f.Close()
              End Sub)
    End Sub

    ' Closing the Berechnen dialog by its title bar cancels, as Abbrechen does.
    <Fact>
    Public Sub Berechnen_Dialog_schließen_rechnet_nicht()
        AufUI(Sub()
                  Dim f = Neu()
                  Feld(f, "RAuszDatum").Value = #1/15/2027#
                  Feld(f, "RRatbeginndatum").Value = #2/15/2027#
                  Feld(f, "RAnzahl").Value = 24
                  MitDialogen(Sub() Feld(f, "Berechnen").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dLL_Ratenkredit.BerechnenButton Then d.Close() Else Antworten(d)
                              End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Assert.True(fg.Rows.Count < 2 OrElse CStr(fg(1, 6)) = "")
                  f.Close()
              End Sub)
    End Sub

    ' Rates that repay 90 % of the loan: Ja to "Abbrechen ?" empties the inputs and computes nothing.
    <Fact>
    Public Sub Ja_zum_Abbrechen_bei_zu_kleinen_Raten_rechnet_nicht()
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x) GegebeneRaten(x, 3750))
                  Assert.False(Feld(f, "datenok"))
                  Assert.Equal(0.0, CDbl(Feld(f, "RDarlehensbetrag").Value))
                  f.Close()
              End Sub)
    End Sub

    ' Rates that only repay the payout and 2.000 € Bearbeitungskosten bear no interest; the
    ' Zins-Verteilung then spreads the costs in equal parts.
    <Fact>
    Public Sub Gegebene_Raten_ohne_Zins_verteilen_die_Kosten_gleich()
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x)
                                        GegebeneRaten(x, 4250)
                                        Feld(x, "BKosten").Value = 2000
                                    End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Dim kurz As C1FlexGrid = Feld(f, "fgErgebnisKurz")
                  Assert.Equal(0.0, Feld(f, "geszinsen"))
                  Assert.Equal("0,00000 %", kurz(24, 2))
                  Assert.All(Spalte(fg, 15).Skip(1), Sub(z) Assert.InRange(z, 83.33, 83.34))
                  Assert.Equal(0.0, fg(25, 19))
                  f.Close()
              End Sub)
    End Sub

    ' Without Check3 the first period counts as one month however long it is; with it the two
    ' months to 15.03.2027 bear interest: 100.000 * 1,006 = rate * (1 + a), a the factor of 23 rates.
    <Theory>
    <InlineData(False)> <InlineData(True)>
    Public Sub Gesamtzinsen_hängen_am_Datum_der_ersten_Rate(ByVal abhängig As Boolean)
        Dim rate = If(abhängig, Math.Round(100600 / (1 + (1 - 1.003 ^ -23) / 0.003), 2), Annuität)
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x)
                                        Feld(x, "RRatbeginndatum").Value = #3/15/2027#
                                        Feld(x, "Check3").Checked = abhängig
                                    End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Assert.Equal(rate, fg(2, 5))
                  Assert.Equal(If(abhängig, 600.0, 300.0), fg(2, 15))
                  Assert.Equal(0.0, fg(25, 19))
                  f.Close()
              End Sub)
    End Sub

    ' Rounded to 10 €: 4.320 down, 4.330 up; the first (row 2) or the last rate (row 25) pays what
    ' is left, the others stay rounded.
    <Theory>
    <InlineData(1, 4320.0, 2)> <InlineData(2, 4330.0, 2)> <InlineData(3, 4320.0, 25)> <InlineData(4, 4330.0, 25)>
    Public Sub Rundung_der_Raten(ByVal art As Integer, ByVal gerundet As Double, ByVal ausgleich As Integer)
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x)
                                        Feld(x, "Combo12").SelectedIndex = art
                                        Feld(x, "combo10").SelectedIndex = 1
                                    End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  For i = 3 To 24
                      Assert.Equal(gerundet, fg(i, 5))
                  Next
                  Assert.Equal(Math.Sign(Annuität - gerundet), Math.Sign(CDbl(fg(ausgleich, 5)) - gerundet))
                  Assert.InRange(CDbl(fg(27 - ausgleich, 5)) - gerundet, -0.05, 0.05)
                  Assert.Equal(0.0, fg(25, 19))
                  f.Close()
              End Sub)
    End Sub

    ' Bearbeitungskosten 2 %: the rate is the annuity of 102.000 € whatever the Kostenverteilung;
    ' the 2.000 € go into the interest (0), the fees at the payout (1) or the fees of each rate (2).
    <Theory>
    <InlineData(0)> <InlineData(1)> <InlineData(2)>
    Public Sub Kostenverteilung_ändert_die_Rate_nicht(ByVal verteilung As Integer)
        AufUI(Sub()
                  Dim f = Berechnet(Sub(x)
                                        Feld(x, "RBebkost").Value = 2
                                        ' Without Restschuldversicherung (the default) only its own distribution is off.
                                        Assert.Equal({True, False}, {Feld(x, "Combo11").Enabled, Feld(x, "Combo15").Enabled})
                                        Feld(x, "Combo11").SelectedIndex = verteilung
                                    End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Dim kurz As C1FlexGrid = Feld(f, "fgErgebnisKurz")
                  Dim gebühren = Spalte(fg, 8), zinsen = Spalte(fg, 15), raten = Spalte(fg, 5)
                  Dim geszinsen As Double = Feld(f, "geszinsen")
                  Assert.Equal(Math.Round(102000 * 0.003 / (1 - 1.003 ^ -24), 2), raten(1))
                  Assert.Equal(2000, gebühren.Sum() + zinsen.Sum() - geszinsen, 6)
                  Assert.Equal({0, 2000, 0}(verteilung), gebühren(0))
                  Assert.Equal({0, 0, 83.33}(verteilung), gebühren(1))
                  Assert.Equal(0.0, fg(25, 19))
                  Assert.Equal(Format(geszinsen, "###,#0.00 €"), kurz(21, 2))
                  Assert.Equal(Format(raten.Sum(), "###,#0.00 €"), kurz(23, 2))
                  f.Close()
              End Sub)
    End Sub

    ' Einfach: Rate * n = Kredit * (1 + (Zins * n + Bearbeitungssatz) / 100) for the value solved for
    ' (0 Laufzeit rounded up, 2 Kredit, 3 Rate), and the series the side calculation builds (Kredit
    ' out, n rates) has the present value 0 at the effective rate it gives (PAngV 2000, the default).
    <Theory>
    <InlineData(0)> <InlineData(1)> <InlineData(2)> <InlineData(3)>
    Public Sub Nebenrechnung_macht_die_Werte_stimmig(ByVal ziel As Integer)
        AufUI(Sub()
                  Dim f = Neu()
                  Feld(f, "TabRatenKredit").SelectedIndex = 1
                  Feld(f, "ComboN").SelectedIndex = ziel
                  Feld(f, "Kredit").Value = 10000
                  Feld(f, "Zins_2").Value = 0.5
                  Feld(f, "Bearbeitungssatz").Value = 2
                  Feld(f, "Rate").Value = 300
                  Feld(f, "Laufmona").Value = 40
                  Feld(f, "Berechnen").PerformClick()
                  Dim kredit = CDbl(Feld(f, "Kredit").Value), rate = CDbl(Feld(f, "Rate").Value), n = CInt(Feld(f, "Laufmona").Value)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Dim barwert As Double
                  If ziel <> 1 Then Assert.InRange(rate * n - kredit * (1 + (0.5 * n + 2) / 100), -n * 0.005, n * 0.005)
                  Assert.Equal(If(ziel = 0, 41, 40), n)
                  Assert.Equal(n + 2, fg.Rows.Count)
                  Assert.Equal(-kredit, fg(1, 4))
                  Assert.All(Spalte(fg, 4).Skip(1), Sub(r) Assert.Equal(rate, r))
                  Assert.Equal(CDate(fg(2, 1)).AddMonths(n - 1), fg(n + 1, 1))
                  Barwertmodul1.BarwertPAngVNeuBar(fg, Feld(f, "effzi"), "", 1, barwert, New C1FlexGrid)
                  Assert.Equal(0, barwert, 2)
                  Assert.True(Feld(f, "GroupBoxE1").Visible)
                  f.Close()
              End Sub)
    End Sub

    ' Detailberechnung shows the side calculation's credit as a plan: 24 rates of 100.000 * 1,092 / 24,
    ' the 2 % Bearbeitungskosten in them, and the side calculation's effective rate.
    <Fact>
    Public Sub Detailberechnung_zeigt_die_Nebenrechnung_als_Tilgungsplan()
        AufUI(Sub()
                  Dim f = Neu()
                  Feld(f, "TabRatenKredit").SelectedIndex = 1
                  Feld(f, "ComboN").SelectedIndex = 3
                  Feld(f, "Kredit").Value = 100000
                  Feld(f, "Zins_2").Value = 0.3
                  Feld(f, "Bearbeitungssatz").Value = 2
                  Feld(f, "Laufmona").Value = 24
                  Feld(f, "Berechnen").PerformClick()
                  Dim effektiv As Double = Feld(f, "effzi")
                  MitDialogen(Sub() Feld(f, "Button1").PerformClick(), AddressOf Antworten)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  Dim kurz As C1FlexGrid = Feld(f, "fgErgebnisKurz")
                  Assert.Equal(26, fg.Rows.Count)
                  Assert.All(Spalte(fg, 5).Skip(1), Sub(r) Assert.Equal(4550.0, r))
                  Assert.Equal(0.0, fg(25, 19))
                  Assert.Equal(Format(effektiv / 100, "###,#0.00000 %"), kurz(25, 2))
                  Assert.False(Feld(f, "Detailberechnung"))
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub Neu_in_der_Werkzeugleiste_leert_die_Eingaben()
        AufUI(Sub()
                  Dim f = Neu()
                  Feld(f, "RDarlehensbetrag").Value = 5000
                  Feld(f, "Combo13").SelectedIndex = 1
                  Feld(f, "ToolStripButtonNeu").PerformClick()
                  Assert.Equal(0.0, CDbl(Feld(f, "RDarlehensbetrag").Value))
                  Assert.Equal(0, Feld(f, "Combo13").SelectedIndex)
                  f.Close()
              End Sub)
    End Sub

    ' A caller hands over 24 rates of 4.500 €; modes 1 and 2 take its Berechnen choice (plan or short
    ' plan), mode 3 takes the plan and adds the present value at 5 % (AIBD, k/12 years).
    <Theory>
    <InlineData(1)> <InlineData(2)> <InlineData(3)>
    Public Sub Datenübernahme_gibt_gefüllte_Grids_zurück(ByVal modus As Byte)
        AufUI(Sub()
                  Dim f As New dLL_Ratenkredit.Form1
                  Dim raten As New C1FlexGrid
                  Dim plan, kurz, rap, jahre, bw As New C1FlexGrid
                  raten.Rows.Count = 2
                  raten.Cols.Count = 5
                  raten(1, 1) = "15.02.2027"
                  raten(1, 2) = "4500"
                  raten(1, 3) = "1 Monate"
                  raten(1, 4) = "24"
                  dorvoRix.Module1.BerechnenAktion = If(modus = 2, 12, 1)
                  MitDialogen(Sub() f.Datenübernahme_Ratenkredit(plan, kurz, rap, jahre, bw, 100000, #1/15/2027#, raten, modus, 5, True), AddressOf Antworten)
                  Assert.Equal(26, plan.Rows.Count)
                  Assert.Equal(0.0, plan(25, If(modus = 2, 9, 19)))
                  Assert.Equal(#1/15/2029#, kurz(6, 5))
                  Assert.Equal(5, rap.Rows.Count)
                  If modus <> 2 Then Assert.Equal({"2027", "2028", "2029"}, Enumerable.Range(1, 3).Select(Function(i) CStr(jahre(i, 2))))
                  If modus = 3 Then Assert.Equal(Enumerable.Range(1, 24).Sum(Function(k) 4500 / 1.05 ^ (k / 12)) - 100000, bw(bw.Rows.Count - 1, 8), 6)
                  f.Dispose()
              End Sub)
    End Sub
End Class
