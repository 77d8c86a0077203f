Imports C1.Win.C1FlexGrid
Imports dLL_Barwertberechnung

''' <summary>
''' Effective rate and present value (Barwertmodul1) and the effective rate in 001's summary.
''' </summary>
Public Class EffektivzinsTests

    Private Shared Function Reihe(ParamArray zahlungen() As Object) As C1FlexGrid
        Dim fg As New C1FlexGrid
        fg.Rows.Count = zahlungen.Length \ 2 + 1
        For i = 0 To zahlungen.Length \ 2 - 1
            fg(i + 1, 1) = CDate(zahlungen(2 * i))
            fg(i + 1, 4) = zahlungen(2 * i + 1)
        Next
        Return fg
    End Function

    ' 1000 out, 1100 back after exactly one year: 10 % under every method.
    <Theory>
    <InlineData(0)> <InlineData(1)> <InlineData(2)> <InlineData(3)>
    Public Sub Ein_Jahr_gibt_zehn_Prozent(ByVal methode As Byte)
        Dim eff As Double
        Dim tab As New C1FlexGrid
        effzinsglobal(Reihe("01.01.2025", -1000, "01.01.2026", 1100), methode, tab, eff)
        Assert.Equal(10, eff, 6)
        Assert.Equal(1100, CDbl(tab(2, 2)))
        Assert.Equal(0, CDbl(tab(tab.Rows.Count - 1, 8)), 6)
    End Sub

    ' 1000 out on 1.1., 1050 back on 1.7.2025 (6 months, 180 days 30/360, 181 actual days):
    ' PAngV alt 1 + i/2 = 1,05 -> 10 %; AIBD and PAngV 2000 (1 + i)^0,5 = 1,05 -> 10,25 %;
    ' ISMA (1 + i)^(181/365) = 1,05 -> 1,05^(365/181) - 1 = 10,3392 %.
    <Theory>
    <InlineData(0, 10.0)> <InlineData(1, 10.25)> <InlineData(2, 10.3392)> <InlineData(3, 10.25)>
    Public Sub Halbes_Jahr_unterscheidet_die_Methoden(ByVal methode As Byte, ByVal erwartet As Double)
        Dim eff As Double
        effzinsglobal(Reihe("01.01.2025", -1000, "01.07.2025", 1050), methode, New C1FlexGrid, eff)
        Assert.Equal(erwartet, eff, 4)
    End Sub

    ' 1050 after half a year at 10 %: alt 1050 / 1,05; AIBD and PAngV 2000 1050 / 1,1^0,5;
    ' ISMA 1050 / 1,1^(181/365); Klassik monthly 1050 / (1 + 0,1/12)^6.
    <Fact>
    Public Sub Barwert_nach_den_fünf_Methoden()
        Dim bw(4) As Double
        Dim tab As New C1FlexGrid
        Dim fg = Reihe("01.01.2025", 0.01, "01.07.2025", 1050)
        BarwertPangVAlt(fg, 10, "", 1, bw(0), tab)
        BarwertAIDBBAR(fg, 10, "", 1, bw(1), tab)
        BarwertISMABar(fg, 10, "", 1, bw(2), tab)
        BarwertPAngVNeuBar(fg, 10, "", 1, bw(3), tab)
        KlassikBarwert(fg, 10, 0, "", 1, bw(4), tab)
        Assert.Equal(1000.01, bw(0), 6)
        Assert.Equal(0.01 + 1050 / Math.Sqrt(1.1), bw(1), 6)
        Assert.Equal(0.01 + 1050 / 1.1 ^ (181 / 365), bw(2), 6)
        Assert.Equal(bw(1), bw(3), 9)
        Assert.Equal(0.01 + 1050 / (1 + 0.1 / 12) ^ 6, bw(4), 6)
        Assert.Equal(bw(4), CDbl(tab(tab.Rows.Count - 1, 8)), 9)
    End Sub

    <Fact>
    Public Sub Berechnen_zeigt_den_Effektivzins_in_der_Kurzübersicht()
        Dim effektiv As String = Nothing
        AufUI(Sub()
                  Dim f = Berechnet("rb4")
                  Dim kurz As C1FlexGrid = Feld(f, "fgErgebnisKurz")
                  effektiv = kurz(9, 1) & " " & kurz(9, 2)
                  f.Close()
              End Sub)
        ' The Testversion computes 100.000 € at 3 % with monthly interest: (1 + 0,03/12)^12 - 1 =
        ' 3,04160 %, a little less as the interest is rounded to cents.
        Assert.StartsWith("Effektivzins PAngV 2000 3,041", effektiv)
        Assert.InRange(CDbl(effektiv.Split(" "c)(3)), 3.0415, 3.0416)
    End Sub
End Class
