Imports C1.Win.C1FlexGrid

Namespace Global.dLL_Barwertberechnung

    ''' <summary>
    ''' Effective rate and present value of a payment series: the grid's rows from Startzeile on,
    ''' column 1 the date, column 4 the amount (payouts negative). The methods are the positions of
    ''' the dialogs' Combo4: 0 PAngV alt (30/360, annual compounding, simple interest within the
    ''' year), 1 AIBD (30/360, exponential), 2 ISMA (actual days/365, exponential), 3 PAngV 2000
    ''' (whole months/12 plus the rest days/365 from the first date, exponential). All times count
    ''' from the first date of the series.
    ''' The tableau gets one row per payment: 1 date, 2 amount, 3 days, 4 years, 5 rate %,
    ''' 6 discount factor, 7 present value, 8 running sum; the last row holds the total in column 8.
    ''' </summary>
    Public Module Barwertmodul1

        Private Const Klassik As Byte = 4

        Public Sub effzinsglobal(ByVal fgZ As C1FlexGrid, ByVal Methode As Byte, ByVal fgTab As C1FlexGrid, ByRef effzins As Double)
            Dim Datum As New List(Of Date), Betrag As New List(Of Double)
            Dim unten, oben, mitte As Double
            Dim i, VorzeichenUnten As Integer

            Zahlungen(fgZ, 1, 0, Datum, Betrag)
            effzins = 0
            If Datum.Count < 2 Then Exit Sub
            ' The sum of the discounted payments falls as the rate rises; bisection finds its zero.
            unten = -0.99
            oben = 10
            VorzeichenUnten = Math.Sign(Summe(Methode, unten, Datum, Betrag))
            If VorzeichenUnten = Math.Sign(Summe(Methode, oben, Datum, Betrag)) Then Exit Sub
            For i = 1 To 200
                mitte = (unten + oben) / 2
                If Math.Sign(Summe(Methode, mitte, Datum, Betrag)) = VorzeichenUnten Then
                    unten = mitte
                Else
                    oben = mitte
                End If
            Next
            effzins = (unten + oben) / 2 * 100
            Tableau(fgTab, Methode, effzins, Datum, Betrag, "Effektivzins")
        End Sub

        Public Sub BarwertPangVAlt(ByVal fgZ As C1FlexGrid, ByVal Zins As Double, ByVal Text As String, ByVal Startzeile As Integer, ByVal Endwert As Double, ByRef Barwert As Double, ByVal fgTab As C1FlexGrid)
            Barwert = Barwertrechnung(fgZ, 0, Zins, Text, Startzeile, Endwert, fgTab)
        End Sub

        Public Sub BarwertPangVAlt(ByVal fgZ As C1FlexGrid, ByVal Zins As Double, ByVal Text As String, ByVal Startzeile As Integer, ByRef Barwert As Double, ByVal fgTab As C1FlexGrid)
            Barwert = Barwertrechnung(fgZ, 0, Zins, Text, Startzeile, 0, fgTab)
        End Sub

        Public Sub BarwertAIDBBAR(ByVal fgZ As C1FlexGrid, ByVal Zins As Double, ByVal Text As String, ByVal Startzeile As Integer, ByRef Barwert As Double, ByVal fgTab As C1FlexGrid)
            Barwert = Barwertrechnung(fgZ, 1, Zins, Text, Startzeile, 0, fgTab)
        End Sub

        Public Sub BarwertISMABar(ByVal fgZ As C1FlexGrid, ByVal Zins As Double, ByVal Text As String, ByVal Startzeile As Integer, ByRef Barwert As Double, ByVal fgTab As C1FlexGrid)
            Barwert = Barwertrechnung(fgZ, 2, Zins, Text, Startzeile, 0, fgTab)
        End Sub

        Public Sub BarwertPAngVNeuBar(ByVal fgZ As C1FlexGrid, ByVal Zins As Double, ByVal Text As String, ByVal Startzeile As Integer, ByRef Barwert As Double, ByVal fgTab As C1FlexGrid)
            Barwert = Barwertrechnung(fgZ, 3, Zins, Text, Startzeile, 0, fgTab)
        End Sub

        ''' <summary>
        ''' The classic present value: the nominal rate compounded monthly, (1 + Zins/12) to the power
        ''' of the months (rest days as 30ths) from the first date.
        ''' </summary>
        Public Sub KlassikBarwert(ByVal fgZ As C1FlexGrid, ByVal Zins As Double, ByVal Endwert As Double, ByVal Text As String, ByVal Startzeile As Integer, ByRef Barwert As Double, ByVal fgTab As C1FlexGrid)
            Barwert = Barwertrechnung(fgZ, Klassik, Zins, Text, Startzeile, Endwert, fgTab)
        End Sub

        ''' <summary>
        ''' Present value at the first date of the series; Endwert is added as a last payment on
        ''' the last date.
        ''' </summary>
        Private Function Barwertrechnung(ByVal fgZ As C1FlexGrid, ByVal Methode As Byte, ByVal Zins As Double, ByVal Text As String, ByVal Startzeile As Integer, ByVal Endwert As Double, ByVal fgTab As C1FlexGrid) As Double
            Dim Datum As New List(Of Date), Betrag As New List(Of Double)
            Zahlungen(fgZ, Startzeile, Endwert, Datum, Betrag)
            If Datum.Count = 0 Then Return 0
            If Text = "" Then Text = "Barwert"
            Return Tableau(fgTab, Methode, Zins, Datum, Betrag, Text)
        End Function

        Private Sub Zahlungen(ByVal fgZ As C1FlexGrid, ByVal Startzeile As Integer, ByVal Endwert As Double, ByVal Datum As List(Of Date), ByVal Betrag As List(Of Double))
            Dim i As Integer
            For i = Math.Max(Startzeile, 1) To fgZ.Rows.Count - 1
                If IsDate(fgZ(i, 1)) And IsNumeric(fgZ(i, 4)) Then
                    If CDbl(fgZ(i, 4)) <> 0 Then
                        Datum.Add(CDate(fgZ(i, 1)))
                        Betrag.Add(CDbl(fgZ(i, 4)))
                    End If
                End If
            Next
            If Endwert <> 0 And Datum.Count > 0 Then
                Datum.Add(Datum(Datum.Count - 1))
                Betrag.Add(Endwert)
            End If
        End Sub

        Private Function Summe(ByVal Methode As Byte, ByVal i As Double, ByVal Datum As List(Of Date), ByVal Betrag As List(Of Double)) As Double
            Dim k As Integer
            For k = 0 To Datum.Count - 1
                Summe += Betrag(k) * Abzinsungsfaktor(Methode, i, Jahre(Methode, Datum(0), Datum(k)))
            Next
        End Function

        ''' <summary>
        ''' German 30/360: every month has 30 days, day 31 counts as day 30.
        ''' </summary>
        Private Function Tage360(ByVal d0 As Date, ByVal d As Date) As Integer
            Return (d.Year - d0.Year) * 360 + (d.Month - d0.Month) * 30 + Math.Min(d.Day, 30) - Math.Min(d0.Day, 30)
        End Function

        Private Function Jahre(ByVal Methode As Byte, ByVal d0 As Date, ByVal d As Date) As Double
            Dim Monate As Integer
            Select Case Methode
                Case 0, 1
                    Return Tage360(d0, d) / 360
                Case 2
                    Return (d - d0).Days / 365
                Case Klassik
                    Return Tage360(d0, d) / 360
                Case Else
                    Monate = (d.Year - d0.Year) * 12 + d.Month - d0.Month
                    If d0.AddMonths(Monate) > d Then Monate -= 1
                    Return Monate / 12 + (d - d0.AddMonths(Monate)).Days / 365
            End Select
        End Function

        Private Function Abzinsungsfaktor(ByVal Methode As Byte, ByVal i As Double, ByVal t As Double) As Double
            Select Case Methode
                Case 0
                    Return 1 / ((1 + i) ^ Math.Floor(t) * (1 + i * (t - Math.Floor(t))))
                Case Klassik
                    Return (1 + i / 12) ^ (-t * 12)
                Case Else
                    Return (1 + i) ^ (-t)
            End Select
        End Function

        ''' <summary>
        ''' Fills the tableau at the rate Zins (percent) and returns the sum of the present values.
        ''' </summary>
        Private Function Tableau(ByVal fgTab As C1FlexGrid, ByVal Methode As Byte, ByVal Zins As Double, ByVal Datum As List(Of Date), ByVal Betrag As List(Of Double), ByVal Text As String) As Double
            Dim Kopf() As String = {"", "Datum", "Zahlung", "Tage", "Jahre", "Zins %", "Abzinsungsfaktor", "Barwert", "Summe"}
            Dim Formate() As String = {"", "d", "##,##0.00", "0", "0.000000", "0.00000", "0.00000000", "##,##0.00", "##,##0.00"}
            Dim k As Integer
            Dim t, f As Double
            fgTab.Clear()
            fgTab.Rows.Count = Datum.Count + 2
            If fgTab.Cols.Count < Kopf.Length Then fgTab.Cols.Count = Kopf.Length
            For k = 1 To Kopf.Length - 1
                fgTab(0, k) = Kopf(k)
                fgTab.Cols(k).Format = Formate(k)
            Next
            For k = 0 To Datum.Count - 1
                t = Jahre(Methode, Datum(0), Datum(k))
                f = Abzinsungsfaktor(Methode, Zins / 100, t)
                Tableau += Betrag(k) * f
                fgTab(k + 1, 1) = Datum(k)
                fgTab(k + 1, 2) = Betrag(k)
                fgTab(k + 1, 3) = (Datum(k) - Datum(0)).Days
                fgTab(k + 1, 4) = t
                fgTab(k + 1, 5) = Zins
                fgTab(k + 1, 6) = f
                fgTab(k + 1, 7) = Betrag(k) * f
                fgTab(k + 1, 8) = Tableau
            Next
            fgTab(Datum.Count + 1, 1) = Text
            fgTab(Datum.Count + 1, 8) = Tableau
        End Function
    End Module
End Namespace
