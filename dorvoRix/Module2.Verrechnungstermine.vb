' Builds date schedules in a C1FlexGrid for repayment, interest, provision interest and special
' repayment. Each schedule starts from a given date and steps by months, years or days. All four
' subs follow one flow. They place the start date at the requested row, then derive each next date
' from column 2 of the row above, writing the date, the description and a fixed type code into
' each row until the count or the end date is reached. The grid grows in blocks of 600 rows as
' needed and is cut so that its last row is the last date written. The subs differ in the type
' code, in whether a date past the end date is clamped onto it or dropped, and in the amount
' columns used for special repayments.
Partial Public Module Module2

    ''' <summary>
    ''' Writes repayment dates with type code 5. When an end date is set, the first computed date on
    ''' or after it is replaced by the end date itself, so the schedule always closes exactly on
    ''' Enddatum.
    ''' </summary>
    Public Sub KreditTilgungsverrechnungstermine(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Datum1 As Date, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer)
        Dim Datum2 As Date, Datum3 As Date, Datumstext As String, Nachkommaangabe As String, dummy As Integer, kz As Boolean

        ' startzeile arrives 1-based. After this shift the first date lands at grid row L1 +
        ' startzeile, which is the row number that was passed in. A value of 0 or less puts it in
        ' row 1.
        startzeile = startzeile - 1

        If fg.Cols.Count < 20 Then
            fg.Cols.Count = 20 'ab 20 beginnen die Formeln
        End If

        If startzeile < 0 Then
            startzeile = 0
        End If

        ' Keeps at least two spare rows beyond the target row. For example, a grid with 10 rows
        ' and startzeile 9 grows to 609 rows.
        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        Dim L1 As Integer = 1
        If IsDate(Datum1) Then 'im Datum ist der erste Rotationstermin enthalten
            fg.Item(L1 + startzeile, 2) = Datum1
            fg.Item(L1 + startzeile, 4) = Beschreibung
            fg.Item(L1 + startzeile, 3) = 5
            ' A count of 0 or 1 with no usable end date (text shorter than five characters) means
            ' only the start date is wanted, so the grid is cut to end at that row.
            If (anzahl = 1 Or anzahl = 0) And Len(Enddatum) < 5 Then
                fg.Rows.Count = L1 + startzeile + 1
                Exit Sub
            End If
        End If

        Nachkommaangabe = Trim(Datum1)

        ' Under a day-first format such as 31.01.2024, these two characters are the start day
        ' "31". Month steps reuse this day so that the schedule returns to it after a short month.
        Nachkommaangabe = Left(Nachkommaangabe, 2)
        ' kz is set only when ultimo is 1 and the start date is the last day of its month. This is
        ' detected by adding one day and checking for a month change, e.g. 30.04.2024 becomes
        ' 01.05.2024. Only then is ultimodatum called for every computed date.
        If ultimo = 1 Then
            Datum2 = Datum1
            Datum3 = DateAdd(DateInterval.Day, 1, Datum2)
            If Month(Datum2) <> Month(Datum3) Then
                kz = True
            Else
                kz = False
            End If
        Else
            kz = False
        End If
        L1 = 1
        ' Each pass fills row L1 + startzeile from the date already in column 2 of the row above,
        ' so an adjusted date feeds into the next step.
        Do
            L1 = L1 + 1
            ' Applies the same two-row margin as before the loop. The grid grows by another 600
            ' rows whenever the next row would come too close to the end.
            If fg.Rows.Count - 2 <= L1 + startzeile Then
                fg.Rows.Count = L1 + startzeile + 600
            End If
            Select Case einheit
                Case 1
                    ' Worked example for monthly steps: a start of 31.01.2024 with abstand 1 gives
                    ' 29.02.2024. Right(Datum2, 8) is ".02.2024", so the text "31.02.2024" is
                    ' tried; it is not a date, so dummy counts down through 30 to 29 and
                    ' 29.02.2024 is kept. The next step gives 29.03.2024, which is rebuilt as
                    ' 31.03.2024, restoring the start day.
                    Datum2 = DateAdd(DateInterval.Month, abstand, fg.Item(L1 + startzeile - 1, 2))
                    Datumstext = Nachkommaangabe & Right(Datum2, 8)
                    dummy = CInt(Nachkommaangabe)
                    Do Until IsDate(Datumstext)
                        dummy = dummy - 1
                        Datumstext = dummy & Right(Datum2, 8)
                    Loop
                    Datum2 = CDate(Datumstext)
                Case 2
                    ' Year and day steps add directly to the previous row's date, with no day
                    ' restoring.
                    Datum2 = DateAdd(DateInterval.Year, abstand, fg.Item(L1 + startzeile - 1, 2))
                Case 3
                    Datum2 = DateAdd(DateInterval.Day, abstand, fg.Item(L1 + startzeile - 1, 2))
            End Select
            If kz = True Then
                ultimodatum(Datum2) 'Ultimodatum bilden
            End If
            ' Enddatum is a string and is compared with the Date through implicit conversion. As
            ' long as it holds a date, the count alone does not end the loop unless it reaches
            ' anzahl first.
            If IsDate(Enddatum) = True Then 'Enddatum ist gesetzt somit nur falls nicht überschritten neue Zeile
                ' Example: monthly from 15.01.2024 with an end of 20.03.2024 writes 15.01, 15.02
                ' and 15.03. The next date, 15.04, is past the end, so 20.03.2024 is written
                ' instead and the grid is cut right after it.
                If Datum2 >= Enddatum Then
                    Datum2 = Enddatum
                    fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                    fg.Item(L1 + startzeile, 4) = Beschreibung
                    fg.Item(L1 + startzeile, 3) = 5
                    fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
                    Exit Sub
                Else
                    fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                    fg.Item(L1 + startzeile, 4) = Beschreibung
                    fg.Item(L1 + startzeile, 3) = 5
                End If
            Else
                ' Without an end date, the count alone ends the schedule. For example, anzahl 4
                ' fills the rows for L1 = 1 to 4, which is the start date plus three steps.
                fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                fg.Item(L1 + startzeile, 4) = Beschreibung
                fg.Item(L1 + startzeile, 3) = 5
                If L1 >= anzahl Then
                    fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
                    Exit Sub
                End If
            End If
        Loop Until L1 = anzahl
        ' Reached only with an end date set, when anzahl rows are filled before the end date is
        ' hit. With an end date and anzahl of 0 or 1, L1 starts at 2 and never matches, so only
        ' the end date stops the loop.
        fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
    End Sub


    ''' <summary>
    ''' Writes interest dates with type code 6. It runs the same steps and end-date clamping as the
    ''' repayment sub above; only the type code differs between them.
    ''' </summary>
    Public Sub Kreditzinsverrechnungstermine(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Datum1 As Date, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer)
        Dim Datum2 As Date, Datum3 As Date, Datumstext As String, Nachkommaangabe As String, dummy As Integer, kz As Boolean

        startzeile = startzeile - 1

        If fg.Cols.Count < 20 Then
            fg.Cols.Count = 20 'ab 20 beginnen die Formeln
        End If

        If startzeile < 0 Then
            startzeile = 0
        End If

        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        Dim L1 As Integer = 1
        If IsDate(Datum1) Then 'im Datum ist der erste Rotationstermin enthalten
            fg.Item(L1 + startzeile, 2) = Datum1
            fg.Item(L1 + startzeile, 4) = Beschreibung
            fg.Item(L1 + startzeile, 3) = 6
            ' As in the repayment sub, an end-date text shorter than five characters counts as
            ' absent here.
            If (anzahl = 1 Or anzahl = 0) And Len(Enddatum) < 5 Then
                fg.Rows.Count = L1 + startzeile + 1
                Exit Sub
            End If
        End If

        Nachkommaangabe = Trim(Datum1)

        Nachkommaangabe = Left(Nachkommaangabe, 2)
        If ultimo = 1 Then
            Datum2 = Datum1
            Datum3 = DateAdd(DateInterval.Day, 1, Datum2)
            If Month(Datum2) <> Month(Datum3) Then
                kz = True
            Else
                kz = False
            End If
        Else
            kz = False
        End If
        L1 = 1
        Do
            L1 = L1 + 1
            If fg.Rows.Count - 2 <= L1 + startzeile Then
                fg.Rows.Count = L1 + startzeile + 600
            End If
            Select Case einheit
                Case 1
                    ' Example: a start of 30.01.2024 gives 29.02.2024 after trying 30, then
                    ' 30.03.2024 again on the next step. This works because the day comes from the
                    ' start date, not from the shortened previous row.
                    Datum2 = DateAdd(DateInterval.Month, abstand, fg.Item(L1 + startzeile - 1, 2))
                    Datumstext = Nachkommaangabe & Right(Datum2, 8)
                    dummy = CInt(Nachkommaangabe)
                    Do Until IsDate(Datumstext)
                        dummy = dummy - 1
                        Datumstext = dummy & Right(Datum2, 8)
                    Loop
                    Datum2 = CDate(Datumstext)
                Case 2
                    Datum2 = DateAdd(DateInterval.Year, abstand, fg.Item(L1 + startzeile - 1, 2))
                Case 3
                    Datum2 = DateAdd(DateInterval.Day, abstand, fg.Item(L1 + startzeile - 1, 2))
            End Select
            If kz = True Then
                ultimodatum(Datum2) 'Ultimodatum bilden
            End If
            If IsDate(Enddatum) = True Then 'Enddatum ist gesetzt somit nur falls nicht überschritten neue Zeile
                ' The comparison uses >=, so a computed date equal to the end date also becomes
                ' the final row and ends the schedule.
                If Datum2 >= Enddatum Then
                    Datum2 = Enddatum
                    fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                    fg.Item(L1 + startzeile, 4) = Beschreibung
                    fg.Item(L1 + startzeile, 3) = 6
                    fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
                    Exit Sub
                Else
                    fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                    fg.Item(L1 + startzeile, 4) = Beschreibung
                    fg.Item(L1 + startzeile, 3) = 6
                End If
            Else
                fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                fg.Item(L1 + startzeile, 4) = Beschreibung
                fg.Item(L1 + startzeile, 3) = 6
                If L1 >= anzahl Then
                    fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
                    Exit Sub
                End If
            End If
        Loop Until L1 = anzahl
        fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
    End Sub


    ''' <summary>
    ''' Writes provision interest dates with type code 6. It differs from the interest sub only at
    ''' the end date: dates past it are dropped rather than clamped onto it.
    ''' </summary>
    Public Sub Kreditzinsverrechnungstermine_Bereitstellung(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Datum1 As Date, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer)
        Dim Datum2 As Date, Datum3 As Date, Datumstext As String, Nachkommaangabe As String, dummy As Integer, kz As Boolean

        startzeile = startzeile - 1

        If fg.Cols.Count < 20 Then
            fg.Cols.Count = 20 'ab 20 beginnen die Formeln
        End If

        If startzeile < 0 Then
            startzeile = 0
        End If

        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        Dim L1 As Integer = 1
        If IsDate(Datum1) Then 'im Datum ist der erste Rotationstermin enthalten
            fg.Item(L1 + startzeile, 2) = Datum1
            fg.Item(L1 + startzeile, 4) = Beschreibung
            fg.Item(L1 + startzeile, 3) = 6
            If (anzahl = 1 Or anzahl = 0) And Len(Enddatum) < 5 Then
                fg.Rows.Count = L1 + startzeile + 1
                Exit Sub
            End If
        End If

        Nachkommaangabe = Trim(Datum1)

        Nachkommaangabe = Left(Nachkommaangabe, 2)
        If ultimo = 1 Then
            Datum2 = Datum1
            Datum3 = DateAdd(DateInterval.Day, 1, Datum2)
            If Month(Datum2) <> Month(Datum3) Then
                kz = True
            Else
                kz = False
            End If
        Else
            kz = False
        End If
        L1 = 1
        Do
            L1 = L1 + 1
            If fg.Rows.Count - 2 <= L1 + startzeile Then
                fg.Rows.Count = L1 + startzeile + 600
            End If
            Select Case einheit
                Case 1
                    Datum2 = DateAdd(DateInterval.Month, abstand, fg.Item(L1 + startzeile - 1, 2))
                    Datumstext = Nachkommaangabe & Right(Datum2, 8)
                    dummy = CInt(Nachkommaangabe)
                    Do Until IsDate(Datumstext)
                        dummy = dummy - 1
                        Datumstext = dummy & Right(Datum2, 8)
                    Loop
                    Datum2 = CDate(Datumstext)
                Case 2
                    Datum2 = DateAdd(DateInterval.Year, abstand, fg.Item(L1 + startzeile - 1, 2))
                Case 3
                    Datum2 = DateAdd(DateInterval.Day, abstand, fg.Item(L1 + startzeile - 1, 2))
            End Select
            If kz = True Then
                ultimodatum(Datum2) 'Ultimodatum bilden
            End If
            If IsDate(Enddatum) = True Then 'Enddatum ist gesetzt somit nur falls nicht überschritten neue Zeile
                ' The comparison is strictly greater, so a date equal to Enddatum is written and
                ' stepping continues. Monthly from 15.01.2024 with an end of 20.03.2024 writes
                ' 15.01, 15.02 and 15.03. The next date, 15.04, is past the end, so the grid is
                ' cut to L1 + startzeile rows, removing the unwritten row and leaving 15.03 last.
                If Datum2 > Enddatum Then
                    fg.Rows.Count = L1 + startzeile 'ab letzer Zeile Löschen
                    Exit Sub
                Else
                    fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                    fg.Item(L1 + startzeile, 4) = Beschreibung
                    fg.Item(L1 + startzeile, 3) = 6
                End If
            Else
                fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                fg.Item(L1 + startzeile, 4) = Beschreibung
                fg.Item(L1 + startzeile, 3) = 6
                If L1 >= anzahl Then
                    fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
                    Exit Sub
                End If
            End If
        Loop Until L1 = anzahl
        fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
    End Sub

    ''' <summary>
    ''' Writes special repayment dates with type code 3. Every row also carries SBetrag in columns 5
    ''' and 10, while column 11 receives SBetrag only when Tilgmodus is True and 0 otherwise.
    ''' End-date handling matches the provision sub.
    ''' </summary>
    Public Sub Sondertilgungstermine(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Datum1 As Date, ByVal Beschreibung As String, ByVal SBetrag As Double, ByVal Tilgmodus As Boolean, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer)
        Dim Datum2 As Date, Datum3 As Date, Datumstext As String, Nachkommaangabe As String, dummy As Integer, kz As Boolean

        startzeile = startzeile - 1

        If fg.Cols.Count < 20 Then
            fg.Cols.Count = 20 'ab 20 beginnen die Formeln
        End If

        If startzeile < 0 Then
            startzeile = 0
        End If

        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        Dim L1 As Integer = 1
        If IsDate(Datum1) Then 'im Datum ist der erste Rotationstermin enthalten
            fg.Item(L1 + startzeile, 2) = Datum1
            fg.Item(L1 + startzeile, 4) = Beschreibung
            fg.Item(L1 + startzeile, 3) = 3
            ' The start row gets the same amount columns as every later row, so each date in the
            ' schedule carries one full SBetrag.
            fg.Item(L1 + startzeile, 5) = SBetrag
            fg.Item(L1 + startzeile, 10) = SBetrag
            If Tilgmodus = True Then ' Sondertilgung einer Tilgung
                fg.Item(L1 + startzeile, 11) = SBetrag
            Else
                fg.Item(L1 + startzeile, 11) = 0
            End If
            ' Unlike the other three subs, the end date here counts as absent when it is not a
            ' valid date, rather than by its length.
            If (anzahl = 1 Or anzahl = 0) AndAlso Not IsDate(Enddatum) Then
                fg.Rows.Count = L1 + startzeile + 1
                Exit Sub
            End If
        End If

        Nachkommaangabe = Trim(Datum1)

        Nachkommaangabe = Left(Nachkommaangabe, 2)
        If ultimo = 1 Then
            Datum2 = Datum1
            Datum3 = DateAdd(DateInterval.Day, 1, Datum2)
            If Month(Datum2) <> Month(Datum3) Then
                kz = True
            Else
                kz = False
            End If
        Else
            kz = False
        End If
        L1 = 1
        Do
            L1 = L1 + 1
            If fg.Rows.Count - 2 <= L1 + startzeile Then
                fg.Rows.Count = L1 + startzeile + 600
            End If
            Select Case einheit
                Case 1
                    ' Month steps read back the previous row's date. The day rebuilt from
                    ' Nachkommaangabe is what brings a schedule starting on the 31st back to the
                    ' 31st after February.
                    Datum2 = DateAdd(DateInterval.Month, abstand, fg.Item(L1 + startzeile - 1, 2))
                    Datumstext = Nachkommaangabe & Right(Datum2, 8)
                    dummy = CInt(Nachkommaangabe)
                    Do Until IsDate(Datumstext)
                        dummy = dummy - 1
                        Datumstext = dummy & Right(Datum2, 8)
                    Loop
                    Datum2 = CDate(Datumstext)
                Case 2
                    Datum2 = DateAdd(DateInterval.Year, abstand, fg.Item(L1 + startzeile - 1, 2))
                Case 3
                    Datum2 = DateAdd(DateInterval.Day, abstand, fg.Item(L1 + startzeile - 1, 2))
            End Select
            If kz = True Then
                ultimodatum(Datum2) 'Ultimodatum bilden
            End If
            If IsDate(Enddatum) = True Then 'Enddatum ist gesetzt somit nur falls nicht überschritten neue Zeile
                ' Nothing is written to the overshooting row before the cut, so no amount lands
                ' beyond the end date.
                If Datum2 > Enddatum Then
                    fg.Rows.Count = L1 + startzeile 'ab letzer Zeile Löschen
                    Exit Sub
                Else
                    fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                    fg.Item(L1 + startzeile, 4) = Beschreibung
                    fg.Item(L1 + startzeile, 3) = 3
                    fg.Item(L1 + startzeile, 5) = SBetrag
                    fg.Item(L1 + startzeile, 10) = SBetrag
                    If Tilgmodus = True Then ' Sondertilgung einer Tilgung
                        fg.Item(L1 + startzeile, 11) = SBetrag
                    Else
                        fg.Item(L1 + startzeile, 11) = 0
                    End If
                End If
            Else
                fg.Item(L1 + startzeile, 2) = Datum2         '------datum letzte gültige Zeile
                fg.Item(L1 + startzeile, 4) = Beschreibung
                fg.Item(L1 + startzeile, 3) = 3
                fg.Item(L1 + startzeile, 5) = SBetrag
                fg.Item(L1 + startzeile, 10) = SBetrag
                If Tilgmodus = True Then ' Sondertilgung einer Tilgung
                    fg.Item(L1 + startzeile, 11) = SBetrag
                Else
                    fg.Item(L1 + startzeile, 11) = 0
                End If
                ' Without an end date, anzahl includes the start row. For example, anzahl 3 gives
                ' the start date and two further payments, each with the same amount.
                If L1 >= anzahl Then
                    fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
                    Exit Sub
                End If
            End If
        Loop Until L1 = anzahl
        ' Reached only with an end date that was not passed before anzahl rows were filled; the
        ' grid then ends at row L1 + startzeile.
        fg.Rows.Count = L1 + startzeile + 1 'ab letzter Zeile Löschen
    End Sub

End Module
