' Copies a schedule grid fgZ into a target grid fg, column by column. One variant fills columns 25
' to 28; the other fills type codes in column 3 and negated interest in columns 15 and 19.
Partial Public Module Module2

    Public Sub ZinsstaffelKreditübertragung(ByVal fgZ As C1.Win.C1FlexGrid.C1FlexGrid, ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Wertzuwachs As Boolean)
        ' Row counts are matched first, and the loop starts at 1, which skips header row 0.
        fg.Rows.Count = fgZ.Rows.Count
        For i As Integer = 1 To fgZ.Rows.Count - 1
            fg(i, 2) = fgZ(i, 1)
            fg(i, 4) = fgZ(i, 7)
            ' The sign of column 4 picks the target column. For example, -500 gives fg(i,6)=500,
            ' and 0 writes neither column and leaves column 3 untouched.
            If fgZ(i, 4) > 0 Then
                fg(i, 3) = 9 : fg(i, 5) = fgZ(i, 4)
            ElseIf fgZ(i, 4) < 0 Then
                fg(i, 3) = 9 : fg(i, 6) = -fgZ(i, 4)
            End If
            fg(i, 25) = fgZ(i, 2)
            If Wertzuwachs Then
                fg(i, 26) = fgZ(i, 20)
            Else
                fg(i, 27) = fgZ(i, 20)
            End If
            fg(i, 28) = fgZ(i, 21)
        Next
        ' The last row's column 28 is zeroed after the copy.
        fg(fg.Rows.Count - 1, 28) = 0
    End Sub

    Public Sub ZinsstaffelRatenkreditKreditübertragung(ByVal fgZ As C1.Win.C1FlexGrid.C1FlexGrid, ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.Count = fgZ.Rows.Count
        For i As Integer = 1 To fgZ.Rows.Count - 1
            fg(i, 2) = fgZ(i, 1)
            fg(i, 4) = fgZ(i, 7)
            fg(i, 15) = -fgZ(i, 20)
            ' Code 6 is the default. For example, fgZ(i,4)=1000 sets code 2 and writes 1000 to
            ' columns 5 and 11.
            fg(i, 3) = 6

            If fgZ(i, 4) > 0 Then
                fg(i, 3) = 2 : fg(i, 5) = fgZ(i, 4) : fg(i, 11) = fgZ(i, 4)
            ElseIf fgZ(i, 4) < 0 Then
                fg(i, 3) = 1 : fg(i, 6) = -fgZ(i, 4)
            End If

            fg(i, 8) = fgZ(i, 2)
            fg(i, 15) = -fgZ(i, 20) 'Zinsen
            fg(i, 19) = -fgZ(i, 21)
        Next

    End Sub
End Module
