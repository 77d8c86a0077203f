' Stand-in for the ComponentOne C1Excel library, which is not available here: only the types this
' program names. The .xls work itself is handed to NPOI in a later issue.

Namespace C1.C1Excel

    ''' <summary>
    ''' The workbook component the forms' designers create (New C1.C1Excel.C1XLBook). It holds
    ''' nothing yet.
    ''' </summary>
    Public Class C1XLBook
        Inherits System.ComponentModel.Component
    End Class

    ''' <summary>
    ''' A worksheet. Only named by an Imports line (Form1.6.vb of 001), so the class is empty.
    ''' </summary>
    Public Class XLSheet
    End Class

End Namespace
