<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RatenkreditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrierungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreischaltcodeEingebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GibtEsEinAktuellesUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeratungsleistungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.RegistrierungToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(670, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.RatenkreditToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.BeendenToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(73, 20)
        Me.ToolStripMenuItem1.Text = "Programme"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(415, 22)
        Me.NeuToolStripMenuItem.Text = "Einzel-Kredite / Vorfälligkeitsentschädigung / Kreditnebenrechnungen"
        '
        'RatenkreditToolStripMenuItem
        '
        Me.RatenkreditToolStripMenuItem.Name = "RatenkreditToolStripMenuItem"
        Me.RatenkreditToolStripMenuItem.Size = New System.Drawing.Size(415, 22)
        Me.RatenkreditToolStripMenuItem.Text = "Ratenkredit"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(415, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Gesamtprojekt - Kreditrechner"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(412, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(415, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'RegistrierungToolStripMenuItem
        '
        Me.RegistrierungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FreischaltcodeEingebenToolStripMenuItem})
        Me.RegistrierungToolStripMenuItem.Name = "RegistrierungToolStripMenuItem"
        Me.RegistrierungToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.RegistrierungToolStripMenuItem.Text = "Registrierung"
        '
        'FreischaltcodeEingebenToolStripMenuItem
        '
        Me.FreischaltcodeEingebenToolStripMenuItem.Name = "FreischaltcodeEingebenToolStripMenuItem"
        Me.FreischaltcodeEingebenToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.FreischaltcodeEingebenToolStripMenuItem.Text = "Freischaltcode eingeben"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GibtEsEinAktuellesUpdateToolStripMenuItem, Me.HilfeToolStripMenuItem, Me.BeratungsleistungenToolStripMenuItem, Me.FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(102, 20)
        Me.ToolStripMenuItem2.Text = "Update + Fragen"
        '
        'GibtEsEinAktuellesUpdateToolStripMenuItem
        '
        Me.GibtEsEinAktuellesUpdateToolStripMenuItem.Name = "GibtEsEinAktuellesUpdateToolStripMenuItem"
        Me.GibtEsEinAktuellesUpdateToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.GibtEsEinAktuellesUpdateToolStripMenuItem.Text = "Gibt es ein aktuelles Update ?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.HilfeToolStripMenuItem.Text = "www.syvibex-soft.com  (e-shop)"
        '
        'BeratungsleistungenToolStripMenuItem
        '
        Me.BeratungsleistungenToolStripMenuItem.Name = "BeratungsleistungenToolStripMenuItem"
        Me.BeratungsleistungenToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.BeratungsleistungenToolStripMenuItem.Text = "Wir über uns : www.syvibex-soft.de"
        '
        'FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem
        '
        Me.FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem.Name = "FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem"
        Me.FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem.Text = "Fehler gefunden ? - Verbesserungsvorschläge ?"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(650, 379)
        Me.PictureBox1.TabIndex = 54
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 417)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(170, 64)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Einzelkredit (+ Vorfälligkeit)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(364, 417)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 65)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Projekt (mehrere Darlehen)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'sst
        '
        Me.sst.Location = New System.Drawing.Point(0, 484)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(670, 22)
        Me.sst.TabIndex = 58
        Me.sst.Text = "StatusStrip1"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(540, 452)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(67, 29)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "e-shop"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(592, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(66, 17)
        Me.PictureBox3.TabIndex = 61
        Me.PictureBox3.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(188, 417)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(170, 64)
        Me.Button4.TabIndex = 62
        Me.Button4.Text = "Ratenkredit"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 506)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profi - Kredit     - www.syvibex-soft.com -  Vers. 2.3.4 c"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RegistrierungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreischaltcodeEingebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GibtEsEinAktuellesUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeratungsleistungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FehlerGefundenVerbesserungsvorschlägeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents RatenkreditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button

End Class
