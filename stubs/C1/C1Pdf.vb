' Stand-in for the ComponentOne C1Pdf library, which is not available here: only what this
' program's one writer of PDF files (FlexPdfCreator) uses. PdfSharpCore writes the file.

Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

Namespace C1.C1Pdf

    ''' <summary>
    ''' A PDF document of A4 pages, drawn on in points (1/72 inch) from the top left corner of the
    ''' current page. The first drawing makes the first page, NewPage the next ones. The forms'
    ''' designers create one each (New C1.C1Pdf.C1PdfDocument); it holds nothing until drawn on.
    ''' </summary>
    Public Class C1PdfDocument
        Inherits System.ComponentModel.Component

        Private _document As PdfDocument
        Private _graphics As XGraphics

        Shared Sub New()
            PdfSharpCore.Fonts.GlobalFontSettings.FontResolver = New InstalledFonts()
        End Sub

        ''' <summary>Pages made from now on are landscape (False: portrait).</summary>
        Public Property Landscape As Boolean

        ''' <summary>The whole page, in points.</summary>
        Public ReadOnly Property PageRectangle As RectangleF
            Get
                If Landscape Then Return New RectangleF(0, 0, 842, 595)
                Return New RectangleF(0, 0, 595, 842)
            End Get
        End Property

        Public Sub NewPage()
            If _document Is Nothing Then _document = New PdfDocument()
            If _graphics IsNot Nothing Then _graphics.Dispose()
            Dim page As PdfPage = _document.AddPage()
            page.Size = PdfSharpCore.PageSize.A4
            page.Orientation = If(Landscape, PdfSharpCore.PageOrientation.Landscape, PdfSharpCore.PageOrientation.Portrait)
            _graphics = XGraphics.FromPdfPage(page)
        End Sub

        ''' <summary>One line of text in rect, placed as format's Alignment and LineAlignment say
        ''' and cut off at rect's edges.</summary>
        Public Sub DrawString(text As String, font As Font, color As Color, rect As RectangleF, format As StringFormat)
            Dim g As XGraphics = Graphics()
            Dim state As XGraphicsState = g.Save()
            Dim box As New XRect(rect.X, rect.Y, rect.Width, rect.Height)
            g.IntersectClip(box)
            Dim placing As New XStringFormat()
            placing.Alignment = CType(format.Alignment, XStringAlignment)
            placing.LineAlignment = CType(format.LineAlignment, XLineAlignment)
            ' System.Drawing's font styles have the same values as PdfSharpCore's.
            g.DrawString(text, New XFont(font.FontFamily.Name, font.SizeInPoints, CType(font.Style, XFontStyle)),
                         New XSolidBrush(XColor.FromArgb(color.ToArgb())), box, placing)
            g.Restore(state)
        End Sub

        Public Sub DrawRectangle(pen As Pen, rect As RectangleF)
            Graphics().DrawRectangle(New XPen(XColor.FromArgb(pen.Color.ToArgb()), pen.Width), rect.X, rect.Y, rect.Width, rect.Height)
        End Sub

        Public Sub Save(fileName As String)
            Graphics()
            _document.Save(fileName)
        End Sub

        Private Function Graphics() As XGraphics
            If _graphics Is Nothing Then NewPage()
            Return _graphics
        End Function

        ' The machine's TrueType fonts; a family that is not among them (Tahoma under Linux) is
        ' drawn in the system's sans-serif font rather than in whatever font comes first.
        Private Class InstalledFonts
            Inherits PdfSharpCore.Utils.FontResolver

            Public Sub New()
                NullIfFontNotFound = True
            End Sub

            Public Overrides Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As PdfSharpCore.Fonts.FontResolverInfo
                Return If(MyBase.ResolveTypeface(familyName, isBold, isItalic),
                          MyBase.ResolveTypeface(FontFamily.GenericSansSerif.Name, isBold, isItalic))
            End Function
        End Class
    End Class

End Namespace
