Partial Public Class Form1

    ''' <summary>
    ''' Profi calculation of the instalment credit: fills fg, fgErgebnisKurz, fgR and fgRAP.
    ''' </summary>
    Private Sub rechnenRKredit()
        Throw New NotImplementedException("Issue 6: instalment credit calculation (rechnenRKredit)")
    End Sub

    ''' <summary>
    ''' Present value of the schedule at the caller's rate Abzi, method AIDB.
    ''' </summary>
    Private Sub Barwert_Berechnen()
        Dim c As C1.Win.C1FlexGrid.CellRange
        fgBarwerttableau.Clear()
        BWZi = Abzi
        BarwertAIDBBAR(fgeffzins, BWZi, "", 1, Barwert, fgBarwerttableau)
        runden(Barwert, 2)
        fgBarwerttableau.Row = fgBarwerttableau.Rows.Count - 1
        c = fgBarwerttableau.GetCellRange(fgBarwerttableau.Rows.Count - 1, 8, fgBarwerttableau.Rows.Count - 1, 8)
        c.Style = fgBarwerttableau.Styles("yellow")
    End Sub

    ''' <summary>
    ''' A new choice of the value to solve for makes the shown result stale.
    ''' </summary>
    Private Sub ComboN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboN.SelectedIndexChanged
        GroupBoxE1.Visible = False
    End Sub
End Class
