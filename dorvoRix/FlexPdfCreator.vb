Imports C1.Win.C1FlexGrid

''' <summary>
''' Writes a grid as displayed into a PDF that the user names in a save dialog: A4, landscape for
''' the wide tables (Querformat), the Kopfzeile lines at the top and the Fußzeile lines at the
''' bottom of every page, the grid's visible rows and columns between them, shrunk to the page
''' width where wider. A page ends before each row whose UserData is "*" and wherever it is full;
''' where rows are marked so, the rows from one mark to the next are drawn lower (and their text
''' smaller) if they would not fit on one page.
''' </summary>
Public Class FlexPdfCreator
    Private Const Rand As Single = 36                   ' Seitenrand 0,5 Zoll
    Private ReadOnly fg As C1FlexGrid
    Private ReadOnly Kopf() As String
    Private ReadOnly Fuß() As String
    Private ReadOnly Querformat As Boolean
    Private ReadOnly KopfSchrift As New Font("Tahoma", 12, FontStyle.Bold)
    Private ReadOnly FußSchrift As New Font("Tahoma", 8)
    Private ReadOnly Linie As New Pen(Color.Gray, 0.5)
    Private pdf As C1.C1Pdf.C1PdfDocument
    Private Höhenmaßstab As Single                       ' Zeilenhöhe in Punkt je Pixel

    Public Sub New(ByVal fg As C1FlexGrid, ByVal Kopfzeile As String, ByVal Fußzeile As String, ByVal Querformat As Boolean)
        Me.fg = fg
        Kopf = Split(Kopfzeile, vbLf)
        Fuß = Split(Fußzeile, vbLf)
        Me.Querformat = Querformat
    End Sub

    ''' <summary>
    ''' Asks for the file and writes it; Abbrechen writes nothing. Titelzeilen is the number of the
    ''' grid's first rows (its column titles) repeated at the top of every page: the callers pass 1
    ''' for the tables and 0 for the result and the effective-rate and present-value tableaus,
    ''' whose titles then stand once, at the start.
    ''' </summary>
    Public Sub Save(ByVal Titelzeilen As Integer)
        Dim Dialog As New SaveFileDialog
        Dialog.Filter = "PDF-Dateien (*.pdf)|*.pdf"
        Dialog.DefaultExt = "pdf"
        If Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim Spalten As New List(Of Integer)
        Dim Breite, Maßstab As Single
        Dim i, AufSeite As Integer
        pdf = New C1.C1Pdf.C1PdfDocument
        pdf.Landscape = Querformat
        Dim Seite As RectangleF = pdf.PageRectangle
        Seite.Inflate(-Rand, -Rand)
        Dim Oben As Single = Seite.Top + Kopf.Length * KopfSchrift.GetHeight(72) + 6
        Dim Unten As Single = Seite.Bottom - Fuß.Length * FußSchrift.GetHeight(72) - 6

        For i = 0 To fg.Cols.Count - 1
            If fg.Cols(i).Width > 0 Then
                Spalten.Add(i)
                Breite = Breite + fg.Cols(i).Width
            End If
        Next i
        ' Pixels of the screen (96 to the inch) to points (72 to the inch), less where the grid is
        ' wider than the page.
        Maßstab = Math.Min(0.75F, Seite.Width / Math.Max(Breite, 1))
        ' One point to spare, so that rounding does not break a page before its last row.
        Höhenmaßstab = Math.Min(Maßstab, (Unten - Oben - 1) / Math.Max(Titelhöhe(Titelzeilen) + Seitenhöhe(Titelzeilen), 1))
        Dim Schrift As New Font(fg.Font.FontFamily, fg.Font.SizeInPoints * Höhenmaßstab / 0.75F, fg.Font.Style)

        Dim y As Single = Seitenanfang(Seite, Oben, Titelzeilen, Spalten, Maßstab, Schrift)
        For i = Titelzeilen To fg.Rows.Count - 1
            If fg.Rows(i).Height > 0 Then
                If AufSeite > 0 And (Markiert(i) Or y + fg.Rows(i).Height * Höhenmaßstab > Unten) Then
                    pdf.NewPage()
                    y = Seitenanfang(Seite, Oben, Titelzeilen, Spalten, Maßstab, Schrift)
                    AufSeite = 0
                End If
                y = Zeile(i, y, Seite.Left, Spalten, Maßstab, Schrift)
                AufSeite = AufSeite + 1
            End If
        Next i
        pdf.Save(Dialog.FileName)
    End Sub

    Private Function Markiert(ByVal i As Integer) As Boolean
        Return Convert.ToString(fg.Rows(i).UserData) = "*"
    End Function

    ' The pixels of the shown title rows.
    Private Function Titelhöhe(ByVal Titelzeilen As Integer) As Single
        Dim i As Integer
        Dim h As Single
        For i = 0 To Math.Min(Titelzeilen, fg.Rows.Count) - 1
            h = h + Math.Max(fg.Rows(i).Height, 0)
        Next i
        Return h
    End Function

    ' The pixels of the tallest run of shown rows from one mark to the next; 0 where no row is
    ' marked, so that such a grid keeps its row height and breaks where a page is full.
    Private Function Seitenhöhe(ByVal Titelzeilen As Integer) As Single
        Dim i As Integer
        Dim h, Höchste As Single
        Dim Marken As Boolean
        For i = Titelzeilen To fg.Rows.Count - 1
            If Markiert(i) Then
                Marken = True
                h = 0
            End If
            h = h + Math.Max(fg.Rows(i).Height, 0)
            Höchste = Math.Max(Höchste, h)
        Next i
        Return If(Marken, Höchste, 0)
    End Function

    ' Kopfzeile and Fußzeile, then the title rows; gives where the next row starts.
    Private Function Seitenanfang(ByVal Seite As RectangleF, ByVal Oben As Single, ByVal Titelzeilen As Integer, ByVal Spalten As List(Of Integer), ByVal Maßstab As Single, ByVal Schrift As Font) As Single
        Dim i As Integer
        Dim y As Single = Oben
        Dim h As Single = KopfSchrift.GetHeight(72)
        For i = 0 To Kopf.Length - 1
            pdf.DrawString(Kopf(i), KopfSchrift, Color.Black, New RectangleF(Seite.Left, Seite.Top + i * h, Seite.Width, h), New StringFormat)
        Next i
        h = FußSchrift.GetHeight(72)
        For i = 0 To Fuß.Length - 1
            pdf.DrawString(Fuß(i), FußSchrift, Color.Black, New RectangleF(Seite.Left, Seite.Bottom - (Fuß.Length - i) * h, Seite.Width, h), New StringFormat)
        Next i
        For i = 0 To Math.Min(Titelzeilen, fg.Rows.Count) - 1
            If fg.Rows(i).Height > 0 Then y = Zeile(i, y, Seite.Left, Spalten, Maßstab, Schrift)
        Next i
        Return y
    End Function

    ' One grid row at y, its cells framed and their text as the grid shows it; gives the next y.
    Private Function Zeile(ByVal i As Integer, ByVal y As Single, ByVal x As Single, ByVal Spalten As List(Of Integer), ByVal Maßstab As Single, ByVal Schrift As Font) As Single
        Dim h As Single = fg.Rows(i).Height * Höhenmaßstab
        Dim Format As New StringFormat
        Format.LineAlignment = StringAlignment.Center
        For Each j As Integer In Spalten
            Dim w As Single = fg.Cols(j).Width * Maßstab
            Dim Zelle As New RectangleF(x, y, w, h)
            pdf.DrawRectangle(Linie, Zelle)
            Format.Alignment = Ausrichtung(fg(i, j), fg.Rows(i).TextAlign, fg.Cols(j).TextAlign)
            Zelle.Inflate(-2, 0)
            pdf.DrawString(Anzeige(fg(i, j), fg.Cols(j).Format), Schrift, Color.Black, Zelle, Format)
            x = x + w
        Next
        Return y + h
    End Function

    ' The cell's text with its column's format, dates without one as short dates.
    Private Function Anzeige(ByVal Wert As Object, ByVal Spaltenformat As String) As String
        If TypeOf Wert Is String Then Return Wert
        If TypeOf Wert Is Date And Spaltenformat = "" Then Spaltenformat = "d"
        Return Microsoft.VisualBasic.Format(Wert, Spaltenformat)
    End Function

    ' The row's alignment, else the column's; General puts numbers and dates right, text left.
    Private Function Ausrichtung(ByVal Wert As Object, ByVal Zeilenausrichtung As TextAlignEnum, ByVal Spaltenausrichtung As TextAlignEnum) As StringAlignment
        Dim a As TextAlignEnum = IIf(Zeilenausrichtung <> TextAlignEnum.GeneralCenter, Zeilenausrichtung, Spaltenausrichtung)
        If a = TextAlignEnum.LeftCenter Then Return StringAlignment.Near
        If a = TextAlignEnum.CenterCenter Then Return StringAlignment.Center
        If a = TextAlignEnum.RightCenter Then Return StringAlignment.Far
        If TypeOf Wert Is Date Or (IsNumeric(Wert) And Not TypeOf Wert Is String) Then Return StringAlignment.Far
        Return StringAlignment.Near
    End Function
End Class
