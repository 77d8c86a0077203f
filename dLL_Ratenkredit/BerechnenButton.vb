''' <summary>
''' Dialog that turns the chosen calculation into BerechnenAktion (and effBerArt for the effective
''' rate) for the caller. The caller reads the result after the form closes.
''' </summary>
Public Class BerechnenButton
    ''' <summary>
    ''' Reset at the start of Aktion and set again at its end. OK closes the form only while it is
    ''' True.
    ''' </summary>
    Private datok As Boolean = False
    ' True while a button closes the form with its own result.
    Private gewählt As Boolean = False

    Private Sub Berechnen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.Default
        TTs.BackColor = Drawing.Color.Empty
        TTs.Text = ""
        ' Setting these indexes raises SelectedIndexChanged, which checks rb1 and then rb4 and
        ' runs Aktion each time.
        Combo1.SelectedIndex = 1
        Combo4.SelectedIndex = 3
        ' Must be 0 to 4 to match the five Combo5 items, or -1. Any other value in cell (20,1)
        ' makes the setter throw.
        Combo5.SelectedIndex = fgVW(20, 1)

        ' Puts the selection back on rb1 after the Combo4 setter above moved it to rb4.
        rb1.Checked = True
        Diszins.Value = fgVW(21, 1)

        ' The empty check comes first so an empty cell never reaches the numeric comparisons
        ' below. Empty gets the same long display times as 0. Any value other than empty, 0, 1 or
        ' 2 leaves ToolTip1 at its defaults.
        If CStr(fgVW(12, 1)) = "" Then
            'ToolTip
            ToolTip1.Active = True      'Der ToolTip funktioniert (wird angezeigt) wenn True.
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 32000   'Die Zeit in Millisekunden, die der ToolTip angezeigt wird, bevor er wieder ausgeblendet wird.
            ToolTip1.InitialDelay = 100     'Die Zeit in Millisekunden, die der Cursor auf dem ToolTip verweilen muss, bevor er angezeigt wird.
            ToolTip1.ReshowDelay = 100      'Die Zeit in Millisekunden, die vergeht, bevor die nächste ToolTip angezeigt wird.
        ElseIf fgVW(12, 1) = 0 Then
            'ToolTip
            ToolTip1.Active = True      'Der ToolTip funktioniert (wird angezeigt) wenn True.
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 32000   'Die Zeit in Millisekunden, die der ToolTip angezeigt wird, bevor er wieder ausgeblendet wird.
            ToolTip1.InitialDelay = 100     'Die Zeit in Millisekunden, die der Cursor auf dem ToolTip verweilen muss, bevor er angezeigt wird.
            ToolTip1.ReshowDelay = 100      'Die Zeit in Millisekunden, die vergeht, bevor die nächste ToolTip angezeigt wird.
        ElseIf fgVW(12, 1) = 1 Then
            'ToolTip
            ToolTip1.Active = True      'Der ToolTip funktioniert (wird angezeigt) wenn True.
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 5000   'Die Zeit in Millisekunden, die der ToolTip angezeigt wird, bevor er wieder ausgeblendet wird.
            ToolTip1.InitialDelay = 50     'Die Zeit in Millisekunden, die der Cursor auf dem ToolTip verweilen muss, bevor er angezeigt wird.
            ToolTip1.ReshowDelay = 100      'Die Zeit in Millisekunden, die vergeht, bevor die nächste ToolTip angezeigt wird.
        ElseIf fgVW(12, 1) = 2 Then
            'ToolTip
            ToolTip1.Active = False      'Der ToolTip funktioniert (wird angezeigt) wenn True.
            ToolTip1.AutomaticDelay = 0
            ToolTip1.AutoPopDelay = 0      'Die Zeit in Millisekunden, die der ToolTip angezeigt wird, bevor er wieder ausgeblendet wird.
            ToolTip1.InitialDelay = 0     'Die Zeit in Millisekunden, die der Cursor auf dem ToolTip verweilen muss, bevor er angezeigt wird.
            ToolTip1.ReshowDelay = 0     'Die Zeit in Millisekunden, die vergeht, bevor die nächste ToolTip angezeigt wird.
        End If
        ToolTip1.SetToolTip(Combo1, "Standard:" & Chr(13) & _
                            "Alle Zahlungen, Verrechnungen etc., die am selben Tag stattfinden, werden zusammengefasst." & Chr(13) & Chr(13) & _
                            "Erweitert:" & Chr(13) & _
                            "Alle Zahlungen, Verrechnungen etc. die am selben Datum stattfinden, werden jeweils einzeln dargestellt." & Chr(13) & _
                            "Dabei wird eine Zinsverrechnung als negative Tilgung dargestellt." & Chr(13) & Chr(13) & _
                            "Jahresweise:" & Chr(13) & _
                            "Der Tilgunsplan wird Jahresweise dargestellt." & Chr(13) & Chr(13) & _
                            "Detail:" & Chr(13) & _
                            "Alle Zahlungen, Verrechnungen, die am selben Tag stattfinden, werden einzeln dargestellt." & Chr(13) & _
                            "Darüber hinaus werden zahlreiche Daten dargestellt, die es ermöglichen, den Rechenweg zu kontrollieren.")
        ToolTip1.SetToolTip(rb1, "Standard:" & Chr(13) & _
                            "Alle Zahlungen, Verrechnungen etc., die am selben Tag stattfinden, werden zusammengefasst." & Chr(13) & Chr(13) & _
                            "Erweitert:" & Chr(13) & _
                            "Alle Zahlungen, Verrechnungen etc. die am selben Datum stattfinden, werden jeweils einzeln dargestellt." & Chr(13) & _
                            "Dabei wird eine Zinsverrechnung als negative Tilgung dargestellt." & Chr(13) & Chr(13) & _
                            "Jahresweise:" & Chr(13) & _
                            "Der Tilgunsplan wird Jahresweise dargestellt." & Chr(13) & Chr(13) & _
                            "Detail:" & Chr(13) & _
                            "Alle Zahlungen, Verrechnungen, die am selben Tag stattfinden, werden einzeln dargestellt." & Chr(13) & _
                            "Darüber hinaus werden zahlreiche Daten dargestellt, die es ermöglichen, den Rechenweg zu kontrollieren.")
        ToolTip1.SetToolTip(rb4, "Berechnet wird der Effektivzinssatz des Kredites unter Berücksichtigung aller Daten:" & Chr(13) & _
                                 "u.a. Disagio, Gebühren, Zinsänderungen, Sondertilgungen, Ratenänderungen etc." & Chr(13) & _
                                 "Die Standardberechnungsmethode = PAngV-2000 (aktuell gültige Preisangabenverordnung)" & Chr(13) & _
                                 "Die unterschiedlichen Berechnungsmethoden führen zu geringfügig unterschiedlichen Ergebnissen.")
        ToolTip1.SetToolTip(Combo4, "Berechnet wird der Effektivzinssatz des Kredites unter Berücksichtigung aller Daten:" & Chr(13) & _
                                 "u.a. Disagio, Gebühren, Zinsänderungen, Sondertilgungen, Ratenänderungen etc." & Chr(13) & _
                                 "Die Standardberechnungsmethode = PAngV-2000 (aktuell gültige Preisangabenverordnung)" & Chr(13) & _
                                 "Die unterschiedlichen Berechnungsmethoden führen zu geringfügig unterschiedlichen Ergebnissen.")
        ToolTip1.SetToolTip(rb5, "Berechnet wird der Barwert bezogen auf das Kreditaufnahmedatum mit dem von Ihnen eingegebenen Zinssatz.")
        ToolTip1.SetToolTip(Combo5, "Die Berechnungsmethoden führen zu geringfügig unterschiedlichen Ergebnissen." & Chr(13) & _
                                 "Standard = Barwert-Klassik oder PAngV 2000.")
        ToolTip1.SetToolTip(Diszins, "Der Zinssatz mit dem die einzelnen Zahlungen auf das Datum der Kreditaufnahme abdiskontiert werden.")
    End Sub

    ''' <summary>
    ''' Runs once for the button being cleared and once for the one being checked. Aktion reads the
    ''' current state, so the result is the same. rb3 is not listed here; its choice is taken when
    ''' OK calls Aktion.
    ''' </summary>
    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb4.CheckedChanged, rb5.CheckedChanged
        Aktion()
    End Sub
    Private Sub Aktion()
        datok = False
        ' Combo1 index 0 maps to 12, 1 to 1 and 2 to 10.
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
            ' The method and discount-rate group is only enabled for the present value (rb5). The
            ' rb3 branch leaves it as it was.
            GroupBox3.Enabled = False
        ElseIf rb3.Checked = True Then
            BerechnenAktion = 3
        ElseIf rb4.Checked = True Then
            BerechnenAktion = 4
            effBerArt = Combo4.SelectedIndex
            GroupBox3.Enabled = False
        ElseIf rb5.Checked = True Then
            BerechnenAktion = 5
            GroupBox3.Enabled = True
            ' Diszins has EmptyAsNull set, so an empty box would give a null Value. It falls back
            ' to a rate of 0 instead.
            If Diszins.Text = "" Then
                Diszins.Value = 0
            End If
            GB_Diszins = Diszins.Value
            GB_combo5_index = Combo5.SelectedIndex
            GB_combo5_Text = Combo5.Text
        End If
        datok = True
    End Sub

    Private Sub Abbrechen_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen_Button.Click
        ' 0 tells the caller nothing was chosen. Closing by the title bar gives 0 as well.
        BerechnenAktion = 0
        Me.Close()
    End Sub

    Private Sub BerechnenButton_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not gewählt Then BerechnenAktion = 0
        gewählt = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Cursor = Cursors.WaitCursor
        ' Recomputes from the final control state. Combo changes made while their radio button was
        ' already checked raise no CheckedChanged.
        Aktion()
        If datok = True Then
            gewählt = True
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BerechnenAktion = -1
        gewählt = True
        Me.Close()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Choosing a schedule variant also selects the schedule option.
        rb1.Checked = True
    End Sub

    Private Sub Combo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.SelectedIndexChanged
        rb4.Checked = True
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        BerechnenAktion = -2
        gewählt = True
        Me.Close()
    End Sub
End Class
