''' <summary>
''' The launcher's own file and folder, set by Form1.AusgangsOrdner.
''' </summary>
Module Pfade
    Public aPath As String
    Public aName As String
End Module
