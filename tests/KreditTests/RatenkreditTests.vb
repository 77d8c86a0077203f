Imports C1.Win.C1FlexGrid
Imports dLL_Barwertberechnung

''' <summary>
''' Ratenkredit (003) as the Testversion computes it: 100.000 € at 0,3 % a month, here paid out on
''' 15.01.2027 with 24 monthly rates from 15.02.2027.
''' </summary>
Public Class RatenkreditTests

    Private Shared Function Neu() As Form
        Dim f As New dLL_Ratenkredit.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Spalte(ByVal fg As C1FlexGrid, ByVal c As Integer) As Double()
        Return Enumerable.Range(1, fg.Rows.Count - 1).Select(Function(i) CDbl(If(fg(i, c), 0))).ToArray()
    End Function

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
End Class
