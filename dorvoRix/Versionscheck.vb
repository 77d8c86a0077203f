''' <summary>
''' Decides Vollversion from the registration kept in Reg. No key scheme is in this program, so no
''' code can be verified: the program always runs as Testversion.
''' </summary>
Public Module Versionscheck
    Public Sub Vollversionscheck()
        Vollversion = False
    End Sub
End Module
