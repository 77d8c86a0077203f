' Stand-in for the ComponentOne C1FlexGrid control, which is not available here: only the members
' this program uses. The grid draws its cells itself, scrolls with its own scroll bars, keeps a
' cursor cell and has a small in-place editor that keeps the focus on the grid.

Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports GridRow = C1.Win.C1FlexGrid.Row

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' A grid of cells holding Objects. New grids have 50 rows and 10 columns, the first row and
    ''' the first column fixed (a grey header that does not scroll). Cells out of range throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>A key typed into a cell, before it reaches the editor.</summary>
        Public Event KeyPressEdit As EventHandler(Of KeyPressEditEventArgs)
        ''' <summary>A cell's data was set to a different value (from code or from the editor).</summary>
        Public Event CellChanged As EventHandler(Of RowColEventArgs)
        ''' <summary>The cursor is about to leave its cell, or the editor closes.</summary>
        Public Event LeaveCell As EventHandler
        ''' <summary>The cursor moved to another cell.</summary>
        Public Event AfterRowColChange As EventHandler(Of RangeEventArgs)

        ' One band is a visible row or column: its index, where it starts and its size in pixels.
        Friend Structure Band
            Public Index As Integer
            Public Start As Integer
            Public Size As Integer
            Public Sub New(index As Integer, start As Integer, size As Integer)
                Me.Index = index
                Me.Start = start
                Me.Size = size
            End Sub
        End Structure

        ' Scroll bars that never take the focus, so scrolling does not make the grid lose it.
        Private Class GridVScrollBar
            Inherits VScrollBar
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
        End Class

        Private Class GridHScrollBar
            Inherits HScrollBar
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
        End Class

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _styles As CellStyleCollection
        Private ReadOnly _printer As GridPrinter
        Private ReadOnly _vBar As New GridVScrollBar()
        Private ReadOnly _hBar As New GridHScrollBar()

        ' Cursor cell and the other corner of the selection.
        Private _row As Integer
        Private _col As Integer
        Private _rowSel As Integer
        Private _colSel As Integer
        ' First scrollable row and column shown.
        Private _topRow As Integer
        Private _leftCol As Integer
        Private _viewWidth As Integer
        Private _viewHeight As Integer
        Private _layoutDirty As Boolean = True
        Private _updatingBars As Boolean
        Private _dragging As Boolean

        ' In-place editor: the text being typed into the cursor cell and the caret in it.
        Private _editing As Boolean
        Private _editText As String = ""
        Private _editStartText As String = ""
        Private _editCaret As Integer

        Private _allowEditing As Boolean = True
        Private _allowSorting As AllowSortingEnum
        Private _allowResizing As AllowResizingEnum
        Private _allowMerging As AllowMergingEnum
        Private _allowAddNew As Boolean
        Private _showSort As Boolean = True
        Private _keyActionEnter As KeyActionEnum
        Private _keyActionTab As KeyActionEnum
        Private _columnInfo As String = ""
        Private _styleInfo As String = ""

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            TabStop = True
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _styles = New CellStyleCollection(Me)
            _printer = New GridPrinter(Me)
            _cols.Count = 10
            _rows.Count = 50
            _row = 1
            _col = 1
            _rowSel = 1
            _colSel = 1
            _topRow = 1
            _leftCol = 1
            _vBar.Visible = False
            _hBar.Visible = False
            _vBar.TabStop = False
            _hBar.TabStop = False
            AddHandler _vBar.ValueChanged, AddressOf ScrollBarMoved
            AddHandler _hBar.ValueChanged, AddressOf ScrollBarMoved
            Controls.Add(_vBar)
            Controls.Add(_hBar)
        End Sub

#Region "Cells"

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            CheckCell(row, col)
            Return _rows.Items(row).Data(col)
        End Function

        ''' <summary>Sets a cell (converted to its column's DataType when it can be) and raises
        ''' CellChanged when the value differs from the one before.</summary>
        Public Sub SetData(row As Integer, col As Integer, value As Object)
            CheckCell(row, col)
            Dim newValue As Object = ConvertForCell(row, col, value)
            Dim data As Object() = _rows.Items(row).Data
            Dim changed As Boolean = Not SameValue(data(col), newValue)
            data(col) = newValue
            Invalidate()
            If changed Then RaiseEvent CellChanged(Me, New RowColEventArgs(row, col))
        End Sub

        Public Function GetCellRange(row As Integer, col As Integer, row2 As Integer, col2 As Integer) As CellRange
            CheckCell(row, col)
            CheckCell(row2, col2)
            Return New CellRange(Me, row, col, row2, col2)
        End Function

        ''' <summary>Empties every cell, fixed ones too, and drops the cells' styles; the numbers
        ''' of rows and columns stay.</summary>
        Public Sub Clear()
            CancelEdit()
            For Each r As GridRow In _rows.Items
                Array.Clear(r.Data, 0, r.Data.Length)
                Array.Clear(r.CellStyles, 0, r.CellStyles.Length)
            Next
            Invalidate()
        End Sub

        ''' <summary>Sorts the scrollable rows by the columns col1 to col2 (dates as dates, numbers
        ''' as numbers, empty cells last). Whole rows move; equal rows keep their order.</summary>
        Public Sub Sort(flags As SortFlags, col1 As Integer, col2 As Integer)
            CheckCell(0, col1)
            CheckCell(0, col2)
            CancelEdit()
            Dim first As Integer = FixedRows()
            If _rows.Count - first < 2 Then Return
            ' The flags argument is never read, so the rows always come out in ascending order
            ' with empty cells last, unlike C1FlexGrid, where SortFlags.Descending reverses the
            ' order.
            Dim order As IComparer(Of GridRow) = Comparer(Of GridRow).Create(
                Function(a As GridRow, b As GridRow)
                    For c As Integer = Math.Min(col1, col2) To Math.Max(col1, col2)
                        Dim result As Integer = CompareValues(a.Data(c), b.Data(c))
                        If result <> 0 Then Return result
                    Next
                    Return 0
                End Function)
            Dim sorted As List(Of GridRow) = _rows.Items.Skip(first).OrderBy(Function(r) r, order).ToList()
            _rows.Items.RemoveRange(first, sorted.Count)
            _rows.Items.AddRange(sorted)
            Invalidate()
        End Sub

        Private Sub CheckCell(row As Integer, col As Integer)
            If row < 0 OrElse row >= _rows.Count OrElse col < 0 OrElse col >= _cols.Count Then
                Throw New IndexOutOfRangeException("Cell (" & row & ", " & col & ") is outside the grid (" &
                                                   _rows.Count & " rows, " & _cols.Count & " columns).")
            End If
        End Sub

        Private Function ConvertForCell(row As Integer, col As Integer, value As Object) As Object
            If row < FixedRows() Then Return value
            Return ConvertTo(value, _cols.Items(col).DataType)
        End Function

        ' Called when a column's DataType is set: converts the data already in its scrollable cells.
        Friend Sub ConvertColumn(col As Integer)
            Dim type As Type = _cols.Items(col).DataType
            For r As Integer = FixedRows() To _rows.Count - 1
                Dim data As Object() = _rows.Items(r).Data
                data(col) = ConvertTo(data(col), type)
            Next
            Invalidate()
        End Sub

        ' A value that can't be converted to the column's DataType leaves the cell empty ("" in a
        ' Boolean column reads as False); a text column takes other values as their type's converter
        ' writes them (a date without a time as a short date).
        Private Shared Function ConvertTo(value As Object, type As Type) As Object
            If type Is Nothing OrElse value Is Nothing OrElse TypeOf value Is DBNull Then Return value
            If type.IsInstanceOfType(value) Then Return value
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            If type Is GetType(String) Then Return TypeDescriptor.GetConverter(value).ConvertToString(Nothing, culture, value)
            If TypeOf value Is String Then
                Dim text As String = CStr(value).Trim()
                If text = "" Then Return Nothing
                If type Is GetType(Date) Then
                    Dim d As Date
                    If Date.TryParse(text, culture, DateTimeStyles.None, d) Then Return d
                    Return Nothing
                End If
                If IsNumberType(type) Then
                    Dim x As Double
                    If Double.TryParse(text, NumberStyles.Number Or NumberStyles.AllowExponent, culture, x) Then
                        Try
                            Return Convert.ChangeType(x, type, culture)
                        Catch ex As OverflowException
                            Return Nothing
                        End Try
                    End If
                    Return Nothing
                End If
                If type Is GetType(Boolean) Then
                    Dim b As Boolean
                    If Boolean.TryParse(text, b) Then Return b
                    Return Nothing
                End If
            End If
            Try
                Return Convert.ChangeType(value, type, culture)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Shared Function IsNumberType(t As Type) As Boolean
            Return t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) OrElse
                t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte)
        End Function

        Private Shared Function IsEmpty(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function

        ' Nothing, DBNull and "" all count as an empty cell.
        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            If IsEmpty(a) OrElse IsEmpty(b) Then Return IsEmpty(a) AndAlso IsEmpty(b)
            Return a.GetType() Is b.GetType() AndAlso a.Equals(b)
        End Function

        ' Sort order: numbers as numbers, dates as dates, otherwise text; empty cells last.
        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If IsEmpty(a) OrElse IsEmpty(b) Then
                If IsEmpty(a) AndAlso IsEmpty(b) Then Return 0
                Return If(IsEmpty(a), 1, -1)
            End If
            Dim x, y As Double
            If AsNumber(a, x) AndAlso AsNumber(b, y) Then Return x.CompareTo(y)
            Dim d, e As Date
            If AsDate(a, d) AndAlso AsDate(b, e) Then Return d.CompareTo(e)
            Return String.Compare(Convert.ToString(a, CultureInfo.CurrentCulture), Convert.ToString(b, CultureInfo.CurrentCulture),
                                  StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Shared Function AsNumber(v As Object, ByRef result As Double) As Boolean
            If IsNumberType(v.GetType()) Then
                result = Convert.ToDouble(v)
                Return True
            End If
            Return TypeOf v Is String AndAlso Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.CurrentCulture, result)
        End Function

        Private Shared Function AsDate(v As Object, ByRef result As Date) As Boolean
            If TypeOf v Is Date Then
                result = CDate(v)
                Return True
            End If
            Return TypeOf v Is String AndAlso Date.TryParse(CStr(v), CultureInfo.CurrentCulture, DateTimeStyles.None, result)
        End Function

        ''' <summary>The text a cell shows: its column's Format applied to dates and numbers, dates
        ''' without a time as a short date, everything in the current culture.</summary>
        Friend Function DisplayText(row As Integer, col As Integer) As String
            Dim v As Object = _rows.Items(row).Data(col)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is String Then Return CStr(v)
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            Dim format As String = _cols.Items(col).Format
            If format <> "" AndAlso TypeOf v Is IFormattable Then
                Try
                    Return CType(v, IFormattable).ToString(format, culture)
                Catch ex As FormatException
                    ' A format that does not fit the value (a date format on a number): shown plain.
                End Try
            End If
            If TypeOf v Is Date Then
                Dim d As Date = CDate(v)
                Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "d", "G"), culture)
            End If
            Return Convert.ToString(v, culture)
        End Function

#End Region

#Region "Cursor"

        ''' <summary>The cursor's row. Setting it moves the cursor there and scrolls it into view.</summary>
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                CheckCursor(value, _col)
                MoveCursor(value, _col, value, _col)
            End Set
        End Property

        ''' <summary>The cursor's column. Setting it moves the cursor there and scrolls it into view.</summary>
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                CheckCursor(_row, value)
                MoveCursor(_row, value, _row, value)
            End Set
        End Property

        ''' <summary>Puts the cursor on (row, col) and selects the block up to (row2, col2). A fixed
        ''' cell such as (0, 0) is allowed: no cell shows as selected then.</summary>
        Public Overloads Sub [Select](row As Integer, col As Integer, row2 As Integer, col2 As Integer)
            CheckCursor(row, col)
            CheckCursor(row2, col2)
            MoveCursor(row, col, row2, col2)
        End Sub

        Private Sub CheckCursor(row As Integer, col As Integer)
            If row < -1 OrElse row >= _rows.Count OrElse col < -1 OrElse col >= _cols.Count Then
                Throw New IndexOutOfRangeException("Cell (" & row & ", " & col & ") is outside the grid (" &
                                                   _rows.Count & " rows, " & _cols.Count & " columns).")
            End If
        End Sub

        ' Every cursor move comes here: the editor is committed, LeaveCell is raised for the old
        ' cell, the new cell is scrolled into view and AfterRowColChange is raised.
        Private Sub MoveCursor(row As Integer, col As Integer, row2 As Integer, col2 As Integer)
            Dim moves As Boolean = row <> _row OrElse col <> _col
            If _editing Then
                EndEdit(True)
                moves = True
            ElseIf moves Then
                RaiseEvent LeaveCell(Me, EventArgs.Empty)
            End If
            Dim oldRow As Integer = _row
            Dim oldCol As Integer = _col
            ' A LeaveCell or CellChanged handler may have changed the grid's size meanwhile.
            _row = Math.Min(row, _rows.Count - 1)
            _col = Math.Min(col, _cols.Count - 1)
            _rowSel = Math.Min(row2, _rows.Count - 1)
            _colSel = Math.Min(col2, _cols.Count - 1)
            ScrollIntoView(_row, _col)
            Invalidate()
            If _row <> oldRow OrElse _col <> oldCol Then
                RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldRow, oldCol, _row, _col))
            End If
        End Sub

        Private Function IsCursor(row As Integer, col As Integer) As Boolean
            Return row = _row AndAlso col = _col
        End Function

        Private Function IsSelected(row As Integer, col As Integer) As Boolean
            Return row >= Math.Min(_row, _rowSel) AndAlso row <= Math.Max(_row, _rowSel) AndAlso
                col >= Math.Min(_col, _colSel) AndAlso col <= Math.Max(_col, _colSel)
        End Function

        Private Function FixedRows() As Integer
            Return Math.Min(_rows.Fixed, _rows.Count)
        End Function

        Private Function FixedCols() As Integer
            Return Math.Min(_cols.Fixed, _cols.Count)
        End Function

        Friend Function RowHeight(row As Integer) As Integer
            Return _rows.Items(row).Height
        End Function

        Friend Function ColWidth(col As Integer) As Integer
            Dim column As Column = _cols.Items(col)
            If Not column.Visible Then Return 0
            Return column.Width
        End Function

        ' The next scrollable row or column that is not hidden, from index in direction step;
        ' index itself when there is none.
        Private Function NextVisibleRow(index As Integer, steps As Integer) As Integer
            Return NextVisible(index, steps, FixedRows(), _rows.Count, AddressOf RowHeight)
        End Function

        Private Function NextVisibleCol(index As Integer, steps As Integer) As Integer
            Return NextVisible(index, steps, FixedCols(), _cols.Count, AddressOf ColWidth)
        End Function

        ' One axis of the two above: size gives a row's height or a column's width (0 when hidden).
        Private Shared Function NextVisible(index As Integer, steps As Integer, fixedCount As Integer, count As Integer, size As Func(Of Integer, Integer)) As Integer
            Dim result As Integer = index
            Dim i As Integer = index
            Dim left As Integer = Math.Abs(steps)
            Dim dir As Integer = Math.Sign(steps)
            Do While left > 0
                i += dir
                If i < fixedCount OrElse i >= count Then Exit Do
                If size(i) > 0 Then
                    result = i
                    left -= 1
                End If
            Loop
            Return result
        End Function

        ' Moves the cursor by whole cells from the keyboard; from a fixed cell it goes to the first
        ' scrollable one.
        Private Sub MoveBy(rowSteps As Integer, colSteps As Integer)
            Dim r As Integer = _row
            Dim c As Integer = _col
            If r < FixedRows() Then r = NextVisibleRow(FixedRows() - 1, 1)
            If c < FixedCols() Then c = NextVisibleCol(FixedCols() - 1, 1)
            If rowSteps <> 0 Then r = NextVisibleRow(r, rowSteps)
            If colSteps <> 0 Then c = NextVisibleCol(c, colSteps)
            If r >= FixedRows() AndAlso c >= FixedCols() Then MoveCursor(r, c, r, c)
        End Sub

        ' Enter and Tab with MoveAcross: next column, at the end the first column of the next row.
        Private Sub MoveAcross(backwards As Boolean)
            Dim steps As Integer = If(backwards, -1, 1)
            Dim c As Integer = NextVisibleCol(Math.Max(_col, FixedCols() - 1), steps)
            If c <> _col AndAlso _col >= FixedCols() Then
                MoveBy(0, steps)
                Return
            End If
            Dim r As Integer = NextVisibleRow(Math.Max(_row, FixedRows() - 1), steps)
            If r = _row AndAlso _row >= FixedRows() Then Return
            c = If(backwards, NextVisibleCol(_cols.Count, -1), NextVisibleCol(FixedCols() - 1, 1))
            If r >= FixedRows() AndAlso c >= FixedCols() Then MoveCursor(r, c, r, c)
        End Sub

#End Region

#Region "Settings"

        ''' <summary>Whether cells can be typed into; columns can forbid it too.</summary>
        Public Property AllowEditing As Boolean
            Get
                Return _allowEditing
            End Get
            Set(value As Boolean)
                _allowEditing = value
                If Not value Then CancelEdit()
            End Set
        End Property

        ''' <summary>Only stored.</summary>
        Public Property AllowSorting As AllowSortingEnum
            Get
                Return _allowSorting
            End Get
            Set(value As AllowSortingEnum)
                ' Clicking a header never sorts here, whatever this value is, unlike C1FlexGrid,
                ' where a header click sorts by that column when AllowSorting permits it.
                _allowSorting = value
            End Set
        End Property

        ''' <summary>Only stored.</summary>
        Public Property AllowResizing As AllowResizingEnum
            Get
                Return _allowResizing
            End Get
            Set(value As AllowResizingEnum)
                ' Row and column borders can't be dragged here, whatever this value is, unlike
                ' C1FlexGrid, where it lets the user resize rows or columns with the mouse.
                _allowResizing = value
            End Set
        End Property

        ''' <summary>With Free, rows whose AllowMerging is set draw neighbouring cells with the same
        ''' text as one cell.</summary>
        Public Property AllowMerging As AllowMergingEnum
            Get
                Return _allowMerging
            End Get
            Set(value As AllowMergingEnum)
                _allowMerging = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Only stored: no new-row line is shown.</summary>
        Public Property AllowAddNew As Boolean
            Get
                Return _allowAddNew
            End Get
            Set(value As Boolean)
                ' Nothing is added when the user types below the last row, unlike C1FlexGrid,
                ' where AllowAddNew shows an empty template row at the bottom and typing into it
                ' adds a row.
                _allowAddNew = value
            End Set
        End Property

        ''' <summary>Only stored.</summary>
        Public Property ShowSort As Boolean
            Get
                Return _showSort
            End Get
            Set(value As Boolean)
                ' No sort glyph is drawn in the headers here, unlike C1FlexGrid, where ShowSort
                ' marks the sorted column.
                _showSort = value
            End Set
        End Property

        Public Property KeyActionEnter As KeyActionEnum
            Get
                Return _keyActionEnter
            End Get
            Set(value As KeyActionEnum)
                _keyActionEnter = value
            End Set
        End Property

        Public Property KeyActionTab As KeyActionEnum
            Get
                Return _keyActionTab
            End Get
            Set(value As KeyActionEnum)
                _keyActionTab = value
            End Set
        End Property

        ''' <summary>The designers' column description, e.g.
        ''' "12,1,0,0,0,85,Columns:0{...}&lt;TAB&gt;1{Width:90;Caption:"Datum";Style:"Format:""d"";"}".
        ''' The header numbers are read as: column count, fixed columns (ColumnInfo describes
        ''' columns, so its "1" is the fixed column every grid shows; the fixed row stays 1), three
        ''' numbers not used here, and the default column width in pixels. Each TAB-separated entry
        ''' sets one column: Width, Caption (the text of row 0), AllowEditing, Visible, DataType,
        ''' ComboList, Format, TextAlign, and Style:"..." holding more of the same. Other keys are
        ''' ignored.</summary>
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = If(value, "")
                ApplyColumnInfo(_columnInfo)
            End Set
        End Property

        ''' <summary>The designers' style description; only stored.</summary>
        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(value As String)
                ' The styles in this string are never parsed or applied, unlike C1FlexGrid, which
                ' builds its named styles from it.
                _styleInfo = If(value, "")
            End Set
        End Property

        Private Sub ApplyColumnInfo(info As String)
            If info = "" Then Return
            Dim marker As Integer = info.IndexOf("Columns:", StringComparison.Ordinal)
            Dim head As String = If(marker >= 0, info.Substring(0, marker), info)
            Dim numbers As New List(Of Integer)
            For Each part As String In head.Split(","c)
                Dim n As Integer
                If Integer.TryParse(part.Trim(), n) Then numbers.Add(n)
            Next
            If numbers.Count >= 1 Then _cols.Count = numbers(0)
            If numbers.Count >= 2 Then _cols.Fixed = numbers(1)
            If numbers.Count >= 6 Then _cols.DefaultWidth = Math.Max(0, numbers(5))
            If marker < 0 Then Return
            For Each entry As String In info.Substring(marker + "Columns:".Length).Split(ControlChars.Tab)
                entry = entry.Trim()
                Dim brace As Integer = entry.IndexOf("{"c)
                Dim index As Integer
                If brace <= 0 OrElse Not Integer.TryParse(entry.Substring(0, brace), index) Then Continue For
                If index < 0 OrElse index >= _cols.Count Then Continue For
                Dim body As String = entry.Substring(brace + 1)
                If body.EndsWith("}") Then body = body.Substring(0, body.Length - 1)
                For Each setting As KeyValuePair(Of String, String) In ParseSettings(body)
                    ApplyColumnSetting(index, setting.Key, setting.Value)
                Next
            Next
            LayoutChanged()
        End Sub

        ' Splits "Key:Value;Key:""quoted;value"";" into pairs; quotes inside quotes are doubled.
        Private Shared Function ParseSettings(text As String) As List(Of KeyValuePair(Of String, String))
            Dim result As New List(Of KeyValuePair(Of String, String))
            Dim i As Integer = 0
            Do While i < text.Length
                Dim colon As Integer = text.IndexOf(":"c, i)
                If colon < 0 Then Exit Do
                Dim key As String = text.Substring(i, colon - i).Trim()
                Dim j As Integer = colon + 1
                Dim value As String
                If j < text.Length AndAlso text(j) = """"c Then
                    Dim sb As New StringBuilder()
                    j += 1
                    Do While j < text.Length
                        If text(j) = """"c Then
                            If j + 1 < text.Length AndAlso text(j + 1) = """"c Then
                                sb.Append(""""c)
                                j += 2
                            Else
                                j += 1
                                Exit Do
                            End If
                        Else
                            sb.Append(text(j))
                            j += 1
                        End If
                    Loop
                    value = sb.ToString()
                    Dim semi As Integer = text.IndexOf(";"c, j)
                    i = If(semi < 0, text.Length, semi + 1)
                Else
                    Dim semi As Integer = text.IndexOf(";"c, j)
                    If semi < 0 Then semi = text.Length
                    value = text.Substring(j, semi - j).Trim()
                    i = semi + 1
                End If
                result.Add(New KeyValuePair(Of String, String)(key, value))
            Loop
            Return result
        End Function

        Private Sub ApplyColumnSetting(index As Integer, key As String, value As String)
            Dim column As Column = _cols.Items(index)
            Dim flag As Boolean
            Dim number As Integer
            Select Case key.ToLowerInvariant()
                Case "width"
                    If Integer.TryParse(value, number) Then column.Width = number
                Case "caption"
                    If _rows.Count > 0 Then _rows.Items(0).Data(index) = value
                Case "allowediting"
                    If Boolean.TryParse(value, flag) Then column.AllowEditing = flag
                Case "visible"
                    If Boolean.TryParse(value, flag) Then column.Visible = flag
                Case "datatype"
                    Dim type As Type = Type.GetType(value, False, True)
                    If type IsNot Nothing Then column.DataType = type
                Case "combolist"
                    column.ComboList = value
                Case "format"
                    column.Format = value
                Case "textalign"
                    column.TextAlign = ParseTextAlign(value)
                Case "style"
                    For Each setting As KeyValuePair(Of String, String) In ParseSettings(value)
                        ApplyColumnSetting(index, setting.Key, setting.Value)
                    Next
            End Select
        End Sub

        ' Alignment names of the designers' strings; only the horizontal part is used.
        Private Shared Function ParseTextAlign(name As String) As TextAlignEnum
            Dim result As TextAlignEnum
            If [Enum].TryParse(name, True, result) AndAlso [Enum].IsDefined(GetType(TextAlignEnum), result) Then Return result
            If name.StartsWith("Left", StringComparison.OrdinalIgnoreCase) Then Return TextAlignEnum.LeftCenter
            If name.StartsWith("Center", StringComparison.OrdinalIgnoreCase) Then Return TextAlignEnum.CenterCenter
            If name.StartsWith("Right", StringComparison.OrdinalIgnoreCase) Then Return TextAlignEnum.RightCenter
            Return TextAlignEnum.GeneralCenter
        End Function

        ''' <summary>Called by the designers before their settings; the grid needs no preparation.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Called by the designers after their settings: the layout is worked out again.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutChanged()
        End Sub

#End Region

#Region "Files and printing"

        Public ReadOnly Property PrintParameters As GridPrinter
            Get
                Return _printer
            End Get
        End Property

        ''' <summary>Prints the grid through PrintParameters.PrintDocument, with a preview or a
        ''' print dialog as the flags say. header and footer: lines split on vbLf, each line's
        ''' left, centre and right part split on vbTab; {0} is the page number, {1} the page count.</summary>
        Public Sub PrintGrid(docName As String, flags As PrintGridFlags, header As String, footer As String)
            EndEdit(True)
            _printer.Print(docName, flags, header, footer)
        End Sub

        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            SaveGrid(fileName, format, flags, New UTF8Encoding(False))
        End Sub

        ''' <summary>Writes every cell's displayed text. TextComma: comma-separated, one line per
        ''' row; a text holding a comma, a quote or a line break is quoted. Excel: an .xls workbook
        ''' (written by NPOI) whose first sheet holds the texts; the encoding is not used.</summary>
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags, encoding As Encoding)
            CheckFormat(format)
            EndEdit(True)
            ' The flags argument is never read, so fixed cells are written too, unlike C1FlexGrid,
            ' which reads FileFlags and writes fixed cells only with IncludeFixedCells.
            If format = FileFormatEnum.Excel Then
                Dim book As New HSSFWorkbook()
                Dim sheet As ISheet = book.CreateSheet("Sheet1")
                For r As Integer = 0 To _rows.Count - 1
                    Dim sheetRow As IRow = sheet.CreateRow(r)
                    For c As Integer = 0 To _cols.Count - 1
                        sheetRow.CreateCell(c).SetCellValue(DisplayText(r, c))
                    Next
                Next
                Using stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                    book.Write(stream)
                End Using
                Return
            End If
            Using writer As New StreamWriter(fileName, False, If(encoding, New UTF8Encoding(False)))
                For r As Integer = 0 To _rows.Count - 1
                    Dim fields(_cols.Count - 1) As String
                    For c As Integer = 0 To _cols.Count - 1
                        fields(c) = QuoteField(DisplayText(r, c))
                    Next
                    writer.Write(String.Join(",", fields))
                    writer.Write(ControlChars.CrLf)
                Next
            End Using
        End Sub

        Public Sub LoadGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            LoadGrid(fileName, format, flags, New UTF8Encoding(False))
        End Sub

        ''' <summary>Reads a file written by SaveGrid (Excel: the first sheet of an .xls or .xlsx
        ''' workbook): the grid takes the file's numbers of rows and columns, cells get the values
        ''' (converted to their column's DataType when they can be), empty fields leave cells
        ''' empty.</summary>
        Public Sub LoadGrid(fileName As String, format As FileFormatEnum, flags As FileFlags, encoding As Encoding)
            CheckFormat(format)
            Dim records As List(Of List(Of Object))
            If format = FileFormatEnum.Excel Then
                records = ReadWorkbook(fileName)
            Else
                records = ParseCsv(File.ReadAllText(fileName, If(encoding, New UTF8Encoding(False))))
            End If
            CancelEdit()
            Dim columns As Integer = 0
            For Each record As List(Of Object) In records
                columns = Math.Max(columns, record.Count)
            Next
            _rows.Count = 0
            _cols.Count = columns
            _rows.Count = records.Count
            For r As Integer = 0 To records.Count - 1
                For c As Integer = 0 To records(r).Count - 1
                    If Not IsEmpty(records(r)(c)) Then _rows.Items(r).Data(c) = ConvertForCell(r, c, records(r)(c))
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>Loads the first sheet of an Excel workbook, as LoadGrid with Excel does.</summary>
        Public Sub LoadExcel(fileName As String)
            LoadGrid(fileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
        End Sub

        Private Shared Sub CheckFormat(format As FileFormatEnum)
            ' Only TextComma and Excel are accepted; any other format throws here, unlike
            ' C1FlexGrid, which also reads and writes tab-separated and custom-delimited text.
            If format <> FileFormatEnum.TextComma AndAlso format <> FileFormatEnum.Excel Then
                Throw New NotSupportedException("Grid files in " & format.ToString() & " format are not supported.")
            End If
        End Sub

        ' The cells of the first sheet, row by row: texts, numbers (Double), dates, Booleans; a
        ' formula gives its last result; blank and missing cells are Nothing.
        Private Shared Function ReadWorkbook(fileName As String) As List(Of List(Of Object))
            Dim book As IWorkbook
            Using stream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                book = WorkbookFactory.Create(stream)
            End Using
            Dim records As New List(Of List(Of Object))
            Dim sheet As ISheet = book.GetSheetAt(0)
            If sheet.PhysicalNumberOfRows = 0 Then Return records
            For r As Integer = 0 To sheet.LastRowNum
                Dim record As New List(Of Object)
                Dim sheetRow As IRow = sheet.GetRow(r)
                If sheetRow IsNot Nothing Then
                    For c As Integer = 0 To sheetRow.LastCellNum - 1
                        record.Add(SheetCellValue(sheetRow.GetCell(c)))
                    Next
                End If
                records.Add(record)
            Next
            Return records
        End Function

        Private Shared Function SheetCellValue(cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim type As CellType = cell.CellType
            If type = CellType.Formula Then type = cell.CachedFormulaResultType
            Select Case type
                Case CellType.String
                    Return cell.StringCellValue
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return DateUtil.GetJavaDate(cell.NumericCellValue)
                    Return cell.NumericCellValue
                Case CellType.Boolean
                    Return cell.BooleanCellValue
            End Select
            Return Nothing
        End Function

        Private Shared Function QuoteField(text As String) As String
            If text.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return text
            Return """" & text.Replace("""", """""") & """"
        End Function

        Private Shared Function ParseCsv(text As String) As List(Of List(Of Object))
            Dim records As New List(Of List(Of Object))
            Dim record As New List(Of Object)
            Dim field As New StringBuilder()
            Dim quoted As Boolean = False
            Dim i As Integer = 0
            Do While i < text.Length
                Dim ch As Char = text(i)
                If quoted Then
                    If ch = """"c Then
                        If i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                            field.Append(""""c)
                            i += 1
                        Else
                            quoted = False
                        End If
                    Else
                        field.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    quoted = True
                ElseIf ch = ","c Then
                    record.Add(field.ToString())
                    field.Clear()
                ElseIf ch = ControlChars.Cr OrElse ch = ControlChars.Lf Then
                    If ch = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                    record.Add(field.ToString())
                    field.Clear()
                    records.Add(record)
                    record = New List(Of Object)
                Else
                    field.Append(ch)
                End If
                i += 1
            Loop
            If field.Length > 0 OrElse record.Count > 0 Then
                record.Add(field.ToString())
                records.Add(record)
            End If
            Return records
        End Function

#End Region

#Region "Layout and scrolling"

        ' Row or column sizes changed: the scroll bars are worked out again before the next paint.
        Friend Sub LayoutChanged()
            _layoutDirty = True
            Invalidate()
        End Sub

        ' Rows or columns were added or removed: the cursor and the scroll position stay inside.
        Friend Sub CountsChanged()
            If _editing AndAlso (_row >= _rows.Count OrElse _col >= _cols.Count) Then CancelEdit()
            _row = Math.Min(_row, _rows.Count - 1)
            _col = Math.Min(_col, _cols.Count - 1)
            _rowSel = Math.Min(_rowSel, _rows.Count - 1)
            _colSel = Math.Min(_colSel, _cols.Count - 1)
            LayoutChanged()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Private Sub EnsureLayout()
            If Not _layoutDirty Then Return
            _layoutDirty = False
            Dim fr As Integer = FixedRows()
            Dim fc As Integer = FixedCols()
            Dim fixedH, fixedW, totalH, totalW As Integer
            For r As Integer = 0 To _rows.Count - 1
                If r < fr Then fixedH += RowHeight(r) Else totalH += RowHeight(r)
            Next
            For c As Integer = 0 To _cols.Count - 1
                If c < fc Then fixedW += ColWidth(c) Else totalW += ColWidth(c)
            Next
            Dim w As Integer = ClientSize.Width
            Dim h As Integer = ClientSize.Height
            Dim barW As Integer = SystemInformation.VerticalScrollBarWidth
            Dim barH As Integer = SystemInformation.HorizontalScrollBarHeight
            Dim needV As Boolean = fixedH + totalH > h
            Dim needH As Boolean = fixedW + totalW > w - If(needV, barW, 0)
            If needH AndAlso Not needV Then needV = fixedH + totalH > h - barH
            If needV Then w -= barW
            If needH Then h -= barH
            _viewWidth = Math.Max(0, w)
            _viewHeight = Math.Max(0, h)

            _updatingBars = True
            Try
                Dim lastTop As Integer = LastStart(fr, _rows.Count, _viewHeight - fixedH, AddressOf RowHeight)
                _topRow = Math.Max(fr, Math.Min(If(needV, _topRow, fr), lastTop))
                SetBar(_vBar, needV, fr, _rows.Count, lastTop, _topRow)
                Dim lastLeft As Integer = LastStart(fc, _cols.Count, _viewWidth - fixedW, AddressOf ColWidth)
                _leftCol = Math.Max(fc, Math.Min(If(needH, _leftCol, fc), lastLeft))
                SetBar(_hBar, needH, fc, _cols.Count, lastLeft, _leftCol)
                _vBar.Bounds = New Rectangle(ClientSize.Width - barW, 0, barW, _viewHeight)
                _hBar.Bounds = New Rectangle(0, ClientSize.Height - barH, _viewWidth, barH)
            Finally
                _updatingBars = False
            End Try
        End Sub

        ' The largest first index from which the bands up to count still fit into space.
        Private Shared Function LastStart(first As Integer, count As Integer, space As Integer, size As Func(Of Integer, Integer)) As Integer
            Dim start As Integer = count
            Dim used As Integer = 0
            For i As Integer = count - 1 To first Step -1
                used += size(i)
                If used > space AndAlso start < count Then Exit For
                start = i
                If used > space Then Exit For
            Next
            Return Math.Max(first, Math.Min(start, count - 1))
        End Function

        Private Shared Sub SetBar(bar As ScrollBar, needed As Boolean, first As Integer, count As Integer, lastStart As Integer, current As Integer)
            bar.Visible = needed
            If Not needed Then Return
            Dim n As Integer = Math.Max(1, count - first)
            Dim last As Integer = Math.Max(0, lastStart - first)
            bar.Minimum = 0
            bar.Maximum = n - 1
            bar.LargeChange = Math.Max(1, n - last)
            bar.SmallChange = 1
            bar.Value = Math.Max(0, Math.Min(current - first, last))
        End Sub

        Private Sub ScrollBarMoved(sender As Object, e As EventArgs)
            If _updatingBars Then Return
            EndEdit(True)
            If sender Is _vBar Then
                _topRow = FixedRows() + _vBar.Value
            Else
                _leftCol = FixedCols() + _hBar.Value
            End If
            Invalidate()
        End Sub

        ' Scrolls so that the cell is shown whole (as far as the view allows).
        Private Sub ScrollIntoView(row As Integer, col As Integer)
            EnsureLayout()
            Dim moved As Boolean = ScrollAxis(row, FixedRows(), _rows.Count, _topRow, _viewHeight, AddressOf RowHeight)
            moved = ScrollAxis(col, FixedCols(), _cols.Count, _leftCol, _viewWidth, AddressOf ColWidth) Or moved
            If moved Then
                _layoutDirty = True
                EnsureLayout()
            End If
        End Sub

        ' One axis of ScrollIntoView: moves the first scrolled row or column (first) until index
        ' fits into the view behind the fixed ones; True when it moved.
        Private Shared Function ScrollAxis(index As Integer, fixedCount As Integer, count As Integer, ByRef first As Integer, view As Integer, size As Func(Of Integer, Integer)) As Boolean
            If index < fixedCount OrElse index >= count Then Return False
            If index < first Then
                first = index
                Return True
            End If
            Dim ende As Integer = 0
            For i As Integer = 0 To fixedCount - 1
                ende += size(i)
            Next
            For i As Integer = first To index
                ende += size(i)
            Next
            Dim moved As Boolean = False
            Do While ende > view AndAlso first < index
                ende -= size(first)
                first += 1
                moved = True
            Loop
            Return moved
        End Function

        Private Sub ScrollRows(steps As Integer)
            EnsureLayout()
            If Not _vBar.Visible Then Return
            Dim value As Integer = Math.Max(0, Math.Min(_vBar.Value + steps, _vBar.Maximum - _vBar.LargeChange + 1))
            _vBar.Value = value
        End Sub

        ' The rows (or columns) shown: the fixed ones, then the scrollable ones from the first
        ' shown until the view is full. Hidden ones are left out.
        Private Function VisibleBands(fixedCount As Integer, first As Integer, count As Integer, space As Integer,
                                      size As Func(Of Integer, Integer)) As List(Of Band)
            Dim bands As New List(Of Band)
            Dim pos As Integer = 0
            For i As Integer = 0 To fixedCount - 1
                Dim s As Integer = size(i)
                If s > 0 Then
                    bands.Add(New Band(i, pos, s))
                    pos += s
                End If
            Next
            For i As Integer = first To count - 1
                If pos >= space Then Exit For
                Dim s As Integer = size(i)
                If s > 0 Then
                    bands.Add(New Band(i, pos, s))
                    pos += s
                End If
            Next
            Return bands
        End Function

        Private Function HitTest(x As Integer, y As Integer, ByRef row As Integer, ByRef col As Integer) As Boolean
            EnsureLayout()
            row = -1
            col = -1
            If x >= _viewWidth OrElse y >= _viewHeight Then Return False
            For Each b As Band In VisibleBands(FixedRows(), _topRow, _rows.Count, _viewHeight, AddressOf RowHeight)
                If y >= b.Start AndAlso y < b.Start + b.Size Then row = b.Index
            Next
            For Each b As Band In VisibleBands(FixedCols(), _leftCol, _cols.Count, _viewWidth, AddressOf ColWidth)
                If x >= b.Start AndAlso x < b.Start + b.Size Then col = b.Index
            Next
            Return row >= 0 AndAlso col >= 0
        End Function

#End Region

#Region "Drawing"

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            EnsureLayout()
            Dim g As Graphics = e.Graphics
            ' The area right of and below the cells has the colour of the form around it.
            g.FillRectangle(SystemBrushes.Control, ClientRectangle)
            Dim rowBands As List(Of Band) = VisibleBands(FixedRows(), _topRow, _rows.Count, _viewHeight, AddressOf RowHeight)
            Dim colBands As List(Of Band) = VisibleBands(FixedCols(), _leftCol, _cols.Count, _viewWidth, AddressOf ColWidth)
            g.SetClip(New Rectangle(0, 0, _viewWidth, _viewHeight))
            For Each band As Band In rowBands
                DrawRow(g, band, colBands, Font, False)
            Next
            g.ResetClip()
            ' A thin frame shows where the grid ends.
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        End Sub

        ''' <summary>Draws one row's cells (on screen, or on a page when printing). Rows that may
        ''' merge draw neighbouring scrollable cells with the same text as one cell.</summary>
        Friend Sub DrawRow(g As Graphics, band As Band, colBands As List(Of Band), font As Font, printing As Boolean)
            Dim r As Integer = band.Index
            ' Merging here is only across the columns of a row whose AllowMerging is set, unlike
            ' C1FlexGrid, where Free also merges equal cells down a column whose AllowMerging is
            ' set.
            Dim merge As Boolean = _allowMerging = AllowMergingEnum.Free AndAlso _rows.Items(r).AllowMerging
            Dim i As Integer = 0
            Do While i < colBands.Count
                Dim first As Band = colBands(i)
                Dim last As Integer = i
                If merge AndAlso first.Index >= FixedCols() AndAlso Not (_editing AndAlso IsCursor(r, first.Index)) Then
                    Dim text As String = DisplayText(r, first.Index)
                    If text <> "" Then
                        Do While last + 1 < colBands.Count AndAlso DisplayText(r, colBands(last + 1).Index) = text AndAlso
                                Not (_editing AndAlso IsCursor(r, colBands(last + 1).Index))
                            last += 1
                        Loop
                    End If
                End If
                Dim width As Integer = colBands(last).Start + colBands(last).Size - first.Start
                DrawCell(g, New Rectangle(first.Start, band.Start, width, band.Size), r, first.Index, font, printing)
                i = last + 1
            Loop
        End Sub

        Private Sub DrawCell(g As Graphics, rect As Rectangle, row As Integer, col As Integer, font As Font, printing As Boolean)
            Dim gridRow As GridRow = _rows.Items(row)
            Dim style As CellStyle = gridRow.CellStyles(col)
            Dim isFixed As Boolean = row < FixedRows() OrElse col < FixedCols()
            Dim back As Color = If(isFixed, SystemColors.Control, SystemColors.Window)
            If Not isFixed AndAlso _styles.Normal.BackColor <> Color.Empty Then back = _styles.Normal.BackColor
            If style IsNot Nothing AndAlso style.BackColor <> Color.Empty Then back = style.BackColor
            Dim fore As Color = If(isFixed, SystemColors.ControlText, SystemColors.WindowText)
            Dim cursorHere As Boolean = Not printing AndAlso Not isFixed AndAlso IsCursor(row, col)
            If Not printing AndAlso Not isFixed AndAlso Not cursorHere AndAlso IsSelected(row, col) Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            End If
            Dim editingHere As Boolean = cursorHere AndAlso _editing
            If editingHere Then back = SystemColors.Window

            Using brush As New SolidBrush(back)
                g.FillRectangle(brush, rect)
            End Using

            Dim textRect As New RectangleF(rect.X + 2, rect.Y, Math.Max(0, rect.Width - 5), Math.Max(0, rect.Height - 1))
            Dim value As Object = gridRow.Data(col)
            If editingHere Then
                DrawEditor(g, textRect, font)
            ElseIf Not isFixed AndAlso (TypeOf value Is Boolean OrElse (value Is Nothing AndAlso _cols.Items(col).DataType Is GetType(Boolean))) Then
                Dim box As Integer = Math.Min(13, Math.Min(rect.Width, rect.Height) - 2)
                If box > 2 Then
                    Dim boxRect As New Rectangle(rect.X + (rect.Width - box) \ 2, rect.Y + (rect.Height - box) \ 2, box, box)
                    Dim checked As Boolean = TypeOf value Is Boolean AndAlso CBool(value)
                    ControlPaint.DrawCheckBox(g, boxRect, If(checked, ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
                End If
            Else
                Dim text As String = DisplayText(row, col)
                If text <> "" Then
                    Dim wrap As Boolean = _styles.Normal.WordWrap OrElse (style IsNot Nothing AndAlso style.WordWrap)
                    Using format As New StringFormat()
                        format.Alignment = TextAlignment(row, col, value, style)
                        format.LineAlignment = StringAlignment.Center
                        format.Trimming = StringTrimming.None
                        format.FormatFlags = StringFormatFlags.NoWrap
                        If wrap Then format.FormatFlags = 0
                        Using brush As New SolidBrush(fore)
                            g.DrawString(text, font, brush, textRect, format)
                        End Using
                    End Using
                End If
            End If

            Using pen As New Pen(If(isFixed, SystemColors.ControlDark, Color.LightGray))
                g.DrawLine(pen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(pen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
            If cursorHere Then
                Using pen As New Pen(SystemColors.Highlight, 2)
                    g.DrawRectangle(pen, rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3)
                End Using
                ' A list column shows its drop-down button in the cursor cell.
                If _cols.Items(col).ComboList <> "" AndAlso CanEdit(row, col) AndAlso rect.Width > 20 Then
                    ControlPaint.DrawComboButton(g, New Rectangle(rect.Right - 18, rect.Y + 2, 16, Math.Max(1, rect.Height - 5)), ButtonState.Flat)
                End If
            End If
        End Sub

        ' Alignment: the cell's style, else the row's, else the column's, else the grid's Normal
        ' style; "General" puts numbers and dates right, check boxes centred and text left.
        Private Function TextAlignment(row As Integer, col As Integer, value As Object, style As CellStyle) As StringAlignment
            Dim align As TextAlignEnum = TextAlignEnum.GeneralCenter
            If style IsNot Nothing Then align = style.TextAlign
            If align = TextAlignEnum.GeneralCenter Then align = _rows.Items(row).TextAlign
            If align = TextAlignEnum.GeneralCenter Then align = _cols.Items(col).TextAlign
            If align = TextAlignEnum.GeneralCenter Then align = _styles.Normal.TextAlign
            Select Case align
                Case TextAlignEnum.LeftCenter
                    Return StringAlignment.Near
                Case TextAlignEnum.CenterCenter
                    Return StringAlignment.Center
                Case TextAlignEnum.RightCenter
                    Return StringAlignment.Far
            End Select
            If value IsNot Nothing AndAlso (TypeOf value Is Date OrElse IsNumberType(value.GetType())) Then Return StringAlignment.Far
            Return StringAlignment.Near
        End Function

        Private Sub DrawEditor(g As Graphics, rect As RectangleF, font As Font)
            Dim format As StringFormat = StringFormat.GenericTypographic
            Dim before As String = _editText.Substring(0, _editCaret)
            Dim caretX As Single = rect.X + g.MeasureString(before, font, New PointF(0, 0), format).Width
            Dim textHeight As Single = font.GetHeight(g)
            Dim top As Single = rect.Y + (rect.Height - textHeight) / 2
            ' Keep the caret inside the cell: long texts shift to the left.
            Dim shift As Single = Math.Max(0, caretX - (rect.Right - 2))
            Dim oldClip As Region = g.Clip
            g.SetClip(rect, Drawing2D.CombineMode.Intersect)
            g.DrawString(_editText, font, SystemBrushes.WindowText, rect.X - shift, top, format)
            g.DrawLine(SystemPens.WindowText, caretX - shift, top, caretX - shift, top + textHeight)
            g.Clip = oldClip
        End Sub

#End Region

#Region "Keyboard, mouse and the editor"

        Private Function CanEdit(row As Integer, col As Integer) As Boolean
            Return Enabled AndAlso _allowEditing AndAlso row >= FixedRows() AndAlso col >= FixedCols() AndAlso
                row < _rows.Count AndAlso col < _cols.Count AndAlso _cols.Items(col).AllowEditing
        End Function

        ' The key goes through KeyPressEdit first; Nothing means the handler dropped it.
        Private Function FilterKey(ch As Char) As Char
            Dim args As New KeyPressEditEventArgs(_row, _col, ch)
            RaiseEvent KeyPressEdit(Me, args)
            If args.Handled Then Return ChrW(0)
            Return args.KeyChar
        End Function

        Private Sub BeginEdit(text As String)
            _editing = True
            _editStartText = DisplayText(_row, _col)
            _editText = text
            _editCaret = text.Length
            Invalidate()
        End Sub

        ' Closes the editor; with commit the typed text (if changed) goes into the cell first.
        ' LeaveCell is raised when the editor closes, unless the caller moves the cursor next.
        Private Sub EndEdit(commit As Boolean, Optional raiseLeave As Boolean = True)
            If Not _editing Then Return
            _editing = False
            Invalidate()
            If commit AndAlso _editText <> _editStartText AndAlso _row < _rows.Count AndAlso _col < _cols.Count Then
                SetData(_row, _col, _editText)
            End If
            If raiseLeave Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
        End Sub

        ' Enter, Tab and the arrows in the editor: commit, then move (the move raises LeaveCell;
        ' when the cursor cannot move it is raised here).
        Private Sub CommitAndMove(move As Action)
            Dim row As Integer = _row
            Dim col As Integer = _col
            EndEdit(True, False)
            move()
            If _row = row AndAlso _col = col Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
        End Sub

        Private Sub CancelEdit()
            If Not _editing Then Return
            _editing = False
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown,
                     Keys.Enter, Keys.Escape, Keys.F2, Keys.F4, Keys.Delete
                    Return True
                Case Keys.Tab
                    Return _editing OrElse _keyActionTab = KeyActionEnum.MoveAcross
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _editing Then
                ' Keys go to the editor, not to the grid's KeyDown handlers.
                e.Handled = True
                Select Case e.KeyCode
                    Case Keys.Enter
                        CommitAndMove(Sub() If _keyActionEnter = KeyActionEnum.MoveAcross Then MoveAcross(False) Else MoveBy(1, 0))
                    Case Keys.Tab
                        CommitAndMove(Sub() MoveAcross(e.Shift))
                    Case Keys.Escape
                        EndEdit(False)
                    Case Keys.Up
                        CommitAndMove(Sub() MoveBy(-1, 0))
                    Case Keys.Down
                        CommitAndMove(Sub() MoveBy(1, 0))
                    Case Keys.Left
                        _editCaret = Math.Max(0, _editCaret - 1)
                    Case Keys.Right
                        _editCaret = Math.Min(_editText.Length, _editCaret + 1)
                    Case Keys.Home
                        _editCaret = 0
                    Case Keys.End
                        _editCaret = _editText.Length
                    Case Keys.Delete
                        If _editCaret < _editText.Length Then _editText = _editText.Remove(_editCaret, 1)
                    Case Else
                        e.Handled = False
                End Select
                Invalidate()
                Return
            End If

            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Up
                    MoveBy(-1, 0)
                Case Keys.Down
                    If e.Alt Then OpenChoices() Else MoveBy(1, 0)
                Case Keys.Left
                    MoveBy(0, -1)
                Case Keys.Right
                    MoveBy(0, 1)
                Case Keys.PageUp
                    MoveBy(-Math.Max(1, _vBar.LargeChange - 1), 0)
                Case Keys.PageDown
                    MoveBy(Math.Max(1, _vBar.LargeChange - 1), 0)
                Case Keys.Home
                    MoveBy(If(e.Control, -_rows.Count, 0), -_cols.Count)
                Case Keys.End
                    MoveBy(If(e.Control, _rows.Count, 0), _cols.Count)
                Case Keys.Enter
                    If _keyActionEnter = KeyActionEnum.MoveAcross Then MoveAcross(False) Else MoveBy(1, 0)
                Case Keys.Tab
                    If _keyActionTab = KeyActionEnum.MoveAcross Then MoveAcross(e.Shift)
                Case Keys.F2
                    If CanEdit(_row, _col) AndAlso Not IsChoiceCell(_row, _col) Then BeginEdit(DisplayText(_row, _col))
                Case Keys.F4
                    OpenChoices()
                Case Else
                    Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled Then Return
            Dim ch As Char = e.KeyChar
            ' Enter, Tab and Escape are handled in OnKeyDown.
            If ch = ControlChars.Cr OrElse ch = ControlChars.Tab OrElse ch = ChrW(27) Then
                e.Handled = True
                Return
            End If
            Dim isDelete As Boolean = ch = ControlChars.Back OrElse ch = ChrW(127)
            If Char.IsControl(ch) AndAlso Not isDelete Then Return
            e.Handled = True
            If _editing Then
                ch = FilterKey(ch)
                If ch = ChrW(0) Then Return
                If ch = ControlChars.Back OrElse ch = ChrW(127) Then
                    If _editCaret > 0 Then
                        _editText = _editText.Remove(_editCaret - 1, 1)
                        _editCaret -= 1
                    End If
                ElseIf Not Char.IsControl(ch) Then
                    _editText = _editText.Insert(_editCaret, ch)
                    _editCaret += 1
                End If
                Invalidate()
                Return
            End If

            If Not CanEdit(_row, _col) Then Return
            Dim value As Object = _rows.Items(_row).Data(_col)
            If TypeOf value Is Boolean OrElse _cols.Items(_col).DataType Is GetType(Boolean) Then
                If ch = " "c AndAlso FilterKey(ch) <> ChrW(0) Then SetData(_row, _col, Not (TypeOf value Is Boolean AndAlso CBool(value)))
                Return
            End If
            ch = FilterKey(ch)
            If ch = ChrW(0) Then Return
            If _cols.Items(_col).ComboList <> "" Then
                PickChoice(ch)
                Return
            End If
            ' Typing replaces the cell's text, like in a spreadsheet; F2 or a double click edits it.
            If ch = ControlChars.Back OrElse ch = ChrW(127) Then
                BeginEdit("")
            ElseIf Not Char.IsControl(ch) Then
                BeginEdit(ch.ToString())
            End If
        End Sub

        Private Function IsChoiceCell(row As Integer, col As Integer) As Boolean
            Return _cols.Items(col).ComboList <> "" OrElse TypeOf _rows.Items(row).Data(col) Is Boolean OrElse
                _cols.Items(col).DataType Is GetType(Boolean)
        End Function

        Private Function Choices(col As Integer) As String()
            ' "..." is dropped from the list here, unlike C1FlexGrid, where it shows an ellipsis
            ' button in the cell.
            Return _cols.Items(col).ComboList.Split("|"c).Where(Function(s) s <> "" AndAlso s <> "...").ToArray()
        End Function

        ' A typed letter in a ComboList column picks the next choice starting with it.
        Private Sub PickChoice(ch As Char)
            Dim items As String() = Choices(_col)
            If items.Length = 0 Then Return
            Dim current As Integer = Array.IndexOf(items, DisplayText(_row, _col))
            For i As Integer = 1 To items.Length
                Dim candidate As String = items((current + i + items.Length) Mod items.Length)
                If candidate.StartsWith(ch.ToString(), StringComparison.CurrentCultureIgnoreCase) Then
                    SetData(_row, _col, candidate)
                    Return
                End If
            Next
        End Sub

        ' F4 or Alt+Down in a ComboList column opens its list, as a click on the cursor cell does.
        Private Sub OpenChoices()
            If CanEdit(_row, _col) AndAlso _cols.Items(_col).ComboList <> "" Then ShowChoices(CellRectangle(_row, _col))
        End Sub

        ' A click on the cursor cell of a ComboList column lists the choices below the cell.
        Private Sub ShowChoices(cellRect As Rectangle)
            Dim items As String() = Choices(_col)
            If items.Length = 0 Then Return
            Dim row As Integer = _row
            Dim col As Integer = _col
            Dim menu As New ContextMenuStrip()
            For Each item As String In items
                Dim choice As String = item
                Dim menuItem As New ToolStripMenuItem(choice)
                menuItem.Checked = choice = DisplayText(row, col)
                AddHandler menuItem.Click, Sub(s As Object, a As EventArgs)
                                               If row < _rows.Count AndAlso col < _cols.Count Then SetData(row, col, choice)
                                           End Sub
                menu.Items.Add(menuItem)
            Next
            AddHandler menu.Closed, Sub(s As Object, a As ToolStripDropDownClosedEventArgs) BeginInvoke(New Action(AddressOf menu.Dispose))
            menu.Show(Me, New Point(cellRect.Left, cellRect.Bottom))
        End Sub

        Private Function CellRectangle(row As Integer, col As Integer) As Rectangle
            Dim y As Integer = -1, x As Integer = -1, h As Integer = 0, w As Integer = 0
            For Each b As Band In VisibleBands(FixedRows(), _topRow, _rows.Count, _viewHeight, AddressOf RowHeight)
                If b.Index = row Then
                    y = b.Start
                    h = b.Size
                End If
            Next
            For Each b As Band In VisibleBands(FixedCols(), _leftCol, _cols.Count, _viewWidth, AddressOf ColWidth)
                If b.Index = col Then
                    x = b.Start
                    w = b.Size
                End If
            Next
            Return New Rectangle(x, y, w, h)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If CanFocus AndAlso Not Focused Then Focus()
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim r, c As Integer
            If Not HitTest(e.X, e.Y, r, c) Then Return
            ' A click on a fixed cell does nothing here, so header clicks neither sort nor select.
            If r < FixedRows() OrElse c < FixedCols() Then Return
            If IsCursor(r, c) AndAlso Not _editing Then
                If CanEdit(r, c) Then
                    Dim value As Object = _rows.Items(r).Data(c)
                    If TypeOf value Is Boolean OrElse _cols.Items(c).DataType Is GetType(Boolean) Then
                        If FilterKey(" "c) <> ChrW(0) Then SetData(r, c, Not (TypeOf value Is Boolean AndAlso CBool(value)))
                        Return
                    End If
                    If _cols.Items(c).ComboList <> "" Then
                        ShowChoices(CellRectangle(r, c))
                        Return
                    End If
                End If
            End If
            If e.Clicks = 1 OrElse Not IsCursor(r, c) Then
                If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                    MoveCursor(_row, _col, r, c)
                Else
                    MoveCursor(r, c, r, c)
                End If
                _dragging = True
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not _dragging OrElse e.Button <> MouseButtons.Left Then Return
            Dim r, c As Integer
            If HitTest(e.X, e.Y, r, c) AndAlso r >= FixedRows() AndAlso c >= FixedCols() AndAlso (r <> _rowSel OrElse c <> _colSel) Then
                _rowSel = r
                _colSel = c
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If Not _editing AndAlso CanEdit(_row, _col) AndAlso Not IsChoiceCell(_row, _col) Then BeginEdit(DisplayText(_row, _col))
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            EndEdit(True)
            ScrollRows(-Math.Sign(e.Delta) * 3)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            EndEdit(True)
            MyBase.OnLostFocus(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            If Not Enabled Then EndEdit(True)
            MyBase.OnEnabledChanged(e)
        End Sub

#End Region

    End Class

End Namespace
