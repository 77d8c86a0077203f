' Handles editing in the C1FlexGrid tables fgzins, fgstilg, fggebühr and fgrate. Each grid filters
' keystrokes by column, empties a row on Delete and passes the grid to sortiergrid. fgzins,
' fgstilg and fggebühr also check dates in column 1. The characters typed into the current cell
' are mirrored in the shared form field inhalt through zahl, which lets the KeyPressEdit handlers
' refuse a leading or second comma in amount columns; LeaveCell and LostFocus empty inhalt so each
' cell starts fresh. GotFocus turns the form's KeyPreview off and LostFocus turns it back on,
' while date errors are reported in TTs and marked with the "red" style, which Delete or a later
' valid date replaces with "white".
Imports System.Globalization
Imports C1.Win.C1FlexGrid


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Definieren Variablen"

#End Region
#Region "Funktionen PrüfListe"

    ''' <summary>
    ''' Delete empties the date and amount in columns 1 and 2 of the current row. It then gives the
    ''' whole row, from column 1 to the last column, the "white" style, which removes any "red" mark
    ''' left by a failed date, and hands the grid to sortiergrid. Row and Col are then set back to
    ''' the saved indices, so if sortiergrid moves rows, the cursor keeps its position, not its
    ''' entry.
    ''' </summary>
    Public Sub fgzins_Keydown(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgzins.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim zeile As Integer
            Dim Spalte As Integer
            zeile = fgzins.Row
            Spalte = fgzins.Col
            ' Moves the selection off the row before its cells are overwritten; zeile and Spalte
            ' restore it afterwards.
            fgzins.Select(1, 0, 0, 0)
            For i = 1 To 2
                fgzins.Item(zeile, i) = ""
            Next
            Dim r As C1.Win.C1FlexGrid.CellRange = fgzins.GetCellRange(zeile, 1, zeile, fgzins.Cols.Count - 1)
            r.Style = Me.fgzins.Styles("white")
            sortiergrid(fgzins, 1)
            fgzins.Row = zeile
            fgzins.Col = Spalte
        End If
    End Sub
    ''' <summary>
    ''' Filters characters while a cell is being edited. Column 1 (date) admits digits, '.', char
    ''' 127 and Backspace. Column 2 (amount) admits digits, ',', char 127 and Backspace, with at
    ''' most one comma and never as the first character. Other columns are not filtered. A refused
    ''' key is swallowed by setting Handled and clearing KeyChar.
    ''' </summary>
    Public Sub fgzins_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgzins.KeyPressEdit
        Dim locStrtoAsc, locLen As Integer
        Dim locAsc
        Try
            ' Create a variable to hold the value of the key pressed
            locAsc = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "."c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Then
                If Not (e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                ElseIf e.KeyChar = ","c Then
                    ' An empty inhalt means the comma would be the first character, so it is
                    ' refused.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    End If
                    locLen = Len(inhalt)
                    For locStrtoAsc = 0 To Len(inhalt) - 1
                        If inhalt.Substring(locStrtoAsc, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' While öffnenstart is set, keystrokes neither call ausblenden nor set datenänderung,
            ' so they don't count as a change to the data.
            If Not öffnenstart Then
                ausblenden()
                datenänderung = True
            End If
            ' The refusals in column 2 exit early and skip this call. Every other key reaches it,
            ' including those refused in the date column.
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message())
        End Try

    End Sub
    ''' <summary>
    ''' Emptying inhalt whenever the cursor leaves a cell makes the comma checks start over in the
    ''' next cell.
    ''' </summary>
    Private Sub fgzins_cellleave(sender As Object, e As System.EventArgs) Handles fgzins.LeaveCell
        inhalt = ""

    End Sub

    ''' <summary>
    ''' Leaving the grid clears the selection, gives key preview back to the form, resets inhalt and
    ''' passes the grid to sortiergrid for column 1. Tab page 2 then gets image 0 if row 1, column 1
    ''' holds text, and -1 (no image) if it is empty.
    ''' </summary>
    Private Sub fgzins_lostfocus(sender As Object, e As System.EventArgs) Handles fgzins.LostFocus
        fgzins.Select(0, 0, 0, 0)
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid(fgzins, 1)
        If fgzins.Item(1, 1) <> "" Then
            TabC.TabPages(2).ImageIndex = 0
        Else
            TabC.TabPages(2).ImageIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' After an edit in column 1, the text is parsed with Date.ParseExact against zulässig in the
    ''' current culture. On success the cell is rewritten as CStr of the parsed date, which is the
    ''' culture's default date form, TTs is cleared and the cell turns "white". On failure the cell
    ''' is emptied, TTs shows the message on a coloured background and the cell gets the "red"
    ''' style. An empty cell skips parsing and leaves TTs as it was.
    ''' </summary>
    Private Sub fgzins_cellchanged(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgzins.CellChanged
        If e.Col = 1 Then
            Try
                If Len(fgzins.Item(fgzins.Row, fgzins.Col)) > 0 Then
                    loctoParseExact = Date.ParseExact(fgzins.Item(fgzins.Row, fgzins.Col), zulässig, CultureInfo.CurrentCulture(), DateTimeStyles.None)
                    fgzins.Item(fgzins.Row, fgzins.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim r As C1.Win.C1FlexGrid.CellRange = fgzins.GetCellRange(fgzins.Row, fgzins.Col, fgzins.Row, fgzins.Col)
                    r.Style = Me.fgzins.Styles("white")
                End If
            Catch ex As Exception
                fgzins.Item(fgzins.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim r As C1.Win.C1FlexGrid.CellRange = fgzins.GetCellRange(fgzins.Row, e.Col, fgzins.Row, e.Col)
                r.Style = Me.fgzins.Styles("red")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' With KeyPreview off, form-level key handling does not see keys while the grid has focus;
    ''' LostFocus turns it back on.
    ''' </summary>
    Private Sub fgzins_gotfocus(sender As Object, e As System.EventArgs) Handles fgzins.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Same Delete handling as fgzins, except that columns 1 to 4 are emptied and column 5 is set
    ''' to False.
    ''' </summary>
    Public Sub fgstilg_Keydown(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgstilg.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim zeile As Integer
            Dim Spalte As Integer
            zeile = fgstilg.Row
            Spalte = fgstilg.Col
            fgstilg.Select(1, 0, 0, 0)
            For i = 1 To 4
                fgstilg.Item(zeile, i) = ""
            Next
            ' Column 5 receives a Boolean rather than an empty string.
            fgstilg.Item(zeile, 5) = False
            Dim r As C1.Win.C1FlexGrid.CellRange = fgstilg.GetCellRange(zeile, 1, zeile, fgstilg.Cols.Count - 1)
            r.Style = Me.fgstilg.Styles("white")
            sortiergrid(fgstilg, 1)
            fgstilg.Row = zeile
            fgstilg.Col = Spalte
        End If
    End Sub
    ''' <summary>
    ''' Columns 1 and 2 follow the same rules as in fgzins. Column 4 takes only digits, char 127 and
    ''' Backspace, and takes nothing at all while column 3 of that row reads "Einmalig". Refusals in
    ''' column 4 do not exit early, so those keys still reach zahl.
    ''' </summary>
    Public Sub fgstilg_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgstilg.KeyPressEdit
        Dim locStrtoAsc, locLen As Integer
        Dim locAsc
        Try
            ' Create a variable to hold the value of the key pressed
            locAsc = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "."c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Then
                If Not (e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                ElseIf e.KeyChar = ","c Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    End If
                    locLen = Len(inhalt)
                    For locStrtoAsc = 0 To Len(inhalt) - 1
                        If inhalt.Substring(locStrtoAsc, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        End If
                    Next
                End If
            ElseIf e.Col = 4 Then
                ' With "Einmalig" in column 3, fgstilg_cellchanged has already put "1" into column
                ' 4, and blocking typing keeps that value.
                If fgstilg.Item(e.Row, 3) = "Einmalig" Then
                    e.Handled = True
                    e.KeyChar = Nothing
                ElseIf Not (e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            End If
            If Not öffnenstart Then
                ausblenden()
                datenänderung = True
            End If
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message())
        End Try

    End Sub
    Private Sub fgstilg_cellleave(sender As Object, e As System.EventArgs) Handles fgstilg.LeaveCell
        inhalt = ""

    End Sub
    ''' <summary>
    ''' Runs only while EditorAn is set. Column 1 gets the same date check as fgzins. A change in
    ''' column 3 keeps column 4 consistent: "Einmalig" forces it to "1", and any other value empties
    ''' it if it holds "1". Example: switching a row away from "Einmalig" turns its "1" into "", so
    ''' a count has to be entered, while a "3" would stay.
    ''' </summary>
    Private Sub fgstilg_cellchanged(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgstilg.CellChanged
        If EditorAn Then
            If e.Col = 1 Then
                Try
                    If Len(fgstilg.Item(fgstilg.Row, fgstilg.Col)) > 0 Then
                        loctoParseExact = Date.ParseExact(fgstilg.Item(fgstilg.Row, fgstilg.Col), zulässig, CultureInfo.CurrentCulture(), DateTimeStyles.None)
                        fgstilg.Item(fgstilg.Row, fgstilg.Col) = CStr(loctoParseExact)
                        TTs.Text = ""
                        TTs.BackColor = Color.Empty
                        Dim r As C1.Win.C1FlexGrid.CellRange = fgstilg.GetCellRange(fgstilg.Row, fgstilg.Col, fgstilg.Row, fgstilg.Col)
                        r.Style = Me.fgstilg.Styles("white")
                    End If
                Catch ex As Exception
                    fgstilg.Item(fgstilg.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"
                    Dim r As C1.Win.C1FlexGrid.CellRange = fgstilg.GetCellRange(fgstilg.Row, e.Col, fgstilg.Row, e.Col)
                    r.Style = Me.fgstilg.Styles("red")
                End Try
            ElseIf e.Col = 3 Then
                If fgstilg.Item(e.Row, 3) = "Einmalig" Then
                    fgstilg.Item(e.Row, 4) = "1"
                ElseIf fgstilg.Item(e.Row, 4) = "1" Then
                    fgstilg.Item(e.Row, 4) = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as fgzins_lostfocus, but the image goes on tab page 1.
    ''' </summary>
    Private Sub fgstilg_lostfocus(sender As Object, e As System.EventArgs) Handles fgstilg.LostFocus
        fgstilg.Select(0, 0, 0, 0)
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid(fgstilg, 1)
        If fgstilg.Item(1, 1) <> "" Then
            TabC.TabPages(1).ImageIndex = 0
        Else
            TabC.TabPages(1).ImageIndex = -1
        End If
    End Sub
    Private Sub fgstilg_gotfocus(sender As Object, e As System.EventArgs) Handles fgstilg.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Same Delete handling as fgzins, except that columns 1 to 4 are emptied and column 5 is set
    ''' to False.
    ''' </summary>
    Public Sub fggebühr_Keydown(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fggebühr.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim zeile As Integer
            Dim Spalte As Integer
            zeile = fggebühr.Row
            Spalte = fggebühr.Col
            fggebühr.Select(1, 0, 0, 0)
            For i = 1 To 4
                fggebühr.Item(zeile, i) = ""
            Next
            fggebühr.Item(zeile, 5) = False
            Dim r As C1.Win.C1FlexGrid.CellRange = fggebühr.GetCellRange(zeile, 1, zeile, fggebühr.Cols.Count - 1)
            r.Style = Me.fggebühr.Styles("white")
            sortiergrid(fggebühr, 1)
            fggebühr.Row = zeile
            fggebühr.Col = Spalte
        End If
    End Sub
    ''' <summary>
    ''' Column 1 follows the date rules of fgzins, but the amount with its single non-leading comma
    ''' is typed in column 3 here. Column 2 and every other column accept any key.
    ''' </summary>
    Public Sub fggebühr_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fggebühr.KeyPressEdit
        Dim locStrtoAsc, locLen As Integer
        Dim locAsc
        Try
            ' Create a variable to hold the value of the key pressed
            locAsc = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "."c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 3 Then
                If Not (e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                ElseIf e.KeyChar = ","c Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    End If
                    locLen = Len(inhalt)
                    For locStrtoAsc = 0 To Len(inhalt) - 1
                        If inhalt.Substring(locStrtoAsc, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If Not öffnenstart Then
                ausblenden()
                datenänderung = True
            End If
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message())
        End Try

    End Sub
    Private Sub fggebühr_cellleave(sender As Object, e As System.EventArgs) Handles fggebühr.LeaveCell
        inhalt = ""

    End Sub
    ''' <summary>
    ''' Same date check as fgzins_cellchanged. Unlike in fgstilg, it does not depend on EditorAn.
    ''' </summary>
    Private Sub fggebühr_cellchanged(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fggebühr.CellChanged
        If e.Col = 1 Then
            Try
                If Len(fggebühr.Item(fggebühr.Row, fggebühr.Col)) > 0 Then
                    loctoParseExact = Date.ParseExact(fggebühr.Item(fggebühr.Row, fggebühr.Col), zulässig, CultureInfo.CurrentCulture(), DateTimeStyles.None)
                    fggebühr.Item(fggebühr.Row, fggebühr.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim r As C1.Win.C1FlexGrid.CellRange = fggebühr.GetCellRange(fggebühr.Row, fggebühr.Col, fggebühr.Row, fggebühr.Col)
                    r.Style = Me.fggebühr.Styles("white")
                End If
            Catch ex As Exception
                fggebühr.Item(fggebühr.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim r As C1.Win.C1FlexGrid.CellRange = fggebühr.GetCellRange(fggebühr.Row, e.Col, fggebühr.Row, e.Col)
                r.Style = Me.fggebühr.Styles("red")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same as fgzins_lostfocus, but the image goes on tab page 3.
    ''' </summary>
    Private Sub fggebühr_lostfocus(sender As Object, e As System.EventArgs) Handles fggebühr.LostFocus
        fggebühr.Select(0, 0, 0, 0)
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid(fggebühr, 1)
        If fggebühr.Item(1, 1) <> "" Then
            TabC.TabPages(3).ImageIndex = 0
        Else
            TabC.TabPages(3).ImageIndex = -1
        End If
    End Sub
    Private Sub fggebühr_gotfocus(sender As Object, e As System.EventArgs) Handles fggebühr.GotFocus
        Me.KeyPreview = False
    End Sub
#End Region
#Region "Funktionen Grid ZinsenTilgung"
    ''' <summary>
    ''' Same Delete handling as fgzins, except that columns 1 to 3 are emptied and column 4 is set
    ''' to False.
    ''' </summary>
    Public Sub fgrate_Keydown(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgrate.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim zeile As Integer
            Dim Spalte As Integer
            zeile = fgrate.Row
            Spalte = fgrate.Col
            fgrate.Select(1, 0, 0, 0)
            For i = 1 To 3
                fgrate.Item(zeile, i) = ""
            Next
            fgrate.Item(zeile, 4) = False
            Dim r As C1.Win.C1FlexGrid.CellRange = fgrate.GetCellRange(zeile, 1, zeile, fgrate.Cols.Count - 1)
            r.Style = Me.fgrate.Styles("white")
            sortiergrid(fgrate, 1)
            fgrate.Row = zeile
            fgrate.Col = Spalte
        End If
    End Sub

    ''' <summary>
    ''' Same character rules as fgzins: date characters in column 1 and one non-leading comma in
    ''' column 2.
    ''' </summary>
    Public Sub fgrate_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgrate.KeyPressEdit
        Dim locStrtoAsc, locLen As Integer
        Dim locAsc
        Try
            ' Create a variable to hold the value of the key pressed
            locAsc = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "."c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Then
                If Not (e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                ElseIf e.KeyChar = ","c Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    End If
                    locLen = Len(inhalt)
                    For locStrtoAsc = 0 To Len(inhalt) - 1
                        If inhalt.Substring(locStrtoAsc, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If Not öffnenstart Then
                ausblenden()
                datenänderung = True
            End If
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message())
        End Try

    End Sub
    ''' <summary>
    ''' Keeps the ByRef string in step with the editor. A key with code 8 (Backspace) removes the
    ''' last character if there is one, and any other key, including char 127, is appended. The
    ''' parameter inhalt shadows the form field of the same name; the callers here pass that field,
    ''' so the field itself is updated. Example: "12," followed by Backspace becomes "12", and a
    ''' comma can then be typed again.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            End If
        Else
            inhalt = inhalt & e
        End If
    End Sub

#End Region
End Class
