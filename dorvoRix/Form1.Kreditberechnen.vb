' Tracks whether the user has changed any loan input and fills the result summary after a
' calculation. Focus handlers store each control's value in shared fields (wertalt, comboindexalt,
' checkindexalt, via tb/tk/tc). The matching Leave or LostFocus handlers compare against that
' value and, on a difference, set datenänderung and call ausblenden, so GotFocus must run before
' Leave for the comparison to mean anything. AktivenKreditberechnen validates the inputs, runs
' rechnen, chooses the table view in Combo6 from BerechnenAktion, and fills fgErgebnisKurz twice
' through ergebniskurz; the effective rate is computed only on the second pass. At closing,
' datenänderung decides whether the user is asked to save.
Imports System.Drawing
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Funktionen zur Eingabe und Prüfung von Daten"
    ''' <summary>
    ''' Whenever the ComboG selection changes, a BeaG value above 100 is reset to 0; values of 100
    ''' or less are kept. For example, 150 becomes 0 and 100 stays 100.
    ''' </summary>
    Private Sub ComboG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboG.SelectedIndexChanged
        If BeaG.Value > 100 Then
            BeaG.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Compares the text on losing focus with wertalt, which TextBox_gotfocus stored when
    ''' Bezeichnung got focus. A failure, such as the cast into tb, is reported in a message box
    ''' instead of being thrown.
    ''' </summary>
    Private Sub TextBox_lostfocus_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bezeichnung.LostFocus
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the entry text of whichever of these boxes gets focus. wertalt is one shared field,
    ''' so it always holds the value of the most recently focused box.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tilgungsdatum.GotFocus, RSchuld.GotFocus, RZins.GotFocus, Zinsdatum.GotFocus, Darlehensbetrag.GotFocus, Disagio.GotFocus, zins.GotFocus, Rate.GotFocus, Tzins.GotFocus, Kreditdatum.GotFocus, Zahlungsdatum.GotFocus, Zinsbindungsdatum.GotFocus, Zinsbindung.GotFocus, BebGeb.GotFocus, VerwKost.GotFocus, KProz.GotFocus, Ablösetermin.GotFocus, Bezeichnung.GotFocus, B_Zins.GotFocus, B_Zinsdatum.GotFocus, B_Zinsbeginn.GotFocus
        tb = sender
        wertalt = tb.Text
    End Sub
    ''' <summary>
    ''' Stores the selection index on entry. The Leave handler below covers the same 13 combo boxes,
    ''' so every Leave compares against a value stored for that same box.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.GotFocus, combo5.GotFocus, Combo4.GotFocus, Combo3.GotFocus, combo10.GotFocus, ComboG.GotFocus, ComboD.GotFocus, combo1.GotFocus, Combo8.GotFocus, Combo9.GotFocus, Combo13.GotFocus, combo11.GotFocus, combo12.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
    ''' <summary>
    ''' A change counts only if the index differs from the one stored on focus. Picking another item
    ''' and then going back to the original before leaving is therefore not reported as a change.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.Leave, combo5.Leave, combo10.Leave, Combo4.Leave, Combo3.Leave, ComboG.Leave, ComboD.Leave, combo1.Leave, Combo8.Leave, Combo9.Leave, Combo13.Leave, combo11.Leave, combo12.Leave
        tk = sender
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            ausblenden()
        End If
    End Sub
    ''' <summary>
    ''' No previous value is compared, so any click marks the data as changed, even a click on the
    ''' button that is already checked. Clicks are ignored while öffnenstart is True.
    ''' </summary>
    Private Sub radiobutton_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click, RadioButton4.Click, RadioButton3.Click, RadioButton6.Click, RadioButton2.Click, RadioButton1.Click, rb3.Click, rb2.Click, rb1.Click
        If öffnenstart = False Then
            datenänderung = True
            ausblenden()
        End If
    End Sub
    ''' <summary>
    ''' Stores the checked state on entry for the four check boxes that checkbox_leave also handles.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.GotFocus, Check2.GotFocus, CheckBox1.GotFocus, CheckBox2.GotFocus
        tc = sender
        checkindexalt = tc.Checked
    End Sub
    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.Leave, Check2.Leave, CheckBox1.Leave, CheckBox2.Leave
        tc = sender
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            ausblenden()
        End If
    End Sub
#End Region

#Region "Funktionen zur Darstelung der Ergebnisse"
    ''' <summary>
    ''' Handles Selecting, so setting e.Cancel keeps the tab from changing. Each branch puts the
    ''' selection of its tab's grid on cell 0,0 and gives that grid focus. The TTs background is
    ''' reset first, so a hint colour from an earlier refused switch is cleared.
    ''' </summary>
    Private Sub tabc_deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabC.Selecting
        TTs.BackColor = System.Drawing.Color.Empty
        If TabC.SelectedIndex = 1 Then
            fgstilg.Select(0, 0, 0, 0)
            fgstilg.Focus()
        ElseIf TabC.SelectedIndex = 2 Then
            fgzins.Select(0, 0, 0, 0)
            fgzins.Focus()
        ElseIf TabC.SelectedIndex = 3 Then
            fggebühr.Select(0, 0, 0, 0)
            fggebühr.Focus()
        ElseIf TabC.SelectedIndex = 4 Then
            ' The rate-change tab is refused when combo1 is at index 2 or RadioButton6 is checked;
            ' the hint text names these as fixed loans and a prescribed residual debt.
            If combo1.SelectedIndex = 2 Or Me.RadioButton6.Checked = True Then
                e.Cancel = True
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Hinweis: Bei Festdarlehen oder 'vorgegebener Restschuld' sind keine Ratenänderungen möglich."
            Else
                fgrate.Select(0, 0, 0, 0)
                fgrate.Focus()
            End If
        ElseIf TabC.SelectedIndex = 5 Then
            ' Teilauszahlungen_Differenz runs every time the disbursement tab is selected, before
            ' fgAusz gets focus.
            Teilauszahlungen_Differenz()
            fgAusz.Select(0, 0, 0, 0)
            fgAusz.Focus()
        ElseIf TabC.SelectedIndex = 6 Then
            fgWZins.Select(0, 0, 0, 0)
            fgWZins.Focus()
        ElseIf TabC.SelectedIndex = 7 Then
            fgSteu.Select(0, 0, 0, 0)
            fgSteu.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Builds the summary grid from a schedule grid. The rows are summed by the type code in column
    ''' 3, totals and input settings are written into fixed rows, and a cash-flow grid is built for
    ''' the effective-rate module.
    ''' </summary>
    Private Sub ergebniskurz(ByVal fgergebnis As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim k As String
            Dim werte(14) As Double
            Dim ersatz As Integer
            Dim borderrange As CellRange
            ' k is read from fg, not from the fgergebnis parameter. It becomes part of the label
            ' "Restschuld " & k in row 5.
            k = fg(fg.Rows.Count - 1, 2)
            TabC.SelectedIndex = 0
            For i = 1 To fgErgebnisKurz.Rows.Count - 1
                fgErgebnisKurz.Rows(i).Height = 20
            Next
            fgErgebnisKurz.Cols(1).Width = 130
            fgErgebnisKurz.Cols(3).Width = 0
            fgErgebnisKurz.Cols(4).Width = 0
            Me.fgErgebnisKurz.Width = 265
            ' Every row first gets height 20, then some rows are hidden. When BerechnenAktion is 2
            ' and Combo9's index is below 2, rows 18–24 are hidden and rows 11–17 stay visible;
            ' otherwise rows 11–24 are hidden. Rows 25 and above are always hidden, so the input
            ' description written into rows 20–34 further down never shows in this grid.
            If BerechnenAktion = 2 And Combo9.SelectedIndex < 2 Then
                For i = 18 To 24
                    fgErgebnisKurz.Rows(i).Height = 0
                Next
            Else
                For i = 11 To 24
                    fgErgebnisKurz.Rows(i).Height = 0
                Next
            End If
            For i = 25 To fgErgebnisKurz.Rows.Count - 1
                fgErgebnisKurz.Rows(i).Height = 0
            Next
            For i = 1 To 13
                werte(i) = 0
            Next
            ' Rows with a type code other than 8 or 9 add columns 6, 5, 7, 8 and 15 into werte(1)
            ' to werte(5). werte(6) is recomputed on each of these rows, so it ends as the
            ' column-5 total minus the column-15 total. Rows of type 8 and 9 are summed separately
            ' into werte(8)/werte(9) and werte(12)/werte(13).
            For i = 1 To fgergebnis.Rows.Count - 1
                If (fgergebnis(i, 3) <> 8 And fgergebnis(i, 3) <> 9) Then
                    werte(1) = werte(1) + fgergebnis(i, 6)
                    werte(2) = werte(2) + fgergebnis(i, 5)
                    werte(3) = werte(3) + fgergebnis(i, 7)
                    werte(4) = werte(4) + fgergebnis(i, 8)
                    werte(5) = werte(5) + fgergebnis(i, 15)
                    werte(6) = werte(2) - werte(5)
                ElseIf fgergebnis(i, 3) = 8 Then
                    werte(8) = werte(8) + fgergebnis(i, 5)
                    werte(9) = werte(9) + fgergebnis(i, 6)
                ElseIf fgergebnis(i, 3) = 9 Then
                    werte(12) = werte(12) + fgergebnis(i, 5)
                    werte(13) = werte(13) + fgergebnis(i, 6)
                End If
            Next
            ' The remaining balance is taken from column 19 of the last schedule row, not from a
            ' sum.
            werte(7) = fgergebnis(fgergebnis.Rows.Count - 1, 19)

            ' The ComboW text is appended inside the format pattern. For example, 1234.5 is shown
            ' as 1,234.50 under en-US grouping or 1.234,50 under de-DE, followed by the currency
            ' text.
            fgErgebnisKurz(1, 2) = Format(Anfangsschuld, "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(2, 2) = Format(werte(2), "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(3, 2) = Format(werte(5), "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(4, 2) = Format(werte(6), "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(5, 1) = "Restschuld " & k
            fgErgebnisKurz(5, 2) = Format(werte(7), "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(6, 2) = Format(werte(3), "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(7, 2) = Format(Bearb_Gebühr, "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(8, 2) = Format(werte(1), "###,#0.00" & " " & ComboW.Text)

            ' Row 10 depends on BerechnenAktion: 20 shows the tax saving, 5 shows the present
            ' value with rate BWzi in its label, and any other value blanks the row and sets the
            ' white style. Row 9 below always gets the yellow style.
            borderrange = fgErgebnisKurz.GetCellRange(10, 2, 10, 2)
            If BerechnenAktion = 20 Then
                fgErgebnisKurz(10, 1) = "Steuerersparnis"
                fgErgebnisKurz(10, 2) = Format(Steuerersparnis, "###,#0.00" & " " & ComboW.Text)
                borderrange.Style = Me.fgErgebnisKurz.Styles("yellow")
            ElseIf BerechnenAktion = 5 Then
                fgErgebnisKurz(10, 1) = "Barwert " & BWzi & " %"
                fgErgebnisKurz(10, 2) = Format(Barwert, "###,#0.00" & " " & ComboW.Text)
                borderrange.Style = Me.fgErgebnisKurz.Styles("yellow")
            Else
                fgErgebnisKurz(10, 1) = ""
                fgErgebnisKurz(10, 2) = ""
                borderrange.Style = Me.fgErgebnisKurz.Styles("white")
            End If

            borderrange = fgErgebnisKurz.GetCellRange(9, 2, 9, 2)
            borderrange.Style = Me.fgErgebnisKurz.Styles("yellow")

            ' Rows 13 to 17 are visible only in the case where BerechnenAktion is 2 and Combo9's
            ' index is below 2; otherwise they are filled but hidden.
            fgErgebnisKurz(13, 2) = Format(reschuld, "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(14, 2) = Format(abzinsraten, "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(15, 2) = Format(Risikoersparnis, "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(16, 2) = Format(BebGeb.Value, "###,#0.00" & " " & ComboW.Text)
            fgErgebnisKurz(17, 2) = Format(Ablösungsbetrag, "###,#0.00" & " " & ComboW.Text)

            fgErgebnisKurz(20, 1) = "Kreditbezeichnung"
            fgErgebnisKurz(20, 2) = Bezeichnung.Text
            fgErgebnisKurz(21, 1) = "Darlehensart"
            fgErgebnisKurz(21, 2) = combo1.Text
            fgErgebnisKurz(22, 1) = "Disagio"
            fgErgebnisKurz(22, 2) = Disagio.Text & " " & ComboD.Text
            fgErgebnisKurz(23, 1) = "Bearbeitungsgebühr"
            fgErgebnisKurz(23, 2) = BeaG.Text & " " & ComboG.Text
            fgErgebnisKurz(24, 1) = "Zins"
            fgErgebnisKurz(24, 2) = zins.Text & " %"

            ' Row 25 is overwritten only when one of RadioButton1, 2 or 6 is checked. The same
            ' holds for row 26 with RadioButton3, 4 or 5; if none is checked, the row keeps its
            ' earlier content.
            If RadioButton1.Checked = True Then
                fgErgebnisKurz(25, 1) = "Tilgung"
                fgErgebnisKurz(25, 2) = Tzins.Text & " %"
            ElseIf RadioButton2.Checked = True Then
                fgErgebnisKurz(25, 1) = "Rate"
                fgErgebnisKurz(25, 2) = Rate.Text & " " & ComboW.Text
            ElseIf RadioButton6.Checked = True Then
                fgErgebnisKurz(25, 1) = "Restschuld"
                fgErgebnisKurz(25, 2) = RSchuld.Text & " " & ComboW.Text
            End If
            If RadioButton3.Checked = True Then
                fgErgebnisKurz(26, 1) = "Zinsbindung"
                fgErgebnisKurz(26, 2) = "Bis Tilgungsende"
            ElseIf RadioButton4.Checked = True Then
                fgErgebnisKurz(26, 1) = "Zinsbindung"
                fgErgebnisKurz(26, 2) = Zinsbindung.Text & " Monate"
            ElseIf RadioButton5.Checked = True Then
                fgErgebnisKurz(26, 1) = "Zinsbindung"
                fgErgebnisKurz(26, 2) = Zinsbindungsdatum.Text
            End If
            fgErgebnisKurz(27, 1) = "Zahlungsweise"
            fgErgebnisKurz(27, 2) = Combo2.Text
            fgErgebnisKurz(28, 1) = "Tilgungsverrechnung"
            fgErgebnisKurz(28, 2) = Combo3.Text
            fgErgebnisKurz(29, 1) = "Zinsverrechnung"
            fgErgebnisKurz(29, 2) = Combo4.Text
            fgErgebnisKurz(30, 1) = "Kreditauszahlungsdatum"
            fgErgebnisKurz(30, 2) = Kreditdatum.Text
            fgErgebnisKurz(31, 1) = "1. Zahlungsrate"
            fgErgebnisKurz(31, 2) = Zahlungsdatum.Text
            fgErgebnisKurz(32, 1) = "1. Tilgungsverrechnung"
            fgErgebnisKurz(32, 2) = Tilgungsdatum.Text
            fgErgebnisKurz(33, 1) = "1. Zinsverrechnung"
            fgErgebnisKurz(33, 2) = Zinsdatum.Text
            fgErgebnisKurz(34, 1) = "Zinsen bis Tilgungsbeginn"
            fgErgebnisKurz(34, 2) = combo5.Text
            ' Both grids are cleared and sized to one row per schedule row, with 10 columns.
            ' Column 1 gets the date from column 2, and column 4 gets the net flow, column 5 minus
            ' column 6 plus column 20; for example 1000, 200 and 0 give 800. Row 0 stays empty.
            fgeffzins.Clear()
            fgEfftableau.Clear()
            ersatz = fgergebnis.Rows.Count

            fgeffzins.Rows.Count = ersatz
            fgeffzins.Cols.Count = 10
            fgEfftableau.Rows.Count = ersatz
            fgEfftableau.Cols.Count = 10
            For i = 1 To ersatz - 1
                fgeffzins(i, 1) = fgergebnis(i, 2)
                fgeffzins(i, 4) = (-(fgergebnis(i, 6)) + (fgergebnis(i, 5)) + fgergebnis(i, 20))
            Next
            ' Runs only when hiSt is True, so the first call from AktivenKreditberechnen skips
            ' this costly step. effzinsglobal takes the method index and returns the rate in
            ' effzi.
            If hiSt = True Then
                Barwertmodul1.effzinsglobal(fgeffzins, CByte(GB_combo4_index), fgEfftableau, effzi)

                ' Only indices 0 to 3 set a label. Any other index leaves effmethode at its
                ' previous value.
                Select Case GB_combo4_index
                    Case 0
                        effmethode = "PAngV - alt"
                    Case 1
                        effmethode = "AIDB 360"
                    Case 2
                        effmethode = "AIDB ISMA"
                    Case 3
                        effmethode = "PAngV 2000"
                End Select
                fgErgebnisKurz(9, 1) = "Effektivzins " & effmethode
                ' The custom format "%" multiplies by 100, so effzi is divided by 100 first. For
                ' example, effzi 5.25 becomes 0.0525 and is shown as 5.25000 %.
                fgErgebnisKurz(9, 2) = Format(effzi / 100, "###,#0.00000" & " " & "%")
                fgErgebnisKurz.Select(0, 0, 0, 0)
            End If
        Catch except As Exception
            MsgBox("Fehler: " & except.Message)
        End Try
    End Sub
#End Region

#Region "Ausstieg aus dem Programm"
    ''' <summary>
    ''' The user is asked only when datenänderung is set. Cancel keeps the form open. No clears the
    ''' flag before Me.Close, so the closing event that follows does not ask again. Yes calls
    ''' speichern, and closing then continues because e.Cancel is not set.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim antwort As Object
        If datenänderung = True Then
            antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
            If antwort = vbCancel Then
                e.Cancel = True
            ElseIf antwort = vbNo Then
                datenänderung = False
                Me.Close()
            ElseIf antwort = vbYes Then
                speichern()
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs one loan calculation and shows its results; nothing after the validation runs unless
    ''' datenchcheck leaves datenok True.
    ''' </summary>
    Private Sub AktivenKreditberechnen()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Moves focus away from the input being edited, so that input's Leave or LostFocus
            ' handler can run before datenchcheck reads the values.
            ToolStrip1.Focus()
            datenchcheck()
            Kopfzeile = combo1.Text & " " & Bezeichnung.Text
            Rechenart = 1
            If datenok = True Then
                Tilgungsaussetzung_bis_Vollauszahlung()
                Combo6.Location = New System.Drawing.Point(8, 19)
                Tableauart = 0
                ' The alternative plan grid is moved far outside the visible area, and fg is
                ' placed in view, together with Tableauart 0.
                fggestilgplan.Location = New System.Drawing.Point(15000, 0)
                fg.Location = New System.Drawing.Point(6, 20)
                Combo6.Select()
                fgstilg.Select(0, 0, 0, 0)
                fgzins.Select(0, 0, 0, 0)
                fggebühr.Select(0, 0, 0, 0)
                fgrate.Select(0, 0, 0, 0)

                rechnen()
                ' Maps BerechnenAktion to a table view: 1→0, 10→1, 11→2, 12→8, 2→3 (or 4 when
                ' Combo9 is at index 2), 3→5, 4→6, 5→7, 20→5. Any other value resets Combo6 to 0.
                If BerechnenAktion = 1 Then
                    Combo6.SelectedIndex = 0
                ElseIf BerechnenAktion = 10 Then
                    Combo6.SelectedIndex = 1
                ElseIf BerechnenAktion = 11 Then
                    Combo6.SelectedIndex = 2
                ElseIf BerechnenAktion = 12 Then
                    Combo6.SelectedIndex = 8
                ElseIf BerechnenAktion = 2 And Not Combo9.SelectedIndex = 2 Then
                    Combo6.SelectedIndex = 3
                ElseIf BerechnenAktion = 2 And Combo9.SelectedIndex = 2 Then
                    Combo6.SelectedIndex = 4
                ElseIf BerechnenAktion = 3 Then
                    Combo6.SelectedIndex = 5
                ElseIf BerechnenAktion = 4 Then
                    Combo6.SelectedIndex = 6
                ElseIf BerechnenAktion = 5 Then
                    Combo6.SelectedIndex = 7
                ElseIf BerechnenAktion = 20 Then
                    Combo6.SelectedIndex = 5
                ElseIf Combo6.SelectedIndex <> 0 Then
                    Combo6.SelectedIndex = 0
                End If
                Select Case Combo6.SelectedIndex
                    Case 3
                        GroupBox2.Text = "Tabelle" & " - " & "Vorfälligkeitsentschädigung" & " - " & GB_combo6_Text
                    Case 5
                        ' Index 5 is shared by BerechnenAktion 3 and 20, so the group title is
                        ' chosen by BerechnenAktion rather than by the combo text.
                        If BerechnenAktion = 3 Then
                            GroupBox2.Text = "Tabelle" & " - " & Combo6.Text
                        ElseIf BerechnenAktion = 20 Then
                            GroupBox2.Text = "Tabelle" & " - " & "Barwert der Steuerersparnis"
                        End If
                    Case Else
                        GroupBox2.Text = "Tabelle" & " - " & Combo6.Text
                End Select

                ' The first pass fills the summary without the effective rate. The second pass
                ' runs after einblenden and ergebnisanzeige, with hiSt True, and adds the
                ' effective rate. hiSt is left True afterwards.
                hiSt = False
                ergebniskurz(fg)
                hiSt = True
                einblenden()
                ergebnisanzeige()
                ergebniskurz(fg)
                Me.Cursor = Cursors.Default
            End If
        Catch except As Exception
            MsgBox("Fehler: " & except.Message)
        Finally
            ' Also restores the cursor when datenok is False or an exception was shown, because
            ' the reset inside the If block is skipped in those cases.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
