' Sorts the data rows of a C1FlexGrid by one column, and fills a grid with a dated payment series.
' The two sort routines run a selection sort from row 1 down. They swap rows cell by cell in
' columns 1 onward, then give the sorted area a white cell style. The three series routines share
' one pattern: they write a first row from the start date, derive each later date from the date in
' the row above, and step the amount every anzahl rows. Each row puts the flag, date, Kennung,
' description and amount into columns 0, 2, 3, 4 and 5. While writing, the grid grows in blocks of
' 600 rows, and Rows.Count is cut back when the series ends, so rows below the series are dropped.
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices.Marshal
Imports C1.C1Excel

Partial Public Module Module2
    ''' <summary>
    ''' For each row i from 1, scans rows i to the last for the earliest date in column spalte and
    ''' swaps that row into position i. Cells that are not dates count as 31.12.9999, so they sink
    ''' to the bottom. Because the comparison is a strict less-than, the first of several equal
    ''' dates is picked. Example with the column holding 05.03.2020, empty, 01.01.2020: pass 1 swaps
    ''' rows 1 and 3, and pass 2 swaps rows 2 and 3, giving 01.01, 05.03, empty.
    ''' </summary>
    Public Sub sortiergrid(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)

        ' sortiert alle Zeilen mit Datum aufsteigend

        Dim ctmp As object
        Dim datumplus, datumtmp As Date
        Dim i, izeile, minzeile, j As Integer
        ' The style named white gets a white background here and is applied to the whole data area
        ' only after sorting is done.
        Dim sst As C1.Win.C1FlexGrid.CellStyle = fgsort.Styles.Add("white")
        Dim secellrange As C1.Win.C1FlexGrid.CellRange

        sst.BackColor = System.Drawing.Color.White
        ' With zero or one row there is no data row to sort. With two rows the loop runs once and
        ' ends because i then equals Rows.Count - 1.
        If fgsort.Rows.Count < 2 Then
            Exit Sub
        End If
        ' EditorAn stays False only while cells are being swapped and is set True after the loop.
        ' There is no error handling in between, so an exception leaves it False.
        Module1.EditorAn = False

        i = 0
        Do
            i = i + 1

            ' The first row of the unsorted part seeds the running minimum. The sentinel date
            ' means non-date content never beats a real date.
            If IsDate(fgsort.Item(i, spalte)) = False Then
                datumplus = "31.12.9999"
            Else
                datumplus = fgsort.Item(i, spalte)
            End If
            datumtmp = datumplus
            minzeile = i

            ' The scan includes row i itself, so minzeile stays i when no later row is strictly
            ' earlier, and the swap below then changes nothing.
            For izeile = i To fgsort.Rows.Count - 1
                If IsDate(fgsort.Item(izeile, spalte)) Then
                    datumplus = fgsort.Item(izeile, spalte)
                Else
                    datumplus = "31.12.9999"
                End If
                If datumplus < datumtmp Then
                    datumtmp = datumplus
                    minzeile = izeile
                End If
            Next

            ' Exchanges row i and row minzeile from column 1 to the last column; column 0 keeps
            ' its values in place.
            For j = 1 To fgsort.Cols.Count - 1
                ctmp = fgsort.Item(i, j)
                fgsort.Item(i, j) = fgsort.Item(minzeile, j)
                fgsort.Item(minzeile, j) = ctmp
            Next


        Loop Until i = fgsort.Rows.Count - 1
        Module1.EditorAn = True

        ' Covers rows 1 to last and columns 1 to last, the same area the swaps touched.
        secellrange = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
        secellrange.Style = fgsort.Styles("white")

    End Sub


    ''' <summary>
    ''' Same selection sort as sortiergrid, but on numbers: empty cells count as 999999999999999 and
    ''' go to the bottom. Any non-empty cell is converted to Double, so text that is not a number
    ''' raises a conversion error mid-sort, after earlier swaps have already been done. Unlike
    ''' sortiergrid, this routine leaves EditorAn alone. Example: 3, empty, 1.5 becomes 1.5, 3,
    ''' empty.
    ''' </summary>
    Public Sub sortiergrid_Zahl(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)

        Dim ctmp As object
        Dim zahlplus, zahltmp As Double
        Dim i, izeile, minzeile, j As Integer
        Dim sst As C1.Win.C1FlexGrid.CellStyle = fgsort.Styles.Add("white")
        Dim secellrange As C1.Win.C1FlexGrid.CellRange
        sst.BackColor = System.Drawing.Color.White
        If fgsort.Rows.Count < 2 Then
            Exit Sub
        End If

        i = 0
        Do
            i = i + 1
            ' Only a zero-length cell counts as empty; any other content goes to the Double
            ' conversion.
            If Len(fgsort.Item(i, spalte)) = 0 Then
                zahlplus = 999999999999999.0#
            Else
                zahlplus = fgsort.Item(i, spalte)
            End If
            zahltmp = zahlplus
            minzeile = i
            For izeile = i To fgsort.Rows.Count - 1
                If Len(fgsort.Item(izeile, spalte)) > 0 Then
                    zahlplus = fgsort.Item(izeile, spalte)
                Else
                    zahlplus = 999999999999999.0#
                End If
                If zahlplus < zahltmp Then
                    zahltmp = zahlplus
                    minzeile = izeile
                End If
            Next

            For j = 1 To fgsort.Cols.Count - 1
                ctmp = fgsort.Item(i, j)
                fgsort.Item(i, j) = fgsort.Item(minzeile, j)
                fgsort.Item(minzeile, j) = ctmp
            Next

        Loop Until i = fgsort.Rows.Count - 1

        secellrange = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
        secellrange.Style = fgsort.Styles("white")

    End Sub

    Dim test As Object
    Dim prompt As String
    Dim reply As Object

    ''' <summary>
    ''' Writes a payment series into fg starting at row startzeile, where values below 1 act as 1.
    ''' It writes a first row dated DAtum1, then one row per interval. The series runs until a date
    ''' passes a valid Enddatum, or, when Enddatum is not a date, until anzahl * Stufen rows exist.
    ''' The amount is stepped every anzahl rows, at most Stufen times.
    ''' </summary>
    Public Sub KreditZahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As System.DateTime, ByVal Betrag As Single, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, _
    ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer)
        Dim i, j As Integer
        Dim Laufdatum As System.DateTime
        Dim ldat As String
        Dim tag As String
        Dim lzeile As Integer

        lzeile = 1

        ' A start after the end date means an empty series, and the grid is left unchanged.
        If IsDate(DAtum1) = True And IsDate(Enddatum) = True Then
            If DAtum1 > CDate(Enddatum) Then
                Exit Sub
            End If
        End If
        startzeile = startzeile - 1
        If startzeile < 0 Then
            startzeile = 0
        End If

        ' Keeps at least two spare rows below the row about to be written. Growing by 600 at a
        ' time avoids resizing for every row.
        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        ' DAtum1 is already a DateTime, so IsDate holds and the first row is always written.
        If IsDate(DAtum1) = True Then
            fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
            fg.Item(lzeile + startzeile, 2) = DAtum1
            fg.Item(lzeile + startzeile, 4) = Beschreibung
            fg.Item(lzeile + startzeile, 3) = Kennung
            fg.Item(lzeile + startzeile, 5) = Betrag

            ' One-payment cases are a single row with no steps, or no count and no usable end date
            ' (fewer than 5 characters). Here the grid is cut to end right after this row.
            If (anzahl = 1 And (Stufen = 1 Or Stufen = 0)) Or (anzahl = 0 And Len(Enddatum) < 5) Then
                fg.Rows.Count = lzeile + startzeile + 1
                Exit Sub
            End If
        End If

        ' tag is the first two characters of DAtum1 as text. With a dd.MM.yyyy format that is the
        ' day of the first payment, which monthly dates return to after a short month.
        tag = Trim(DAtum1)
        tag = Left(tag, 2)

        Dim zeile2 As Integer
        Dim Datum2, datemit As System.DateTime
        Dim blultimo As Boolean

        ' blultimo is set only when ultimo is 1 and DAtum1 is the last day of its month, detected
        ' by adding one day and seeing the month change (30.04 becomes 01.05). When it is set,
        ' every later date is passed to ultimodatum.
        If ultimo = 1 Then
            datemit = DAtum1
            Datum2 = DateAdd(DateInterval.Day, 1, datemit)
            If DateAndTime.Month(datemit) <> DateAndTime.Month(Datum2) Then
                blultimo = True
            Else
                blultimo = False
            End If
        Else
            blultimo = False
        End If

        ' lzeile counts series rows, with row 1 already written. i counts rows since the last
        ' amount step, and j counts the steps taken.
        lzeile = 1
        i = 0
        Do
            lzeile = lzeile + 1
            i = i + 1
            ' Example: Betrag 100, Dynprozent 2, Dynbetrag 5 and anzahl 12 give rows 1 to 12 at
            ' 100 and row 13 at 100 * 1.02 + 5 = 107. That value is passed to runden and then
            ' clamped to minbetrag..maxbetrag. After Stufen steps the amount stays fixed. With
            ' anzahl 0, i is never 0 after its increment, so the amount never changes.
            If i = anzahl Then
                j = j + 1
                If j <= Stufen Then
                    Betrag = Betrag * (1 + (Dynprozent) / 100) + (Dynbetrag)
                    runden(Betrag, 2)
                    If Betrag > maxbetrag Then
                        Betrag = maxbetrag
                    ElseIf Betrag < minbetrag Then
                        Betrag = minbetrag
                    End If
                End If
                i = 0
            End If

            If fg.Rows.Count - 2 <= lzeile + startzeile Then
                fg.Rows.Count = lzeile + startzeile + 600
            End If


            ' einheit picks the interval: 1 means months, 2 years and 3 days, each added abstand
            ' times to the date in the row above. Any other value leaves Laufdatum as it was on
            ' the previous pass.
            Select Case einheit
                Case 1
                    Laufdatum = DateAdd(DateInterval.Month, abstand, fg.Item(lzeile + startzeile - 1, 2))
                    '###############################################
                    'wenn Datum ungueltig (31.3.6 +1 Monat = 31.4.6) wird monatsdatum angepasst
                    ldat = tag & Right(Laufdatum, 8)
                    ' With a dd.MM.yyyy format: a start of 31.01.2021 plus one month gives
                    ' 28.02.2021. ldat then starts as 31.02.2021, and zeile2 counts down 30, 29,
                    ' 28 until the text is a valid date. The next month starts from 28.02.2021,
                    ' but tag restores 31.03.2021, so the day does not drift downward.
                    zeile2 = tag

                    Do Until IsDate(ldat)
                        zeile2 = zeile2 - 1
                        ldat = CStr(zeile2) & Right(Laufdatum, 8)

                    Loop
                    Laufdatum = CDate(ldat)
                    '###############################################
                Case 2
                    Laufdatum = DateAdd(DateInterval.Year, abstand, fg.Item(lzeile + startzeile - 1, 2))
                Case 3
                    Laufdatum = DateAdd(DateInterval.Day, abstand, fg.Item(lzeile + startzeile - 1, 2))
            End Select

            If blultimo Then
                ultimodatum(Laufdatum)
            End If
            ' With a valid Enddatum only the date ends the series. The first date past it is not
            ' written, and Rows.Count drops that row and everything below.
            If IsDate(Enddatum) = True Then
                If Laufdatum > CDate(Enddatum) Then
                    fg.Rows.Count = lzeile + startzeile
                    Exit Sub
                Else
                    fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
                    fg.Item(lzeile + startzeile, 2) = Laufdatum
                    fg.Item(lzeile + startzeile, 4) = Beschreibung
                    fg.Item(lzeile + startzeile, 3) = Kennung
                    fg.Item(lzeile + startzeile, 5) = Betrag
                End If
            Else
                fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
                fg.Item(lzeile + startzeile, 2) = Laufdatum
                fg.Item(lzeile + startzeile, 4) = Beschreibung
                fg.Item(lzeile + startzeile, 3) = Kennung
                fg.Item(lzeile + startzeile, 5) = Betrag
                ' This count stop applies when Enddatum is not a date. For example, anzahl 12 and
                ' Stufen 3 end after 36 rows, first row included. With Stufen 0 the product is 0,
                ' so the series stops at row 2.
                If lzeile >= anzahl * Stufen Then
                    fg.Rows.Count = lzeile + startzeile + 1
                    Exit Sub
                End If
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Same as KreditZahlungsreihe, but the step count comes from the string ant. The series ends
    ''' at a valid Enddatum, otherwise after anzahl * Stufen rows.
    ''' </summary>
    Public Sub LVZahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As System.DateTime, ByVal Betrag As Single, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, _
    ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer)
        Dim i, j As Integer
        Dim Laufdatum As System.DateTime
        Dim ldat As String
        Dim tag As String
        Dim lzeile As Integer
        Dim anzahl As Long

        ' An empty ant or "0" means no count. Any other text goes through CInt, so a non-numeric
        ' ant raises a conversion error.
        If ant = "" Or ant = "0" Then
            anzahl = 99999999
        Else
            anzahl = CInt(ant)
        End If

        ' Catches other spellings of zero such as "00", which pass the string test but convert to
        ' 0.
        If anzahl = 0 Then
            anzahl = 99999999
        End If

        lzeile = 1

        startzeile = startzeile - 1
        If startzeile < 0 Then
            startzeile = 0
        End If

        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        If IsDate(DAtum1) = True Then
            fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
            fg.Item(lzeile + startzeile, 2) = DAtum1
            fg.Item(lzeile + startzeile, 4) = Beschreibung
            fg.Item(lzeile + startzeile, 3) = Kennung
            fg.Item(lzeile + startzeile, 5) = Betrag

            ' After the replacements above, anzahl is never 0 here, so only the anzahl = 1 case
            ' can end the series after one row.
            If (anzahl = 1 And (Stufen = 1 Or Stufen = 0)) Or (anzahl = 0 And Len(Enddatum) < 5) Then
                fg.Rows.Count = lzeile + startzeile + 1
                Exit Sub
            End If
        End If

        ' Same day-of-month anchor as in KreditZahlungsreihe, used by the monthly case below.
        tag = Trim(DAtum1)
        tag = Left(tag, 2)

        Dim zeile2 As Integer
        Dim Datum2, datemit As System.DateTime
        Dim blultimo As Boolean

        If ultimo = 1 Then
            datemit = DAtum1
            Datum2 = DateAdd(DateInterval.Day, 1, datemit)
            If DateAndTime.Month(datemit) <> DateAndTime.Month(Datum2) Then
                blultimo = True
            Else
                blultimo = False
            End If
        Else
            blultimo = False
        End If

        lzeile = 1
        i = 0
        Do
            lzeile = lzeile + 1
            i = i + 1
            ' Amount stepping works as in KreditZahlungsreihe. With the 99999999 substitute, a
            ' step happens only after that many rows.
            If i = anzahl Then
                j = j + 1
                If j <= Stufen Then
                    Betrag = Betrag * (1 + (Dynprozent) / 100) + (Dynbetrag)
                    runden(Betrag, 2)
                    If Betrag > maxbetrag Then
                        Betrag = maxbetrag
                    ElseIf Betrag < minbetrag Then
                        Betrag = minbetrag
                    End If
                End If
                i = 0
            End If

            If fg.Rows.Count - 2 <= lzeile + startzeile Then
                fg.Rows.Count = lzeile + startzeile + 600
            End If


            Select Case einheit
                Case 1
                    Laufdatum = DateAdd(DateInterval.Month, abstand, fg.Item(lzeile + startzeile - 1, 2))
                    '###############################################
                    'wenn Datum ungueltig (31.3.6 +1 Monat = 31.4.6) wird monatsdatum angepasst
                    ldat = tag & Right(Laufdatum, 8)
                    zeile2 = tag

                    Do Until IsDate(ldat)
                        zeile2 = zeile2 - 1
                        ldat = CStr(zeile2) & Right(Laufdatum, 8)

                    Loop
                    Laufdatum = CDate(ldat)
                    '###############################################
                Case 2
                    Laufdatum = DateAdd(DateInterval.Year, abstand, fg.Item(lzeile + startzeile - 1, 2))
                Case 3
                    Laufdatum = DateAdd(DateInterval.Day, abstand, fg.Item(lzeile + startzeile - 1, 2))
            End Select

            If blultimo Then
                ultimodatum(Laufdatum)
            End If
            ' The first date past a valid Enddatum is not written; Rows.Count drops it and any
            ' rows below.
            If IsDate(Enddatum) = True Then
                If Laufdatum > CDate(Enddatum) Then
                    fg.Rows.Count = lzeile + startzeile
                    Exit Sub
                End If
            End If

            fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
            fg.Item(lzeile + startzeile, 2) = Laufdatum
            fg.Item(lzeile + startzeile, 4) = Beschreibung
            fg.Item(lzeile + startzeile, 3) = Kennung
            fg.Item(lzeile + startzeile, 5) = Betrag
            ' anzahl is a Long, so anzahl * Stufen is computed as Long. For example, ant "12" with
            ' Stufen 2 stops after 24 rows.
            If IsDate(Enddatum) = False And lzeile >= anzahl * Stufen Then
                fg.Rows.Count = lzeile + startzeile + 1
                Exit Sub
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Same as LVZahlungsreihe, but it stops after anzahl * Stufen rows even with a valid Enddatum
    ''' when Enddatum does not end the series first.
    ''' </summary>
    Public Sub LVSonderZahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As System.DateTime, ByVal Betrag As Single, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, _
    ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer)
        Dim i, j As Integer
        Dim Laufdatum As System.DateTime
        Dim ldat As String
        Dim tag As String
        Dim lzeile As Integer
        Dim anzahl As Long

        ' An empty or "0" ant is replaced exactly as in LVZahlungsreihe, and non-numeric text
        ' fails in CInt.
        If ant = "" Or ant = "0" Then
            anzahl = 99999999
        Else
            anzahl = CInt(ant)
        End If

        If anzahl = 0 Then
            anzahl = 99999999
        End If

        lzeile = 1

        startzeile = startzeile - 1
        If startzeile < 0 Then
            startzeile = 0
        End If

        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        If IsDate(DAtum1) = True Then
            fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
            fg.Item(lzeile + startzeile, 2) = DAtum1
            fg.Item(lzeile + startzeile, 4) = Beschreibung
            fg.Item(lzeile + startzeile, 3) = Kennung
            fg.Item(lzeile + startzeile, 5) = Betrag

            If (anzahl = 1 And (Stufen = 1 Or Stufen = 0)) Or (anzahl = 0 And Len(Enddatum) < 5) Then
                fg.Rows.Count = lzeile + startzeile + 1
                Exit Sub
            End If
        End If

        tag = Trim(DAtum1)
        tag = Left(tag, 2)

        Dim zeile2 As Integer
        Dim Datum2, datemit As System.DateTime
        Dim blultimo As Boolean

        If ultimo = 1 Then
            datemit = DAtum1
            Datum2 = DateAdd(DateInterval.Day, 1, datemit)
            If DateAndTime.Month(datemit) <> DateAndTime.Month(Datum2) Then
                blultimo = True
            Else
                blultimo = False
            End If
        Else
            blultimo = False
        End If

        lzeile = 1
        i = 0
        Do
            lzeile = lzeile + 1
            i = i + 1
            If i = anzahl Then
                j = j + 1
                If j <= Stufen Then
                    Betrag = Betrag * (1 + (Dynprozent) / 100) + (Dynbetrag)
                    runden(Betrag, 2)
                    If Betrag > maxbetrag Then
                        Betrag = maxbetrag
                    ElseIf Betrag < minbetrag Then
                        Betrag = minbetrag
                    End If
                End If
                i = 0
            End If

            If fg.Rows.Count - 2 <= lzeile + startzeile Then
                fg.Rows.Count = lzeile + startzeile + 600
            End If


            Select Case einheit
                Case 1
                    Laufdatum = DateAdd(DateInterval.Month, abstand, fg.Item(lzeile + startzeile - 1, 2))
                    '###############################################
                    'wenn Datum ungueltig (31.3.6 +1 Monat = 31.4.6) wird monatsdatum angepasst
                    ldat = tag & Right(Laufdatum, 8)
                    zeile2 = tag

                    Do Until IsDate(ldat)
                        zeile2 = zeile2 - 1
                        ldat = CStr(zeile2) & Right(Laufdatum, 8)

                    Loop
                    Laufdatum = CDate(ldat)
                    '###############################################
                Case 2
                    Laufdatum = DateAdd(DateInterval.Year, abstand, fg.Item(lzeile + startzeile - 1, 2))
                Case 3
                    Laufdatum = DateAdd(DateInterval.Day, abstand, fg.Item(lzeile + startzeile - 1, 2))
            End Select

            If blultimo Then
                ultimodatum(Laufdatum)
            End If
            ' A valid Enddatum can still end the series early. When it does not, the count check
            ' below applies as well.
            If IsDate(Enddatum) = True Then
                If Laufdatum > CDate(Enddatum) Then
                    fg.Rows.Count = lzeile + startzeile
                    Exit Sub
                End If
            End If

            fg.Item(lzeile + startzeile, 0) = Tilgungsaussetzung
            fg.Item(lzeile + startzeile, 2) = Laufdatum
            fg.Item(lzeile + startzeile, 4) = Beschreibung
            fg.Item(lzeile + startzeile, 3) = Kennung
            fg.Item(lzeile + startzeile, 5) = Betrag
            ' This count stop applies even with a valid Enddatum. For example, ant "6" with Stufen
            ' 2 and an end date years away ends after 12 rows.
            If lzeile >= anzahl * Stufen Then
                fg.Rows.Count = lzeile + startzeile + 1
                Exit Sub
            End If
        Loop

    End Sub

End Module
