' Two routines of the loan form. One reads the payout grid fgAusz to find the date of the last
' filled payout. When the first interest or repayment date does not lie after that payout, it
' computes a proposed date in the chosen rhythm and shows the Hinweis_Tilgungsaussetzung dialog
' with the old and proposed dates. The other condenses the period schedule in fg into one row per
' calendar year in fgD, summing flows and carrying year-end balances. Both show any exception in a
' message box and do not rethrow it.
Imports System
Imports C1.C1Pdf
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

#Region "OriginalCode"
#Region "Deklarationen Initialisierung Benutzeroberfläche"

#End Region


#Region "Drucken als Ausdruck und PDF"


#End Region
#Region "Senstivität"
    ''' <summary>
    ''' Compares the interest and repayment start dates with the last payout; the dialog appears
    ''' only when at least one of them falls on or before it.
    ''' </summary>
    Private Sub Tilgungsaussetzung_bis_Vollauszahlung()
        Try
            Dim Hinweis As New Hinweis_Tilgungsaussetzung
            Dim Datum_Merk As Date
            Dim c As Integer
            Dim XX_Z As Boolean = False
            Dim XX_T As Boolean = False
            Dim XX_V As Boolean = False
            ' The first payout row must hold a date and an amount, otherwise nothing is checked.
            ' The loop stops at the first row with no amount or no valid date and takes the date
            ' of the row above as the last payout. If every row is filled, Datum_Merk keeps its
            ' default Date value, so no start date counts as on or before it.
            If Len(fgAusz.Item(1, 1)) > 0 And Len(fgAusz.Item(1, 2)) > 0 Then
                j = 1
                For i = 2 To fgAusz.Rows.Count - 1
                    If Len(fgAusz.Item(i, 2)) <= 0 Or Not IsDate(fgAusz.Item(i, 1)) Then
                        Datum_Merk = CDate(fgAusz.Item(i - 1, 1))
                        Exit For
                    End If
                Next
            Else
                Exit Sub
            End If
            ' Indices 0 to 3 give a period of 1, 3, 6 or 12 months, used as the step for the
            ' interest dates.
            Select Case Combo2.SelectedIndex
                Case 0
                    c = 1
                Case 1
                    c = 3
                Case 2
                    c = 6
                Case 3
                    c = 12
            End Select
            Dim a_datum_za_neu As Date = CDate(Zahlungsdatum.Value)
            ' Only a date on or before the last payout is moved; a later date is passed on
            ' unchanged and sets no flag.
            If Zahlungsdatum.Value <= Datum_Merk Then
                ' Keeps day and month but takes the year of the last payout. 29 February becomes
                ' 28 February when that year is not a leap year.
                a_datum_za_neu = New Date(Datum_Merk.Year, a_datum_za_neu.Month, Math.Min(a_datum_za_neu.Day, Date.DaysInMonth(Datum_Merk.Year, a_datum_za_neu.Month)))
                Dim za_basis As Date = a_datum_za_neu
                Dim za_n As Integer = 0
                If a_datum_za_neu >= Datum_Merk Then
                    ' Steps back by the period until on or before the payout, then one period
                    ' forward. Example: 15.11.2023, payout 10.08.2024, quarterly: 15.11.2024,
                    ' 15.08.2024, 15.05.2024, then back to 15.08.2024. Every step is counted from
                    ' the start date, so a 31st clamped at a shorter month end does not carry over.
                    Do
                        za_n = za_n - c
                        a_datum_za_neu = DateAdd(DateInterval.Month, za_n, za_basis)
                    Loop Until a_datum_za_neu <= Datum_Merk
                    a_datum_za_neu = DateAdd(DateInterval.Month, za_n + c, za_basis)
                Else
                    ' Here the year-shifted date still lies before the payout, so whole periods
                    ' are added until it lies strictly after it. Example: 15.03, payout
                    ' 10.08.2024, half-yearly gives 15.03.2024 and then 15.09.2024.
                    Do
                        za_n = za_n + c
                        a_datum_za_neu = DateAdd(DateInterval.Month, za_n, za_basis)
                    Loop Until a_datum_za_neu > Datum_Merk
                End If
                XX_Z = True
            End If

            ' Same period mapping for the repayment rhythm. c is reused, so the interest date
            ' above must be computed first.
            Select Case Combo3.SelectedIndex
                Case 0
                    c = 1
                Case 1
                    c = 3
                Case 2
                    c = 6
                Case 3
                    c = 12
            End Select
            Dim a_datum_tilg_neu As Date = CDate(Tilgungsdatum.Value)
            ' Repeats the interest-date adjustment for the repayment date, with its own flag XX_T.
            If Tilgungsdatum.Value <= Datum_Merk Then
                a_datum_tilg_neu = New Date(Datum_Merk.Year, a_datum_tilg_neu.Month, Math.Min(a_datum_tilg_neu.Day, Date.DaysInMonth(Datum_Merk.Year, a_datum_tilg_neu.Month)))
                Dim tilg_basis As Date = a_datum_tilg_neu
                Dim tilg_n As Integer = 0
                If a_datum_tilg_neu >= Datum_Merk Then
                    Do
                        tilg_n = tilg_n - c
                        a_datum_tilg_neu = DateAdd(DateInterval.Month, tilg_n, tilg_basis)
                    Loop Until a_datum_tilg_neu <= Datum_Merk
                    a_datum_tilg_neu = DateAdd(DateInterval.Month, tilg_n + c, tilg_basis)
                Else
                    Do
                        tilg_n = tilg_n + c
                        a_datum_tilg_neu = DateAdd(DateInterval.Month, tilg_n, tilg_basis)
                    Loop Until a_datum_tilg_neu > Datum_Merk
                End If
                XX_T = True
            End If
            ' The current dates and the combo5 selection are saved in the G_ fields before the
            ' modal dialog and written back into the controls after it closes. Whatever the dialog
            ' leaves in those fields therefore becomes the form's values; if nothing changes them,
            ' the controls return to their prior state.
            If XX_Z Or XX_T Then
                G_Zahlungsdatum = CDate(Zahlungsdatum.Value)
                G_Tilgungsdatum = CDate(Tilgungsdatum.Value)
                G_combo5_index = combo5.SelectedIndex
                Hinweis.Text_Übergabe(Datum_Merk, Zahlungsdatum.Text, Tilgungsdatum.Text, a_datum_za_neu, a_datum_tilg_neu, combo5.Text)
                Hinweis.ShowDialog()

                Zahlungsdatum.Value = G_Zahlungsdatum
                Tilgungsdatum.Value = G_Tilgungsdatum
                combo5.SelectedIndex = G_combo5_index
            End If
        Catch ex As Exception
            ' Any failure, for example a cell that CDate cannot convert, is shown to the user and
            ' ends the method at that point.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the yearly view fgD from the period schedule fg, where column 2 holds each period's
    ''' date.
    ''' </summary>
    Public Sub Jahresweise()
        Try

            fgD.Clear()
            ' fgD gets as many rows as fg because there can be at most one year per period row;
            ' the surplus rows are cut off at the end.
            fgD.Rows.Count = fg.Rows.Count
            fgD.Cols.Count = fg.Cols.Count
            fgD.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgD.Item(0, 2) = "Jahr"
            fgD.Item(0, 3) = "Kennung"
            fgD.Item(0, 4) = "Beschreibung"
            fgD.Item(0, 5) = "Zahlung"
            fgD.Item(0, 6) = "Auszahlung"
            fgD.Item(0, 7) = "Disagio"
            fgD.Item(0, 8) = "Gebühren"
            fgD.Item(0, 9) = "Zins"
            fgD.Item(0, 10) = "S-Tilgung"
            fgD.Item(0, 11) = "Tilgung"
            fgD.Item(0, 12) = "kum.Zahlungen"
            fgD.Item(0, 13) = "Restschuld 1"
            fgD.Item(0, 14) = "Tage bis t+1"
            fgD.Item(0, 15) = "Zinsen"
            fgD.Item(0, 16) = "Restschuld 2"
            fgD.Item(0, 17) = "Zinsen t+1"
            fgD.Item(0, 18) = "kum. Zinsen"
            fgD.Item(0, 19) = "Restschuld"
            fgD.Item(0, 25) = "Gebühren"
            fgD.Item(0, 26) = "Wertzuwachs"
            fgD.Item(0, 27) = "Zinsen"
            fgD.Item(0, 28) = "Guthaben"
            ' Row 1 of fgD starts from fg row 1, since row 0 of both grids is the header.
            j = 1
            fgD.Item(j, 2) = Year(CDate(fg.Item(1, 2)))
            fgD.Item(j, 5) = fg.Item(1, 5)
            fgD.Item(j, 6) = fg.Item(1, 6)
            fgD.Item(j, 7) = fg.Item(1, 7)
            fgD.Item(j, 8) = fg.Item(1, 8)
            fgD.Item(j, 10) = fg.Item(1, 10)
            fgD.Item(j, 11) = fg.Item(1, 11)
            fgD.Item(j, 15) = fg.Item(1, 15)
            fgD.Item(j, 19) = fg.Item(1, 19)
            fgD.Item(j, 25) = fg.Item(1, 25)
            fgD.Item(j, 26) = fg.Item(1, 26)
            fgD.Item(j, 27) = fg.Item(1, 27)
            fgD.Item(j, 28) = fg.Item(1, 28)
            For i = 2 To fg.Rows.Count - 1
                ' A period in the same year as the previous one is added into the current year
                ' row. Flow columns are summed, while Restschuld (19) and Guthaben (28) take the
                ' latest period's value, which is the year-end balance. Example: periods dated
                ' March, June and September 2024, then March 2025, give one 2024 row with three
                ' summed payments and the September balance, followed by a 2025 row.
                If Year(CDate(fg.Item(i, 2))) = Year(CDate(fg.Item(i - 1, 2))) Then
                    fgD.Item(j, 2) = Year(CDate(fg.Item(i, 2)))
                    fgD.Item(j, 5) = fgD.Item(j, 5) + fg.Item(i, 5)
                    fgD.Item(j, 6) = fgD.Item(j, 6) + fg.Item(i, 6)
                    fgD.Item(j, 7) = fgD.Item(j, 7) + fg.Item(i, 7)
                    fgD.Item(j, 8) = fgD.Item(j, 8) + fg.Item(i, 8)
                    fgD.Item(j, 10) = fgD.Item(j, 10) + fg.Item(i, 10)
                    fgD.Item(j, 11) = fgD.Item(j, 11) + fg.Item(i, 11)
                    fgD.Item(j, 15) = fgD.Item(j, 15) + fg.Item(i, 15)
                    fgD.Item(j, 19) = fg.Item(i, 19)
                    fgD.Item(j, 25) = fgD.Item(j, 25) + fg.Item(i, 25)
                    fgD.Item(j, 26) = fgD.Item(j, 26) + fg.Item(i, 26)
                    fgD.Item(j, 27) = fgD.Item(j, 27) + fg.Item(i, 27)
                    fgD.Item(j, 28) = fg.Item(i, 28)
                Else
                    ' A new year opens the next fgD row, copied straight from this period as the
                    ' start of its sums.
                    j = j + 1
                    fgD.Item(j, 2) = Year(CDate(fg.Item(i, 2)))
                    fgD.Item(j, 5) = fg.Item(i, 5)
                    fgD.Item(j, 6) = fg.Item(i, 6)
                    fgD.Item(j, 7) = fg.Item(i, 7)
                    fgD.Item(j, 8) = fg.Item(i, 8)
                    fgD.Item(j, 10) = fg.Item(i, 10)
                    fgD.Item(j, 11) = fg.Item(i, 11)
                    fgD.Item(j, 15) = fg.Item(i, 15)
                    fgD.Item(j, 19) = fg.Item(i, 19)
                    fgD.Item(j, 25) = fg.Item(i, 25)
                    fgD.Item(j, 26) = fg.Item(i, 26)
                    fgD.Item(j, 27) = fg.Item(i, 27)
                    fgD.Item(j, 28) = fg.Item(i, 28)
                End If
            Next
            fgD.Font = New System.Drawing.Font("Arial", 8, _
                 FontStyle.Regular, GraphicsUnit.Point, 0)
            ' All columns are hidden first. The year and amount columns are shown again only for
            ' Knotenindex below 5 or from 15 to 19, so for other values every column stays at
            ' width zero. Column 10 stays hidden in both cases.
            For i = 0 To fgD.Cols.Count - 1
                fgD.Cols(i).Width = 0
            Next
            If Knotenindex < 5 Or (Knotenindex >= 15 And Knotenindex <= 19) Then
                fgD.Cols(2).Width = 80
                fgD.Cols(5).Width = 80
                fgD.Cols(6).Width = 80
                fgD.Cols(7).Width = 80
                fgD.Cols(8).Width = 80
                fgD.Cols(10).Width = 0
                fgD.Cols(11).Width = 80
                fgD.Cols(15).Width = 80
                fgD.Cols(19).Width = 80
                fgD.Width = 665
            End If
            ' Columns from 5 onward are amounts and get a thousands separator with two decimals.
            For i = 5 To fgD.Cols.Count - 1
                fgD.Cols(i).Format = "##,##0.00"
            Next
            ' Cuts the grid down to the header plus j year rows.
            fgD.Rows.Count = j + 1
            fgD.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

#End Region

End Class
