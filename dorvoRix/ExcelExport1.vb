Imports C1.Win.C1FlexGrid

''' <summary>
''' Writes a grid as displayed into the .xls workbook Speicherort & ".xls", with Kopfzeile and
''' Fußzeile as the sheet's page header and footer, and opens it in Excel.
''' </summary>
Public Module ExcelExport1
    ''' <summary>
    ''' Querformat prints the sheet in landscape. The callers build Kopfzeile and Fußzeile in Excel's
    ''' codes (&amp;L, &amp;R, &amp;D, &amp;P, &amp;N) with vbCr between lines; Excel breaks lines at vbLf.
    ''' </summary>
    Public Sub Excel_Export(ByVal fg As C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)
        Dim Book As New C1.C1Excel.C1XLBook
        Dim Blatt As C1.C1Excel.XLSheet = Book.Sheet
        Dim Datei As String = Speicherort & ".xls"
        Dim i, j, Zeile, Spalte As Integer

        ' Hidden rows (height 0) and columns (width 0) are left out, so the sheet holds only what
        ' the grid shows, without gaps.
        For j = 0 To fg.Cols.Count - 1
            If fg.Cols(j).Width > 0 Then
                Blatt.SetColumnWidth(Spalte, fg.Cols(j).Width)
                Zeile = 0
                For i = 0 To fg.Rows.Count - 1
                    If fg.Rows(i).Height > 0 Then
                        If fg(i, j) IsNot Nothing Then Blatt.SetValue(Zeile, Spalte, fg(i, j), Excelformat(fg(i, j), fg.Cols(j).Format))
                        Zeile = Zeile + 1
                    End If
                Next i
                Spalte = Spalte + 1
            End If
        Next j
        Blatt.Header = Replace(Kopfzeile, vbCr, vbLf)
        Blatt.Footer = Replace(Fußzeile, vbCr, vbLf)
        Blatt.Landscape = Querformat
        Book.Save(Datei)

        ' The file is saved before Excel is asked to open it: where that fails, the caller reports
        ' the error and the file stays.
        Process.Start(Datei)
    End Sub

    ''' <summary>
    ''' Dates get Excel's short date, which Excel shows in the user's date order. The grids' number
    ''' formats ("##,##0.00", "0.000000", "##,##0.00000 %") read the same in Excel, except that
    ''' Excel wants letters (a currency such as "kr" behind the number) quoted.
    ''' </summary>
    Private Function Excelformat(ByVal Wert As Object, ByVal Format As String) As String
        If TypeOf Wert Is Date Then Return "m/d/yy"
        Return Text.RegularExpressions.Regex.Replace(Format, "\p{L}+", """$0""")
    End Function
End Module
