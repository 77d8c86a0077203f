Imports C1.Win.C1FlexGrid

Namespace Global.dLL_Zahlungsreihe

    ''' <summary>
    ''' Writes a payment series into a grid (column 1 date, column 4 amount) for effzinsglobal. The
    ''' first 17 arguments mean what they mean in KreditZahlungsreihe.
    ''' </summary>
    Public Module Zahlungsreihemodul1

        Public Sub Zahlungsreihe(ByRef fg As C1FlexGrid, ByVal DAtum1 As System.DateTime, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, _
        ByVal Stufen As Integer, ByVal Dynbetrag As Double, ByVal Dynprozent As Double, ByVal maxbetrag As Double, ByVal minbetrag As Double, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, _
        ByVal Vorzeichen As Integer, ByVal Rundung As Integer)
            Throw New NotImplementedException("Issue 6: payment series (Zahlungsreihe)")
        End Sub
    End Module
End Namespace
