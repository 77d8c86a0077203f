' Shows one of several result grids according to BerechnenAktion and handles keyboard input in the
' credit entry grid fgRKredit. ergebnisanzeige labels the header row of fg, moves the chosen grid
' to the display position and pushes the others aside. Depending on the mode it also sets widths
' and formats, merges fg rows by date into fgS, or calls Jahresweise or Barwertberechnung. The
' fgRKredit key handlers filter keys per column and keep the shared string inhalt in step through
' zahl; the comma check reads that string.
Imports dLL_Ratenkredit.Module1
Imports dLL_Ratenkredit.Module2
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Header labels are written on every call before any case runs, so a mode that renames columns
    ''' only changes them until the next call. Columns 20 to 24 get no label here. Any exception is
    ''' caught and shown as fehlertext in TTs instead of being passed on.
    ''' </summary>
    Sub ergebnisanzeige()
        Try
            'ergebnisse in datagrid übertragen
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
            fg(0, 25) = "Gebühren"
            fg(0, 26) = "Wertzuwachs"
            fg(0, 27) = "Zinsen"
            fg(0, 28) = "Kontostand"
            fg(0, 29) = "Darlehensart"
            ' Each case puts exactly one grid at (6, 25) and moves every other grid to x 15000. A
            ' BerechnenAktion value not listed here leaves the layout unchanged. Case 4 only
            ' positions fgEfftableau; its content is not filled here.
            Select Case BerechnenAktion
                Case 1
                    fg.Location() = New Point(6, 25)
                    fgD.Location() = New Point(15000, 0)
                    fgS.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(15000, 0)
                    fgEfftableau.Location() = New Point(15000, 0)
                    fgBarwerttableau.Location() = New Point(15000, 0)
                    fg.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                    ' All widths are set to zero first, then only the nine columns below are
                    ' reopened. Columns 3, 9, 10, 12 to 14, 16 to 18 and 20 onward stay hidden.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols(2).Width = 80
                    fg.Cols(4).Width = 80
                    fg.Cols(5).Width = 80
                    fg.Cols(6).Width = 80
                    fg.Cols(7).Width = 80
                    fg.Cols(8).Width = 80
                    fg.Cols(11).Width = 80
                    fg.Cols(15).Width = 80
                    fg.Cols(19).Width = 80
                    fg.Width = 745
                    ' The format covers every column from 5 to the last, including the hidden
                    ' ones.
                    For i = 5 To fg.Cols.Count - 1
                        fg.Cols(i).Format = "##,##0.00"
                    Next

                    'Jahreswerte
                    If Aufrufmodus <> 0 Then
                        Jahresweise()
                    End If
                Case 12
                    'soll
                    fgS.Location() = New Point(6, 25)
                    fgD.Location() = New Point(15000, 0)
                    fg.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(15000, 0)
                    fgEfftableau.Location() = New Point(15000, 0)
                    fgBarwerttableau.Location() = New Point(15000, 0)
                    fgS.Clear()
                    ' fg's row count is an upper bound, because merging can only reduce the number
                    ' of rows; the surplus is cut off after the loop.
                    fgS.Rows.Count = fg.Rows.Count
                    fgS.Cols.Count = 10
                    fgS.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                    fgS.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fgS(0, 1) = "Datum"
                    fgS(0, 2) = "Beschreibung"
                    fgS(0, 3) = "Zahlung"
                    fgS(0, 4) = "Auszahlung"
                    fgS(0, 5) = "Disagio"
                    fgS(0, 6) = "Gebühren"
                    fgS(0, 7) = "Tilgung"
                    fgS(0, 8) = "Zinsen"
                    fgS(0, 9) = "Restschuld"
                    ' j is the target row in fgS. fg row 1 always opens fgS row 1. Each later row
                    ' opens a new fgS row only when its date in fg column 2 differs from the row
                    ' above. Only neighbouring rows with equal dates are merged. Example: dates A,
                    ' A, B give j = 1, 1, 2, so fgS row 1 sums both A rows and row 2 holds B.
                    j = 0
                    For i = 1 To fg.Rows.Count - 1
                        If i > 1 Then
                            If fg(i - 1, 2) <> fg(i, 2) Then
                                j = j + 1                                  'solldaten verdichten
                            End If
                        Else
                            j = j + 1
                        End If
                        fgS(j, 1) = fg(i, 2)
                        ' Descriptions are joined with a leading space, and fg columns 5, 6, 7, 8,
                        ' 11 and 15 are added into fgS columns 3 to 8. fgS was cleared above, so
                        ' each group starts from empty cells.
                        fgS(j, 2) = fgS(j, 2) + " " + fg(i, 4)
                        fgS(j, 3) += fg(i, 5)
                        fgS(j, 4) += fg(i, 6)
                        fgS(j, 5) += fg(i, 7)
                        fgS(j, 6) += fg(i, 8)
                        fgS(j, 7) += fg(i, 11)
                        fgS(j, 8) += fg(i, 15)
                        ' The balance is overwritten, not summed, so the last fg row of a date
                        ' group supplies the Restschuld.
                        fgS(j, 9) = fg(i, 19)
                    Next
                    ' j now equals the number of date groups, so this drops the unused rows sized
                    ' in advance.
                    fgS.Rows.Count = j + 1

                    ' Column 0 and the joined description in column 2 are hidden; only the date
                    ' and the amounts show.
                    fgS.Cols(0).Width = 0
                    fgS.Cols(1).Width = 70
                    fgS.Cols(2).Width = 0

                    For i = 3 To fgS.Cols.Count - 1
                        fgS.Cols(i).Width = 100
                    Next

                    fgS.Width = 795
                    For i = 3 To fgS.Cols.Count - 1
                        fgS.Cols(i).Format = "##,##0.00"
                    Next
                    ' Moves the selection to the top-left header cell.
                    fgS.Select(0, 0, 0, 0)

                Case 11
                    fg.Location() = New Point(6, 25)
                    fgD.Location() = New Point(15000, 0)
                    fgS.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(15000, 0)
                    fgEfftableau.Location() = New Point(15000, 0)
                    fgBarwerttableau.Location() = New Point(15000, 0)

                    ' This mode shows many more columns, hence the smaller font and the wider grid
                    ' below.
                    fg.Font = New Font("Arial", 6.75, FontStyle.Regular, GraphicsUnit.Point, 0)
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = fg.Cols(i).Width
                    Next
                    ' Grid mit "neuem" Inhalt füllen
                    For i = 0 To fg.Rows.Count - 1
                        For j = 1 To fg.Cols.Count - 1
                            fg(i, j) = fg(i, j)
                        Next
                    Next

                    ' Overrides two labels set at the top of the method. The next call writes them
                    ' back.
                    fg(0, 11) = "Tilgungs-Verr"
                    fg(0, 15) = "Zins-Verr."
                    ' Columns 3 to 19 start at 60. The settings below then hide columns 0, 1, 3,
                    ' 13, 16 and everything from 20 on.
                    For i = 3 To 19
                        fg.Cols(i).Width = 60
                    Next
                    fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols(0).Width = 0
                    fg.Cols(2).Width = 55
                    fg.Cols(1).Width = 0
                    fg.Cols(3).Width = 0
                    fg.Cols(9).Width = 30
                    fg.Cols(12).Width = 70
                    fg.Cols(13).Width = 0
                    fg.Cols(16).Width = 0
                    For i = 20 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Width = 900
                    ' Unlike case 1, the number format stops at column 19.
                    For i = 5 To 19
                        fg.Cols(i).Format = "##,##0.00"
                    Next
                Case 10
                    fgD.Location() = New Point(6, 25)
                    fg.Location() = New Point(15000, 0)
                    fgS.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(15000, 0)
                    fgEfftableau.Location() = New Point(15000, 0)
                    fgBarwerttableau.Location() = New Point(15000, 0)

                    ' Called here without the Aufrufmodus check used in cases 1 and 3.
                    Jahresweise()
                Case 4

                    fgEfftableau.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                    fgEfftableau.Location() = New Point(6, 25)
                    fg.Location() = New Point(15000, 0)
                    fgS.Location() = New Point(15000, 0)
                    fgD.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(15000, 0)
                    fgBarwerttableau.Location() = New Point(15000, 0)

                    fgEfftableau.Select(0, 0, 0, 0)
                Case 5
                    ' The present-value table is computed before the grid is shown.
                    Barwertberechnung()
                    fgBarwerttableau.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                    fgBarwerttableau.Location() = New Point(6, 25)
                    fg.Location() = New Point(15000, 0)
                    fgS.Location() = New Point(15000, 0)
                    fgD.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(15000, 0)
                    fgEfftableau.Location() = New Point(15000, 0)

                    fgBarwerttableau.Select(0, 0, 0, 0)
                Case 3
                    fgBarwerttableau.Location() = New Point(15000, 0)
                    fg.Location() = New Point(15000, 0)
                    fgS.Location() = New Point(15000, 0)
                    fgD.Location() = New Point(15000, 0)
                    fgRAP.Location() = New Point(6, 25)
                    fgEfftableau.Location() = New Point(15000, 0)
                    fgRAP.Select(0, 0, 0, 0)
                    ' The yearly view for this mode is built only when Aufrufmodus is 3.
                    If Aufrufmodus = 3 Then
                        Jahresweise()
                    End If
            End Select

        Catch
            TTs.Text = fehlertext
        End Try


    End Sub

#Region "Edit"
    ''' <summary>
    ''' While the grid has focus, the form no longer sees key events before the control does.
    ''' </summary>
    Private Sub fgzins_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        KeyPreview = False
    End Sub

#End Region

#Region "Eingabe"

    ''' <summary>
    ''' Backspace (code 8) removes the last character of inhalt; an already empty inhalt is left as
    ''' it is. Every other character is appended, including code 127 and code 0.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Dim l As Integer

        If Asc(e) = 8 Then    'löschen
            l = Len(inhalt)
            If l > 0 Then inhalt = inhalt.Substring(0, l - 1)
        Else
            inhalt = inhalt & e
        End If
    End Sub
    ''' <summary>
    ''' Delete clears columns 1 to 5 of the current row. It then resets the "white" style from that
    ''' row to the last row, and calls sortiergrid with the grid and 1.
    ''' </summary>
    Sub fgRKredit_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgRKredit.KeyDown
        If e.KeyCode = Keys.Delete Then
            For i = 1 To 5
                fgRKredit(fgRKredit.Row(), i) = ""
            Next
            fgRKredit.GetCellRange(fgRKredit.Row(), 1, fgRKredit.Rows.Count - 1, fgRKredit.Cols.Count - 1).Style = fgRKredit.Styles("white")
            sortiergrid(fgRKredit, 1)
        End If
    End Sub


    ''' <summary>
    ''' A rejected key is cancelled by setting Handled and replacing KeyChar with code 0. Column 1
    ''' accepts digits and '.'. Column 2 accepts digits and one comma. Column 4 accepts digits
    ''' unless column 3 reads "Einmalig". Column 5 accepts nothing. Backspace and code 127 pass in
    ''' columns 1, 2 and 4, and other columns are not filtered.
    ''' </summary>
    Sub fgRKredit_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgRKredit.KeyPressEdit
        Try


            If e.Col = 1 Then
                If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled() = True
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 2 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                    Exit Sub
                ElseIf e.KeyChar = "," Then
                    ' inhalt is the text collected by zahl at the end of this handler. A comma is
                    ' refused as the first character or when inhalt already holds one. Example:
                    ' inhalt "12" accepts a comma and becomes "12,"; the next comma is refused.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If
                    Dim zz As Integer
                    For zz = 0 To Len(inhalt) - 1
                        If inhalt.Substring(zz, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next
                End If
            ElseIf e.Col = 4 Then
                If fgRKredit(e.Row, 3) = "Einmalig" Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                ElseIf Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 5 Then
                e.Handled = True
                e.KeyChar = Chr(0)
            End If
            ' Outside the opening phase every key that reaches this point calls ausblenden and
            ' sets datenänderung, rejected keys in columns 1, 4 and 5 included. Column 2
            ' rejections leave the handler before this.
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            ' For keys rejected in columns 1, 4 and 5, KeyChar is already code 0 here, so that
            ' character is what gets appended to inhalt.
            zahl(inhalt, e.KeyChar)

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

#End Region

End Class
