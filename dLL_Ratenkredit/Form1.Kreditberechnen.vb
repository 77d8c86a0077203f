' Runs a Ratenkredit calculation and fills the result grids, and folds the rows of fg into one row
' per calendar year in fgD. AktivenKreditberechnen calls datencheckRKredit, then, only if datenok
' is True, calls rechnenRKredit, ergebniskurz(fg), einblenden and ergebnisanzeige in that order.
' Jahresweise reads the dates in column 2 of fg and sums the amount columns per year. Both methods
' share form state such as j, i, Knotenindex and fehlertext, and show fehlertext in TTs when an
' exception occurs.
Imports C1.Win.C1FlexGrid


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The Finally block also runs on the early Exit Sub when datenok is False, so the wait cursor
    ''' is always reset.
    ''' </summary>
    Public Sub AktivenKreditberechnen()
        Try
            Cursor = Cursors.WaitCursor

            datencheckRKredit()
            ' Kopfzeile and Rechenart are set before datenok is tested, so they change even when
            ' validation rejects the input.
            Kopfzeile = "Ratenkredit " & RKreditbezeichnung.Text
            Rechenart = 4
            If datenok = False Then Exit Sub

            Tableauart = 0
            GroupBox2.Text = Groupname

            ' X = 15000 pushes fggestilgplan out of the visible area, and fg takes its place at
            ' (6, 25).
            fggestilgplan.Location = New System.Drawing.Point(15000, 0)
            fg.Location = New System.Drawing.Point(6, 25)

            Combo6.Select()
            rechnenRKredit()
            ergebniskurz(fg)
            If Combo6.SelectedIndex <> 0 Then Combo6.SelectedIndex = 0
            einblenden()
            ergebnisanzeige()

            Cursor = Cursors.Default
            ToolStrip1.Focus()
        Catch
            TTs.Text = fehlertext

        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Public Sub Jahresweise()
        Try
            fgD.Clear()
            ' Copying fg's row count is enough because there can never be more year rows than
            ' input rows; the surplus is trimmed at the end.
            fgD.Rows.Count = fg.Rows.Count
            fgD.Cols.Count = fg.Cols.Count
            fgD.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgD.SetData(0, 2, "Jahr")
            fgD.SetData(0, 3, "Kennung")
            fgD.SetData(0, 4, "Beschreibung")

            fgD.SetData(0, 5, "Zahlung")
            fgD.SetData(0, 6, "Auszahlung")
            fgD.SetData(0, 7, "Disagio")
            fgD.SetData(0, 8, "Gebühren")
            fgD.SetData(0, 9, "Zins")
            fgD.SetData(0, 10, "S-Tilgung")
            fgD.SetData(0, 11, "Tilgung")
            fgD.SetData(0, 12, "kum.Zahlungen")
            fgD.SetData(0, 13, "Restschuld 1")
            fgD.SetData(0, 14, "Tage bis t+1")
            fgD.SetData(0, 15, "Zinsen")
            fgD.SetData(0, 16, "Restschuld 2")
            fgD.SetData(0, 17, "Zinsen t+1")
            fgD.SetData(0, 18, "kum. Zinsen")
            fgD.SetData(0, 19, "Restschuld")
            fgD.SetData(0, 25, "Gebühren")
            fgD.SetData(0, 26, "Wertzuwachs")
            fgD.SetData(0, 27, "Zinsen")
            fgD.SetData(0, 28, "Guthaben")

            ' j is the fgD row of the year being filled; row 1 of fg seeds it directly so the loop
            ' can compare each row with its predecessor.
            j = 1
            fgD.SetData(j, 2, Year(fg.GetData(1, 2)))
            fgD.SetData(j, 5, fg.GetData(1, 5))
            fgD.SetData(j, 6, fg.GetData(1, 6))
            fgD.SetData(j, 7, fg.GetData(1, 7))
            fgD.SetData(j, 8, fg.GetData(1, 8))
            fgD.SetData(j, 10, fg.GetData(1, 10))
            fgD.SetData(j, 11, fg.GetData(1, 11))
            fgD.SetData(j, 15, fg.GetData(1, 15))
            fgD.SetData(j, 19, fg.GetData(1, 19))
            fgD.SetData(j, 25, fg.GetData(1, 25))
            fgD.SetData(j, 26, fg.GetData(1, 26))
            fgD.SetData(j, 27, fg.GetData(1, 27))
            fgD.SetData(j, 28, fg.GetData(1, 28))

            For i = 2 To fg.Rows.Count - 1
                ' Only consecutive rows are grouped. For dates 15.03.2020, 15.09.2020 and
                ' 15.03.2021, the first two rows are summed into fgD row 1, and the third opens
                ' fgD row 2.
                If Year(fg.GetData(i, 2)) = Year(CType(fg.GetData(i - 1, 2), Date)) Then
                    fgD.SetData(j, 2, Year(fg.GetData(i, 2)))
                    fgD.SetData(j, 5, fgD.GetData(j, 5) + fg.GetData(i, 5))
                    fgD.SetData(j, 6, fgD.GetData(j, 6) + fg.GetData(i, 6))
                    fgD.SetData(j, 7, fgD.GetData(j, 7) + fg.GetData(i, 7))
                    fgD.SetData(j, 8, fgD.GetData(j, 8) + fg.GetData(i, 8))
                    fgD.SetData(j, 10, fgD.GetData(j, 10) + fg.GetData(i, 10))
                    fgD.SetData(j, 11, fgD.GetData(j, 11) + fg.GetData(i, 11))
                    fgD.SetData(j, 15, fgD.GetData(j, 15) + fg.GetData(i, 15))
                    ' Columns 19 and 28 take the value of the latest row in the year instead of a
                    ' sum, so each year shows its closing balance.
                    fgD.SetData(j, 19, fg.GetData(i, 19))
                    fgD.SetData(j, 25, fgD.GetData(j, 25) + fg.GetData(i, 25))
                    fgD.SetData(j, 26, fgD.GetData(j, 26) + fg.GetData(i, 26))
                    fgD.SetData(j, 27, fgD.GetData(j, 27) + fg.GetData(i, 27))
                    fgD.SetData(j, 28, fg.GetData(i, 28))

                Else
                    ' A year change opens a new fgD row, which starts from the current row's
                    ' values.
                    j += 1
                    fgD.SetData(j, 2, Year(fg.GetData(i, 2)))
                    fgD.SetData(j, 5, fg.GetData(i, 5))
                    fgD.SetData(j, 6, fg.GetData(i, 6))
                    fgD.SetData(j, 7, fg.GetData(i, 7))
                    fgD.SetData(j, 8, fg.GetData(i, 8))
                    fgD.SetData(j, 10, fg.GetData(i, 10))
                    fgD.SetData(j, 11, fg.GetData(i, 11))
                    fgD.SetData(j, 15, fg.GetData(i, 15))
                    fgD.SetData(j, 19, fg.GetData(i, 19))
                    fgD.SetData(j, 25, fg.GetData(i, 25))
                    fgD.SetData(j, 26, fg.GetData(i, 26))
                    fgD.SetData(j, 27, fg.GetData(i, 27))
                    fgD.SetData(j, 28, fg.GetData(i, 28))


                End If
            Next i


            fgD.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
            ' Every column is hidden first. Only the columns for the current Knotenindex range are
            ' then widened: for Knotenindex 3, columns 2, 5, 6, 7, 8, 11, 15 and 19; for 7,
            ' columns 2, 5 and 6; for 12, columns 2, 5, 6, 25, 26 and 28.
            For i = 0 To fgD.Cols.Count - 1
                fgD.Cols(i).Width = 0
            Next i

            fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter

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

            ElseIf Knotenindex >= 5 And Knotenindex <= 9 Then
                fgD.Cols(2).Width = 80
                fgD.Cols(5).Width = 80
                fgD.Cols(6).Width = 80
                fgD.Width = 265
            Else
                fgD.Cols(2).Width = 80
                fgD.Cols(5).Width = 80
                fgD.Cols(6).Width = 80
                fgD.Cols(25).Width = 80
                fgD.Cols(26).Width = 80
                fgD.Cols(28).Width = 80
                fgD.Width = 505
            End If

            ' The format starts at column 5, so the year in column 2 keeps its plain display.
            For i = 5 To fgD.Cols.Count - 1
                fgD.Cols(i).Format = "##,##0.00"
            Next i

            ' Trims fgD to the header plus the used year rows; three input rows spanning two years
            ' give j = 2 and three rows.
            fgD.Rows.Count = j + 1

        Catch
            TTs.Text = fehlertext

        End Try

    End Sub

End Class
