Imports C1.Win.C1FlexGrid

''' <summary>
''' Einzelkredit (001) as the Testversion computes it (100.000 € at 3 %), here paid out on
''' 15.01.2027 with 2 % Tilgung from 15.02.2027: the Zinssätze tab, the caller entry Datenübernahme_KreditEinfach
''' and the Disagio refund in the Ablösungsbetrag.
''' </summary>
Public Class EinzelkreditTests

    ' Rate 100.000 * (3 % + 2 %) / 12; the Restschuld after n months of it at 0,25 % a month.
    Private Shared Function Restschuld(ByVal monate As Integer) As Double
        Return 100000 * 1.0025 ^ monate - 416.67 * (1.0025 ^ monate - 1) / 0.0025
    End Function

    Private Shared Sub Grunddaten(ByVal f As dorvoRix.Form1)
        Feld(f, "Kreditdatum").Value = #1/15/2027#
        For Each d In {"Zahlungsdatum", "Tilgungsdatum", "Zinsdatum"}
            Feld(f, d).Value = #2/15/2027#
        Next
        Feld(f, "Tzins").Value = 2
    End Sub

    ' A Zinssätze row as typed (text); the Testversion sets its rate to 3 before the check.
    <Fact>
    Public Sub Zinssatzänderung_steht_im_Tilgungsplan()
        Dim änderung As String = Nothing, rest As String = Nothing, fehler As String = Nothing
        AufUI(Sub()
                  Dim f = Berechnet("rb1", Sub(x)
                                               Grunddaten(x)
                                               Feld(x, "RadioButton4").Checked = True
                                               Feld(x, "Zinsbindung").Value = 60
                                               Feld(x, "fgzins")(1, 1) = "01.07.2027"
                                               Feld(x, "fgzins")(1, 2) = "3,5"
                                           End Sub)
                  Dim plan As C1FlexGrid = Feld(f, "fg")
                  Dim i = Enumerable.Range(1, plan.Rows.Count - 1).First(Function(r) CDate(plan(r, 2)) = #7/1/2027#)
                  änderung = plan(i, 4)
                  rest = Feld(f, "fgErgebnisKurz")(5, 2)
                  fehler = Feld(f, "TTs").Text
                  f.Close()
              End Sub)
        Assert.Equal("", fehler)
        Assert.Equal("Zinssatz 3 %", änderung)
        Assert.InRange(CDbl(rest.TrimEnd(" "c, "€"c)), Restschuld(60) - 1, Restschuld(60) + 1)
    End Sub

    ' A calling program hands over a loan with an interest change after 60 months (Zins2), with the
    ' present value (mode 1, until paid off) or with a rate change (mode 2, the 60 months fixed).
    <Theory>
    <InlineData(1)> <InlineData(2)>
    Public Sub Datenübernahme_gibt_Plan_und_Ergebnis_zurück(ByVal modus As Byte)
        Dim plan, kurz, rap, dis, bw As New C1FlexGrid
        AufUI(Sub()
                  Dim f As New dorvoRix.Form1
                  MitDialogen(Sub() f.Datenübernahme_KreditEinfach(plan, kurz, rap, dis, bw, 0, 100000, 0, 0, 3, False, False, 0, 0, 2, 0, 0, True, False, False, 0, 0, 0,
                                                                   #1/15/2027#, #2/15/2027#, #2/15/2027#, #2/15/2027#, 60, 4, False, modus = 2, 600, modus = 1, modus = 2, modus, 3, 5, modus = 1, False, True),
                              Sub(d) d.Controls.OfType(Of Button)().First().PerformClick())
                  ' The mode stays set for the process; the forms of the other tests ask again.
                  dorvoRix.Module5.Aufrufmodus = 0
                  f.Dispose()
              End Sub)
        Assert.Equal("100.000,00 €", kurz(1, 2))
        If modus = 1 Then
            Assert.Equal("0,00 €", kurz(5, 2))
            Assert.Equal(0.0, plan(plan.Rows.Count - 1, 19))
            Assert.Equal(#2/15/2027#, bw(2, 1))
        Else
            Assert.Equal("Restschuld 15.01.2032", kurz(5, 1))
            Assert.Equal(Math.Round(Restschuld(60), 0), Math.Round(CDbl(plan(plan.Rows.Count - 1, 9)), 0))
        End If
    End Sub

    ' Vorzeitige Ablösung on 15.06.2027, with 0 % and with 2 % Disagio (bond yields 2,5 %).
    <Fact>
    Public Sub Ablösungsbetrag_enthält_die_Disagioerstattung()
        Dim betrag(1) As Double, erstattung As Double
        AufUI(Sub()
                  For Each k In {0, 1}
                      Dim f = Berechnet("rb2", Sub(x)
                                                   Grunddaten(x)
                                                   Feld(x, "Disagio").Value = 2 * k
                                                   Feld(x, "Ablösetermin").Value = #6/15/2027#
                                                   Dim w As C1FlexGrid = Feld(x, "fgWZins")
                                                   For i = 1 To w.Rows.Count - 1
                                                       w(i, 2) = "2,5"
                                                   Next
                                               End Sub)
                      Dim fgV As C1FlexGrid = Feld(f, "fgV")
                      betrag(k) = fgV(Enumerable.Range(1, fgV.Rows.Count - 1).First(Function(r) CStr(fgV(r, 2)) = "= Kreditablösungsbetrag"), 4)
                      erstattung = Feld(f, "Disagioerstattung")
                      f.Close()
                  Next
              End Sub)
        Assert.True(erstattung > 0)
        Assert.Equal(betrag(0) - erstattung, betrag(1), 6)
    End Sub

    ' Paid out in two parts, the second after the first payment date: the Hinweis proposes the
    ' first payment date after the last payout on the entered day (29.02. gives 28.02. in a year
    ' without it), and Ja takes it over.
    <Theory>
    <InlineData("29.02.2024", "01.03.2025", "28.03.2025")>
    <InlineData("31.01.2024", "15.07.2024", "31.07.2024")>
    Public Sub Teilauszahlung_verschiebt_die_erste_Zahlung(ByVal zahlung As String, ByVal auszahlung As String, ByVal vorschlag As String)
        Dim datum As Object = Nothing, meldungen As New List(Of String)
        AufUI(Sub()
                  Dim f As New dorvoRix.Form1
                  f.Show()
                  Application.DoEvents()
                  Feld(f, "Kreditdatum").Value = #1/15/2024#
                  For Each d In {"Zahlungsdatum", "Tilgungsdatum", "Zinsdatum"}
                      Feld(f, d).Value = CDate(zahlung)
                  Next
                  Feld(f, "Tzins").Value = 2
                  Dim a As C1FlexGrid = Feld(f, "fgAusz")
                  a(1, 1) = "15.01.2024"
                  a(1, 2) = "50000"
                  a(2, 1) = auszahlung
                  a(2, 2) = "50000"
                  MitDialogen(Sub() Feld(f, "Berechnen").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dorvoRix.BerechnenButton Then
                                      Feld(d, "OK_Button").PerformClick()
                                  ElseIf TypeOf d Is dorvoRix.Hinweis_Tilgungsaussetzung Then
                                      Feld(d, "Button1").PerformClick()
                                  Else
                                      meldungen.Add(Meldungstext(d))
                                      d.Controls.OfType(Of Button)().First().PerformClick()
                                  End If
                              End Sub)
                  datum = Feld(f, "Zahlungsdatum").Value
                  f.Close()
              End Sub)
        Assert.DoesNotContain(meldungen, Function(m) m.StartsWith("Fehler"))
        Assert.Equal(CDate(vorschlag), datum)
    End Sub

    ' Closing the Berechnen dialog by its title bar cancels, as Abbrechen does.
    <Fact>
    Public Sub Berechnen_Dialog_schließen_rechnet_nicht()
        Dim leer As Boolean
        AufUI(Sub()
                  Dim f As New dorvoRix.Form1
                  f.Show()
                  Application.DoEvents()
                  MitDialogen(Sub() Feld(f, "Berechnen").PerformClick(),
                              Sub(d)
                                  If TypeOf d Is dorvoRix.BerechnenButton Then
                                      d.Close()
                                  Else
                                      d.Controls.OfType(Of Button)().First().PerformClick()
                                  End If
                              End Sub)
                  Dim fg As C1FlexGrid = Feld(f, "fg")
                  leer = fg.Rows.Count < 2 OrElse CStr(fg(1, 2)) = ""
                  f.Close()
              End Sub)
        Assert.True(leer)
    End Sub

    ' A payment series without an end date ends after ant * Stufen rows (12 rates of 100 €, then
    ' 12 raised by 10 €), not only when its dates run past the calendar.
    <Fact>
    Public Sub Zahlungsreihe_ohne_Enddatum_endet_nach_allen_Stufen()
        Dim fg As New C1FlexGrid
        fg.Cols.Count = 6
        dorvoRix.Module2.LVZahlungsreihe(fg, #1/15/2027#, 100, "Rate", "12", 1, 1, 2, 10, 0, 1000000, -1000000, "", 0, False, 1, 2)
        Assert.Equal(25, fg.Rows.Count)
        Assert.Equal(#12/15/2028#, CDate(fg(24, 2)))
        Assert.Equal({100.0, 110.0, 110.0}, {CDbl(fg(12, 5)), CDbl(fg(13, 5)), CDbl(fg(24, 5))})
    End Sub
End Class
