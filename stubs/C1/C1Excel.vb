' Stand-in for the ComponentOne C1Excel library, which is not available here: only what this
' program's one writer of .xls files (ExcelExport1) uses. NPOI writes the file.

Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace C1.C1Excel

    ''' <summary>
    ''' A workbook of one sheet, saved as an Excel 97-2003 (.xls) file. The forms' designers create
    ''' one each (New C1.C1Excel.C1XLBook); it holds nothing until Sheet is asked for.
    ''' </summary>
    Public Class C1XLBook
        Inherits System.ComponentModel.Component

        Private _sheet As XLSheet

        Public ReadOnly Property Sheet As XLSheet
            Get
                If _sheet Is Nothing Then _sheet = New XLSheet(New HSSFWorkbook())
                Return _sheet
            End Get
        End Property

        ''' <summary>Writes the workbook to fileName, replacing a file that is there.</summary>
        Public Sub Save(fileName As String)
            Using stream As New IO.FileStream(fileName, IO.FileMode.Create)
                Sheet.Write(stream)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The workbook's sheet: cells, column widths and the page setup of its printout.
    ''' </summary>
    Public Class XLSheet
        Private ReadOnly _workbook As HSSFWorkbook
        Private ReadOnly _sheet As ISheet
        ' One cell style per number format: a workbook holds at most 4000 styles.
        Private ReadOnly _styles As New Dictionary(Of String, ICellStyle)

        Friend Sub New(workbook As HSSFWorkbook)
            _workbook = workbook
            _sheet = workbook.CreateSheet("Tabelle1")
        End Sub

        Friend Sub Write(stream As IO.Stream)
            _workbook.Write(stream)
        End Sub

        ''' <summary>Sets a cell. Dates and numbers are stored as such and shown in format (Excel's
        ''' notation, e.g. "#,##0.00" or "m/d/yy" for the short date; "" is General); any other
        ''' value is stored as its text.</summary>
        Public Sub SetValue(row As Integer, col As Integer, value As Object, format As String)
            Dim cells As IRow = If(_sheet.GetRow(row), _sheet.CreateRow(row))
            Dim cell As ICell = cells.CreateCell(col)
            If TypeOf value Is Date Then
                cell.SetCellValue(CDate(value))
            ElseIf TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal OrElse
                   TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse TypeOf value Is Byte Then
                cell.SetCellValue(Convert.ToDouble(value))
            Else
                cell.SetCellValue(Convert.ToString(value))
                Return
            End If
            If format = "" Then Return
            If Not _styles.ContainsKey(format) Then
                Dim style As ICellStyle = _workbook.CreateCellStyle()
                style.DataFormat = _workbook.CreateDataFormat().GetFormat(format)
                _styles(format) = style
            End If
            cell.CellStyle = _styles(format)
        End Sub

        ''' <summary>A column's width in screen pixels (about 7 to a character of the standard
        ''' font).</summary>
        Public Sub SetColumnWidth(col As Integer, pixels As Integer)
            _sheet.SetColumnWidth(col, Math.Min(255 * 256, pixels * 256 \ 7))
        End Sub

        ''' <summary>The printout's page header in Excel's codes: &amp;L, &amp;C and &amp;R start the
        ''' left, centre and right part (text before any of them is centred), &amp;D, &amp;P and
        ''' &amp;N stand for date, page and page count, vbLf breaks a line.</summary>
        Public WriteOnly Property Header As String
            Set(value As String)
                SetParts(_sheet.Header, value)
            End Set
        End Property

        ''' <summary>The printout's page footer, in the same codes as Header.</summary>
        Public WriteOnly Property Footer As String
            Set(value As String)
                SetParts(_sheet.Footer, value)
            End Set
        End Property

        Public WriteOnly Property Landscape As Boolean
            Set(value As Boolean)
                _sheet.PrintSetup.Landscape = value
            End Set
        End Property

        Private Shared Sub SetParts(target As IHeaderFooter, text As String)
            Dim parts As String() = {"", "", ""}
            Dim part As Integer = 1
            Dim i As Integer = 0
            text = If(text, "")
            Do While i < text.Length
                Dim code As Integer = If(text(i) = "&"c AndAlso i + 1 < text.Length, "LCR".IndexOf(text(i + 1)), -1)
                If code >= 0 Then
                    part = code
                    i += 2
                ElseIf text(i) = "&"c AndAlso i + 1 < text.Length Then
                    ' Other codes (&D, &P, &N, && for "&") stay in the part's text.
                    parts(part) &= text.Substring(i, 2)
                    i += 2
                Else
                    parts(part) &= text(i)
                    i += 1
                End If
            Loop
            target.Left = parts(0)
            target.Center = parts(1)
            target.Right = parts(2)
        End Sub
    End Class

End Namespace
