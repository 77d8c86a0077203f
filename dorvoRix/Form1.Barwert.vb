' Computes a present value (Barwert) into fgBarwerttableau by passing the rate grid fgeffzins, the
' rate BWzi and the shared Barwert variable to one of five routines chosen by GB_combo5_index.
' Barwert is then passed to runden, the present-value grid is moved into view while the other
' result grids are pushed off-screen, and column 8 of its last row gets the "yellow" style.
Imports System
Imports System.Data
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports Microsoft.VisualBasic
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1FlexGrid.Framework

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region

    Private Sub Barwert_Berechnen()
        ' Cleared first so rows left by an earlier run cannot mix with the table the routine
        ' builds.
        fgBarwerttableau.Clear()
        BWzi = Abzi
        Dim c As C1.Win.C1FlexGrid.CellRange

        '-------------------------------------------------------------
        '0 - Barwertmodel1 10kg Inkasso (Pangalos/Barwert)
        '1 - Barwertmodel2  ,50%VoE    (AI/DBB/BARWERT) 
        '2 - Barwertmodel3                 (ISMA/Barwert)
        '3 - Barwertmodel4  ,15% Inkasso     (Pangalos mit Folgeraute)
        '4 - Klassik Barwertmodul über die U-Formel
        '------------------------------------------------------------

        GB_combo5_index = 1

        ' The index is set to 1 just above, so BarwertAIDBBAR is the branch taken on every call.
        Select Case GB_combo5_index
            Case 0
                Call BarwertPangVAlt(fgeffzins, BWzi, "", 1, vendwert, Barwert, fgBarwerttableau)

            Case 1
                Call BarwertAIDBBAR(fgeffzins, BWzi, "", 1, Barwert, fgBarwerttableau)

            Case 2
                Call BarwertISMABar(fgeffzins, BWzi, "", 1, Barwert, fgBarwerttableau)

            Case 3
                Call BarwertPAngVNeuBar(fgeffzins, BWzi, "", 1, Barwert, fgBarwerttableau)

            Case 4
                Call KlassikBarwert(fgeffzins, CSng(BWzi), 0, "", 1, Barwert, fgBarwerttableau)
        End Select

        runden(Barwert, 2)

        fgBarwerttableau.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)
        ' An x of 15000 moves these grids far past the form's visible area instead of hiding them;
        ' only fgBarwerttableau sits at (6, 20).
        fg.Location = New System.Drawing.Point(15000, 0)
        fgD.Location = New System.Drawing.Point(15000, 0)
        fgV.Location = New System.Drawing.Point(15000, 0)
        fgDis.Location = New System.Drawing.Point(15000, 0)
        fgEfftableau.Location = New System.Drawing.Point(15000, 0)
        fgBarwerttableau.Location = New System.Drawing.Point(6, 20)
        fgRAP.Location = New System.Drawing.Point(15000, 0)
        fgS.Location = New System.Drawing.Point(15000, 0)
        fgSt.Location = New System.Drawing.Point(15000, 0)


        fgBarwerttableau.Select(0, 0, 0, 0)
        fgBarwerttableau.Row = fgBarwerttableau.Rows.Count - 1
        c = fgBarwerttableau.GetCellRange(fgBarwerttableau.Rows.Count - 1, 8, fgBarwerttableau.Rows.Count - 1, 8)
        c.Style = fgBarwerttableau.Styles("yellow")

    End Sub

End Class
