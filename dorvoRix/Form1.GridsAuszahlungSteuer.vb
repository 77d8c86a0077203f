' Validates keyboard input for four grids (fgrate, fgAusz, fgWZins, fgSteu) and the loan text
' fields, and keeps each grid's tab icon and the form's change flag current. Each KeyPressEdit
' handler filters keys by column, then sets datenänderung, calls ausblenden and passes the key to
' zahl together with the shared buffer inhalt. LeaveCell and LostFocus reset inhalt to empty.
' CellChanged handlers check dates or years, colour the cell and report errors in TTs. Each grid
' turns the form's KeyPreview off on GotFocus and back on on LostFocus, where it also re-sorts
' (except fgWZins) and updates its tab icon.
Imports C1.C1Pdf
Imports Microsoft.Win32
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Globalization


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklarationen u. Sourcen für Sortierfunktion"

    ''' <summary>
    ''' Emptying inhalt here means the comma checks in the KeyPressEdit handlers always begin with
    ''' an empty buffer in a newly entered cell.
    ''' </summary>
    Private Sub fgrate_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgrate.LeaveCell
        inhalt = ""
    End Sub
    ''' <summary>
    ''' Only column 1 is checked, and the text is read from the cell under the current cursor
    ''' (fgrate.Row, fgrate.Col), not from e.Row. An empty cell passes without parsing, so clearing
    ''' a date is never reported as an error.
    ''' </summary>
    Private Sub fgrate_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgrate.CellChanged
        If e.Col = 1 Then
            Try
                If Len(fgrate(fgrate.Row, fgrate.Col)) > 0 Then
                    ' ParseExact accepts only text matching zulässig in the current culture and
                    ' throws otherwise, which sends control to the Catch block below.
                    loctoParseExact = DateTime.ParseExact(fgrate(fgrate.Row, fgrate.Col), zulässig, CultureInfo.CurrentCulture, DateTimeStyles.None)
                    ' Writing the parsed value back through CStr replaces the typed text with the
                    ' current culture's standard date form, so all dates in the column look alike
                    ' for the later sort.
                    fgrate(fgrate.Row, fgrate.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    Dim l As CellRange = Me.fgrate.GetCellRange(Me.fgrate.Row, Me.fgrate.Col, Me.fgrate.Row, Me.fgrate.Col)
                    l.Style = Me.fgrate.Styles("white")
                End If
            Catch
                ' A failed parse empties the cell, shows the message on a salmon background in TTs
                ' and marks the cell with the "red" style until a valid date turns it "white"
                ' again.
                fgrate(fgrate.Row, e.Col) = ""
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim l As CellRange = Me.fgrate.GetCellRange(Me.fgrate.Row, e.Col, Me.fgrate.Row, e.Col)
                l.Style = Me.fgrate.Styles("red")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' On leaving the grid, the selection is reset to the corner cell, KeyPreview is restored for
    ''' the form, inhalt is cleared and the rows are sorted by column 1.
    ''' </summary>
    Private Sub fgrate_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrate.LostFocus
        Me.fgrate.Select(0, 0, 0, 0)
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid(fgrate, 1)
        ' Tab page 4 shows image 0 when the first data row has a value in column 1 and no image
        ' (-1) when it is empty. Because the sort runs first, this tells whether the grid holds
        ' any entry at all.
        If fgrate(1, 1) <> "" Then
            TabC.TabPages(4).ImageIndex = 0
        Else
            TabC.TabPages(4).ImageIndex = -1
        End If
    End Sub
    Private Sub fgrate_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrate.GotFocus
        ' With KeyPreview off while the grid has focus, the form no longer sees key events before
        ' the grid, so keys such as Delete reach the grid's own handlers.
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Delete empties columns 1 and 2 of the current row, resets the row's style to "white" so no
    ''' red error mark remains, and re-sorts the grid.
    ''' </summary>
    Public Sub fgAusz_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgAusz.KeyDown
        Dim zeile As Integer
        Dim spalte As Integer
        ' The cursor position is saved because the selection change and the sort below move it,
        ' and it is restored afterwards.
        If e.KeyCode = Keys.Delete Then      'löschen wenn Delete-Button
            zeile = fgAusz.Row
            spalte = fgAusz.Col
            fgAusz.Select(1, 0, 0, 0)
            For i = 1 To 2
                fgAusz(zeile, i) = ""
            Next
            Dim l As CellRange = Me.fgAusz.GetCellRange(zeile, 1, zeile, Me.fgAusz.Cols.Count - 1)
            l.Style = Me.fgAusz.Styles("white")
            sortiergrid(fgAusz, 1)
            ' The cursor returns to the same row number, which after sortiergrid may hold a
            ' different entry than the one that was cleared.
            fgAusz.Row = zeile
            fgAusz.Col = spalte
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Filters each typed key by column before it reaches the cell. Rejected keys are dropped by
    ''' setting Handled and clearing KeyChar. Chr(8) (backspace) and Chr(127) are always allowed, so
    ''' the user can still correct input.
    ''' </summary>
    Sub fgAusz_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgAusz.KeyPressEdit
        Dim w As Object
        Dim l As Integer
        Dim k As Integer
        Try
            w = Asc(e.KeyChar)
            If e.Col = 1 Then
                ' Column 1 holds dates, so only digits and the dot separator are allowed, for
                ' example 01.02.2010.
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Then
                ' Column 2 holds amounts, so only digits and the comma decimal separator are
                ' allowed.
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                End If
                ' A comma is refused when inhalt is empty or already contains one. Example: inhalt
                ' "" rejects a leading ","; "12" accepts it; "12,5" rejects a second ",".
                If e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    Else
                        l = Len(inhalt)
                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next k
                    End If
                End If
            End If
            ' While öffnenstart is True, typing does not mark the data as changed.
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            ' The accepted key and the buffer inhalt go to zahl. The comma checks above depend on
            ' inhalt reflecting the current cell's input.
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub fgAusz_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgAusz.LeaveCell
        inhalt = ""
    End Sub
    ''' <summary>
    ''' Same date check, normalisation and error colouring as fgrate_cellchanged, here applied to
    ''' column 1 of fgAusz.
    ''' </summary>
    Private Sub fgAusz_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAusz.CellChanged
        If e.Col = 1 Then
            Try
                If Len(fgAusz(fgAusz.Row, fgAusz.Col)) > 0 Then
                    loctoParseExact = DateTime.ParseExact(fgAusz(fgAusz.Row, fgAusz.Col), zulässig, CultureInfo.CurrentCulture, DateTimeStyles.None)
                    fgAusz(fgAusz.Row, fgAusz.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    Dim l As CellRange = Me.fgAusz.GetCellRange(Me.fgAusz.Row, Me.fgAusz.Col, Me.fgAusz.Row, Me.fgAusz.Col)
                    l.Style = Me.fgAusz.Styles("white")
                End If
            Catch
                fgAusz(fgAusz.Row, e.Col) = ""
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim l As CellRange = Me.fgAusz.GetCellRange(Me.fgAusz.Row, e.Col, Me.fgAusz.Row, e.Col)
                l.Style = Me.fgAusz.Styles("red")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same cleanup and sort as for fgrate. Tab page 5 gets image 0 when row 1, column 1 is filled
    ''' after sorting, otherwise no image.
    ''' </summary>
    Private Sub fgAusz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAusz.LostFocus
        Me.fgAusz.Select(0, 0, 0, 0)
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid(fgAusz, 1)
        If fgAusz(1, 1) <> "" Then
            TabC.TabPages(5).ImageIndex = 0
        Else
            TabC.TabPages(5).ImageIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Each move to another cell or row calls Teilauszahlungen_Differenz, so it runs repeatedly
    ''' while the user navigates fgAusz.
    ''' </summary>
    Private Sub fgAusz_colrowchange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgAusz.AfterRowColChange
        Teilauszahlungen_Differenz()
    End Sub
    Private Sub fgAusz_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAusz.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Delete clears only column 2 of the current row, leaving column 1 in place. It still resets
    ''' the style of every column from 1 on, and unlike the other grids it neither sorts nor moves
    ''' the cursor.
    ''' </summary>
    Public Sub fgWZins_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgWZins.KeyDown
        If e.KeyCode = Keys.Delete Then    'löschen wenn Delete-Button
            For i = 2 To 2
                fgWZins(fgWZins.Row, i) = ""
            Next
            Dim l As CellRange = Me.fgWZins.GetCellRange(Me.fgWZins.Row, 1, Me.fgWZins.Row, Me.fgWZins.Cols.Count - 1)
            l.Style = Me.fgWZins.Styles("white")
            Exit Sub
        End If
    End Sub
    Sub fgWZins_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgWZins.KeyPressEdit
        Dim w As Object
        Dim l As Integer
        Dim k As Integer
        Try
            w = Asc(e.KeyChar)
            ' Every key is refused in column 1, so it cannot be changed by typing here. Only
            ' column 2 accepts digits and one comma, under the same rules as in fgAusz.
            If e.Col = 1 Then
                e.Handled = True
                e.KeyChar = Nothing
            ElseIf e.Col = 2 Then
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                End If
                If e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    Else
                        l = Len(inhalt)
                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next k
                    End If
                End If
            End If
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub fgWZins_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgWZins.LeaveCell
        inhalt = ""
    End Sub
    ''' <summary>
    ''' Unlike the other grids, this handler does not sort and does not reset the selection. It only
    ''' restores KeyPreview, clears inhalt and sets the icon of tab page 6.
    ''' </summary>
    Private Sub fgWZins_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgWZins.LostFocus
        Me.KeyPreview = True
        inhalt = ""
        If fgWZins(1, 1) <> "" Then
            TabC.TabPages(6).ImageIndex = 0
        Else
            TabC.TabPages(6).ImageIndex = -1
        End If
    End Sub
    Private Sub fgWZins_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgWZins.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Removes the image from tab pages 1 through 7, the pages whose icons the grid LostFocus
    ''' handlers set. Tab page 0 is not touched.
    ''' </summary>
    Private Sub TabImage_Löschen()
        For i = 1 To 7
            TabC.TabPages(i).ImageIndex = -1
        Next
    End Sub
    ''' <summary>
    ''' Same Delete behaviour as fgAusz (clear columns 1 and 2, whiten the row, restore the cursor
    ''' position), but sorting uses sortiergrid_Zahl instead of sortiergrid.
    ''' </summary>
    Public Sub fgSteu_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgSteu.KeyDown
        If e.KeyCode = Keys.Delete Then      'löschen wenn Delete-Button
            Dim zeile As Integer
            Dim spalte As Integer
            zeile = fgSteu.Row
            spalte = fgSteu.Col
            fgSteu.Select(1, 0, 0, 0)
            For i = 1 To 2
                fgSteu(zeile, i) = ""
            Next
            Dim l As CellRange = Me.fgSteu.GetCellRange(zeile, 1, zeile, Me.fgSteu.Cols.Count - 1)
            l.Style = Me.fgSteu.Styles("white")
            sortiergrid_Zahl(fgSteu, 1)
            fgSteu.Row = zeile
            fgSteu.Col = spalte
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Column 1 holds a year, so only digits are allowed there, with no separator. Column 2 follows
    ''' the same amount rules as the other grids.
    ''' </summary>
    Sub fgSteu_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgSteu.KeyPressEdit
        Dim w As Object
        Dim l As Integer
        Dim k As Integer
        Try
            w = Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Then
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                End If
                If e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    Else
                        l = Len(inhalt)
                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next k
                    End If
                End If
            End If
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub fgSteu_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgSteu.LeaveCell
        inhalt = ""
    End Sub
    Private Sub fgSteu_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSteu.LostFocus
        Me.fgSteu.Select(0, 0, 0, 0)
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid_Zahl(fgSteu, 1)
        If fgSteu(1, 1) <> "" Then
            TabC.TabPages(7).ImageIndex = 0
        Else
            TabC.TabPages(7).ImageIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Checks only the length of the year text, not its value. Example: "205" (3 characters) turns
    ''' the cell red with a hint; "2005" or an empty cell turns it white and clears TTs.
    ''' </summary>
    Private Sub fgSteu_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSteu.CellChanged
        Try
            ' The header row 0 is left out of this check.
            If e.Col = 1 And e.Row > 0 Then
                If Len(fgSteu(fgSteu.Row, fgSteu.Col)) <> 4 And Len(fgSteu(fgSteu.Row, fgSteu.Col)) <> 0 Then
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie das Jahr vierstellig ein (z.B. 2005)"
                    Dim l As CellRange = Me.fgSteu.GetCellRange(Me.fgSteu.Row, e.Col, Me.fgSteu.Row, e.Col)
                    l.Style = Me.fgSteu.Styles("red")
                Else
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    Dim l As CellRange = Me.fgSteu.GetCellRange(Me.fgSteu.Row, e.Col, Me.fgSteu.Row, e.Col)
                    l.Style = Me.fgSteu.Styles("white")
                End If
            End If
        Catch
            fgSteu(fgSteu.Row, e.Col) = ""
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie das Jahr vierstellig ein (z.B. 2005)"
            Dim l As CellRange = Me.fgSteu.GetCellRange(Me.fgSteu.Row, e.Col, Me.fgSteu.Row, e.Col)
            l.Style = Me.fgSteu.Styles("red")
        End Try
    End Sub
    Private Sub fgSteu_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSteu.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Shared Leave handler for the loan input fields. It compares the text with wertalt, and any
    ''' difference sets datenänderung and calls ausblenden.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ablösetermin.Leave, Kreditdatum.Leave, Zahlungsdatum.Leave, Tilgungsdatum.Leave, Zinsdatum.Leave, Zinsbindungsdatum.Leave, RZins.Leave, zins.Leave, Tzins.Leave, Zinsbindung.Leave, RSchuld.Leave, Rate.Leave, KProz.Leave, Disagio.Leave, Darlehensbetrag.Leave, BebGeb.Leave, BeaG.Leave, B_Zins.Leave, B_Zinsdatum.Leave, B_Zinsbeginn.Leave, VerwKost.Leave, Bezeichnung.Leave
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mostly the same fields as TextBox_Leave (without BeaG and Bezeichnung). An empty text is
    ''' first replaced by 0, so these fields never stay blank after losing focus.
    ''' </summary>
    Private Sub TextBox_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ablösetermin.LostFocus, Kreditdatum.LostFocus, Zahlungsdatum.LostFocus, Tilgungsdatum.LostFocus, Zinsdatum.LostFocus, Zinsbindungsdatum.LostFocus, RZins.LostFocus, zins.LostFocus, Tzins.LostFocus, Zinsbindung.LostFocus, RSchuld.LostFocus, Rate.LostFocus, KProz.LostFocus, Disagio.LostFocus, Darlehensbetrag.LostFocus, BebGeb.LostFocus, B_Zins.LostFocus, B_Zinsdatum.LostFocus, B_Zinsbeginn.LostFocus, VerwKost.LostFocus
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs in addition to TextBox_lostfocus for the percentage fields. A value above 100 is capped
    ''' to 100, for example 120 becomes 100, before the change check against wertalt.
    ''' </summary>
    Private Sub TextBox_lostfocus_Prozente(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tzins.LostFocus, RZins.LostFocus, zins.LostFocus, KProz.LostFocus
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If Len(tb.Text > 0) Then
                If CDbl(tb.Text) > 100 Then
                    tb.Text = 100
                End If
            End If
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies only while ComboD has its first entry selected. Then an empty Disagio becomes 0, and
    ''' a value above 100 is reset to 0 instead of being capped. Example: 150 becomes 0.
    ''' </summary>
    Private Sub Disago_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disagio.LostFocus
        Try
            If ComboD.SelectedIndex = 0 Then
                tb = sender
                If tb.Text = "" Then
                    tb.Text = 0
                End If
                If Len(tb.Text > 0) Then
                    If CDbl(tb.Text) > 100 Then
                        tb.Text = 0
                    End If
                End If
                If wertalt <> tb.Text Then
                    datenänderung = True
                    ausblenden()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same rule as Disago_lostfocus, for BeaG and controlled by ComboG. With the first entry
    ''' selected, an empty value becomes 0 and a value above 100 becomes 0.
    ''' </summary>
    Private Sub BeaG_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeaG.LostFocus
        Try
            If ComboG.SelectedIndex = 0 Then
                tb = sender
                If tb.Text = "" Then
                    tb.Text = 0
                End If
                If Len(tb.Text > 0) Then
                    If CDbl(tb.Text) > 100 Then
                        tb.Text = 0
                    End If
                End If
                If wertalt <> tb.Text Then
                    datenänderung = True
                    ausblenden()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When the Disagio mode changes, a value above 100 is reset to 0 whichever entry is now
    ''' selected.
    ''' </summary>
    Private Sub ComboD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboD.SelectedIndexChanged
        If Disagio.Value > 100 Then
            Disagio.Value = 0
        End If
    End Sub

#End Region

End Class
