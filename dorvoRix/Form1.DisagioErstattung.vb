' Computes the disagio refund for early repayment from schedule grid fg, stores it in
' Disagioerstattung and writes the breakdown into fgDis. The refund is the disagio share matching
' interest not yet earned by the termination date.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports C1.Win.C1Input

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Disagio_Erstattung()
        Dim Kündigungsdatum As Date = Ablösetermin.Text
        Dim ZD As Double
        Dim ZT1 As Date
        Dim ZT2 As Date
        Dim Tage1 As Integer
        Dim Tage2 As Integer
        Dim add As Double
        Dim ZD2 As Double

        'Funktioniert nur, wenn Rückzahlung vorm Laufzeitende
        If Kündigungsdatum > CDate(Kreditdatum.Text) Then

            add = 0

            ' Sums column 15 up to the first row dated after termination; if no such row exists,
            ' ZD2 stays 0 and the whole disagio is refunded.
            For i = 1 To fg.Rows.Count - 1
                add = add + fg.Item(i, 15)
                If CDate(fg.Item(i, 2)) > Kündigungsdatum Then
                    ZT1 = fg.Item(i - 1, 2)
                    ZD = fg.Item(i - 1, 19) + fg.Item(i - 1, 18) - fg.Item(i - 1, 17) - fg.Item(i - 1, 12)
                    ' ZD2 then adds the previous row's column 17 value scaled by Tage1 / Tage2,
                    ' e.g. 10 of 30 days adds a third.
                    ZinstagePANGV(ZT1, Kündigungsdatum, Tage1)
                    ZT2 = fg.Item(i, 2)
                    ZinstagePANGV(ZT1, ZT2, Tage2)

                    'Zinsen bis zur kündigung
                    ZD2 = add + (Tage1 / Tage2) * fg.Item(i - 1, 17)
                    Exit For
                End If
            Next
        Else
            ZD2 = 0
        End If

        'Disagioerstattung
        Dim lz As Double
        Dim d

        lz = 0 'Zinsen einer Laufzeit
        d = 0
        For i = 1 To fg.Rows.Count - 1
            lz = lz + fg.Item(i, 15)
            d = d + fg.Item(i, 7)
        Next
        ' Example: d = 1000, lz = 5000, ZD2 = 2000 gives 1000 * 3000 / 5000 = 600.
        Disagioerstattung = d * ((lz - ZD2) / lz)
        runden(Disagioerstattung, 2)

        fgDis.Item(5, 1) = "Zinsen bis Ende Laufzeit  " + enddatum
        fgDis.Item(5, 2) = lz
        fgDis.Item(5, 3) = 1
        fgDis.Item(6, 1) = "Zinsen bis zur Kündigung " + Ablösetermin.Text
        fgDis.Item(6, 2) = ZD2
        fgDis.Item(6, 3) = ZD2 / lz
        fgDis.Item(7, 1) = "unverbrauchtes Disagio"
        ' Unused share is the complement of the earned ratio in row 6.
        fgDis.Item(7, 3) = 1 - fgDis.Item(6, 3)
        fgDis.Item(9, 1) = "Disagio"
        fgDis.Item(9, 2) = d
        fgDis.Item(10, 1) = "Disagioerstattung"
        fgDis.Item(10, 2) = Disagioerstattung
        fgDis.Item(10, 3) = fgDis.Item(7, 3)
    End Sub
End Class
