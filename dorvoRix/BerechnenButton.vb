' Dialog where the user picks which loan calculation to run; the choice goes back through shared
' globals rather than a return value. BerechnenAktion holds a numeric code for the chosen
' calculation, and the GB_ variables hold the options from the combos, rate fields and first
' accrual date. Load fills the controls from the fgVW grid and from earlier globals. Changing
' Combo1, Combo4, Combo6 or rb1 to rb5 runs Aktion, which copies the options and sets the code. OK
' runs Aktion once more and closes only when datok comes back True; the other buttons close with
' fixed codes, and FormClosing turns any other close into 0.
Option Explicit On

Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.IO.Stream
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports C1.Win.C1FlexGrid.Util
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Object
Imports C1.Win.C1Input

Public Class BerechnenButton
    ''' <summary>
    ''' Set to True only at the last line of Aktion, after any date check has passed, so
    ''' OK_Button_Click keeps the form open whenever Aktion left early.
    ''' </summary>
    Public datok As Boolean
    ' True while a button closes the form with its own result.
    Private gewählt As Boolean = False
    Private Sub Berechnen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        datok = False

        Cursor = Cursors.Default
        FirstAbgrenz_Datum.BackColor = System.Drawing.Color.Empty
        TTs.BackColor = System.Drawing.Color.Empty
        TTs.Text = ""


        ' Setting these indexes can raise the SelectedIndexChanged handlers below, which check
        ' rb1, rb4 or rb2 and so run Aktion before the date is filled; the rb1.Checked = True
        ' further down puts the selection back on rb1.
        Combo1.SelectedIndex = 1
        Combo4.SelectedIndex = fgVW(1, 1)
        Combo5.SelectedIndex = fgVW(20, 1)
        ' G_combo9_index is written by the rb2 branch of Aktion, so the last choice made in Combo6
        ' comes back the next time the form loads.
        Combo6.SelectedIndex = G_combo9_index
        Diszins.Value = fgVW(21, 1)
        AbzinsSt.Value = fgVW(21, 1)

        ' While mistake is still True from a failed date check in Aktion, the defaults are not
        ' reapplied, so the date, intervals and radio selection stay as they were left.
        If mistake = False Then

            If G_check3 = True And G_B_Zins > 0 Then
                ' The default first accrual date is the last day of December in the year of the
                ' interest start date, or else of the credit date. Aktion compares it against that
                ' same date, so a start date of its own year end gives an equal date that fails
                ' the check.
                FirstAbgrenz_Datum.Value = "31.12." & Year(G_B_Zinsbeginn)
                Combo2.SelectedIndex = 3
                Combo3.SelectedIndex = 0
                rb1.Checked = True

            Else
                FirstAbgrenz_Datum.Value = "31.12." & Year(G_Kreditdatum)
                Combo2.SelectedIndex = 3
                Combo3.SelectedIndex = 0
                rb1.Checked = True
            End If
        End If


        ' fgVW(12,1) sets the tooltip behaviour: empty or 0 keeps tips open for 32000 ms, 1 for
        ' 5000 ms with a shorter initial delay, and 2 turns ToolTip1 off. Any other value leaves
        ' the tooltip timings unchanged.
        If fgVW(12, 1) = "" Then
            ToolTip1.Active = True
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 32000
            ToolTip1.InitialDelay = 100
            ToolTip1.ReshowDelay = 100
        ElseIf fgVW(12, 1) = 0 Then
            ToolTip1.Active = True
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 32000
            ToolTip1.InitialDelay = 100
            ToolTip1.ReshowDelay = 100
        ElseIf fgVW(12, 1) = 1 Then
            ToolTip1.Active = True
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 50
            ToolTip1.ReshowDelay = 100
        ElseIf fgVW(12, 1) = 2 Then
            ToolTip1.Active = False
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 0
            ToolTip1.InitialDelay = 0
            ToolTip1.ReshowDelay = 0
        End If
        ' Each combo and the radio button it belongs to get the same text, so hovering either one
        ' explains that option.
        ToolTip1.SetToolTip(Me.Combo1, "Standard:" & Chr(13) & "Alle Zahlungen, Verrechnungen etc., die am selben Tag stattfinden, werden zusammengefasst." & Chr(13) & Chr(13) & "Erweitert:" & Chr(13) & "Alle Zahlungen, Verrechnungen etc. die am selben Datum stattfinden, werden jeweils einzeln dargestellt." & Chr(13) & "Dabei wird eine Zinsverrechnung als negative Tilgung dargestellt." & Chr(13) & Chr(13) & "Jahresweise:" & Chr(13) & "Der Tilgunsplan wird Jahresweise dargestellt." & Chr(13) & Chr(13) & "Detail:" & Chr(13) & "Alle Zahlungen, Verrechnungen, die am selben Tag stattfinden, werden einzeln dargestellt." & Chr(13) & "Darüber hinaus werden zahlreiche Daten dargestellt, die es ermöglichen, den Rechenweg zu kontrollieren.")
        ToolTip1.SetToolTip(Me.rb1, "Standard:" & Chr(13) & "Alle Zahlungen, Verrechnungen etc., die am selben Tag stattfinden, werden zusammengefasst." & Chr(13) & Chr(13) & "Erweitert:" & Chr(13) & "Alle Zahlungen, Verrechnungen etc. die am selben Datum stattfinden, werden jeweils einzeln dargestellt." & Chr(13) & "Dabei wird eine Zinsverrechnung als negative Tilgung dargestellt." & Chr(13) & Chr(13) & "Jahresweise:" & Chr(13) & "Der Tilgunsplan wird Jahresweise dargestellt." & Chr(13) & Chr(13) & "Detail:" & Chr(13) & "Alle Zahlungen, Verrechnungen, die am selben Tag stattfinden, werden einzeln dargestellt." & Chr(13) & "Darüber hinaus werden zahlreiche Daten dargestellt, die es ermöglichen, den Rechenweg zu kontrollieren.")
        ToolTip1.SetToolTip(Me.Combo6, "Vorzeitige Ablösung eines Darlehens oder Nichtabnahme eines Darlehens:" & Chr(13) & "Es wird finanzmathematsich genau der Betrag berechnet, der an die Bank zurückgezahlt werden muss, um das Darlehen abzulösen." & Chr(13) & "Die Berechnungen berücksichtigen die Rechtsprechung des BGH." & Chr(13) & Chr(13) & "Disagioerstattung:" & Chr(13) & "Der Betrag, den die Bank bei vorzeitiger Ablösung eines Darlehens dem Kreditnehmer erstattet.")
        ToolTip1.SetToolTip(Me.rb2, "Vorzeitige Ablösung eines Darlehens oder Nichtabnahme eines Darlehens:" & Chr(13) & "Es wird finanzmathematsich genau der Betrag berechnet, der an die Bank zurückgezahlt werden muss, um das Darlehen abzulösen." & Chr(13) & "Die Berechnungen berücksichtigen die Rechtsprechung des BGH." & Chr(13) & Chr(13) & "Disagioerstattung:" & Chr(13) & "Der Betrag, den die Bank bei vorzeitiger Ablösung eines Darlehens dem Kreditnehmer erstattet.")
        ToolTip1.SetToolTip(Me.rb6, "Steuerersparnis:" & Chr(13) & Chr(13) & "Berechnet die Steuerersparnis aus Zinsen, Disagio, Gebühren für jedes Jahr." & Chr(13) & "Desweiteren wird der Barwert der Steuerersparnis mit dem von Ihnen gewählten Diskontierungszins berechnet.")
        ToolTip1.SetToolTip(Me.rb3, "Zinsabgrenzung und Disagioabgrenzung:" & Chr(13) & "Das Disagio und die Zinsen werden abgegrenzt." & Chr(13) & "Die Ergebnisse können von ´Bilanzierern´ direkt verwendet werden.")
        ToolTip1.SetToolTip(Me.GroupBox2, "Disagioauflösung:" & Chr(13) & "Proportional zur Zinszahlung: = Standard: Das Disagio wird proportional zum Zinsaufwand aufgelöst" & Chr(13) & "linear: Das Disagio wird über die Zinsbindungsdauer gleichmäßig aufgelöst.")
        ToolTip1.SetToolTip(Me.Combo2, "Abgrenzungsintervall:" & Chr(13) & "Monatliche bis Jährliche Darstellung ist möglich.")
        ToolTip1.SetToolTip(Me.Combo3, "Disagioauflösung:" & Chr(13) & "Proportional zur Zinszahlung: = Standard: Das Disagio wird proportional zum Zinsaufwand aufgelöst" & Chr(13) & "linear: Das Disagio wird über die Zinsbindungsdauer gleichmäßig aufgelöst.")
        ToolTip1.SetToolTip(Me.FirstAbgrenz_Datum, "1. Abgrenzungsdatum:" & Chr(13) & "Das erste Datum in der Tabelle, für das die Abgrenzung berechnet wird.")
        ToolTip1.SetToolTip(Me.rb4, "Berechnet wird der Effektivzinssatz des Kredites unter Berücksichtigung aller Daten:" & Chr(13) & "u.a. Disagio, Gebühren, Zinsänderungen, Sondertilgungen, Ratenänderungen etc." & Chr(13) & "Die Standardberechnungsmethode = PAngV-2000 (aktuell gültige Preisangabenverordnung)" & Chr(13) & "Die unterschiedlichen Berechnungsmethoden führen zu geringfügig unterschiedlichen Ergebnissen.")
        ToolTip1.SetToolTip(Me.Combo4, "Berechnet wird der Effektivzinssatz des Kredites unter Berücksichtigung aller Daten:" & Chr(13) & "u.a. Disagio, Gebühren, Zinsänderungen, Sondertilgungen, Ratenänderungen etc." & Chr(13) & "Die Standardberechnungsmethode = PAngV-2000 (aktuell gültige Preisangabenverordnung)" & Chr(13) & "Die unterschiedlichen Berechnungsmethoden führen zu geringfügig unterschiedlichen Ergebnissen.")
        ToolTip1.SetToolTip(Me.rb5, "Berechnet wird der Barwert bezogen auf das Kreditaufnahmedatum mit dem von Ihnen eingegebenen Zinssatz.")
        ToolTip1.SetToolTip(Me.Combo5, "Die Berechnungsmethoden führen zu geringfügig unterschiedlichen Ergebnissen." & Chr(13) & "Standard = Barwert-Klassik oder PAngV 2000.")
        ToolTip1.SetToolTip(Me.Diszins, "Der Zinssatz mit dem die einzelnen Zahlungen auf das Datum der Kreditaufnahme abdiskontiert werden.")
        ToolTip1.SetToolTip(Me.GroupBox4, "Der Barwert der Steuerersparnis wird mit dem von Ihnen gewählten Diskontierungszins berechnet.")
        ToolTip1.SetToolTip(Me.AbzinsSt, "Der Barwert der Steuerersparnis wird mit dem von Ihnen gewählten Diskontierungszins berechnet.")
    End Sub

    ''' <summary>
    ''' CheckedChanged is raised for the button being unchecked as well as for the one being
    ''' checked. Aktion reads the current Checked states each time, so the run after the switch
    ''' reflects the new selection.
    ''' </summary>
    Private Sub rb1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb3.CheckedChanged, rb4.CheckedChanged, rb2.CheckedChanged, rb5.CheckedChanged
        Aktion()
    End Sub

    Private Sub Aktion()
        ' An empty rate field counts as 0, as the rb5 and rb6 branches below set it, so the copy
        ' does not stop there and leave the globals after it at their previous values.
        Try
            ' Cleared first so that an early Exit Sub in the rb3 branch leaves datok False.
            datok = False

            GB_AbzinsSt = If(IsDBNull(AbzinsSt.Value), 0, AbzinsSt.Value)
            GB_Diszins = If(IsDBNull(Diszins.Value), 0, Diszins.Value)
            GB_Firstabgrenzdatum = FirstAbgrenz_Datum.Value
            GB_combo2_index = Combo2.SelectedIndex
            GB_combo3_index = Combo3.SelectedIndex
            GB_combo4_index = Combo4.SelectedIndex
            GB_combo5_index = Combo5.SelectedIndex
            GB_combo6_index = Combo6.SelectedIndex
            GB_combo5_Text = Combo5.Text
            GB_combo6_Text = Combo6.Text

        Catch
        End Try

        ' Only the first checked radio button sets BerechnenAktion. For rb1, Combo1 indexes 0, 1,
        ' 2 and 3 map to 12, 1, 10 and 11, so the preset index 1 from Load yields 1. With no radio
        ' checked, the code is left unchanged and datok still becomes True.
        If rb1.Checked = True Then
            If Combo1.SelectedIndex = 0 Then
                BerechnenAktion = 12
            ElseIf Combo1.SelectedIndex = 1 Then
                BerechnenAktion = 1
            ElseIf Combo1.SelectedIndex = 2 Then
                BerechnenAktion = 10
            ElseIf Combo1.SelectedIndex = 3 Then
                BerechnenAktion = 11
            End If
            ' Each group box is enabled only for the option that uses it: GroupBox2 for rb3,
            ' GroupBox3 for rb5 and GroupBox4 for rb6; every other branch disables all of them.
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        ElseIf rb2.Checked = True Then
            BerechnenAktion = 2
            G_combo9_index = Combo6.SelectedIndex
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        ElseIf rb3.Checked = True Then
            BerechnenAktion = 3
            GroupBox2.Enabled = True

            ' Reset before the check so that a corrected date clears the failure state that Load
            ' reads.
            mistake = False
            If G_check3 = True And G_B_Zins > 0 Then
                dat1 = G_B_Zinsbeginn
            Else
                dat1 = G_Kreditdatum
            End If
            dat2 = FirstAbgrenz_Datum.Value

            ' The first accrual date must be strictly later than dat1; an equal date fails as
            ' well.
            If dat2 <= dat1 Then
                mistake = True
                ' OK_Button_Click sets the wait cursor before calling Aktion, so the failure path
                ' has to restore it while the form stays open.
                Cursor = Cursors.Default
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Das erste Abgrenzungsdatum muss nach dem " & dat1 & " liegen."
                FirstAbgrenz_Datum.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                FirstAbgrenz_Datum.Focus()
                ' Leaving here skips datok = True, so OK does not close the form and the user can
                ' correct the highlighted date.
                Exit Sub
            Else
                FirstAbgrenz_Datum.BackColor = System.Drawing.Color.Empty
                TTs.BackColor = System.Drawing.Color.Empty
            End If
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        ElseIf rb4.Checked = True Then
            BerechnenAktion = 4
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        ElseIf rb5.Checked = True Then
            BerechnenAktion = 5
            GroupBox2.Enabled = False
            GroupBox3.Enabled = True
            GroupBox4.Enabled = False
            ' The copy above has already taken the empty field as 0 into GB_Diszins; this shows
            ' the 0 in the field.
            If Diszins.Text = "" Then
                Diszins.Value = 0
            End If
        ElseIf rb6.Checked = True Then
            ' rb6 maps to 20 rather than the next number in sequence.
            BerechnenAktion = 20
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = True
            If AbzinsSt.Text = "" Then
                AbzinsSt.Value = 0
            End If
        End If
        datok = True
    End Sub


    Private Sub Abbrechen_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen_Button.Click
        ' gewählt stays False here, so FormClosing writes 0 again; the result is the same as
        ' closing by the title bar.
        BerechnenAktion = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing by the title bar gives 0, as Abbrechen does.
    ''' </summary>
    Private Sub BerechnenButton_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not gewählt Then BerechnenAktion = 0
        ' Reset so that the flag does not carry over to a later close if this instance is shown
        ' again.
        gewählt = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' On success the form closes with the wait cursor set. The only failing branch, rb3,
        ' resets the cursor itself.
        Cursor = Cursors.WaitCursor
        ' Run again on OK because changing a combo whose radio button is already checked raises no
        ' CheckedChanged event. Without this, BerechnenAktion could still hold the code from an
        ' earlier Combo1 index.
        Aktion()
        If datok = True Then
            gewählt = True
            Me.Close()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes with a code outside the radio codes. Setting gewählt stops FormClosing from
        ' overwriting it with 0.
        BerechnenAktion = -1
        gewählt = True
        Me.Close()
    End Sub
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Picking an entry selects the matching radio button, so the combo choice becomes the
        ' active calculation and Aktion runs through CheckedChanged whenever the button was not
        ' already checked.
        rb1.Checked = True
    End Sub

    Private Sub Combo6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo6.SelectedIndexChanged
        rb2.Checked = True
    End Sub
    Private Sub Combo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.SelectedIndexChanged
        rb4.Checked = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same pattern as Button1_Click, with -2 as the code.
        BerechnenAktion = -2
        gewählt = True
        Me.Close()
    End Sub


End Class
