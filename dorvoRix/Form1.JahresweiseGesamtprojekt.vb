' Collapses the repayment plan in fggestilgplan into one row per calendar year in fgD. Row 0 holds
' the headers. Columns 4 to 9 are summed over each year. Restschuld in column 10 takes the year's
' last value. Any exception is reported in a message box.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Sub JahresweiseGesamtprojekt()

        Try

            fgD.Clear()

            ' Each year row absorbs at least one plan row, so the source row count is an upper
            ' bound; the surplus is trimmed after the loop.
            fgD.Rows.Count = fggestilgplan.Rows.Count
            fgD.Cols.Count = fggestilgplan.Cols.Count

            fgD.Rows(0).TextAlign = TextAlignEnum.CenterCenter

            fgD(0, 1) = "Jahr"
            fgD(0, 4) = "Zahlung"
            fgD(0, 5) = "Auszahlung"
            fgD(0, 6) = "Disagio"
            fgD(0, 7) = "Gebühren"
            fgD(0, 8) = "Zinsen"
            fgD(0, 9) = "Tilgung"
            fgD(0, 10) = "Restschuld"

            fgD.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)

            For i = 0 To fgD.Cols.Count - 1

                ' Zeroing every width first hides columns 0, 2, 3 and any past 10. The eight
                ' visible columns at 80 each make 640, inside the grid width of 665.
                fgD.Cols(i).Width = 0

            Next

            fgD.Cols(1).Width = 80
            fgD.Cols(2).Width = 0
            fgD.Cols(3).Width = 0
            fgD.Cols(4).Width = 80
            fgD.Cols(5).Width = 80
            fgD.Cols(6).Width = 80
            fgD.Cols(7).Width = 80
            fgD.Cols(8).Width = 80
            fgD.Cols(9).Width = 80
            fgD.Cols(10).Width = 80
            fgD.Width = 665

            For i = 4 To 10

                fgD.Cols(i).Format = "##,##0.00"

            Next

            ' Plan row 1 seeds the first year row, so the loop starts at plan row 2 and compares
            ' each row with the one before it.
            j = 1

            fgD(j, 1) = Year(fggestilgplan(1, 1))
            fgD(j, 4) = fggestilgplan(1, 4)
            fgD(j, 5) = fggestilgplan(1, 5)
            fgD(j, 6) = fggestilgplan(1, 6)
            fgD(j, 7) = fggestilgplan(1, 7)
            fgD(j, 8) = fggestilgplan(1, 8)
            fgD(j, 9) = fggestilgplan(1, 9)
            fgD(j, 10) = fggestilgplan(1, 10)

            For i = 2 To fggestilgplan.Rows.Count - 1

                ' Only neighbouring rows are compared, so the plan must be in date order; a year
                ' reappearing later gets a second row. For plan rows dated November 2023, December
                ' 2023 and January 2024, the first two merge into row 1 and January opens row 2.
                If Year(fggestilgplan(i, 1)) = Year(fggestilgplan(i - 1, 1)) Then

                    fgD(j, 1) = Year(fggestilgplan(i, 1))
                    fgD(j, 4) += fggestilgplan(i, 4)
                    fgD(j, 5) += fggestilgplan(i, 5)
                    fgD(j, 6) += fggestilgplan(i, 6)
                    fgD(j, 7) += fggestilgplan(i, 7)
                    fgD(j, 8) += fggestilgplan(i, 8)
                    fgD(j, 9) += fggestilgplan(i, 9)
                    ' Restschuld is a balance, so it is overwritten, not summed.
                    fgD(j, 10) = fggestilgplan(i, 10)

                Else

                    j += 1

                    fgD(j, 1) = Year(fggestilgplan(i, 1))
                    fgD(j, 4) = fggestilgplan(i, 4)
                    fgD(j, 5) = fggestilgplan(i, 5)
                    fgD(j, 6) = fggestilgplan(i, 6)
                    fgD(j, 7) = fggestilgplan(i, 7)
                    fgD(j, 8) = fggestilgplan(i, 8)
                    fgD(j, 9) = fggestilgplan(i, 9)
                    fgD(j, 10) = fggestilgplan(i, 10)

                End If

            Next
            fgD.Rows.Count = j + 1


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)

        End Try
    End Sub

End Class
