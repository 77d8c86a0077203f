' Loads and saves a loan calculation as a comma-separated grid file. Opening reads the file into
' the grid EG, then copies fixed cells into the form's input controls and into the tables fgzins,
' fgstilg, fggebühr, fgrate, fgAusz, fgWZins and fgSteu. Saving calls Eingabedaten and then writes
' EG to the chosen file. Both methods share Dateiname, the two file dialogs and datenänderung, and
' öffnen expects OpenFileDialog1.FileName to be set before it is called.
#Region "Imports"
#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Dem Verzeichnis entnehmen"
    ''' <summary>
    ''' Single values sit in column 2 of a fixed EG row, and tables sit in fixed row blocks. In most
    ''' places an empty cell leaves its control unchanged, so a value from before the load stays.
    ''' </summary>
    Private Sub öffnen()
        Try
            Cursor = Cursors.WaitCursor

            ' The file is read and the first block of fields is restored only when a file name is
            ' set. The rows from 320 on are read after this If, so they are applied even without a
            ' file name.
            If OpenFileDialog1.FileName <> "" Then
                öffnenstart = True
                'Daten einlesen
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Dateiname is set before neu may run and before the title and status text are
                ' built from it.
                Dateiname = OpenFileDialog1.FileName
                ' neu is called only while GesRechnen is False.
                If GesRechnen = False Then
                    Call neu()
                End If
                Text = "Kredite - Vorfälligkeitsentschädigungen und mehr " + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
                TabC.SelectedIndex = 0
                ' Eigegebene Daten werden wieder eingelesen
                If EG(1, 2) <> "" Then
                    ' CByte accepts only 0 to 255; text such as "3" selects index 3. A value
                    ' outside that range or not numeric raises an error that ends the load in the
                    ' Catch block.
                    combo1.SelectedIndex = CByte(EG(1, 2))
                End If
                If EG(2, 2) <> "" Then
                    Darlehensbetrag.Value = EG(2, 2)
                End If
                If EG(3, 2) <> "" Then
                    Disagio.Value = EG(3, 2)
                End If
                If EG(4, 2) <> "" Then
                    zins.Value = EG(4, 2)
                End If
                If EG(5, 2) <> "" Then
                    Zinsbindung.Value = EG(5, 2)
                End If
                If EG(6, 2) <> "" Then
                    ' A non-empty cell checks the button; an empty cell leaves it as it is.
                    RadioButton1.Checked = True
                End If
                If EG(7, 2) <> "" Then
                    RadioButton2.Checked = True
                End If
                If EG(8, 2) <> "" Then
                    Tzins.Value = CDbl(EG(8, 2))
                End If
                If EG(9, 2) <> "" Then
                    Rate.Value = EG(9, 2)
                End If
                If EG(10, 2) <> "" Then
                    Combo2.SelectedIndex = CByte(EG(10, 2))
                End If
                If EG(11, 2) <> "" Then
                    Combo3.SelectedIndex = CByte(EG(11, 2))
                End If
                If EG(12, 2) <> "" Then
                    Combo4.SelectedIndex = CByte(EG(12, 2))
                End If
                If EG(13, 2) <> "" Then
                    Kreditdatum.Value = EG(13, 2)
                End If
                If EG(14, 2) <> "" Then
                    Zahlungsdatum.Value = EG(14, 2)
                End If
                If EG(15, 2) <> "" Then
                    Tilgungsdatum.Value = EG(15, 2)
                End If
                If EG(16, 2) <> "" Then
                    Zinsdatum.Value = EG(16, 2)
                End If
                If EG(17, 2) <> "" Then
                    combo5.SelectedIndex = CByte(EG(17, 2))
                End If
                If EG(18, 2) <> "" Then
                    RadioButton3.Checked = True
                End If
                If EG(19, 2) <> "" Then
                    RadioButton4.Checked = True
                End If
                If EG(20, 2) <> "" Then
                    RadioButton5.Checked = True
                End If
                If EG(21, 2) <> "" Then
                    Zinsbindungsdatum.Value = EG(21, 2)
                End If
                ' Table row i comes from EG row i + j. With j = 21, rows 1 to 49 map to EG rows 22
                ' to 70. The later offsets 70, 119, 168 and 217 place the blocks back to back,
                ' ending at row 266.
                j = 21
                For i = 1 To 49
                    fgzins(i, 1) = EG(i + j, 1)
                    fgzins(i, 2) = EG(i + j, 2)
                Next i
                ' The tab shows image 0 when the table's first cell is filled; -1 removes the
                ' image.
                If fgzins(1, 1) <> "" Then
                    TabC.TabPages(2).ImageIndex = 0
                Else
                    TabC.TabPages(2).ImageIndex = -1
                End If
                j = 70
                For i = 1 To 49
                    fgstilg(i, 1) = EG(i + j, 1)
                    fgstilg(i, 2) = EG(i + j, 2)
                    fgstilg(i, 3) = EG(i + j, 3)
                    fgstilg(i, 4) = EG(i + j, 4)
                    fgstilg(i, 5) = EG(i + j, 5)
                Next i
                If fgstilg(1, 1) <> "" Then
                    TabC.TabPages(1).ImageIndex = 0
                Else
                    TabC.TabPages(1).ImageIndex = -1
                End If
                j = 119
                For i = 1 To 49
                    fggebühr(i, 1) = EG(i + j, 1)
                    fggebühr(i, 2) = EG(i + j, 2)
                    fggebühr(i, 3) = EG(i + j, 3)
                    fggebühr(i, 4) = EG(i + j, 4)
                    fggebühr(i, 5) = EG(i + j, 5)
                Next i
                If fggebühr(1, 1) <> "" Then
                    TabC.TabPages(3).ImageIndex = 0
                Else
                    TabC.TabPages(3).ImageIndex = -1
                End If
                j = 168
                For i = 1 To 49
                    fgrate(i, 1) = EG(i + j, 1)
                    fgrate(i, 2) = EG(i + j, 2)
                    fgrate(i, 3) = EG(i + j, 3)
                    fgrate(i, 4) = EG(i + j, 4)
                Next i
                If fgrate(1, 1) <> "" Then
                    TabC.TabPages(4).ImageIndex = 0
                Else
                    TabC.TabPages(4).ImageIndex = -1
                End If
                j = 217
                For i = 1 To 49
                    fgAusz(i, 1) = EG(i + j, 1)
                    fgAusz(i, 2) = EG(i + j, 2)
                Next i
                If fgAusz(1, 1) <> "" Then
                    TabC.TabPages(5).ImageIndex = 0
                Else
                    TabC.TabPages(5).ImageIndex = -1
                End If
                ' Unlike the neighbouring single values, this flag is read from column 1.
                If EG(267, 1) <> "" Then
                    check1.Checked = True
                Else
                    check1.Checked = False
                End If
                If EG(268, 2) <> "" Then
                    RadioButton6.Checked = True
                End If
                If EG(269, 2) <> "" Then
                    RSchuld.Value = CDbl(EG(269, 2))
                End If
                If EG(270, 2) <> "" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
                ' These five cells are assigned without the emptiness check used elsewhere, so
                ' each must hold a value its control accepts. Otherwise the load jumps to the
                ' Catch block.
                Bezeichnung.Text = EG(271, 2)
                Ablösetermin.Value = EG(272, 2)
                RZins.Value = CDbl(EG(273, 2))
                BebGeb.Value = EG(274, 2)
                VerwKost.Value = EG(275, 2)
                ' Each EG row fills column 2 of fgWZins from EG column 1. With j = 275, rows 276
                ' to 287 fill table rows 1 to 12.
                j = 275
                For i = 1 To 12
                    fgWZins(i, 2) = EG(i + j, 1)
                Next i
                If fgWZins(1, 2) <> "" Then
                    TabC.TabPages(6).ImageIndex = 0
                Else
                    TabC.TabPages(6).ImageIndex = -1
                End If
                If EG(298, 2) <> "" Then
                    Combo8.SelectedIndex = CByte(EG(298, 2))
                End If
                If EG(299, 2) <> "" Then
                    Combo9.SelectedIndex = CByte(EG(299, 2))
                End If
                If EG(300, 2) <> "" Then
                    combo10.SelectedIndex = CByte(EG(300, 2))
                End If
                ' Like the rows just above, this cell is converted without an emptiness check.
                KProz.Value = CDbl(EG(301, 2))
                ' With j = 301, EG rows 302 to 311 fill fgSteu rows 1 to 10, two columns each.
                j = 301
                For i = 1 To 10
                    fgSteu(i, 1) = EG(i + j, 1)
                    fgSteu(i, 2) = EG(i + j, 2)
                Next i
                If fgSteu(1, 1) <> "" Then
                    TabC.TabPages(7).ImageIndex = 0
                Else
                    TabC.TabPages(7).ImageIndex = -1
                End If
            End If
            If EG(320, 2) <> "" Then
                QE.Text = EG(320, 2)
            End If
            If EG(321, 2) <> "" Then
                BeaG.Value = EG(321, 2)
            End If
            ' The cell text is converted to Boolean implicitly, so it must read like True or
            ' False. The same holds for the other direct Checked assignments below.
            CheckBox2.Checked = EG(322, 2)
            If EG(323, 2) <> "" Then
                ComboD.SelectedIndex = CByte(EG(323, 2))
            End If
            If EG(324, 2) <> "" Then
                ComboG.SelectedIndex = CByte(EG(324, 2))
            End If
            If EG(325, 2) <> "" Then
                combo11.SelectedIndex = CByte(EG(325, 2))
            End If
            Check2.Checked = EG(326, 2)
            If EG(327, 2) <> "" Then
                combo12.SelectedIndex = CByte(EG(327, 2))
            End If
            If EG(328, 2) <> "" Then
                Combo13.SelectedIndex = CByte(EG(328, 2))
            End If
            If EG(329, 2) <> "" Then
                B_Zins.Value = EG(329, 2)
            End If
            If EG(330, 2) <> "" Then
                B_Zinsdatum.Value = EG(330, 2)
            End If
            If EG(332, 2) <> "" Then
                B_Zinsbeginn.Value = EG(332, 2)
            End If
            check3.Checked = EG(333, 2)
            rb1.Checked = EG(334, 2)
            rb2.Checked = EG(335, 2)
            rb3.Checked = EG(336, 2)
            If EG(337, 2) <> "" Then
                Dis_Monate.Value = EG(337, 2)
            End If
            If EG(338, 2) <> "" Then
                Dis_Datum.Value = EG(338, 2)
            End If
            If EG(339, 2) <> "" Then
                ComboW.SelectedIndex = CByte(EG(339, 2))
            End If
            öffnenstart = False
            ' After all fields are restored, the flags are cleared so the loaded state does not
            ' count as a user change.
            openmoken = False
            datenänderung = False
            ausblenden()
            ' KeyPreview lets the form see key events before the focused control does.
            KeyPreview = True
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Any failure shows fehlertext and the error message in the status text, ends the load
            ' state and restores the cursor. Fields set before the error keep their loaded values.
            öffnenstart = False
            datenänderung = False
            TTs.Text = fehlertext + " " + ex.Message
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Daten auf Diskette übertragen"
    ''' <summary>
    ''' Saves through the save dialog. Eingabedaten runs first, before EG is written.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            ' A known file name is preselected in the dialog. Only without one is the filter set
            ' to *.PKR, so a first save offers that extension.
            If Dateiname <> "" Then
                SaveFileDialog1.FileName = Dateiname
            Else
                SaveFileDialog1.Filter = "(*.PKR)|*.PKR"
            End If
            ' Cancelling leaves Dateiname, the title and datenänderung untouched, so the data
            ' still counts as changed.
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
                Dateiname = SaveFileDialog1.FileName
                ' Copying the name into OpenFileDialog1 lets a later öffnen use the file just
                ' written.
                OpenFileDialog1.FileName = Dateiname
                Text = "Kredite - Vorfälligkeitsentschädigungen und mehr " + Programmname + "     " + Dateiname
            End If
        Catch ex As Exception
            ' Unlike öffnen, a save error is reported in a message box instead of the status text.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
#End Region
End Class
