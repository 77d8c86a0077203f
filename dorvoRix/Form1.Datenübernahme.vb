' Loads an externally supplied set of loan parameters into this form's controls, runs the form's
' own calculation on them and returns result grids to the caller through ByRef parameters. The
' order matters: neu() resets the fields first, then the parameters are written, then laden() and
' Berechnen_Klicken() compute, optionally followed by Barwert_Berechnen(), and only after that are
' the grid references handed back. The form-level state this shares with the rest of Form1
' includes Aufrufmodus, Dis_berechnen, Abzi, Zwidat and the first rows of fgzins and fgrate.
Option Strict Off
Option Explicit On

Imports system.Text
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1FlexGrid.Util.Excel
Imports C1.C1Pdf



Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
#Region "Kreditechner aus Kreditsammlung ?"

    ''' <summary>
    ''' The five grid parameters are outputs only: their incoming values are never read, and each is
    ''' either replaced by a reference to one of the form's grids or left as the caller passed it,
    ''' depending on AM.
    ''' </summary>
    Sub Datenübernahme_KreditEinfach _
        (ByRef fgÜ As C1.Win.C1FlexGrid.C1FlexGrid, _
        ByRef fgKE As C1.Win.C1FlexGrid.C1FlexGrid, _
        ByRef fg_RAP As C1.Win.C1FlexGrid.C1FlexGrid, _
         ByRef fg_D As C1.Win.C1FlexGrid.C1FlexGrid, _
         ByRef fgBW As C1.Win.C1FlexGrid.C1FlexGrid, _
         ByVal E_combo1 As Byte, _
         ByVal E_Darlehensbetrag As Double, _
         ByVal E_Disagio As Double, _
         ByVal E_BeaG As Double, _
         ByVal E_Zins As Double, _
         ByVal E_Check1 As Boolean, _
         ByVal E_check2 As Boolean, _
         ByVal E_comboD As Byte, _
         ByVal E_comboG As Byte, _
         ByVal E_Tzins As Double, _
         ByVal E_Rate As Double, _
         ByVal E_RSchuld As Double, _
         ByVal E_radiobutton1 As Boolean, _
         ByVal E_radiobutton2 As Boolean, _
         ByVal E_radiobutton6 As Boolean, _
         ByVal E_combo2 As Byte, _
         ByVal E_combo3 As Byte, _
         ByVal E_combo4 As Byte, _
         ByVal E_Kreditdatum As Date, _
         ByVal E_Zahlungsdatum As Date, _
         ByVal E_Tilgungsdatum As Date, _
         ByVal E_Zinsdatum As Date, _
         ByVal E_Dis_Monate As Double, _
         ByVal E_Zins2 As Double, _
         ByVal E_rb3 As Boolean, _
         ByVal E_rb4 As Boolean, _
         ByVal E_Rate2 As Double, _
         ByVal E_rb5 As Boolean, _
         ByVal E_rb6 As Boolean, _
         ByVal AM As Byte, _
         ByVal Effektivzins_art As Byte, _
         ByVal Abzins As Double, _
         ByVal Barwert_rechnen As Boolean, _
         ByVal Disagioabgrenz_rechnen As Boolean, _
         ByVal Syvibex_Soft As Boolean)
        Syvibex = Syvibex_Soft
        Combo6.SelectedIndex = 0
        RadioButton1.Select()
        ' neu() must run before any parameter is written, otherwise its default values would
        ' overwrite the passed ones; Syvibex, Combo6 and the RadioButton1 selection are set before
        ' it.
        neu()	'alle Felder bekommen dem entsprechenden Standardwert übergeben
        Aufrufmodus = AM
        Dis_berechnen = Disagioabgrenz_rechnen
        '----------------übergebe Parameter -------
        combo1.SelectedIndex = E_combo1             ' Darlehensart
        Darlehensbetrag.Value = E_Darlehensbetrag   ' Darlehensbetrag
        Disagio.Value = E_Disagio                   ' Disagio
        BeaG.Value = E_BeaG                         ' BeaG disagiogemindert
        zins.Value = E_Zins                         ' Zinssatz p.a.
        CheckBox1.Checked = E_Check1                ' Disagio zinsgemindert
        CheckBox2.Checked = E_check2                ' Disagio disagiogemindert
        ComboD.SelectedIndex = E_comboD             ' Disagioart
        ComboG.SelectedIndex = E_comboG             ' BeaGart 
        Tzins.Value = E_Tzins                       ' Tilgung p.a.
        Rate.Value = E_Rate                         ' Anfangsrate
        ' Only the first of the three flags that is True is applied; if none is True, the
        ' selection left by RadioButton1.Select and neu() stays. RSchuld is taken over only in the
        ' RadioButton6 case.
        If E_radiobutton1 = True Then
            RadioButton1.Checked = E_radiobutton1   ' Tilgung berücksichtigen
        ElseIf E_radiobutton2 = True Then
            RadioButton2.Checked = E_radiobutton2   ' Anfangsrate berechnen
        ElseIf E_radiobutton6 = True Then
            RadioButton6.Checked = E_radiobutton6   ' Restschuld berücksichtigen
            RSchuld.Value = E_RSchuld               ' Restschuld
        End If
        Combo2.SelectedIndex = E_combo2             ' Zahlungsart
        Combo3.SelectedIndex = E_combo3             ' erste Rate
        Combo4.SelectedIndex = E_combo4             ' Effektivzinsart
        Kreditdatum.Value = E_Kreditdatum           ' Darlehenssatzdatum
        Zahlungsdatum.Value = E_Zahlungsdatum       ' Zahlungsbeginn
        Tilgungsdatum.Value = E_Tilgungsdatum       ' Tilgungsbeginn
        Dis_Monate.Value = E_Dis_Monate             ' Disagio_Monate
        GB_combo4_index = Effektivzins_art          ' Effektivzinsart
        Zinsdatum.Value = E_Zinsdatum
        rb2.Checked = True
        Dis_Monate.Value = E_Dis_Monate
        ' E_rb5 selects RadioButton3; E_rb6 selects RadioButton4 and also copies the Disagio
        ' months into Zinsbindung.
        If E_rb5 = True Then
            RadioButton3.Checked = True
        ElseIf E_rb6 = True Then
            RadioButton4.Checked = True
            Zinsbindung.Value = E_Dis_Monate
        End If
        ' The interest-change date is the credit date plus the Disagio months, for example credit
        ' date plus 24 months. Together with E_Zins2 it becomes row 1 of fgzins.
        Zwidat = DateAdd(DateInterval.Month, E_Dis_Monate, Kreditdatum.Value)
        fgzins(1, 1) = Zwidat
        fgzins(1, 2) = E_Zins2
        If E_rb4 = True Then
            ' Raten
            fgrate(1, 2) = E_Rate2
            ' The follow-up rate starts one payment period after the interest-change date. For
            ' example, index 1 (quarterly) stores "3 Monate" and moves the date 3 more months. An
            ' index outside 0 to 3 leaves column 3 unchanged and the start date equal to the
            ' interest-change date.
            Select Case Combo2.SelectedIndex
                Case 0 ' monatlich
                    fgrate(1, 3) = "1 Monate"
                    Zwidat = DateAdd(DateInterval.Month, 1, Zwidat)
                Case 1 ' quartalsweise
                    fgrate(1, 3) = "3 Monate"
                    Zwidat = DateAdd(DateInterval.Month, 3, Zwidat)
                Case 2 ' halbjährlich
                    fgrate(1, 3) = "6 Monate"
                    Zwidat = DateAdd(DateInterval.Month, 6, Zwidat)
                Case 3 ' jährlich
                    fgrate(1, 3) = "12 Monate"
                    Zwidat = DateAdd(DateInterval.Month, 12, Zwidat)
            End Select
            fgrate(1, 1) = Zwidat
            fgrate(1, 4) = ""
        Else
            ' Without E_rb4, combo11 is reset and row 1 of fgrate is cleared, so no follow-up rate
            ' is defined.
            combo11.SelectedIndex = 0
            fgrate(1, 1) = ""
            fgrate(1, 2) = ""
            fgrate(1, 3) = ""
            fgrate(1, 4) = ""
        End If

        Abzi = Abzins                                           'Abzinsungssatz

        ' The calculation runs on the control values written above, so it must come after all
        ' assignments. The present value is computed only when the caller asks for it.
        laden()  ' Code ausgelagert für Laden aus xls-Datei
        Berechnen_Klicken()

        If Barwert_rechnen = True Then
            Barwert_Berechnen()
        End If

        ' Modes 1 and 3 return the main, Disagio and Barwert grids. Mode 2 returns only fgS,
        ' through fgÜ. Any other mode leaves these parameters as the caller passed them, while
        ' fgKE and fg_RAP are assigned in every mode.
        If Aufrufmodus = 1 Or Aufrufmodus = 3 Then
            fgÜ = fg
            fg_D = fgD
            fgBW = fgBarwerttableau
        ElseIf Aufrufmodus = 2 Then
            fgÜ = fgS
        End If
        fgKE = fgErgebnisKurz
        fg_RAP = fgRAP
    End Sub
#End Region
	
End Class
