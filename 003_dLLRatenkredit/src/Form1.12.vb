Partial Public Class Form1

    ''' <summary>
    ''' Profi calculation of the instalment credit: fills fg, fgErgebnisKurz, fgR and fgRAP.
    ''' </summary>
    Private Sub rechnenRKredit()
        Throw New NotImplementedException("Issue 6: instalment credit calculation (rechnenRKredit)")
    End Sub

    ''' <summary>
    ''' Present value of the schedule at the caller's rate Abzi, method AIDB.
    ''' </summary>
    Private Sub Barwert_Berechnen()
        Throw New NotImplementedException("Issue 6: present value for Datenübernahme (Barwert_Berechnen)")
    End Sub
End Class
