' Stand-in for KreditrechnerB.exe, the Gesamtfinanzierung program (several loans), which is not in
' this repository: a window that says what it stands in for.
Module Start
    Sub Main()
        Dim Fenster As New Form With {.Text = "KreditrechnerB - Gesamtfinanzierung", .ClientSize = New Size(460, 120)}
        Fenster.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
            .Text = "Platzhalter für KreditrechnerB.exe (Gesamtfinanzierung, mehrere Darlehen)." & vbCrLf &
                    "Dieses Programm ist nicht Teil des Repositorys."})
        Application.Run(Fenster)
    End Sub
End Module
