' Builds date schedules in the rows of a C1FlexGrid for recurring fees and administrative costs,
' and provides helpers for rounding, month-end dates and 30/360 interest-day counts.
' Gebührentermine and Verwaltungskosten_Termine write a first row at the start date, then read
' each previous row's date back from the grid to compute the next one by months, years or days.
' When the start date is a month's last day and ultimo is 1, each computed date is moved to its
' month end through ultimodatum. The grid is the shared state: every step depends on the date cell
' of the row above, and the row count is cut back when a schedule ends, which drops any rows below
' it. ZinstagePANGV uses Datumwandler and a leap-year test to count interest days.
Partial Public Module Module2


    ''' <summary>
    ''' Fills grid rows with fee dates starting at Datum1, stepping abstand units (einheit 1 =
    ''' months, 2 = years, 3 = days), until anzahl rows exist or the next date passes Enddatum.
    ''' </summary>
    Public Sub Gebührentermine(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal Datum1 As Date, _
    ByVal Beschreibung As String, _
    ByVal Gebühr As Double, _
    ByVal Gebührenmodus As Boolean, _
     ByVal anzahl As Integer, _
    ByVal abstand As Integer, _
    ByVal einheit As Integer, _
    ByVal Enddatum As String, _
    ByVal ultimo As Byte, _
    ByVal startzeile As Integer)

        ' Together with Laufvariable starting at 1, the decrement puts the first entry exactly on
        ' row startzeile; values below 1 are clamped so it lands on row 1.
        startzeile = startzeile - 1

        If fg.Cols.Count < 20 Then
            fg.Cols.Count = 20
        End If
        If startzeile < 0 Then startzeile = 0
        ' The grid is grown in blocks of 600 rows whenever a write would come within two rows of
        ' its end, and is trimmed to the real length on exit.
        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If


        Dim Datu As New DateTime
        Dim hidat As New DateTime
        Dim tempvar As String

        Dim Laufvariable As Integer = 1

        ' Column 3 always gets 4; column 8 always holds the fee, while column 5 gets it only in
        ' fee mode and 0 otherwise.
        If IsDate(Datum1) Then
            fg(Laufvariable + startzeile, 2) = Datum1
            fg(Laufvariable + startzeile, 4) = Beschreibung
            fg(Laufvariable + startzeile, 3) = 4
            fg(Laufvariable + startzeile, 8) = Gebühr
            If Gebührenmodus Then
                fg(Laufvariable + startzeile, 5) = Gebühr
            Else
                fg(Laufvariable + startzeile, 5) = 0
            End If
            ' Without a usable end date, a count of 0 or 1 means the single start row is the whole
            ' schedule, so the grid is cut right after it.
            If ((anzahl = 1) Or (anzahl = 0)) And Len(Enddatum) < 5 Then
                fg.Rows.Count = Laufvariable + startzeile + 1
                Return
            End If

        End If
        ' In the dd.mm.yyyy form that ZinstagePANGV's message demands, the first two characters
        ' are the start day, which the month step later restores.
        Dim hitag As String = Trim(CType(Datum1, String))
     
        hitag = Left(hitag, 2)
        Dim stelle As Integer
        Dim Ultimozeiger As Boolean
        ' Month-end mode is used only if the start date itself is a last day, detected by the next
        ' day falling in another month.
        If ultimo = 1 Then
            Datu = Datum1
            hidat = DateAdd(DateInterval.Day, 1, Datu)
            If Month(Datu) <> Month(hidat) Then
                'Ultimo gefunden
                Ultimozeiger = True
            Else
                Ultimozeiger = False
            End If
        Else
            Ultimozeiger = False
        End If


        Laufvariable = 1
        Do
            Laufvariable = Laufvariable + 1
            ' Each new date is derived from the date cell of the preceding row, so rows must be
            ' written in order.
            If fg.Rows.Count - 2 <= Laufvariable + startzeile Then
                fg.Rows.Count = Laufvariable + startzeile + 600
            End If
           Select Case einheit
                ' Adding months can shorten the day, so the original day is put back and reduced
                ' until valid: from 31.01.2024, +1 month gives 29.02.2024, "31.02.2024" and
                ' "30.02.2024" fail, "29.02.2024" holds; the next step tries "31.03.2024", which
                ' is valid.
                Case 1
                    Datu = DateAdd(DateInterval.Month, abstand, CDate(fg(Laufvariable + startzeile - 1, 2)))
                    tempvar = hitag & Microsoft.VisualBasic.Right(CStr(Datu), 8)
                    stelle = CInt(hitag)
                    Do Until IsDate(tempvar)
                        stelle = stelle - 1
                        tempvar = CStr(stelle) & Microsoft.VisualBasic.Right(CStr(Datu), 8)
                    Loop

                    Datu = CDate(tempvar)
                Case 2
                    Datu = DateAdd(DateInterval.Year, CInt(abstand), CDate(fg(Laufvariable + startzeile - 1, 2)))
                Case 3
                    Datu = DateAdd(DateInterval.Day, CInt(abstand), CDate(fg(Laufvariable + startzeile - 1, 2)))
            End Select

            ' Snaps the computed date to the last day of its month, e.g. 28.02.2023 stays, 30.04
            ' stays, 15.05 would become 31.05.
            If Ultimozeiger = True Then
                ultimodatum(Datu)
            End If

            If IsDate(Enddatum) Then
                If Datu > CDate(Enddatum) Then
                    ' The row just computed lies past the end date, so cutting the count here
                    ' discards it together with everything below.
                    fg.Rows.Count = Laufvariable + startzeile
                    Exit Sub
                Else
                    fg(Laufvariable + startzeile, 2) = Datu
                    fg(Laufvariable + startzeile, 4) = Beschreibung
                    fg(Laufvariable + startzeile, 3) = 4
                    fg(Laufvariable + startzeile, 8) = Gebühr
                    If Gebührenmodus Then

                        fg(Laufvariable + startzeile, 5) = Gebühr

                    Else
                        fg(Laufvariable + startzeile, 5) = 0
                    End If

                End If
            Else
                fg(Laufvariable + startzeile, 2) = Datu
                fg(Laufvariable + startzeile, 4) = Beschreibung
                fg(Laufvariable + startzeile, 3) = 4
                fg(Laufvariable + startzeile, 8) = Gebühr
                If Gebührenmodus Then

                    fg(Laufvariable + startzeile, 5) = Gebühr
                Else
                    fg(Laufvariable + startzeile, 5) = 0
                End If
                ' Without an end date the count alone stops the loop; a count of 0 or 1 never
                ' reaches this point because of the early return.
                If Laufvariable >= anzahl Then
                    fg.Rows.Count = Laufvariable + startzeile + 1
                    Exit Do
                End If

            End If

            ' With an end date, reaching anzahl also ends the schedule; a count of 0 leaves only
            ' the end date as the stop.
            If Laufvariable = anzahl Then
                fg.Rows.Count = Laufvariable + startzeile + 1
                Exit Do
            End If
           Loop

    End Sub


    ''' <summary>
    ''' Rounds half up by scaling, adding 0.5 and taking Int, which floors: 2.5 with 0 places gives
    ''' 3, and -2.5 gives -2.
    ''' </summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        Dim op As Single = CSng(10 ^ Kommastellen)
        zahl *= op 'bildet 100 (bei 2 kommastellen)
        zahl += 0.5
        zahl = Int(zahl)
        zahl /= op
    End Sub

    ''' <summary>
    ''' Steps day by day until the month changes and then steps back one day, leaving the last day
    ''' of the input's month, e.g. 15.02.2024 becomes 29.02.2024.
    ''' </summary>
    Public Sub ultimodatum(ByRef hidat As Date)
        Dim Datu As Date
        Datu = hidat
        Do
            Datu = DateAdd(DateInterval.Day, 1, Datu)
            If Month(Datu) <> Month(hidat) Then
                hidat = DateAdd(DateInterval.Day, -1, Datu)
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Counts days between two dates by the 30/360 rule into Tage: every month has 30 days and
    ''' every year 360.
    ''' </summary>
    Public Sub ZinstagePANGV(ByVal dat1 As Object, ByVal dat2 As Object, ByRef Tage As Object)
 
        ' Any conversion failure shows a message about date settings and then ends the whole
        ' program via End.
        On Error GoTo Fehler

        Dim datum1 As Date = CDate(dat1)
        Dim datum2 As Date = CDate(dat2)

        Dim pdat1 As String = Trim(dat1)
        Dim pdat2 As String = Trim(dat2)
        Dim schalttag1 As String
        Dim schalttag2 As String
        Dim schaltag1 As Object
        Dim schaltag2 As Object
        Dim schaltmonat1 As Object
        Dim schaltmonat2 As Object
        Dim schaltjahr1 As Object
        Dim schaltjahr2 As Object
        Dim ptag1, pmonat1, pjahr1, ptag2, pmonat2, pjahr2 As String

        Dim schalttaginhalt1, schalttaginhalt2 As Integer
        Dim Fehlermeldung As String

        schaltag1 = DatePart("d", datum1)
        schaltmonat1 = DatePart("m", datum1)
        schaltjahr1 = DatePart("yyyy", datum1)
        ' Str puts a leading space before positive numbers; Datumwandler and the leap-year test
        ' trim it away.
        ptag1 = Str(CInt(schaltag1))
        pmonat1 = Str(CInt(schaltmonat1))
        pjahr1 = Str(CInt(schaltjahr1))
        Datumwandler(ptag1, pmonat1, pjahr1, pdat1)

        schaltag2 = DatePart("d", datum2)
        schaltmonat2 = DatePart("m", datum2)
        schaltjahr2 = DatePart("yyyy", datum2)


        ptag2 = Str(CInt(schaltag2))
        pmonat2 = Str(CInt(schaltmonat2))
        pjahr2 = Str(CInt(schaltjahr2))
        Datumwandler(ptag2, pmonat2, pjahr2, pdat2)


        ' Leap year test: 29.02 of the year only parses as a date in a leap year.
        schalttag1 = "29.02." & Trim(pjahr1)
        If IsDate(schalttag1) Then
            schalttaginhalt1 = 1

        Else
            schalttaginhalt1 = 0

        End If

        schalttag2 = "29.02." & Trim(pjahr2)
        If IsDate(schalttag2) Then
            schalttaginhalt2 = 1

        Else
            schalttaginhalt2 = 0

        End If


        ' The last day of February counts as day 30: day 28 in a common year, day 29 in a leap
        ' year, so 28.02.2024 stays 28.
        If schaltmonat1 = 2 Then
            If schaltag1 >= 28 And schalttaginhalt1 = 0 Then schaltag1 = 30
            If schaltag1 >= 29 And schalttaginhalt1 = 1 Then schaltag1 = 30
        End If

        If schaltmonat2 = 2 Then
            If schaltag2 >= 28 And schalttaginhalt2 = 0 Then schaltag2 = 30
            If schaltag2 >= 29 And schalttaginhalt2 = 1 Then schaltag2 = 30
        End If

        ' Day 31 of any month counts as 30, so month ends are equal under the rule.
        If schaltag1 = 31 Then schaltag1 = 30
        If schaltag2 = 31 Then schaltag2 = 30


        ' For 31.01.2024 to 29.02.2024, both days become 30, giving 0*360 + 1*30 + 30 - 30 = 30
        ' days.
        Tage = ((schaltjahr2 - schaltjahr1) * 360) + ((schaltmonat2 - schaltmonat1) * 30) + schaltag2 - schaltag1
        dat1 = pdat1
        dat2 = pdat2
        Exit Sub

Fehler: Fehlermeldung = "Ein Fehler ist aufgetreten. Prüfen Sie bitte die Einstellung der Systemzeit auf Ihrem PC (Systemsteuerung/Ländereinstellungen/Datum). Zulässig sind nur die Formate tt.mm.jj oder tt.mm.jjjj  bzw.  t.m.jj  und  t.m.jjjj. Achten Sie auch bitte darauf, dass der ´.´ als Trennzeichenvorgabe beim Datum eingestellt ist.  Das Programm wird an dieser Stelle beendet."
        ptag1 = MsgBox(Fehlermeldung, MsgBoxStyle.OkOnly, "OK")
        End
    End Sub

    ''' <summary>
    ''' Builds a dd.mm.yyyy string in Datum, padding one-digit day and month with a leading zero.
    ''' </summary>
    Public Sub Datumwandler(ByVal Tag As String, ByVal Monat As String, ByVal Jahr As String, ByVal Datum As String)
        Dim phitag, phimonat, phijahr As String
        If Len(Trim(Tag)) = 1 Then
            phitag = "0" & Trim(Tag)
        Else
            phitag = Trim(Tag)
        End If
        If Len(Trim(Monat)) = 1 Then
            phimonat = "0" & Trim(Monat)
        Else
            phimonat = Trim(Monat)
        End If

        ' A two-digit year is taken as 20xx, so "24" becomes "2024".
        If Len(Trim(Jahr)) = 2 Then
            phijahr = Trim("20" & Trim(Jahr))
        Else
            phijahr = Trim(Jahr)
        End If

        Datum = phitag & "." & phimonat & "." & phijahr

    End Sub
    ''' <summary>
    ''' Fills grid columns 1 to 3 with date, description and amount, stepping like Gebührentermine,
    ''' but with no count limit and no growth of the column count.
    ''' </summary>
    Public Sub Verwaltungskosten_Termine(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, _
        ByVal Datum1 As Date, _
        ByVal Beschreibung As String, _
        ByVal Gebühr As Double, _
        ByVal abstand As Integer, _
        ByVal einheit As Integer, _
        ByVal Enddatum As String, _
        ByVal ultimo As Byte, _
        ByVal startzeile As Integer)

        startzeile = startzeile - 1

        If startzeile < 0 Then startzeile = 0
        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If
        Dim Datu As New DateTime
        Dim hidat As New DateTime
        Dim tempvar As String

        Dim Laufvariable As Integer = 1

        ' Unlike Gebührentermine, the first row is written even when the very next step already
        ' passes Enddatum.
        If IsDate(Datum1) Then
            fg(Laufvariable + startzeile, 1) = Datum1
            fg(Laufvariable + startzeile, 2) = Beschreibung
            fg(Laufvariable + startzeile, 3) = Gebühr
        End If
        Dim hitag As String = Trim(CType(Datum1, String))

        hitag = Left(hitag, 2)
        Dim stelle As Integer
        Dim Ultimozeiger As Boolean
        If ultimo = 1 Then
            Datu = Datum1
            hidat = DateAdd(DateInterval.Day, 1, Datu)
            If Month(Datu) <> Month(hidat) Then
                'Ultimo gefunden
                Ultimozeiger = True
            Else
                Ultimozeiger = False
            End If
        Else
            Ultimozeiger = False
        End If

        Laufvariable = 1
        Do
            Laufvariable = Laufvariable + 1
            If fg.Rows.Count - 2 <= Laufvariable + startzeile Then
                fg.Rows.Count = Laufvariable + startzeile + 600
            End If
            Select Case einheit
                Case 1
                    Datu = DateAdd(DateInterval.Month, abstand, CDate(fg(Laufvariable + startzeile - 1, 1)))
                    tempvar = hitag & Microsoft.VisualBasic.Right(CStr(Datu), 8)
                    stelle = CInt(hitag)
                    Do Until IsDate(tempvar)
                        stelle = stelle - 1
                        tempvar = CStr(stelle) & Microsoft.VisualBasic.Right(CStr(Datu), 8)
                    Loop


                    Datu = CDate(tempvar)
                Case 2
                    Datu = DateAdd(DateInterval.Year, CInt(abstand), CDate(fg(Laufvariable + startzeile - 1, 1)))
                Case 3
                    Datu = DateAdd(DateInterval.Day, CInt(abstand), CDate(fg(Laufvariable + startzeile - 1, 1)))
            End Select

            If Ultimozeiger = True Then
                ultimodatum(Datu)
            End If

            ' The end date is the only way out of this loop, so Enddatum must convert to a date;
            ' otherwise CDate raises an error.
            If Datu > CDate(Enddatum) Then
                fg.Rows.Count = Laufvariable + startzeile
                Exit Sub
            Else
                fg(Laufvariable + startzeile, 1) = Datu
                fg(Laufvariable + startzeile, 2) = Beschreibung
                fg(Laufvariable + startzeile, 3) = Gebühr

            End If


        Loop

    End Sub

End Module
