' Switches the result area of the form between several grids according to the entry chosen in
' Combo6. The chosen grid is moved to the visible position (6, 20), and every other grid is pushed
' out to x = 15000 so it lies outside the visible area. The main grid fg holds the detailed
' schedule: its header row is rewritten on every call, and some views restyle fg in place. The
' summary view builds grid fgS from fg here, while other views only size and format their grid or
' hand off to Jahresweise or one of the present-value routines. Any exception ends the method with
' a message box.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The index of Combo6 picks one branch, and each branch either ends with Exit Sub or reaches
    ''' End If, so one view is set up per call. An index outside 0 to 9 only rewrites the header
    ''' labels of fg.
    ''' </summary>
    Sub ergebnisanzeige()

Try


        ' Header row 0 of fg is reset before branching, so the labels that index 2 replaces in
        ' columns 11 and 15 come back on the next call with another index. Columns 20 to 24 get no
        ' label here.
        fg(0, 2) = "Datum"
        fg(0, 3) = "Kennung"
        fg(0, 4) = "Beschreibung"
        fg(0, 5) = "Zahlung"
        fg(0, 6) = "Auszahlung"
        fg(0, 7) = "Disagio"
        fg(0, 8) = "Gebühren"
        fg(0, 9) = "Zins"
        fg(0, 10) = "S-Tilgung"
        fg(0, 11) = "Tilgung"
        fg(0, 12) = "kum.Zahlungen"
        fg(0, 13) = "Restschuld 1"
        fg(0, 14) = "Tage bis t+1"
        fg(0, 15) = "Zinsen"
        fg(0, 16) = "Restschuld 2"
        fg(0, 17) = "Zinsen t+1"
        fg(0, 18) = "kum. Zinsen"
        fg(0, 19) = "Restschuld"
        fg(0, 25) = "B-Basis"
        fg(0, 26) = "B.Zins"
        fg(0, 27) = "B_Zinsen"
        fg(0, 28) = "kum Zins"
        fg(0, 29) = "Verr. B-Zinsen"

        ' Index 0 is the compact view of fg with normal font size.
        If Me.Combo6.SelectedIndex = 0 Then
            Me.fg.Location = New System.Drawing.Point(6, 20)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)
            Me.fg.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            ' All columns are collapsed to width 0 first, so only the nine columns widened below
            ' stay visible: Datum, Beschreibung, Zahlung, Auszahlung, Disagio, Gebühren, Tilgung,
            ' Zinsen and Restschuld. Kennung in column 3 stays hidden.
            For i = 0 To Me.fg.Cols.Count - 1
                Me.fg.Cols.Item(i).Width = 0
            Next i

            Me.fg.Rows.Item(0).TextAlign = TextAlignEnum.CenterCenter
            Me.fg.Cols.Item(2).Width = 80
            Me.fg.Cols.Item(4).Width = 80
            Me.fg.Cols.Item(5).Width = 80
            Me.fg.Cols.Item(6).Width = 80
            Me.fg.Cols.Item(7).Width = 80
            Me.fg.Cols.Item(8).Width = 80
            Me.fg.Cols.Item(11).Width = 80
            Me.fg.Cols.Item(15).Width = 80
            Me.fg.Cols.Item(19).Width = 80
            ' Nine visible columns at 80 come to 720, which fits within the fixed grid width of
            ' 745.
            Me.fg.Width = 745
            ' Applies the money format from column 5 onward, hidden columns included. Columns 2 to
            ' 4 keep their plain display.
            For i = 5 To Me.fg.Cols.Count - 1
                Me.fg.Cols.Item(i).Format = "##,##0.00"
            Next i
            ' Resets the selection to the top left cell so the view opens at the top.
            Me.fg.Select(0, 0, 0, 0)
            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 8 Then
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(6, 20)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)

            ' Index 8 builds a summary in fgS in which adjacent fg rows with the same date are
            ' merged into one row.
            Me.fgS.Clear()
            ' Uses fg's row count as an upper bound, because j can reach at most fg.Rows.Count -
            ' 1, which happens when every date differs. The count is trimmed to j + 1 after the
            ' loop.
            Me.fgS.Rows.Count = Me.fg.Rows.Count
            Me.fgS.Cols.Count = 10
            Me.fgS.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            Me.fgS.Rows.Item(0).TextAlign = TextAlignEnum.CenterCenter
            Me.fgS(0, 1) = "Datum"
            Me.fgS(0, 2) = "Beschreibung"
            Me.fgS(0, 3) = "Zahlung"
            Me.fgS(0, 4) = "Auszahlung"
            Me.fgS(0, 5) = "Disagio"
            Me.fgS(0, 6) = "Gebühren"
            Me.fgS(0, 7) = "Tilgung"
            Me.fgS(0, 8) = "Zinsen"
            Me.fgS(0, 9) = "Restschuld"
            ' j counts summary rows. The first data row always opens row 1, and a later row opens
            ' a new one only when its date in fg column 2 differs from the row above. For example,
            ' dates A, A, B in fg rows 1 to 3 give j = 1, 1, 2, so fgS ends with rows 0 to 2.
            j = 0
            For i = 1 To Me.fg.Rows.Count - 1

                ' Compares only with the directly preceding row, so equal dates that are not
                ' adjacent end up in separate summary rows.
                If i > 1 Then
                    If Me.fg(i - 1, 2) <> Me.fg(i, 2) Then
                        j = j + 1
                    End If
                Else
                    j = j + 1
                End If
                Me.fgS(j, 1) = Me.fg(i, 2)
                ' Descriptions of merged rows are joined, each with a leading space.
                Me.fgS(j, 2) = Me.fgS(j, 2) + " " + Me.fg(i, 4)

                ' Amount columns accumulate over the merged rows: fg columns 5 to 8 feed Zahlung,
                ' Auszahlung, Disagio and Gebühren, column 11 feeds Tilgung, and column 15 feeds
                ' Zinsen.
                Me.fgS(j, 3) = Me.fgS(j, 3) + Me.fg(i, 5)
                Me.fgS(j, 4) = Me.fgS(j, 4) + Me.fg(i, 6)
                Me.fgS(j, 5) = Me.fgS(j, 5) + Me.fg(i, 7)
                Me.fgS(j, 6) = Me.fgS(j, 6) + Me.fg(i, 8)
                Me.fgS(j, 7) = Me.fgS(j, 7) + Me.fg(i, 11)
                Me.fgS(j, 8) = Me.fgS(j, 8) + Me.fg(i, 15)
                ' Restschuld is overwritten rather than summed, so a merged row shows the value of
                ' the last fg row with that date.
                Me.fgS(j, 9) = Me.fg(i, 19)
            Next i

            Me.fgS.Rows.Count = j + 1
            ' The joined descriptions in column 2 are kept in the grid but hidden at width 0.
            ' Visible widths are 70 plus seven columns at 100, giving 770 within the width of 795.
            Me.fgS.Cols.Item(0).Width = 0
            Me.fgS.Cols.Item(1).Width = 70
            Me.fgS.Cols.Item(2).Width = 0
            For i = 3 To Me.fgS.Cols.Count - 1
                Me.fgS.Cols.Item(i).Width = 100
            Next i
            Me.fgS.Width = 795
            For i = 3 To Me.fgS.Cols.Count - 1
                Me.fgS.Cols.Item(i).Format = "##,##0.00"
            Next i
            Me.fgS.Select(0, 0, 0, 0)
            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 2 Then
            ' Index 2 is the wide view of fg with all calculation columns, shown in a smaller 6.75
            ' point font.
            Me.fg.Location = New System.Drawing.Point(6, 20)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)
            Me.fg.Font = New Font("Arial", 6.75, FontStyle.Regular, GraphicsUnit.Point)
            For i = 0 To Me.fg.Cols.Count - 1
                Me.fg.Cols.Item(i).Width = Me.fg.Cols.Item(i).Width
            Next i

            For i = 0 To Me.fg.Rows.Count - 1
                For j = 1 To Me.fg.Cols.Count - 1
                    Me.fg(i, j) = Me.fg(i, j)
                Next j
            Next i

            ' These two relabels last only until the next call, because the header block at the
            ' top writes the original labels back.
            Me.fg(0, 11) = "Tilgungs-Verr"
            Me.fg(0, 15) = "Zins-Verr."
            ' Columns 3 to 19 start at 60. The lines below then hide 3, 13 and 16, narrow 9 to 30,
            ' set 2 to 55 and 12 to 70, and hide everything from column 20 on.
            For i = 3 To 19
                Me.fg.Cols.Item(i).Width = 60
            Next i

            Me.fg.Rows.Item(0).TextAlign = TextAlignEnum.CenterCenter
            Me.fg.Cols.Item(0).Width = 0
            Me.fg.Cols.Item(2).Width = 55
            fg.Cols(1).Width = 0
            Me.fg.Cols(3).Width = 0
            Me.fg.Cols.Item(9).Width = 30
            Me.fg.Cols.Item(12).Width = 70
            Me.fg.Cols.Item(13).Width = 0
            Me.fg.Cols.Item(16).Width = 0
            For i = 20 To Me.fg.Cols.Count - 1
                Me.fg.Cols.Item(i).Width = 0
            Next i

            ' Visible widths add up to 55 + 5 × 60 + 30 + 2 × 60 + 70 + 2 × 60 + 3 × 60 = 875,
            ' which fits within 900.
            Me.fg.Width = 900

            For i = 5 To 19
                Me.fg.Cols.Item(i).Format = "##,##0.00"
            Next i
            Me.fg.Select(0, 0, 0, 0)
            Exit Sub


        ElseIf Me.Combo6.SelectedIndex = 1 Then 'Danach kommt Details jahresweise
            ' Index 1 shows fgD first and then calls Jahresweise for the yearly detail.
            Me.fgD.Location = New System.Drawing.Point(6, 20)
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)
            Call Jahresweise()
            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 3 Then 'Danach Varkehrswert
            ' Index 3 labels the columns of fgV and then moves it into view after hiding the other
            ' grids.
            With Me.fgV
                .Rows.Item(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols.Item(0).Width = 0
                fgV(0, 1) = "Datum"
                fgV(0, 2) = "Beschreibung"
                fgV(0, 3) = "Bewegung"
                fgV(0, 4) = "Restschuld"
                fgV(0, 5) = "Zins"
                fgV(0, 6) = "Tage"
                fgV(0, 7) = "Zerobond-Faktor"
                fgV(0, 8) = "abgez. Betrag"
                fgV(0, 9) = "Kapitalrest"
                fgV(0, 10) = "abgez.R-Ersparnis"
            End With

            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)

            Me.fgV.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            Me.fgV.Location = New System.Drawing.Point(6, 20)
            fgV.Cols(3).Format = "##,##0.00"
            fgV.Cols(4).Format = "##,##0.00"
            ' The rate and zero-bond factor columns get eight decimals, while the amount columns
            ' keep two.
            fgV.Cols(5).Format = "##,##0.00000000"
            fgV.Cols(7).Format = "##,##0.00000000"
            fgV.Cols(8).Format = "##,##0.00"
            fgV.Cols(9).Format = "##,##0.00"
            fgV.Cols(10).Format = "##,##0.00"
            Me.fgV.Select(0, 0, 0, 0)
            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 4 Then 'Danach kommen Disagiosätze
            ' Hides the first five rows of fgDis by setting their height to 0. The grid needs at
            ' least five rows, otherwise the exception ends up in the message box.
            For i = 0 To 4
                Me.fgDis.Rows.Item(i).Height = 0
            Next i

            Me.fgDis.Cols.Item(0).Width = 0
            Me.fgDis.Cols.Item(1).Width = 200
            Me.fgDis.Cols.Item(2).Width = 100
            Me.fgDis.Cols.Item(3).Width = 100
            ' Column widths of 200 + 100 + 100 = 400 fit within the grid width of 425.
            Me.fgDis.Width = 425

            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(6, 20)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)

            Me.fgDis.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)

            Me.fgDis.Location = New System.Drawing.Point(6, 20)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)
            ' The text of ComboW is appended as a literal suffix, so amounts show with the
            ' currency chosen there.
            Me.fgDis.Cols.Item(2).Format = "##,##0.00 " + Me.ComboW.Text
            ' In a .NET custom format, % multiplies by 100, so a stored 0.05 displays as 5.00000
            ' %.
            Me.fgDis.Cols.Item(3).Format = "##,##0.00000 %"
            Me.fgDis.Select(0, 0, 0, 0)
            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 5 Then 'Danach kommt Restarprozesse
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(6, 20)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)

            Me.fgRAP.Select(0, 0, 0, 0)

            ' When Aufrufmodus is 3, Jahresweise is also called after fgRAP has been shown.
            If Aufrufmodus = 3 Then
                Call Jahresweise()
            End If

            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 6 Then 'Danach kommt Effektivzinstableau
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(6, 20)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)

            Me.fgEfftableau.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            Me.fgEfftableau.Select(0, 0, 0, 0)
            Exit Sub
        ElseIf Me.Combo6.SelectedIndex = 7 Then 'Danach kommt das Barwerttableau

            ' Index 7 clears the grid before delegating, so only the chosen routine's output
            ' appears. The discount rate BWzi is taken from GB_Diszins.
            Me.fgBarwerttableau.Clear()
            BWzi = GB_Diszins
            ' GB_combo5_index selects one of five present-value routines, each given fgeffzins,
            ' BWzi, Barwert and fgBarwerttableau. Only case 0 also receives vendwert, and only
            ' case 4 gets an extra 0 argument. Any other index leaves the grid empty.
            Select Case GB_combo5_index
                Case 0
                    Call BarwertPangVAlt(Me.fgeffzins, BWzi, "", 1, vendwert, Barwert, Me.fgBarwerttableau)
                Case 1
                    Call BarwertAIDBBAR(Me.fgeffzins, BWzi, "", 1, Barwert, Me.fgBarwerttableau)
                Case 2
                    Call BarwertISMABar(Me.fgeffzins, BWzi, "", 1, Barwert, Me.fgBarwerttableau)
                Case 3
                    Call BarwertPAngVNeuBar(Me.fgeffzins, BWzi, "", 1, Barwert, Me.fgBarwerttableau)
                Case 4
                    Call KlassikBarwert(Me.fgeffzins, BWzi, 0, "", 1, Barwert, Me.fgBarwerttableau)
            End Select

            ' Passes Barwert with 2 to runden once the chosen routine has returned.
            Call runden(Barwert, 2)
            Me.fgBarwerttableau.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            Me.fg.Location = New System.Drawing.Point(15000, 0)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(6, 20)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(15000, 0)

            Me.fgBarwerttableau.Select(0, 0, 0, 0)
            ' Puts the current row on the last row of the table so it is in focus.
            Me.fgBarwerttableau.Row = Me.fgBarwerttableau.Rows.Count - 1

            ' Highlights column 8 of the last row with the grid's style named yellow.
            Dim Cras As CellRange = Me.fgBarwerttableau.GetCellRange(Me.fgBarwerttableau.Rows.Count - 1, 8, Me.fgBarwerttableau.Rows.Count - 1, 8)
            Cras.Style = Me.fgBarwerttableau.Styles("yellow")
            Exit Sub

        ElseIf Me.Combo6.SelectedIndex = 9 Then 'Saniering
            ' Index 9 shows fgSt in the normal font with centred headers.
            Me.fg.Location = New System.Drawing.Point(15000, 20)
            Me.fgD.Location = New System.Drawing.Point(15000, 0)
            Me.fgV.Location = New System.Drawing.Point(15000, 0)
            Me.fgDis.Location = New System.Drawing.Point(15000, 0)
            Me.fgRAP.Location = New System.Drawing.Point(15000, 0)
            Me.fgEfftableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgBarwerttableau.Location = New System.Drawing.Point(15000, 0)
            Me.fgS.Location = New System.Drawing.Point(15000, 0)
            Me.fgSt.Location = New System.Drawing.Point(6, 20)
            Me.fgSt.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            Me.fgSt.Rows.Item(0).TextAlign = TextAlignEnum.CenterCenter
            Me.fgSt.Select(0, 0, 0, 0)
            ' As in the present-value view, the last row becomes current and its column 12 is
            ' highlighted with the yellow style.
            Me.fgSt.Row = Me.fgSt.Rows.Count - 1
            Dim Cras As CellRange = Me.fgSt.GetCellRange(Me.fgSt.Rows.Count - 1, 12, Me.fgSt.Rows.Count - 1, 12)
            Cras.Style = Me.fgSt.Styles("yellow")
        End If
Catch ex As Exception
    ' Any exception in any branch is only reported, never rethrown, so grid changes made before
    ' the failure remain in place.
    MsgBox("Fehler: " & ex.Message)
End Try

    End Sub
End Class
