' Manages the main form's loan inputs: it enables, disables, shows or hides the loan parameter
' controls when combo boxes, radio buttons and check boxes change, builds the printed footer text,
' and starts the calculation. Each radio-button group sends all three CheckedChanged events to one
' shared method that reads every button in the group, so the result depends only on which button
' is checked, not on which one fired. Verwaltung_Darstellung sets the tooltip timing from Situ1
' and the control layout from Situ2, and runs after the settings dialogs close. Berechnen_Klicken
' moves focus and grid selections, aligns the interest and repayment settings with row 1 of fgVW,
' stores several values in G_ fields, and chooses a BerechnenAktion before it calls
' AktivenKreditberechnen.
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the footer from row 1 of fgVW, where columns 14, 15, 13 and 16 each act as a switch:
    ''' a part is appended only when that cell is non-empty. CStr of an empty cell gives "", so an
    ''' empty cell counts as off. Example: with only column 14 set, Fußzeile becomes LF, Dateiname,
    ''' LF, Firmenname, LF, today's date.
    ''' </summary>
    Private Sub Druckformatierung_pdf()
        Dim s As String
        Try
            s = Dateiname
            ' Reset first so that repeated calls do not keep appending to the previous footer.
            Fußzeile = ""
            If CStr(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile & vbLf & s
            End If
            If CStr(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW.Item(2, 1)
            ' Adds column 11 to the current line after " - " with no line feed, so it joins
            ' whatever line was added last.
            If CStr(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            If CStr(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW.Item(16, 1)
            Fußzeile = Fußzeile & vbLf & Firmenname
            ' FußzeileB is saved before the date is appended, so it holds the same footer without
            ' the final date line.
            FußzeileB = Fußzeile
            ' The "d" format gives the short date pattern of the current culture.
            Fußzeile = Fußzeile & vbLf & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Indices 0 and 1 unlock the separate settlement settings. Any other index, including -1,
    ''' locks them and makes them match the payment settings: interval copied from Combo2, first
    ''' repayment date equal to the interest date, combo5 set to 0 and Check2 cleared.
    ''' </summary>
    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        Try
            Select Case combo1.SelectedIndex
                Case 0, 1
                    GroupBox3.Enabled = True
                    RadioButton3.Enabled = True
                    Combo4.Enabled = True
                    Combo3.Enabled = True
                    Tilgungsdatum.Enabled = True
                    combo5.Enabled = True
                    Check2.Enabled = True
                Case Else
                    ' Setting Checked raises RadioButton1_CheckedChanged, so RBA and
                    ' RatenAnpassung_combo run as part of this branch.
                    RadioButton1.Checked = True
                    Tzins.Value = 0
                    GroupBox3.Enabled = False
                    ' RadioButton3 is disabled just below, so the selection moves to RadioButton4
                    ' first; rbb then enables Zinsbindung.
                    If RadioButton3.Checked = True Then
                        RadioButton4.Checked = True
                        RadioButton3.Checked = False
                    End If
                    RadioButton3.Enabled = False
                    Tilgungsdatum.Value = Zinsdatum.Value
                    Tilgungsdatum.Enabled = False
                    Combo4.SelectedIndex = Combo2.SelectedIndex
                    Combo3.SelectedIndex = Combo2.SelectedIndex
                    Combo4.Enabled = False
                    Combo3.Enabled = False
                    combo5.SelectedIndex = 0
                    combo5.Enabled = False
                    Check2.Checked = False
                    Check2.Enabled = False
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps Combo3 and Combo4 equal to Combo2 while combo1 is at index 2; no other combo1 index is
    ''' mirrored here.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If combo1.SelectedIndex = 2 Then
            Combo4.SelectedIndex = Combo2.SelectedIndex
            Combo3.SelectedIndex = Combo2.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Runs the date sync when the user leaves Zinsdatum. Berechnen_Klicken also calls the sync
    ''' directly, so a value that was never blurred still gets copied.
    ''' </summary>
    Private Sub Zinsdatum_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zinsdatum.LostFocus
        Zinsdatum_gleich_Tilgungsdatum()
    End Sub
    Private Sub Zinsdatum_gleich_Tilgungsdatum()
        If combo1.SelectedIndex = 2 Then
            Tilgungsdatum.Value = Zinsdatum.Value
        End If
    End Sub

    Private Sub DruckenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem1.Click
        drucken()
    End Sub

    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged

        ' check3 alone decides whether GroupBox14 can be edited. Unchecking it in code, as
        ' Verwaltung_Darstellung does, disables the group through this handler.
        If check3.Checked Then
            GroupBox14.Enabled = True
        Else
            GroupBox14.Enabled = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        RBA()
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        RBA()
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        RBA()
    End Sub
    ''' <summary>
    ''' Exactly one of Tzins, Rate and RSchuld is editable, chosen by the checked button. If none of
    ''' the three is checked, no control changes, but RatenAnpassung_combo still runs. Choosing
    ''' RadioButton6 also clears and locks Check2.
    ''' </summary>
    Private Sub RBA()
        Try
            If RadioButton1.Checked Then
                Tzins.Enabled = True
                Rate.Enabled = False
                RSchuld.Enabled = False
                Check2.Enabled = True
            ElseIf RadioButton2.Checked Then
                Tzins.Enabled = False
                Rate.Enabled = True
                RSchuld.Enabled = False
                Check2.Enabled = True
            ElseIf RadioButton6.Checked Then
                Tzins.Enabled = False
                Rate.Enabled = False
                RSchuld.Enabled = True
                Check2.Checked = False
                Check2.Enabled = False
            End If
            ' Runs after every branch, so it sees the enabled states that were just set.
            RatenAnpassung_combo()
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

        rbb()
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged

        rbb()
    End Sub
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged

        rbb()
    End Sub
    ''' <summary>
    ''' Zinsbindung is editable only under RadioButton4 and Zinsbindungsdatum only under
    ''' RadioButton5; RadioButton3 locks both.
    ''' </summary>
    Private Sub rbb()
        Try
            If RadioButton3.Checked Then
                Zinsbindung.Enabled = False
                Zinsbindungsdatum.Enabled = False
            ElseIf RadioButton4.Checked Then
                Zinsbindung.Enabled = True
                Zinsbindungsdatum.Enabled = False
            ElseIf RadioButton5.Checked Then
                Zinsbindung.Enabled = False
                Zinsbindungsdatum.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub Rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        rbb_Bindungsfrist()
    End Sub
    Private Sub Rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        rbb_Bindungsfrist()
    End Sub
    Private Sub Rb3_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        rbb_Bindungsfrist()
    End Sub
    ''' <summary>
    ''' Same three-way scheme for the Dis_ inputs: rb1 locks both, rb2 opens Dis_Monate, rb3 opens
    ''' Dis_Datum.
    ''' </summary>
    Private Sub rbb_Bindungsfrist()
        Try
            If rb1.Checked Then
                Dis_Monate.Enabled = False
                Dis_Datum.Enabled = False
            ElseIf rb2.Checked Then
                Dis_Monate.Enabled = True
                Dis_Datum.Enabled = False
            ElseIf rb3.Checked Then
                Dis_Monate.Enabled = False
                Dis_Datum.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub VerwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwaltungToolStripMenuItem.Click
        Dim dr As New Verwaltung
        dr.ShowDialog()
        ' Runs after the modal dialog closes, so the layout and tooltips reflect whatever Situ1
        ' and Situ2 now hold.
        Verwaltung_Darstellung()
    End Sub
    Private Sub KalenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KalenderToolStripMenuItem.Click
        Dim dr As New Verwaltung
        ' ZC is shown modally and the display is then refreshed, as for the Verwaltung dialog.
        ZC.ShowDialog()
        Verwaltung_Darstellung()
    End Sub
    ''' <summary>
    ''' Situ1 selects tooltip timing: -1 and 0 give a 32000 ms display with a 100 ms initial delay,
    ''' 1 gives 5000 ms with 50 ms, and 2 turns tooltips off. Any other value leaves the tooltip
    ''' unchanged. Next, the standard captions and visibility are applied unconditionally, and Situ2
    ''' then overrides them.
    ''' </summary>
    Private Sub Verwaltung_Darstellung()
        'Tooltip
        If Situ1 = -1 Then
            ToolTip1.Active = True
            ' Setting AutomaticDelay in WinForms also recalculates the other three delays, so it
            ' must come first; the explicit values that follow would otherwise be overwritten.
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 32000
            ToolTip1.InitialDelay = 100
            ToolTip1.ReshowDelay = 100
        ElseIf Situ1 = 0 Then
            ToolTip1.Active = True
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 32000
            ToolTip1.InitialDelay = 100
            ToolTip1.ReshowDelay = 100
        ElseIf Situ1 = 1 Then
            ToolTip1.Active = True
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 50
            ToolTip1.ReshowDelay = 100
        ElseIf Situ1 = 2 Then
            ToolTip1.Active = False
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 0
            ToolTip1.InitialDelay = 0
            ToolTip1.ReshowDelay = 0
        End If

        'Verwaltung_Darstellung
        'Standarddarstellung
        Label8.Text = "Tilgungsverrechnung"
        ' The standard layout is restored on every call, so a switch from Situ2 = 2 to 1 brings
        ' the hidden labels and date fields back before the merged layout is applied.
        Label9.Text = "Zinsverrechnung"
        Label8.Visible = True
        Label9.Visible = True
        Label12.Visible = True
        Label13.Visible = True
        Label12.Text = "1. Tilgungsverrechnung"
        Combo3.Visible = True
        Combo4.Visible = True
        Tilgungsdatum.Visible = True
        Zinsdatum.Visible = True
        Label14.Visible = True
        combo5.Visible = True
        ToolTip1.SetToolTip(Combo2, "Zeitlicher Abstand zwischen den Kreditratenzahlungen.")
        ToolTip1.SetToolTip(Combo3, "Zeitlicher Abstand zwischen den Tilgungsverrechnungsterminen.")
        ToolTip1.SetToolTip(Combo4, "Zeitlicher Abstand zwischen den Zinsverrechnungsterminen.")
        ToolTip1.SetToolTip(Tilgungsdatum, "Der 1. Termin, an dem die Restschuld um die kumulierten Zahlungen vermindert wird." & vbCr & "Tilgungsverrechnung bedeutet:" & vbCr & "Die Summe aller Zahlungen seit dem letzten Tilgungstermin vermindert die Restschuld.")
        ToolTip1.SetToolTip(Zahlungsdatum, "Der 1. Termin, an dem eine reguläre Ratenzahlung erfolgt:" & vbCr & _
                        "Bei Annuitätendarlehen: Datum der 1. Annuitätenzahlung." & vbCr & _
                        "Bei Tilgungskrediten: Datum der 1. Ratenzahlung." & vbCr & _
                        "Bei Festdarlehen: Datum der 1. Zinszahlung." & vbCr & vbCr & _
                        "Tilgungsaussetzung:" & vbCr & _
                        "Geben Sie ein Zahlungsdatum ein, daß größer gleich dem 1. Tilgungsdatum ist." & vbCr & _
                        "und wählen Sie bei der Abfrage 'Zinsen bis Tilgungsbeginn': zahlen.")

        ' Situ2 = 1 merges interest and repayment settlement into one "Verrechnung" setting:
        ' Combo3 and Tilgungsdatum stay, while the separate interest controls are hidden.
        If Situ2 = 1 Then
            'Darstellung der Situation Kapitallimit
            Label8.Text = "Verrechnung"
            Label9.Visible = False
            Combo4.Visible = False
            Label12.Text = "1. Verrechnung"
            Label13.Visible = False
            Zinsdatum.Visible = False
            Label14.Visible = False
            combo5.Visible = False
            GroupBox14.Visible = True
            check1.Visible = True
            Check2.Visible = True
            check3.Visible = True
            GroupBox15.Enabled = True
            ToolTip1.SetToolTip(Combo3, "Zeitlicher Abstand zwischen den Zins-/Tilgungsverrechnungsterminen")
            ToolTip1.SetToolTip(Tilgungsdatum, "Der 1. Termin, an dem die Restschuld um die Tilgung (=Zahlung ./. Zinsen) vermindert wird.")
            ToolTip1.SetToolTip(Zahlungsdatum, "Der 1. Termin, an dem eine reguläre Ratenzahlung erfolgt:" & vbCr & _
                            "Bei Annuitätendarlehen: Datum der 1. Annuitätenzahlung." & vbCr & _
                            "Bei Tilgungskrediten: Datum der 1. Ratenzahlung." & vbCr & _
                            "Bei Festdarlehen: Datum der 1. Zinszahlung." & vbCr & vbCr & _
                            "Tilgungsaussetzung:" & vbCr & _
                            "Dazu müssen Sie im Menüpunkt Optionen/Einstellungen das Registerblatt ´Rechnen´ wählen" & vbCr & _
                            "und unter Zins-/Tilgungsverrechnung ´beliebige Kombinationen sind zulässig´ anklicken.")

        ElseIf Situ2 = 2 Then
            ' Situ2 = 2 hides every settlement input and forces combo11 to 0, check1 on, and
            ' Check2 and check3 off. GroupBox14 and the three check boxes become visible again
            ' only through Situ2 = 0 or 1, because the unconditional block above leaves them
            ' alone.
            Label8.Visible = False
            Label9.Visible = False
            Combo4.Visible = False
            Combo3.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            Zinsdatum.Visible = False
            Tilgungsdatum.Visible = False
            Label14.Visible = False
            combo5.Visible = False
            combo11.SelectedIndex = 0
            check1.Checked = True
            Check2.Checked = False
            check3.Checked = False
            GroupBox14.Visible = False
            check1.Visible = False
            Check2.Visible = False
            check3.Visible = False
            GroupBox15.Enabled = False
            ToolTip1.SetToolTip(Combo2, "Zeitlicher Abstand zwischen den Zahlungsterminen" & vbCr & "Die Zins-/Tilgungsverrechnungen finden ebenfalls immer an den Zahlungsterminen statt.")
            ToolTip1.SetToolTip(Zahlungsdatum, "Der 1. Termin an dem eine Ratenzahlung erfolgt." & vbCr & "Die Zins-/Tilgungsverrechnungen finden ebenfalls immer an den Zahlungsterminen statt.")

        ElseIf Situ2 = 0 Then 'Darstellung Standardsituation
            ' Same as the unconditional standard block, but this branch also shows GroupBox14 and
            ' the check boxes again and re-enables GroupBox15.
            Label8.Text = "Tilgungsverrechnung"
            Label9.Text = "Zinsverrechnung"
            Label8.Visible = True
            Label9.Visible = True
            Label12.Visible = True
            Label13.Visible = True
            Label12.Text = "1. Tilgungsverrechnung"
            Combo3.Visible = True
            Combo4.Visible = True
            Tilgungsdatum.Visible = True
            Zinsdatum.Visible = True
            Label14.Visible = True
            combo5.Visible = True
            GroupBox14.Visible = True
            check1.Visible = True
            Check2.Visible = True
            check3.Visible = True
            GroupBox15.Enabled = True
            ToolTip1.SetToolTip(Combo2, "Zeitlicher Abstand zwischen den Kreditratenzahlungen")
            ToolTip1.SetToolTip(Combo3, "Zeitlicher Abstand zwischen den Tilgungsverrechnungsterminen")
            ToolTip1.SetToolTip(Combo4, "Zeitlicher Abstand zwischen den Zinsverrechnungsterminen")
            ToolTip1.SetToolTip(Tilgungsdatum, "Der 1. Termin, an dem die Restschuld um die kumulierten Zahlungen vermindert wird." & vbCr & "Tilgungsverrechnung bedeutet:" & vbCr & "Die Summe aller Zahlungen seit dem letzten Tilgungstermin vermindert die Restschuld.")

            ToolTip1.SetToolTip(Zahlungsdatum, "Der 1. Termin, an dem eine reguläre Ratenzahlung erfolgt:" & vbCr & _
                        "Bei Annuitätendarlehen: Datum der 1. Annuitätenzahlung." & vbCr & _
                        "Bei Tilgungskrediten: Datum der 1. Ratenzahlung." & vbCr & _
                        "Bei Festdarlehen: Datum der 1. Zinszahlung." & vbCr & vbCr & _
                        "Tilgungsaussetzung:" & vbCr & _
                        "Geben Sie ein Zahlungsdatum ein, daß größer gleich dem 1. Tilgungsdatum ist." & vbCr & _
                        "und wählen Sie bei der Abfrage 'Zinsen bis Tilgungsbeginn': zahlen.")
        End If
    End Sub
    ''' <summary>
    ''' Opens a maximized print preview of fgEfftableau. The title combines Kopfzeile with effzi
    ''' followed by a percent sign, and Fußzeile is used as the footer. Druckformatierung is called
    ''' before PrintGrid reads those strings.
    ''' </summary>
    Private Sub Effdarstellung()
        Dim tfok As System.Windows.Forms.Form
        Try
            tfok = Me.fgEfftableau.PrintParameters.PrintPreviewDialog
            Druckformatierung()
            tfok.Text = docname
            ' Manual start position together with the Maximized window state makes the preview
            ' fill the screen.
            tfok.StartPosition = FormStartPosition.Manual
            tfok.WindowState = FormWindowState.Maximized
            ' Reduces the selection to the top-left cell so that an earlier multi-cell highlight
            ' does not show in the preview.
            fgEfftableau.Select(0, 0, 0, 0)
            Me.fgEfftableau.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 12, FontStyle.Bold)
            Me.fgEfftableau.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, "Effektivzinssatz  " & Kopfzeile & " " & effzi & " %", Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Acts on whichever control has focus: it sends the undo shortcut to it.
        SendKeys.Send("^(Z)")
    End Sub
    ''' <summary>
    ''' Home followed by Shift+End selects the whole current line of the focused control before the
    ''' cut. Cut, copy and paste therefore always act on the entire line, and paste replaces that
    ''' line's content.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    ''' <summary>
    ''' Moves focus to EG and sets each input grid's selection to start at row 1, then syncs the
    ''' dates, applies the test-version values and the fgVW column 24 rules, and stores the G_
    ''' snapshot. It then chooses a BerechnenAktion and either stops or calculates.
    ''' </summary>
    Private Sub Berechnen_Klicken()
        Dim BerechnenTest As New BerechnenButton
        Dim mldg As String
        EG.Select(0, 0, 0, 0)
        EG.Focus()
        Zinsdatum_gleich_Tilgungsdatum()
        fgzins.Select(1, 0, 0, 0)
        fgstilg.Select(1, 0, 0, 0)
        fggebühr.Select(1, 0, 0, 0)
        fgrate.Select(1, 0, 0, 0)
        fgAusz.Select(1, 0, 0, 0)
        ' Outside the full version, the inputs are overwritten with fixed test values, and every
        ' fgzins row whose column 1 holds a date gets rate 3 in column 2. A message box shows
        ' these values.
        If Vollversion = False Then
            RZins.Value = 0.3
            Darlehensbetrag.Value = 100000
            zins.Value = 3
            For i = 1 To fgzins.Rows.Count - 1
                If IsDate(fgzins.Item(i, 1)) Then
                    fgzins.Item(i, 2) = 3
                End If
            Next
            mldg = "Testversion:" & vbCr & "Darlehensbetrag = 100.000 €" & vbCr & "Kreditzinsen = 3%" & vbCr & "Ratenkredit: monatlicher Zins = 0.3%"
            MsgBox(mldg, , "OK")
        End If
        ' fgVW column 24 = "1" makes the interest settings follow the repayment settings. "2"
        ' makes both follow the payment interval and Zahlungsdatum. Any other value keeps the
        ' settings as entered.
        If CStr(fgVW.Item(24, 1)) = "1" Then
            Combo4.SelectedIndex = Combo3.SelectedIndex
            Zinsdatum.Value = Tilgungsdatum.Value
        ElseIf CStr(fgVW.Item(24, 1)) = "2" Then
            Combo3.SelectedIndex = Combo2.SelectedIndex
            Combo4.SelectedIndex = Combo2.SelectedIndex
            Tilgungsdatum.Value = Zahlungsdatum.Value
            Zinsdatum.Value = Zahlungsdatum.Value
        End If
        ' The G_ fields hold these input values for code outside this file. Combo9's index is
        ' saved here and written back afterwards, so its selection is the same after this step as
        ' before it.
        G_combo9_index = Combo9.SelectedIndex
        G_check3 = check3.Checked
        G_B_Zins = B_Zins.Value
        G_B_Zinsbeginn = B_Zinsbeginn.Value
        G_Kreditdatum = Kreditdatum.Value

        ' Mode 0 leaves BerechnenAktion at whatever it holds after the modal BerechnenButton
        ' dialog closes. Modes 1, 2 and 3 set it directly to 1, 12 and 3 without a dialog. Any
        ' other mode keeps its previous value.
        If Aufrufmodus = 0 Then
            BerechnenTest.ShowDialog()
            BerechnenTest.Dispose()
        ElseIf Aufrufmodus = 1 Then
            BerechnenAktion = 1
        ElseIf Aufrufmodus = 2 Then
            BerechnenAktion = 12
        ElseIf Aufrufmodus = 3 Then
            BerechnenAktion = 3
        End If
        Combo9.SelectedIndex = G_combo9_index
        Me.Cursor = Cursors.WaitCursor
        ' BerechnenAktion 0 stops without calculating, -1 switches to tab 6 and -2 to tab 7. Any
        ' other value runs AktivenKreditberechnen, and each path resets the cursor.
        If BerechnenAktion = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf BerechnenAktion = -1 Then
            Me.Cursor = Cursors.Default
            TabC.SelectedIndex = 6
            Exit Sub
        ElseIf BerechnenAktion = -2 Then
            Me.Cursor = Cursors.Default
            TabC.SelectedIndex = 7
            Exit Sub
        End If
        AktivenKreditberechnen()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Berechnen_Klicken()
    End Sub
    Private Sub TaschenrechnerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaschenrechnerToolStripMenuItem.Click
        Try
            ' The bare Catch turns any failure to start the calculator into the same message.
            Process.Start("calc.exe")
        Catch
            MsgBox("Der Windows-Taschnrechner wurde nicht gefunden")
        End Try

    End Sub
    Private Sub Combo9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo9.SelectedIndexChanged
        ' Index 0 leaves Ablösetermin editable with all fee and rate inputs shown. Index 2 also
        ' leaves it editable but hides GroupBox9, RZins, BebGeb, VerwKost, Combo8 and labels 15 to
        ' 20. Index -1 matches no case and changes nothing.
        Select Case Combo9.SelectedIndex
            Case 0
                Ablösetermin.ReadOnly = False
                GroupBox9.Visible = True
                RZins.Visible = True
                BebGeb.Visible = True
                RZins.Visible = True
                Label15.Visible = True
                Label17.Visible = True
                Label19.Visible = True
                Label16.Visible = True
                Label18.Visible = True
                Label20.Visible = True
                VerwKost.Visible = True
                Combo8.Visible = True
            Case 1
                Ablösetermin.Value = Kreditdatum.Value
                ' Index 1 locks Ablösetermin to Kreditdatum, and Kreditdatum_valuechanged keeps
                ' the two in sync. GroupBox9 is shown again like the other inputs.
                Ablösetermin.ReadOnly = True
                GroupBox9.Visible = True
                RZins.Visible = True
                BebGeb.Visible = True
                RZins.Visible = True
                Label15.Visible = True
                Label17.Visible = True
                Label19.Visible = True
                Label16.Visible = True
                Label18.Visible = True
                Label20.Visible = True
                VerwKost.Visible = True
                Combo8.Visible = True
            Case 2
                Ablösetermin.ReadOnly = False
                GroupBox9.Visible = False
                RZins.Visible = False
                BebGeb.Visible = False
                RZins.Visible = False
                Label15.Visible = False
                Label17.Visible = False
                Label19.Visible = False
                Label16.Visible = False
                Label18.Visible = False
                Label20.Visible = False
                VerwKost.Visible = False
                Combo8.Visible = False

        End Select
    End Sub

    ''' <summary>
    ''' Keeps Ablösetermin equal to the loan date while Combo9 is at index 1, the case that locks
    ''' the field.
    ''' </summary>
    Private Sub Kreditdatum_valuechanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreditdatum.ValueChanged
        If Combo9.SelectedIndex = 1 Then
            Ablösetermin.Value = Kreditdatum.Value
        End If
    End Sub

End Class
