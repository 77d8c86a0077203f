''' <summary>
''' Asks for an extra headline before export and print.
''' </summary>
Public Class ÜbSchrift
    Inherits System.Windows.Forms.Form

    Public Plus_Headline As New TextBox

    Public Sub New()
        Throw New NotImplementedException("Issue 5: headline dialog (ÜbSchrift)")
    End Sub
End Class
