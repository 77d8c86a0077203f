Imports C1.Win.C1FlexGrid

Namespace Global.dLL_Zahlungsreihe

    ''' <summary>
    ''' Writes a payment series into a grid (column 1 date, column 4 amount) for effzinsglobal. The
    ''' first 17 arguments mean what they mean in KreditZahlungsreihe.
    ''' </summary>
    Public Module Zahlungsreihemodul1

        ''' <summary>
        ''' KreditZahlungsreihe in the layout of an interest table: 0 Tilgungsaussetzung, 1 date,
        ''' 2 Gebühr, 3 Kennung, 4 Betrag times Vorzeichen, 7 Beschreibung. The series starts at row
        ''' startzeile and the grid ends after its last row.
        ''' </summary>
        Public Sub Zahlungsreihe(ByRef fg As C1FlexGrid, ByVal DAtum1 As System.DateTime, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, _
        ByVal Stufen As Integer, ByVal Dynbetrag As Double, ByVal Dynprozent As Double, ByVal maxbetrag As Double, ByVal minbetrag As Double, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, _
        ByVal Vorzeichen As Integer, ByVal Gebühr As Double)
            Dim i, j, lzeile, tag As Integer
            Dim Laufdatum As System.DateTime
            Dim blultimo As Boolean

            If IsDate(Enddatum) Then
                If DAtum1 > CDate(Enddatum) Then Exit Sub
            End If
            If startzeile < 1 Then startzeile = 1
            If fg.Cols.Count < 8 Then fg.Cols.Count = 8
            ' Month-end handling as in KreditZahlungsreihe: only with ultimo 1 and a first date on
            ' the last day of its month.
            blultimo = (ultimo = 1 And DAtum1.AddDays(1).Month <> DAtum1.Month)
            tag = DAtum1.Day
            Laufdatum = DAtum1
            lzeile = 0
            Do
                If lzeile > 0 Then
                    i = i + 1
                    ' After every anzahl rows one step, and only the first Stufen steps change the
                    ' amount.
                    If i = anzahl Then
                        j = j + 1
                        If j <= Stufen Then
                            Betrag = Betrag * (1 + Dynprozent / 100) + Dynbetrag
                            runden(Betrag, 2)
                            If Betrag > maxbetrag Then
                                Betrag = maxbetrag
                            ElseIf Betrag < minbetrag Then
                                Betrag = minbetrag
                            End If
                        End If
                        i = 0
                    End If
                    Select Case einheit
                        Case 1
                            ' The day of the first date is kept where the month has it: 31.01.
                            ' gives 28.02., then 31.03.
                            Laufdatum = Laufdatum.AddMonths(abstand)
                            Laufdatum = New Date(Laufdatum.Year, Laufdatum.Month, Math.Min(tag, Date.DaysInMonth(Laufdatum.Year, Laufdatum.Month)))
                        Case 2
                            Laufdatum = Laufdatum.AddYears(abstand)
                        Case 3
                            Laufdatum = Laufdatum.AddDays(abstand)
                    End Select
                    If blultimo Then ultimodatum(Laufdatum)
                    If IsDate(Enddatum) Then
                        If Laufdatum > CDate(Enddatum) Then Exit Do
                    End If
                End If
                If fg.Rows.Count <= startzeile + lzeile Then fg.Rows.Count = startzeile + lzeile + 600
                fg(startzeile + lzeile, 0) = Tilgungsaussetzung
                fg(startzeile + lzeile, 1) = Laufdatum
                fg(startzeile + lzeile, 2) = Gebühr
                fg(startzeile + lzeile, 3) = Kennung
                fg(startzeile + lzeile, 4) = Vorzeichen * Betrag
                fg(startzeile + lzeile, 7) = Beschreibung
                lzeile = lzeile + 1
                ' Without a valid Enddatum the series ends after anzahl * Stufen rows, or after
                ' the first row when anzahl is at most 1 with at most one step.
                If Not IsDate(Enddatum) Then
                    If lzeile >= anzahl * Stufen Or (anzahl <= 1 And Stufen <= 1) Then Exit Do
                End If
            Loop
            fg.Rows.Count = startzeile + lzeile
        End Sub
    End Module
End Namespace
