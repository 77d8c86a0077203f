Imports C1.Win.C1FlexGrid

''' <summary>
''' The settings dialog over fgVW, one field per row (column 1) that the program reads. OK saves
''' fgVW to dateiVerwaltung and loads it again, so Situ1 and Situ2 follow; the callers then run
''' Verwaltung_Darstellung. Abbrechen changes nothing.
''' </summary>
Public Class Verwaltung

    Private Sub Verwaltung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Effzins.SelectedIndex = fgVW(1, 1)                          ' Effektivzinsmethode
        Anwender.Text = Convert.ToString(fgVW(2, 1))
        Firma.Text = Convert.ToString(fgVW(11, 1))
        ' An empty row 12 shows the tooltips like 0 (Verwaltungladen makes it Situ1 = -1).
        If CStr(fgVW(12, 1)) = "" Then Tooltips.SelectedIndex = 0 Else Tooltips.SelectedIndex = fgVW(12, 1)
        ' Rows 13 to 16 and 23 count as on when they are not empty.
        FußFirma.Checked = Convert.ToString(fgVW(13, 1)) <> ""
        FußDatei.Checked = Convert.ToString(fgVW(14, 1)) <> ""
        FußAnwender.Checked = Convert.ToString(fgVW(15, 1)) <> ""
        Kommentar.Text = Convert.ToString(fgVW(16, 1))
        Barwertmethode.SelectedIndex = fgVW(20, 1)
        Diszins.Value = fgVW(21, 1)
        Toleranz.Value = fgVW(22, 1)
        Überschrift.Checked = fgVW(23, 1) = "1"
        Anwendungslevel.SelectedIndex = fgVW(24, 1)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            fgVW(1, 1) = Effzins.SelectedIndex
            fgVW(2, 1) = Anwender.Text
            fgVW(11, 1) = Firma.Text
            ' Row 12 is text: BerechnenButton compares it with "" before it compares it with 0.
            fgVW(12, 1) = CStr(Tooltips.SelectedIndex)
            fgVW(13, 1) = IIf(FußFirma.Checked, "1", "")
            fgVW(14, 1) = IIf(FußDatei.Checked, "1", "")
            fgVW(15, 1) = IIf(FußAnwender.Checked, "1", "")
            fgVW(16, 1) = Kommentar.Text
            fgVW(20, 1) = Barwertmethode.SelectedIndex
            fgVW(21, 1) = CDbl(Diszins.Value)
            fgVW(22, 1) = CDbl(Toleranz.Value)
            fgVW(23, 1) = IIf(Überschrift.Checked, "1", "")
            ' Row 24 is kept as text, as the Anwendungslevel menu items write it.
            fgVW(24, 1) = CStr(Anwendungslevel.SelectedIndex)
            fgVW.SaveGrid(dateiVerwaltung, FileFormatEnum.Excel, FileFlags.AsDisplayed)
            Verwaltungladen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
