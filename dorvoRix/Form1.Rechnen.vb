' Computes loan figures on the form and shows them for printing. Anfschuld turns Darlehensbetrag
' into an initial debt, discount and fee. Teilauszahlungen_Differenz compares the net payout with
' the partial payouts in fgAusz. rechnen runs rechnenHaupt once or, when RadioButton6 is checked,
' repeatedly to find the Betrag at which the last row of fg matches RSchuld. VorschauTilgungsplan
' previews the grid that Combo6 selects. These methods share form fields such as Anfangsschuld,
' Dis_agio, Bearb_Gebühr, Betrag, Abb and iterationsende, so Anfschuld must run before its results
' are shown.
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports C1.Win.C1Input

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablen"
#End Region 'Variablen

#Region "rechnen"
    ''' <summary>
    ''' Previews one of three grids chosen by Combo6, with entries 0 and 2 both using fg. It applies
    ''' page settings to that grid's PrintDocument after Druckformatierung, and any exception is
    ''' shown in a message box.
    ''' </summary>
    Private Sub VorschauTilgungsplan()

        Try

            Druckformatierung()

            Dim pd As PrintDocument
            If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then
                pd = fg.PrintParameters.PrintDocument
            ElseIf Combo6.SelectedIndex = 1 Then
                pd = fgD.PrintParameters.PrintDocument
            ElseIf Combo6.SelectedIndex = 3 Then
                pd = fgV.PrintParameters.PrintDocument
            End If

            With pd.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape() = True
            End With

            ' The preview opens only when Tableauart is 0; otherwise only the page settings are
            ' changed.
            If Tableauart = 0 Then
                If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then

                    Dim pvd As Form = fg.PrintParameters.PrintPreviewDialog
                    pvd.Text = docname
                    pvd.StartPosition = FormStartPosition.Manual
                    pvd.WindowState = FormWindowState.Maximized
                    ' Selecting the single cell 0,0 collapses any current selection before the
                    ' grid is printed.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    fg.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                ElseIf Combo6.SelectedIndex = 1 Then
                    Dim pvd As Form = fgD.PrintParameters.PrintPreviewDialog
                    pvd.Text = docname
                    pvd.StartPosition = FormStartPosition.Manual
                    pvd.WindowState = FormWindowState.Maximized
                    fgD.Select(0, 0, 0, 0)
                    fgD.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    fgD.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                ElseIf Combo6.SelectedIndex = 3 Then
                    Dim pvd As Form = fgV.PrintParameters.PrintPreviewDialog
                    pvd.Text = docname
                    pvd.StartPosition = FormStartPosition.Manual
                    pvd.WindowState = FormWindowState.Maximized
                    fgV.Select(0, 0, 0, 0)
                    fgV.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    fgV.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                End If
            End If


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ComboD and ComboG set whether discount and fee are percentages (index 0) or absolute amounts
    ''' (index 1). CheckBox1 and CheckBox2 set whether each is added on top of the entered amount. A
    ''' percentage is added by dividing by (1 - p/100), and an absolute amount is added directly.
    ''' </summary>
    Sub Anfschuld()
        Anfangsschuld = Darlehensbetrag.Value
        If ComboD.SelectedIndex = 0 And ComboG.SelectedIndex = 0 Then
            If CheckBox1.Checked = True And CheckBox2.Checked = True Then
                ' Example: 10000 with a discount of 4 and a fee of 1 percent gives 10000 / 0.95 ≈
                ' 10526.32, a discount of ≈ 421.05 and a fee of ≈ 105.26, leaving about 10000 paid
                ' out.
                Anfangsschuld /= (1 - ((Disagio.Value + BeaG.Value) / 100)) 'Anf. Schuld aus ausgezahltem Betrag bei Vorauszahlung
            End If
            If CheckBox1.Checked = True And CheckBox2.Checked = False Then
                Anfangsschuld = Anfangsschuld * 1 / (1 - (Disagio.Value / 100))
            End If
            If CheckBox2.Checked = True And CheckBox1.Checked = False Then
                Anfangsschuld = Anfangsschuld * 1 / (1 - (BeaG.Value / 100))
            End If
            Dis_agio = (Anfangsschuld * Disagio.Value) / 100
            Bearb_Gebühr = (Anfangsschuld * BeaG.Value) / 100

        ElseIf ComboD.SelectedIndex = 1 And ComboG.SelectedIndex = 1 Then
            If CheckBox1.Checked = True Then
                Anfangsschuld += Disagio.Value
            End If
            If CheckBox2.Checked = True Then
                Anfangsschuld += BeaG.Value
            End If
            Dis_agio = Disagio.Value
            Bearb_Gebühr = BeaG.Value

        ElseIf ComboD.SelectedIndex = 0 And ComboG.SelectedIndex = 1 Then
            If CheckBox2.Checked = True Then
                Anfangsschuld += BeaG.Value
            End If
            If CheckBox1.Checked = True Then
                Anfangsschuld = Anfangsschuld * 1 / (1 - (Disagio.Value / 100))
            End If
            Dis_agio = (Anfangsschuld * Disagio.Value) / 100
            Bearb_Gebühr = BeaG.Value

        ElseIf ComboD.SelectedIndex = 1 And ComboG.SelectedIndex = 0 Then
            If CheckBox1.Checked = True Then
                Anfangsschuld += Disagio.Value
            End If
            If CheckBox2.Checked = True Then
                Anfangsschuld = Anfangsschuld * 1 / (1 - (BeaG.Value / 100))
            End If
            Dis_agio = Disagio.Value
            Bearb_Gebühr = (Anfangsschuld * BeaG.Value) / 100
        End If

        ' Discount and fee were computed from the unrounded debt, so each is rounded separately.
        runden(Anfangsschuld, 2)
        runden(Dis_agio, 2)
        runden(Bearb_Gebühr, 2)
        ' TAuszSumme is the net amount paid out after discount and fee are taken off.
        TAuszSumme = Anfangsschuld - Dis_agio - Bearb_Gebühr

    End Sub

    ''' <summary>
    ''' The comparison is made only when the first row of fgAusz holds a date.
    ''' </summary>
    Private Sub Teilauszahlungen_Differenz()
        Anfschuld()
        Dim summe As Double = 0
        If IsDate(fgAusz(1, 1)) Then 'Werden Termine angegeben?
            ' Rows are read until column 1 is empty, and rows with an empty amount in column 2 add
            ' nothing.
            For i = 1 To fgAusz.Rows.Count - 1 'Summe der Ausz. ermitteln
                If fgAusz(i, 1) = "" Then
                    Exit For
                ElseIf Len(fgAusz(i, 2)) > 0 Then
                    summe += fgAusz(i, 2)
                End If
            Next i
            TA1.Value = Anfangsschuld
            TA2.Value = Dis_agio
            TA3.Value = Bearb_Gebühr
            TA4.Value = TA1.Value - TA2.Value - TA3.Value
            TA5.Value = summe
            TA6.Value = TA4.Value - TA5.Value
            ' A nonzero difference stays editable and is highlighted so that the mismatch stands
            ' out.
            If TA6.Value <> 0 Then
                TA6.ReadOnly = False
                TA6.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            Else
                TA6.ReadOnly = True
                TA6.ResetBackColor()
            End If
            GroupBox13.Visible = True
        Else
            GroupBox13.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With RadioButton6 checked, the secant method searches for the Betrag at which column 19 of
    ''' fg's last row equals RSchuld. Otherwise rechnenHaupt makes a single pass.
    ''' </summary>
    Sub rechnen()

        Try
            If RadioButton6.Checked = True Then
                Betragermitteln()
                Abb = 0
                iterationsende = False
            Else
                Abb = 1
                iterationsende = True
            End If
            rechnenHaupt()
            If RadioButton6.Checked = True Then
                Ko1 = fg(fg.Rows.Count - 1, 19) - Me.RSchuld.Value
                B1 = Betrag
                ' Halving the amount gives the second starting point that the secant step needs.
                Betrag *= 0.5
                rechnenHaupt()
                Ko2 = fg(fg.Rows.Count - 1, 19) - Me.RSchuld.Value
                B2 = Betrag
                Do
                    ' Example: B1 = 1000, Ko1 = 200, B2 = 500 and Ko2 = -300 give 1000 - 200 *
                    ' (-500) / (-500) = 800.
                    Betrag = B1 - Ko1 * (B2 - B1) / (Ko2 - Ko1)
                    runden(Betrag, 2)
                    rechnenHaupt()
                    B1 = B2
                    Ko1 = Ko2
                    B2 = Betrag
                    Ko2 = fg(fg.Rows.Count - 1, 19) - Me.RSchuld.Value
                Loop Until Math.Abs(B2 - B1) <= 0.01
                iterationsende = True
                ' iterationsende becomes True only here, so this last pass runs with the flag set
                ' for the final amount.
                rechnenHaupt() 'Neuberechnung mit dem richtigen Betrag, da letzter Wert sonst fehlerhaft
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
#End Region 'rechnen


End Class
