' Stand-in for the ComponentOne C1FlexGrid control, which is not available here: the grid's enums,
' event arguments, rows, columns, styles and cell ranges, only with the members this program uses.

Imports System.Globalization

Namespace C1.Win.C1FlexGrid

    ''' <summary>Horizontal alignment of a cell's text; the text is always centred vertically.
    ''' GeneralCenter (the default) puts numbers and dates right and text left. LeftCenter and
    ''' GeneralCenter are here because the designers' ColumnInfo strings name them.</summary>
    Public Enum TextAlignEnum
        GeneralCenter = 0
        LeftCenter = 1
        CenterCenter = 2
        RightCenter = 3
    End Enum

    ''' <summary>Only stored (merging of equal neighbours is drawn for Free).</summary>
    Public Enum AllowMergingEnum
        Free = 1
    End Enum

    ''' <summary>Only stored: columns and rows cannot be resized with the mouse.</summary>
    Public Enum AllowResizingEnum
        Both = 3
    End Enum

    ''' <summary>Only stored: clicking a header does not sort.</summary>
    Public Enum AllowSortingEnum
        None = 0
    End Enum

    ''' <summary>What Enter (KeyActionEnter) or Tab (KeyActionTab) does. MoveAcross goes to the
    ''' next column and wraps to the next row. The default (0) moves Enter down and leaves Tab to
    ''' the form.</summary>
    Public Enum KeyActionEnum
        MoveAcross = 1
    End Enum

    ''' <summary>File formats of SaveGrid and LoadGrid: TextComma (comma-separated text) and Excel
    ''' (.xls); Binary is not supported.</summary>
    Public Enum FileFormatEnum
        TextComma = 0
        Excel = 1
        Binary = 2
    End Enum

    ''' <summary>AsDisplayed: files hold the cells' text as the grid shows it.</summary>
    <Flags()>
    Public Enum FileFlags
        AsDisplayed = 1
    End Enum

    <Flags()>
    Public Enum PrintGridFlags
        ShowPrintDialog = 1
        ShowPreviewDialog = 2
    End Enum

    <Flags()>
    Public Enum SortFlags
        Ascending = 1
    End Enum

    ''' <summary>A key typed into a cell. Setting KeyChar to Nothing (ChrW(0)) or Handled to True
    ''' drops the key; another KeyChar types that character instead.</summary>
    Public Class KeyPressEditEventArgs
        Inherits EventArgs

        Private ReadOnly _row As Integer
        Private ReadOnly _col As Integer

        Friend Sub New(row As Integer, col As Integer, keyChar As Char)
            _row = row
            _col = col
            Me.KeyChar = keyChar
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return _col
            End Get
        End Property

        Public Property KeyChar As Char
        Public Property Handled As Boolean
    End Class

    ''' <summary>The cell a CellChanged event is about.</summary>
    Public Class RowColEventArgs
        Inherits EventArgs

        Private ReadOnly _row As Integer
        Private ReadOnly _col As Integer

        Friend Sub New(row As Integer, col As Integer)
            _row = row
            _col = col
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return _col
            End Get
        End Property
    End Class

    ''' <summary>The cursor cell before and after an AfterRowColChange.</summary>
    Public Class RangeEventArgs
        Inherits EventArgs

        Private ReadOnly _oldRow, _oldCol, _newRow, _newCol As Integer

        Friend Sub New(oldRow As Integer, oldCol As Integer, newRow As Integer, newCol As Integer)
            _oldRow = oldRow
            _oldCol = oldCol
            _newRow = newRow
            _newCol = newCol
        End Sub

        Public ReadOnly Property OldRow As Integer
            Get
                Return _oldRow
            End Get
        End Property

        Public ReadOnly Property OldCol As Integer
            Get
                Return _oldCol
            End Get
        End Property

        Public ReadOnly Property NewRow As Integer
            Get
                Return _newRow
            End Get
        End Property

        Public ReadOnly Property NewCol As Integer
            Get
                Return _newCol
            End Get
        End Property
    End Class

    ''' <summary>A named look for cells. Unset parts (Color.Empty, GeneralCenter) leave the
    ''' row's, column's or grid's setting in force.</summary>
    Public Class CellStyle
        Private ReadOnly _grid As C1FlexGrid
        Private _backColor As Color = Color.Empty
        Private _textAlign As TextAlignEnum
        Private _wordWrap As Boolean

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                _grid.Invalidate()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return _textAlign
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value
                _grid.Invalidate()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return _wordWrap
            End Get
            Set(value As Boolean)
                _wordWrap = value
                _grid.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>The grid's named styles; names are looked up ignoring case.</summary>
    Public Class CellStyleCollection
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _normal As CellStyle

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
            _normal = New CellStyle(grid)
            _styles.Add("Normal", _normal)
        End Sub

        ''' <summary>The style every cell starts from.</summary>
        Public ReadOnly Property Normal As CellStyle
            Get
                Return _normal
            End Get
        End Property

        ''' <summary>The style of that name, or Nothing when there is none.</summary>
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Dim style As CellStyle = Nothing
                If name IsNot Nothing AndAlso _styles.TryGetValue(name, style) Then Return style
                Return Nothing
            End Get
        End Property

        ''' <summary>Adds a style of that name, or returns the one that already has it.</summary>
        Public Function Add(name As String) As CellStyle
            Dim style As CellStyle = Item(name)
            If style Is Nothing Then
                style = New CellStyle(_grid)
                _styles.Add(name, style)
            End If
            Return style
        End Function
    End Class

    ''' <summary>A block of cells. Setting Style or Data sets it on every cell of the block.</summary>
    Public Class CellRange
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(grid As C1FlexGrid, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _grid = grid
            _r1 = Math.Min(r1, r2)
            _r2 = Math.Max(r1, r2)
            _c1 = Math.Min(c1, c2)
            _c2 = Math.Max(c1, c2)
        End Sub

        ''' <summary>The style of the top left cell; setting it (Nothing too) sets every cell's.</summary>
        Public Property Style As CellStyle
            Get
                Return _grid.Rows(_r1).CellStyles(_c1)
            End Get
            Set(value As CellStyle)
                For r As Integer = _r1 To _r2
                    For c As Integer = _c1 To _c2
                        _grid.Rows(r).CellStyles(c) = value
                    Next
                Next
                _grid.Invalidate()
            End Set
        End Property

        ''' <summary>The data of the top left cell; setting it sets every cell's (each raises
        ''' CellChanged when it changes).</summary>
        Public Property Data As Object
            Get
                Return _grid.GetData(_r1, _c1)
            End Get
            Set(value As Object)
                For r As Integer = _r1 To _r2
                    For c As Integer = _c1 To _c2
                        _grid.SetData(r, c, value)
                    Next
                Next
            End Set
        End Property
    End Class

    ''' <summary>One grid row: its cells' data and styles travel with it when the grid sorts.</summary>
    Public Class Row
        Private ReadOnly _grid As C1FlexGrid
        Private _height As Integer = -1
        Private _textAlign As TextAlignEnum
        Friend Data As Object()
        Friend CellStyles As CellStyle()

        Friend Sub New(grid As C1FlexGrid, columns As Integer)
            _grid = grid
            Data = New Object(columns - 1) {}
            CellStyles = New CellStyle(columns - 1) {}
        End Sub

        ''' <summary>Height in pixels; 0 hides the row, a negative value goes back to
        ''' Rows.DefaultSize.</summary>
        Public Property Height As Integer
            Get
                If _height < 0 Then Return _grid.Rows.DefaultSize
                Return _height
            End Get
            Set(value As Integer)
                _height = If(value < 0, -1, value)
                _grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>Overrides the columns' alignment for this row (a cell style overrides it).</summary>
        Public Property TextAlign As TextAlignEnum
            Get
                Return _textAlign
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value
                _grid.Invalidate()
            End Set
        End Property

        Public Property UserData As Object

        ''' <summary>With the grid's AllowMerging set, neighbouring cells of this row with the same
        ''' text are drawn as one.</summary>
        Public Property AllowMerging As Boolean

        Friend Sub Resize(columns As Integer)
            ReDim Preserve Data(columns - 1)
            ReDim Preserve CellStyles(columns - 1)
        End Sub
    End Class

    ''' <summary>One grid column: its width, format, alignment and the type its cells hold.</summary>
    Public Class Column
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _index As Integer
        Private _width As Integer = -1
        Private _format As String = ""
        Private _textAlign As TextAlignEnum
        Private _dataType As Type

        Friend Sub New(grid As C1FlexGrid, index As Integer)
            _grid = grid
            _index = index
        End Sub

        ''' <summary>Width in pixels; 0 hides the column, a negative value goes back to the default
        ''' width (from ColumnInfo, else 85).</summary>
        Public Property Width As Integer
            Get
                If _width < 0 Then Return _grid.Cols.DefaultWidth
                Return _width
            End Get
            Set(value As Integer)
                _width = If(value < 0, -1, value)
                _grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>A .NET format string ("d", "##,##0.00") applied to the column's dates and
        ''' numbers in the current culture.</summary>
        Public Property Format As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = If(value, "")
                _grid.Invalidate()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return _textAlign
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value
                _grid.Invalidate()
            End Set
        End Property

        ''' <summary>The type the column's cells hold. Values put into its scrollable cells (and
        ''' those already there) are converted to it when they can be, e.g. "31.12.2024" to a
        ''' Date; other values are kept as given.</summary>
        Public Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(value As Type)
                _dataType = value
                _grid.ConvertColumn(_index)
            End Set
        End Property

        Public Property UserData As Object

        ''' <summary>Whether the cells of this column can be typed into (ColumnInfo's
        ''' AllowEditing); the grid's AllowEditing must allow it too.</summary>
        Public Property AllowEditing As Boolean = True

        ''' <summary>Choices "a|b|c" offered for the column's cells (ColumnInfo's ComboList).</summary>
        Public Property ComboList As String = ""

        ' ColumnInfo's Visible:False hides the column like a zero width.
        Friend Visible As Boolean = True
    End Class

    ''' <summary>The grid's rows. The first Fixed rows (1) are the header.</summary>
    Public Class RowCollection
        Private ReadOnly _grid As C1FlexGrid
        Private _defaultSize As Integer = 17
        Friend ReadOnly Items As New List(Of Row)

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        ''' <summary>Setting it adds empty rows at the end or removes rows from the end.</summary>
        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Count")
                If value < Items.Count Then Items.RemoveRange(value, Items.Count - value)
                While Items.Count < value
                    Items.Add(New Row(_grid, _grid.Cols.Count))
                End While
                _grid.CountsChanged()
            End Set
        End Property

        ''' <summary>Number of header rows; always 1.</summary>
        Public ReadOnly Property Fixed As Integer
            Get
                Return 1
            End Get
        End Property

        ''' <summary>Height of rows whose Height was not set.</summary>
        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(value As Integer)
                _defaultSize = Math.Max(0, value)
                _grid.LayoutChanged()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                If index < 0 OrElse index >= Items.Count Then
                    Throw New IndexOutOfRangeException("Row " & index & " is outside the grid (" & Items.Count & " rows).")
                End If
                Return Items(index)
            End Get
        End Property
    End Class

    ''' <summary>The grid's columns. The first Fixed columns (1 unless set) are the row header.</summary>
    Public Class ColumnCollection
        Private ReadOnly _grid As C1FlexGrid
        Private _fixed As Integer = 1
        Friend ReadOnly Items As New List(Of Column)
        Friend DefaultWidth As Integer = 85

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        ''' <summary>Setting it adds empty columns at the right or removes columns from the right;
        ''' the rows keep their data.</summary>
        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Count")
                If value < Items.Count Then Items.RemoveRange(value, Items.Count - value)
                While Items.Count < value
                    Items.Add(New Column(_grid, Items.Count))
                End While
                For Each r As Row In _grid.Rows.Items
                    r.Resize(value)
                Next
                _grid.CountsChanged()
            End Set
        End Property

        ''' <summary>Number of header columns at the left; they do not scroll.</summary>
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = Math.Max(0, value)
                _grid.CountsChanged()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                If index < 0 OrElse index >= Items.Count Then
                    Throw New IndexOutOfRangeException("Column " & index & " is outside the grid (" & Items.Count & " columns).")
                End If
                Return Items(index)
            End Get
        End Property
    End Class

End Namespace
