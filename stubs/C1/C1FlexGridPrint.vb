' Stand-in for the ComponentOne C1FlexGrid control, which is not available here: printing a grid,
' only with the members this program uses.

Imports System.Drawing.Printing

Namespace C1.Win.C1FlexGrid

    ''' <summary>Printing of a grid: the PrintDocument and the preview dialog PrintGrid uses, and
    ''' the font of the page header. Pages show the header lines, the grid (its fixed rows on
    ''' every page, shrunk to the page width when wider) and the footer lines at the bottom.</summary>
    Public Class GridPrinter
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _document As New PrintDocument()
        Private _previewDialog As PrintPreviewDialog
        Private _headerFont As Font
        Private _header As String = ""
        Private _footer As String = ""
        ' Per print run: the rows of each page, the page being printed and the fonts.
        Private _pages As List(Of List(Of Integer))
        Private _pageIndex As Integer
        Private _titleFont As Font
        Private _footerFont As Font
        Private _cellFont As Font

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
            AddHandler _document.BeginPrint, AddressOf BeginPrint
            AddHandler _document.PrintPage, AddressOf PrintPage
            AddHandler _document.EndPrint, AddressOf EndPrint
        End Sub

        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property PrintPreviewDialog As PrintPreviewDialog
            Get
                If _previewDialog Is Nothing Then
                    _previewDialog = New PrintPreviewDialog()
                    ' Mono's preview toolbar (a ToolBar) does not print when its print button is
                    ' clicked, so the grid prints then.
                    For Each bar As ToolBar In _previewDialog.Controls.OfType(Of ToolBar)()
                        AddHandler bar.ButtonClick, AddressOf PreviewButtonClick
                    Next
                End If
                Return _previewDialog
            End Get
        End Property

        ''' <summary>Font of the header lines; Nothing means the grid's font in bold.</summary>
        Public Property HeaderFont As Font
            Get
                Return _headerFont
            End Get
            Set(value As Font)
                _headerFont = value
            End Set
        End Property

        Friend Sub Print(docName As String, flags As PrintGridFlags, header As String, footer As String)
            _header = If(header, "")
            _footer = If(footer, "")
            If Not String.IsNullOrEmpty(docName) Then _document.DocumentName = docName
            ' Mono turns landscape pages wrongly: the preview's pages stay upright, and CUPS turns
            ' every printed page after the first once more. Until the grid is printed, the
            ' document holds the paper turned round instead of Landscape.
            Dim settings As PageSettings = _document.DefaultPageSettings
            Dim paper As PaperSize = settings.PaperSize
            Dim landscape As Boolean = settings.Landscape
            If landscape Then
                settings.PaperSize = New PaperSize(paper.PaperName, paper.Height, paper.Width)
                settings.Landscape = False
            End If
            Try
                If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                    ' The preview leaves its own PrintController on the document; later prints
                    ' must go to the printer again.
                    Dim controller As PrintController = _document.PrintController
                    PrintPreviewDialog.Document = _document
                    PrintPreviewDialog.ShowDialog()
                    _document.PrintController = controller
                ElseIf (flags And PrintGridFlags.ShowPrintDialog) <> 0 Then
                    Using dialog As New PrintDialog()
                        dialog.Document = _document
                        dialog.UseEXDialog = True
                        If dialog.ShowDialog() = DialogResult.OK Then _document.Print()
                    End Using
                Else
                    _document.Print()
                End If
            Finally
                settings.PaperSize = paper
                settings.Landscape = landscape
            End Try
        End Sub

        ' The first button of the preview's toolbar prints the document on the default printer.
        Private Sub PreviewButtonClick(sender As Object, e As ToolBarButtonClickEventArgs)
            If e.Button IsNot CType(sender, ToolBar).Buttons(0) Then Return
            _document.PrintController = New StandardPrintController()
            _document.Print()
        End Sub

        Private Sub BeginPrint(sender As Object, e As PrintEventArgs)
            _pages = Nothing
            _pageIndex = 0
            Dim font As Font = _grid.Font
            _titleFont = If(_headerFont, New Font(font, FontStyle.Bold))
            _footerFont = New Font(font.FontFamily, font.SizeInPoints, font.Style, GraphicsUnit.Point)
            ' Cells are drawn in screen pixels scaled onto the page, so their font is given in the
            ' same (world) units to keep text and cells in proportion.
            _cellFont = New Font(font.FontFamily, font.SizeInPoints * 96.0F / 72.0F, font.Style, GraphicsUnit.World)
        End Sub

        Private Sub EndPrint(sender As Object, e As PrintEventArgs)
            If _titleFont IsNot _headerFont Then _titleFont.Dispose()
            _footerFont.Dispose()
            _cellFont.Dispose()
            _titleFont = Nothing
        End Sub

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            If _document.PrintController.IsPreview Then
                DrawPage(e.Graphics, e.MarginBounds)
            Else
                ' libgdiplus puts text in the wrong place on a printer's page: the page is drawn
                ' on a bitmap of 200 dots per inch, and the bitmap is printed.
                Dim size As Size = e.PageBounds.Size
                Using page As New Bitmap(size.Width * 2, size.Height * 2)
                    page.SetResolution(100, 100)
                    Using g As Graphics = Graphics.FromImage(page)
                        g.Clear(Color.White)
                        g.ScaleTransform(2, 2)
                        DrawPage(g, e.MarginBounds)
                    End Using
                    e.Graphics.DrawImage(page, New Rectangle(Point.Empty, size))
                End Using
            End If
            _pageIndex += 1
            e.HasMorePages = _pageIndex < _pages.Count
        End Sub

        ' One page: the header lines at the top of bounds, the footer lines at its bottom and the
        ' page's rows (after the fixed rows) between them.
        Private Sub DrawPage(g As Graphics, bounds As Rectangle)
            Dim headerLines As String() = SplitLines(_header)
            Dim footerLines As String() = SplitLines(_footer)
            Dim headerLineHeight As Single = _titleFont.GetHeight(g)
            Dim footerLineHeight As Single = _footerFont.GetHeight(g)
            Dim headerHeight As Single = headerLines.Length * headerLineHeight + If(headerLines.Length > 0, 8, 0)
            Dim footerHeight As Single = footerLines.Length * footerLineHeight + If(footerLines.Length > 0, 8, 0)
            Dim body As New RectangleF(bounds.X, bounds.Y + headerHeight, bounds.Width, Math.Max(1, bounds.Height - headerHeight - footerHeight))

            ' Grid pixels to page units (hundredths of an inch), shrunk when the grid is wider.
            Dim columns As List(Of C1FlexGrid.Band) = Bands(0, _grid.Cols.Count, AddressOf _grid.ColWidth)
            Dim totalWidth As Integer = columns.Sum(Function(b) b.Size)
            Dim scale As Single = 100.0F / 96.0F
            If totalWidth * scale > body.Width AndAlso totalWidth > 0 Then scale = body.Width / totalWidth
            Dim fixedRows As List(Of C1FlexGrid.Band) = Bands(0, Math.Min(_grid.Rows.Fixed, _grid.Rows.Count), AddressOf _grid.RowHeight)
            Dim fixedHeight As Integer = fixedRows.Sum(Function(b) b.Size)
            If _pages Is Nothing Then _pages = Paginate(CInt(Math.Floor(body.Height / scale)) - fixedHeight)
            Dim pageNumber As Integer = _pageIndex + 1
            Dim pageCount As Integer = _pages.Count

            For i As Integer = 0 To headerLines.Length - 1
                DrawLine(g, headerLines(i), _titleFont, New RectangleF(bounds.X, bounds.Y + i * headerLineHeight, bounds.Width, headerLineHeight), pageNumber, pageCount)
            Next
            Dim footerTop As Single = bounds.Bottom - footerLines.Length * footerLineHeight
            For i As Integer = 0 To footerLines.Length - 1
                DrawLine(g, footerLines(i), _footerFont, New RectangleF(bounds.X, footerTop + i * footerLineHeight, bounds.Width, footerLineHeight), pageNumber, pageCount)
            Next

            Dim rows As New List(Of C1FlexGrid.Band)(fixedRows)
            Dim y As Integer = fixedHeight
            If _pageIndex < _pages.Count Then
                For Each r As Integer In _pages(_pageIndex)
                    Dim h As Integer = _grid.RowHeight(r)
                    rows.Add(New C1FlexGrid.Band(r, y, h))
                    y += h
                Next
            End If
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(body.X, body.Y)
            g.ScaleTransform(scale, scale)
            For Each band As C1FlexGrid.Band In rows
                _grid.DrawRow(g, band, columns, _cellFont, True)
            Next
            g.Restore(state)
        End Sub

        ' The visible (non-zero) rows or columns first to count - 1, laid end to end from 0.
        Private Shared Function Bands(first As Integer, count As Integer, size As Func(Of Integer, Integer)) As List(Of C1FlexGrid.Band)
            Dim result As New List(Of C1FlexGrid.Band)
            Dim pos As Integer = 0
            For i As Integer = first To count - 1
                Dim s As Integer = size(i)
                If s > 0 Then
                    result.Add(New C1FlexGrid.Band(i, pos, s))
                    pos += s
                End If
            Next
            Return result
        End Function

        ' Splits the scrollable rows into pages of at most space pixels (at least one row each).
        Private Function Paginate(space As Integer) As List(Of List(Of Integer))
            Dim pages As New List(Of List(Of Integer))
            Dim page As New List(Of Integer)
            Dim used As Integer = 0
            For r As Integer = Math.Min(_grid.Rows.Fixed, _grid.Rows.Count) To _grid.Rows.Count - 1
                Dim h As Integer = _grid.RowHeight(r)
                If h <= 0 Then Continue For
                If used + h > space AndAlso page.Count > 0 Then
                    pages.Add(page)
                    page = New List(Of Integer)
                    used = 0
                End If
                page.Add(r)
                used += h
            Next
            If page.Count > 0 OrElse pages.Count = 0 Then pages.Add(page)
            Return pages
        End Function

        Private Shared Function SplitLines(text As String) As String()
            If text = "" Then Return New String() {}
            Return text.Replace(ControlChars.Cr, "").Split(ControlChars.Lf)
        End Function

        ' One header or footer line: left, centre and right parts split by tabs; {0} is the page
        ' number, {1} the page count.
        Private Shared Sub DrawLine(g As Graphics, line As String, font As Font, rect As RectangleF, page As Integer, count As Integer)
            Dim parts As String() = line.Replace("{0}", page.ToString()).Replace("{1}", count.ToString()).Split(ControlChars.Tab)
            Dim alignments As StringAlignment() = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            For i As Integer = 0 To Math.Min(parts.Length, 3) - 1
                If parts(i) = "" Then Continue For
                Using format As New StringFormat()
                    format.Alignment = alignments(i)
                    format.FormatFlags = StringFormatFlags.NoWrap
                    g.DrawString(parts(i), font, Brushes.Black, rect, format)
                End Using
            Next
        End Sub
    End Class

End Namespace
