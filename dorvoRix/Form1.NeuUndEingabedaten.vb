' The code resets the loan form to its defaults and copies every input into the grid EG, which is
' then written to disk as comma-separated text. speichern calls Eingabedaten to fill EG, then
' saves EG under Dateiname, or passes to speichernunter when no name is set. neuStepA clears the
' file name and EG, calls ausblenden and then neu, which puts every control and sub-grid back to
' its starting value. The fixed row numbers used in Eingabedaten are the file layout, so moving
' any row changes what that row means in saved files.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub speichern()
        Try
            ' An empty Dateiname means the form has no file name yet, so saving goes through
            ' speichernunter instead.
            If Dateiname <> "" Then
                ' Eingabedaten must run before SaveGrid; without it EG would still hold the values
                ' from the last save or be empty after neuStepA.
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                ' The grid is written as comma-separated text, with cells as displayed and in the
                ' system default encoding.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' The flag is cleared only after SaveGrid returns; if SaveGrid throws, the catch
                ' skips this line and the flag stays set.
                datenänderung = False
            Else
                ' Clears any name left from an earlier dialog so it is not reused by
                ' speichernunter.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub neuStepA()
        Try
            ' Clearing Dateiname first makes the next speichern take the speichernunter branch
            ' instead of overwriting the previous file.
            Dateiname = ""
            OpenFileDialog1.FileName = ""
            ' EG is cleared here because neu only resets the visible controls and sub-grids, not
            ' the save grid.
            EG.Clear()
            datenänderung = False
            ausblenden()
            neu()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub neu()
        Try
            MyBase.Text = "Kredite - Vorfälligkeitsentschädigungen und mehr " & Programmname
            combo1.SelectedIndex = 0
            Darlehensbetrag.Value = 0
            ComboW.SelectedIndex = 0
            Disagio.Value = 0
            zins.Value = 0
            Zinsbindung.Value = 0
            RadioButton1.Checked = True
            Tzins.Value = 0
            Rate.Value = 0
            RSchuld.Value = 0
            RadioButton3.Checked = True
            Combo2.SelectedIndex = 0
            Combo3.SelectedIndex = 0
            Combo4.SelectedIndex = 0
            Kreditdatum.Value = Today
            Zahlungsdatum.Value = Today
            Tilgungsdatum.Value = Today
            Zinsdatum.Value = Today
            Zinsbindungsdatum.Value = Today
            combo5.SelectedIndex = 0
            rb1.Checked = True
            Dis_Monate.Value = 0
            Dis_Datum.Value = Today
            check3.Checked = False
            GroupBox14.Enabled = False
            combo12.SelectedIndex = 0
            Combo13.SelectedIndex = 0
            B_Zins.Value = 0
            B_Zinsdatum.Value = Today
            B_Zinsbeginn.Value = Today
            Bezeichnung.Value = ""
            QE.Text = ""
            Combo8.SelectedIndex = 0
            Combo9.SelectedIndex = 0
            Ablösetermin.Value = Today
            ' Unlike the other amounts, these three fields start at fixed non-zero defaults.
            RZins.Value = 0.06
            BebGeb.Value = 204.52
            VerwKost.Value = 20.44

            ' Only data rows 1 to 49 are blanked; row 0 is not touched.
            For i = 1 To 49
                For j = 1 To 2
                    fgzins(i, j) = ""
                Next
            Next
            ' Moves the selection back to the top-left cell, as every sub-grid reset does.
            fgzins.Select(0, 0, 0, 0)

            For i = 1 To 49
                For j = 1 To 4
                    fgstilg(i, j) = ""
                Next
                ' The last column of this grid holds a Boolean and is reset to False rather than
                ' to an empty string.
                fgstilg(i, 5) = False
            Next
            fgstilg.Select(0, 0, 0, 0)

            For i = 1 To 49
                For j = 1 To 4
                    fggebühr(i, j) = ""
                Next
                fggebühr(i, 5) = False
            Next
            fggebühr.Select(0, 0, 0, 0)

            For i = 1 To 49
                For j = 1 To 3
                    fgrate(i, j) = ""
                Next
                fgrate(i, 4) = False
            Next
            fgrate.Select(0, 0, 0, 0)

            For i = 1 To 49
                For j = 1 To 2
                    fgAusz(i, j) = ""
                Next
            Next
            fgAusz.Select(0, 0, 0, 0)

            ' Only column 2 is blanked, so the entries in column 1 of fgWZins are kept.
            For i = 1 To 12
                fgWZins(i, 2) = ""
            Next
            fgWZins.Select(0, 0, 0, 0)

            check1.Checked = True
            CheckBox1.Checked = False
            combo10.SelectedIndex = 0
            KProz.Value = 100

            For i = 1 To 10
                For j = 1 To 2
                    fgSteu(i, j) = ""
                Next
            Next
            fgSteu.Select(0, 0, 0, 0)

            BeaG.Value = 0
            CheckBox2.Checked = False
            ComboD.SelectedIndex = 0
            ComboG.SelectedIndex = 0
            ' This combo starts at index 2, not 0 like the others.
            combo11.SelectedIndex = 2
            Check2.Checked = False


            ' The result views fg and fgV and the text TTs are cleared too, so no output from the
            ' previous loan stays visible.
            TabImage_Löschen()
            TTs.Text = ""
            fg.Clear()
            fgV.Clear()
            GroupBox1.Focus()
            ' Shows tab 1 and selects the first tab page.
            Tabzeigen(1)
            TabC.SelectedIndex = 0
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Eingabedaten()
        Try
            ' EG needs at least 340 rows and 5 columns for these fixed positions. Column 1 holds a
            ' label and column 2 the value.
            EG(1, 1) = "Darlehensart"
            EG(1, 2) = combo1.SelectedIndex
            EG(2, 1) = "Darlehensbetrag"
            EG(2, 2) = Darlehensbetrag.Value
            EG(3, 1) = "Disagio"
            EG(3, 2) = Disagio.Value
            EG(4, 1) = "Zinssatz"
            EG(4, 2) = zins.Value
            EG(5, 1) = "Zinsbindung"
            EG(5, 2) = Zinsbindung.Value
            EG(6, 1) = "Tilgungssatz in %"
            ' Exactly one of rows 6, 7 and 268 gets "1" and the other two are blanked. For
            ' example, RadioButton2 gives row 7 = "1". If none of the three is checked, the rows
            ' keep whatever EG held before.
            If RadioButton1.Checked = True Then
                EG(6, 2) = "1"
                EG(7, 2) = ""
                ' Row 268 holds the RadioButton6 flag in column 2, while its column 1 later gets
                ' the label "Restschuld".
                EG(268, 2) = ""
            ElseIf RadioButton2.Checked = True Then
                EG(6, 2) = ""
                EG(7, 2) = "1"
                EG(268, 2) = ""
            ElseIf RadioButton6.Checked = True Then
                EG(6, 2) = ""
                EG(7, 2) = ""
                EG(268, 2) = "1"
            End If
            EG(7, 1) = "Rate je Zahlungstermin  "
            EG(8, 1) = ""
            EG(8, 2) = Tzins.Value
            EG(9, 1) = ""
            EG(9, 2) = Rate.Value
            EG(10, 1) = "Zahlungsweise"
            EG(10, 2) = Combo2.SelectedIndex
            EG(11, 1) = "Tilgungsverrechnung"
            EG(11, 2) = Combo3.SelectedIndex
            EG(12, 1) = "Zinsverrechnung"
            EG(12, 2) = Combo4.SelectedIndex
            EG(13, 1) = "Kreditauszahlungsdatum"
            EG(13, 2) = Kreditdatum.Value
            EG(14, 1) = "1. Zahlungsrate"
            EG(14, 2) = Zahlungsdatum.Value
            EG(15, 1) = "1. Tilgungsverrechnung"
            EG(15, 2) = Tilgungsdatum.Value
            EG(16, 1) = "1. Zinsverrechnung"
            EG(16, 2) = Zinsdatum.Value
            EG(17, 1) = "Zinsen bis Tilgungsbeginn"
            EG(17, 2) = combo5.SelectedIndex
            ' This is the same one-of-three encoding for rows 18 to 20.
            If RadioButton3.Checked = True Then
                EG(18, 2) = "1"
                EG(19, 2) = ""
                EG(20, 2) = ""
            ElseIf RadioButton4.Checked = True Then
                EG(18, 2) = ""
                EG(19, 2) = "1"
                EG(20, 2) = ""
            ElseIf RadioButton5.Checked = True Then
                EG(18, 2) = ""
                EG(19, 2) = ""
                EG(20, 2) = "1"
            End If
            EG(18, 1) = "Bis vollständige Tilgung"
            EG(19, 1) = "Monate"
            EG(20, 1) = "Enddatum"

            EG(21, 1) = "Datum"
            EG(21, 2) = Zinsbindungsdatum.Value
            ' j is the base offset, so sub-grid row i goes to EG row i + j. With j = 21, fgzins
            ' rows 1 to 49 land in EG rows 22 to 70.
            j = 21

            fgzins.Select(0, 0, 0, 0)
            For i = 1 To 49
                EG(i + j, 1) = fgzins(i, 1)
                EG(i + j, 2) = fgzins(i, 2)
            Next

            ' With j = 70, fgstilg fills rows 71 to 119 in all five columns, including the Boolean
            ' in column 5.
            j = 70
            fgstilg.Select(0, 0, 0, 0)
            For i = 1 To 49
                EG(i + j, 1) = fgstilg(i, 1)
                EG(i + j, 2) = fgstilg(i, 2)
                EG(i + j, 3) = fgstilg(i, 3)
                EG(i + j, 4) = fgstilg(i, 4)
                EG(i + j, 5) = fgstilg(i, 5)
            Next

            ' j = 119 puts fggebühr in rows 120 to 168.
            j = 70 + 49
            fggebühr.Select(0, 0, 0, 0)
            For i = 1 To 49
                EG(i + j, 1) = fggebühr(i, 1)
                EG(i + j, 2) = fggebühr(i, 2)
                EG(i + j, 3) = fggebühr(i, 3)
                EG(i + j, 4) = fggebühr(i, 4)
                EG(i + j, 5) = fggebühr(i, 5)
            Next

            ' j = 168 puts fgrate in rows 169 to 217, with four columns.
            j = 70 + (49 * 2)
            fgrate.Select(0, 0, 0, 0)
            For i = 1 To 49
                EG(i + j, 1) = fgrate(i, 1)
                EG(i + j, 2) = fgrate(i, 2)
                EG(i + j, 3) = fgrate(i, 3)
                EG(i + j, 4) = fgrate(i, 4)
            Next

            fgAusz.Select(0, 0, 0, 0)
            ' j = 217 puts fgAusz in rows 218 to 266, right before the flag row 267.
            j = 70 + (49 * 3)
            For i = 1 To 49
                EG(i + j, 1) = fgAusz(i, 1)
                EG(i + j, 2) = fgAusz(i, 2)
            Next

            ' This flag is stored in column 1, not column 2 as most single values are.
            If check1.Checked = True Then
                EG(267, 1) = 1
            Else
                EG(267, 1) = ""
            End If

            EG(268, 1) = "Restschuld  "
            EG(269, 1) = ""
            EG(269, 2) = RSchuld.Value
            If CheckBox1.Checked Then
                EG(270, 2) = 1
            Else
                EG(270, 2) = ""
            End If
            EG(271, 2) = Bezeichnung.Text
            EG(272, 2) = Ablösetermin.Value
            EG(273, 2) = RZins.Value
            EG(274, 2) = BebGeb.Value
            EG(275, 2) = VerwKost.Value
            ' fgWZins column 2 is stored in EG column 1 of rows 276 to 287. Rows 288 to 297 are
            ' not written here.
            j = 275

            fgWZins.Select(0, 0, 0, 0)
            For i = 1 To 12
                EG(i + j, 1) = fgWZins(i, 2)
            Next
            EG(298, 2) = Combo8.SelectedIndex
            EG(299, 2) = Combo9.SelectedIndex
            EG(300, 2) = combo10.SelectedIndex
            EG(301, 2) = KProz.Value
            ' fgSteu fills rows 302 to 311. Unlike the other sub-grids, its selection is not reset
            ' before the copy.
            j = 301

            For i = 1 To 10
                EG(i + j, 1) = fgSteu(i, 1)
                EG(i + j, 2) = fgSteu(i, 2)
            Next

            EG(320, 2) = QE.Text
            EG(321, 2) = BeaG.Value
            ' These check boxes are stored as Boolean values, unlike the earlier flags, which use
            ' "1" or an empty string.
            EG(322, 2) = CheckBox2.Checked
            EG(323, 2) = ComboD.SelectedIndex
            EG(324, 2) = ComboG.SelectedIndex
            EG(325, 2) = combo11.SelectedIndex
            EG(326, 2) = Check2.Checked
            EG(327, 2) = combo12.SelectedIndex
            EG(328, 2) = Combo13.SelectedIndex
            EG(329, 2) = B_Zins.Value
            EG(330, 2) = B_Zinsdatum.Value
            ' Row 331 is skipped, and B_Zinsbeginn goes to row 332.
            EG(332, 2) = B_Zinsbeginn.Value
            EG(333, 2) = check3.Checked
            EG(334, 2) = rb1.Checked
            EG(335, 2) = rb2.Checked
            EG(336, 2) = rb3.Checked
            EG(337, 2) = Dis_Monate.Value
            EG(338, 2) = Dis_Datum.Value
            EG(339, 2) = ComboW.SelectedIndex
        Catch ex As Exception
            ' The exception is only shown, so speichern still goes on to save whatever rows were
            ' filled before the error.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar New button resets at once through neuStepA, without looking at datenänderung.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neuStepA()
    End Sub

End Class
