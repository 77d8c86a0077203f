<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verwaltung
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Anwender = New System.Windows.Forms.TextBox()
        Me.Firma = New System.Windows.Forms.TextBox()
        Me.Kommentar = New System.Windows.Forms.TextBox()
        Me.FußDatei = New System.Windows.Forms.CheckBox()
        Me.FußAnwender = New System.Windows.Forms.CheckBox()
        Me.FußFirma = New System.Windows.Forms.CheckBox()
        Me.Überschrift = New System.Windows.Forms.CheckBox()
        Me.Tooltips = New System.Windows.Forms.ComboBox()
        Me.Anwendungslevel = New System.Windows.Forms.ComboBox()
        Me.Effzins = New System.Windows.Forms.ComboBox()
        Me.Barwertmethode = New System.Windows.Forms.ComboBox()
        Me.Diszins = New System.Windows.Forms.NumericUpDown()
        Me.Toleranz = New System.Windows.Forms.NumericUpDown()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.Diszins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Toleranz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.Text = "Anwender"
        Me.Anwender.Location = New System.Drawing.Point(220, 12)
        Me.Anwender.Name = "Anwender"
        Me.Anwender.Size = New System.Drawing.Size(250, 20)
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.Text = "Firma"
        Me.Firma.Location = New System.Drawing.Point(220, 42)
        Me.Firma.Name = "Firma"
        Me.Firma.Size = New System.Drawing.Size(250, 20)
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.Text = "Kommentar in der Fußzeile"
        Me.Kommentar.Location = New System.Drawing.Point(220, 72)
        Me.Kommentar.Name = "Kommentar"
        Me.Kommentar.Size = New System.Drawing.Size(250, 20)
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.Text = "In der Fußzeile zeigen"
        Me.FußDatei.Location = New System.Drawing.Point(220, 102)
        Me.FußDatei.Name = "FußDatei"
        Me.FußDatei.Size = New System.Drawing.Size(90, 20)
        Me.FußDatei.Text = "Dateiname"
        Me.FußAnwender.Location = New System.Drawing.Point(310, 102)
        Me.FußAnwender.Name = "FußAnwender"
        Me.FußAnwender.Size = New System.Drawing.Size(90, 20)
        Me.FußAnwender.Text = "Anwender"
        Me.FußFirma.Location = New System.Drawing.Point(400, 102)
        Me.FußFirma.Name = "FußFirma"
        Me.FußFirma.Size = New System.Drawing.Size(70, 20)
        Me.FußFirma.Text = "Firma"
        Me.Überschrift.Location = New System.Drawing.Point(220, 128)
        Me.Überschrift.Name = "Überschrift"
        Me.Überschrift.Size = New System.Drawing.Size(250, 20)
        Me.Überschrift.Text = "vor Export und Druck abfragen"
        Me.Label5.Location = New System.Drawing.Point(12, 131)
        Me.Label5.Size = New System.Drawing.Size(200, 20)
        Me.Label5.Text = "Zusätzliche Überschrift"
        Me.Label6.Location = New System.Drawing.Point(12, 161)
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.Text = "Tooltips"
        Me.Tooltips.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tooltips.Items.AddRange(New Object() {"lange anzeigen", "kurz anzeigen", "keine Tooltips"})
        Me.Tooltips.Location = New System.Drawing.Point(220, 158)
        Me.Tooltips.Name = "Tooltips"
        Me.Tooltips.Size = New System.Drawing.Size(250, 21)
        Me.Label7.Location = New System.Drawing.Point(12, 191)
        Me.Label7.Size = New System.Drawing.Size(200, 20)
        Me.Label7.Text = "Anwendungslevel"
        Me.Anwendungslevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Anwendungslevel.Items.AddRange(New Object() {"Professionell", "Easy Maximal", "Easy Standard"})
        Me.Anwendungslevel.Location = New System.Drawing.Point(220, 188)
        Me.Anwendungslevel.Name = "Anwendungslevel"
        Me.Anwendungslevel.Size = New System.Drawing.Size(250, 21)
        Me.Label8.Location = New System.Drawing.Point(12, 221)
        Me.Label8.Size = New System.Drawing.Size(200, 20)
        Me.Label8.Text = "Effektivzinsmethode"
        Me.Effzins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Effzins.Items.AddRange(New Object() {"PAngV - alt", "AIDB 360", "AIDB ISMA", "PAngV 2000"})
        Me.Effzins.Location = New System.Drawing.Point(220, 218)
        Me.Effzins.Name = "Effzins"
        Me.Effzins.Size = New System.Drawing.Size(250, 21)
        Me.Label9.Location = New System.Drawing.Point(12, 251)
        Me.Label9.Size = New System.Drawing.Size(200, 20)
        Me.Label9.Text = "Barwertmethode / Zins %"
        Me.Barwertmethode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Barwertmethode.Items.AddRange(New Object() {"PAngV - alt", "AIDB 360", "AIDB ISMA", "PAngV 2000", "Barwert-Klassik"})
        Me.Barwertmethode.Location = New System.Drawing.Point(220, 248)
        Me.Barwertmethode.Name = "Barwertmethode"
        Me.Barwertmethode.Size = New System.Drawing.Size(165, 21)
        Me.Diszins.DecimalPlaces = 3
        Me.Diszins.Location = New System.Drawing.Point(395, 248)
        Me.Diszins.Name = "Diszins"
        Me.Diszins.Size = New System.Drawing.Size(75, 20)
        Me.Label10.Location = New System.Drawing.Point(12, 281)
        Me.Label10.Size = New System.Drawing.Size(200, 20)
        Me.Label10.Text = "Abweichung der letzten Rate %"
        Me.Toleranz.DecimalPlaces = 2
        Me.Toleranz.Location = New System.Drawing.Point(220, 278)
        Me.Toleranz.Name = "Toleranz"
        Me.Toleranz.Size = New System.Drawing.Size(75, 20)
        Me.OK_Button.Location = New System.Drawing.Point(314, 316)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(395, 316)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Abbrechen"
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(484, 352)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Anwender, Me.Label2, Me.Firma, Me.Label3, Me.Kommentar, Me.Label4, Me.FußDatei, Me.FußAnwender, Me.FußFirma, Me.Label5, Me.Überschrift, Me.Label6, Me.Tooltips, Me.Label7, Me.Anwendungslevel, Me.Label8, Me.Effzins, Me.Label9, Me.Barwertmethode, Me.Diszins, Me.Label10, Me.Toleranz, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen"
        CType(Me.Diszins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Toleranz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Anwender As System.Windows.Forms.TextBox
    Friend WithEvents Firma As System.Windows.Forms.TextBox
    Friend WithEvents Kommentar As System.Windows.Forms.TextBox
    Friend WithEvents FußDatei As System.Windows.Forms.CheckBox
    Friend WithEvents FußAnwender As System.Windows.Forms.CheckBox
    Friend WithEvents FußFirma As System.Windows.Forms.CheckBox
    Friend WithEvents Überschrift As System.Windows.Forms.CheckBox
    Friend WithEvents Tooltips As System.Windows.Forms.ComboBox
    Friend WithEvents Anwendungslevel As System.Windows.Forms.ComboBox
    Friend WithEvents Effzins As System.Windows.Forms.ComboBox
    Friend WithEvents Barwertmethode As System.Windows.Forms.ComboBox
    Friend WithEvents Diszins As System.Windows.Forms.NumericUpDown
    Friend WithEvents Toleranz As System.Windows.Forms.NumericUpDown
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
