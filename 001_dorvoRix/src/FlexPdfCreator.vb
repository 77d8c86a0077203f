''' <summary>
''' Writes a grid as displayed into a PDF that the user names in a save dialog.
''' </summary>
Public Class FlexPdfCreator
    Public Sub New(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Kopfzeile As String, ByVal Fußzeile As String, ByVal Querformat As Boolean)
        Throw New NotImplementedException("Issue 5: PDF export (FlexPdfCreator)")
    End Sub

    Public Sub Save(ByVal Art As Integer)
        Throw New NotImplementedException("Issue 5: PDF export (FlexPdfCreator)")
    End Sub
End Class
