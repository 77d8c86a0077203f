''' <summary>
''' Writes a grid as displayed into an .xls workbook at Speicherort, with Kopfzeile and Fußzeile as
''' the sheet's page header and footer.
''' </summary>
Public Module ExcelExport1
    Public Sub Excel_Export(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)
        Throw New NotImplementedException("Issue 5: Excel export (ExcelExport1)")
    End Sub
End Module
