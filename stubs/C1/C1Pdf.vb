' Stand-in for the ComponentOne C1Pdf library, which is not available here: only the type this
' program names. Writing PDF files is a later issue.

Namespace C1.C1Pdf

    ''' <summary>
    ''' The PDF document component the forms' designers create (New C1.C1Pdf.C1PdfDocument). It
    ''' holds nothing yet.
    ''' </summary>
    Public Class C1PdfDocument
        Inherits System.ComponentModel.Component
    End Class

End Namespace
