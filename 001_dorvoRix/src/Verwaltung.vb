''' <summary>
''' The settings dialog over fgVW.
''' </summary>
Public Class Verwaltung
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Throw New NotImplementedException("Issue 5: settings dialog (Verwaltung)")
    End Sub
End Class
