Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Form
Imports System.Environment
Imports System.Text
Imports System.Drawing.Printing
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows-Form-Designer generierter Code "

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeichernUnterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DruckenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripSplitButton
        Me.TabelleToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ErgebnisToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton
        Me.TabelleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ErgebnisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Export = New System.Windows.Forms.ToolStripSplitButton
        Me.TabelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ErgebnisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RückgängigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VerwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KalenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TaschenrechnerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fgRAP = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgBarwerttableau = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgEfftableau = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgS = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgD = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Combo6 = New System.Windows.Forms.ComboBox
        Me.fggestilgplan = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabRatenKredit = New System.Windows.Forms.TabControl
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.KAuszDatum = New C1.Win.C1Input.C1DateEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.DBetrag = New C1.Win.C1Input.C1TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.combo19 = New System.Windows.Forms.ComboBox
        Me.combo18 = New System.Windows.Forms.ComboBox
        Me.Combo17 = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.RVersicherung = New C1.Win.C1Input.C1TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.SOkosten = New C1.Win.C1Input.C1TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.BKosten = New C1.Win.C1Input.C1TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.fgRKredit = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Combo13 = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Combo14 = New System.Windows.Forms.ComboBox
        Me.Combo11 = New System.Windows.Forms.ComboBox
        Me.RKost = New C1.Win.C1Input.C1TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.RCourtage = New C1.Win.C1Input.C1TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.RBebkost = New C1.Win.C1Input.C1TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Combo15 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.RSVGesamtsumme = New C1.Win.C1Input.C1TextBox
        Me.RSVMonatsrate = New C1.Win.C1Input.C1TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.RKreditbezeichnung = New C1.Win.C1Input.C1TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.RRatbeginndatum = New C1.Win.C1Input.C1DateEdit
        Me.RAuszDatum = New C1.Win.C1Input.C1DateEdit
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Combo16 = New System.Windows.Forms.ComboBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Combo12 = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.combo10 = New System.Windows.Forms.ComboBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.RAnzahl = New C1.Win.C1Input.C1TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Combo9 = New System.Windows.Forms.ComboBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.RDarlehensbetrag = New C1.Win.C1Input.C1TextBox
        Me.RZins = New C1.Win.C1Input.C1TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBoxE1 = New System.Windows.Forms.GroupBox
        Me.Ergebnis_2 = New C1.Win.C1Input.C1TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Ergebnis_1 = New C1.Win.C1Input.C1TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBoxNR1 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Laufmona = New C1.Win.C1Input.C1TextBox
        Me.label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Rate = New C1.Win.C1Input.C1TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Bearbeitungssatz = New C1.Win.C1Input.C1TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Zins_2 = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Kredit = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboN = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.fgErgebnisKurz = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1Pdf = New C1.C1Pdf.C1PdfDocument
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Book = New C1.C1Excel.C1XLBook
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fgRAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgBarwerttableau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEfftableau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fggestilgplan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRatenKredit.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.KAuszDatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBetrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.RVersicherung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SOkosten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BKosten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgRKredit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.RKost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RCourtage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RBebkost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.RSVGesamtsumme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RSVMonatsrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.RKreditbezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        CType(Me.RRatbeginndatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RAuszDatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.RAnzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RDarlehensbetrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RZins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxE1.SuspendLayout()
        CType(Me.Ergebnis_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ergebnis_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNR1.SuspendLayout()
        CType(Me.Laufmona, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bearbeitungssatz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zins_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.fgErgebnisKurz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(926, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(110, 20)
        Me.PictureBox1.TabIndex = 57
        Me.PictureBox1.TabStop = False
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.SpeichernUnterToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.DruckenToolStripMenuItem1, Me.BeendenToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem1.Text = "Datei"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(158, 6)
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern"
        '
        'SpeichernUnterToolStripMenuItem1
        '
        Me.SpeichernUnterToolStripMenuItem1.Name = "SpeichernUnterToolStripMenuItem1"
        Me.SpeichernUnterToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.SpeichernUnterToolStripMenuItem1.Text = "Speichern unter"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(158, 6)
        '
        'DruckenToolStripMenuItem1
        '
        Me.DruckenToolStripMenuItem1.Name = "DruckenToolStripMenuItem1"
        Me.DruckenToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.DruckenToolStripMenuItem1.Text = "Drucken"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ToolStripButtonNeu
        '
        Me.ToolStripButtonNeu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonNeu.Image = CType(resources.GetObject("ToolStripButtonNeu.Image"), System.Drawing.Image)
        Me.ToolStripButtonNeu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonNeu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonNeu.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonNeu.Name = "ToolStripButtonNeu"
        Me.ToolStripButtonNeu.Size = New System.Drawing.Size(50, 24)
        Me.ToolStripButtonNeu.Text = "Neu"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 53
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSpeichern
        '
        Me.ToolStripButtonSpeichern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonSpeichern.Image = CType(resources.GetObject("ToolStripButtonSpeichern.Image"), System.Drawing.Image)
        Me.ToolStripButtonSpeichern.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonSpeichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSpeichern.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonSpeichern.Name = "ToolStripButtonSpeichern"
        Me.ToolStripButtonSpeichern.Size = New System.Drawing.Size(78, 24)
        Me.ToolStripButtonSpeichern.Text = "Speichern"
        '
        'Berechnen
        '
        Me.Berechnen.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Berechnen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Berechnen.Image = CType(resources.GetObject("Berechnen.Image"), System.Drawing.Image)
        Me.Berechnen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Berechnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Berechnen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Berechnen.Name = "Berechnen"
        Me.Berechnen.Size = New System.Drawing.Size(82, 24)
        Me.Berechnen.Text = "Berechnen"
        '
        'p
        '
        Me.p.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.p.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabelleToolStripMenuItem2, Me.ErgebnisToolStripMenuItem2})
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(82, 24)
        Me.p.Text = "Drucken"
        '
        'TabelleToolStripMenuItem2
        '
        Me.TabelleToolStripMenuItem2.Name = "TabelleToolStripMenuItem2"
        Me.TabelleToolStripMenuItem2.Size = New System.Drawing.Size(126, 22)
        Me.TabelleToolStripMenuItem2.Text = "Tabelle"
        '
        'ErgebnisToolStripMenuItem2
        '
        Me.ErgebnisToolStripMenuItem2.Name = "ErgebnisToolStripMenuItem2"
        Me.ErgebnisToolStripMenuItem2.Size = New System.Drawing.Size(126, 22)
        Me.ErgebnisToolStripMenuItem2.Text = "Ergebnis"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabelleToolStripMenuItem1, Me.ErgebnisToolStripMenuItem1})
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
        Me.ToolStripExcel.ToolTipText = "Excel-Export des Tilgungsplans-/Zahlungsreihe"
        '
        'TabelleToolStripMenuItem1
        '
        Me.TabelleToolStripMenuItem1.Name = "TabelleToolStripMenuItem1"
        Me.TabelleToolStripMenuItem1.Size = New System.Drawing.Size(126, 22)
        Me.TabelleToolStripMenuItem1.Text = "Tabelle"
        '
        'ErgebnisToolStripMenuItem1
        '
        Me.ErgebnisToolStripMenuItem1.Name = "ErgebnisToolStripMenuItem1"
        Me.ErgebnisToolStripMenuItem1.Size = New System.Drawing.Size(126, 22)
        Me.ErgebnisToolStripMenuItem1.Text = "Ergebnis"
        '
        'Export
        '
        Me.Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Export.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabelleToolStripMenuItem, Me.ErgebnisToolStripMenuItem})
        Me.Export.Image = CType(resources.GetObject("Export.Image"), System.Drawing.Image)
        Me.Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Export.Name = "Export"
        Me.Export.Size = New System.Drawing.Size(75, 24)
        Me.Export.Text = "Export"
        Me.Export.ToolTipText = "Pdf-Export des Tilgunsplans/-Zahlungsreihe"
        '
        'TabelleToolStripMenuItem
        '
        Me.TabelleToolStripMenuItem.Name = "TabelleToolStripMenuItem"
        Me.TabelleToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.TabelleToolStripMenuItem.Text = "Tabelle"
        '
        'ErgebnisToolStripMenuItem
        '
        Me.ErgebnisToolStripMenuItem.Name = "ErgebnisToolStripMenuItem"
        Me.ErgebnisToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ErgebnisToolStripMenuItem.Text = "Ergebnis"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripTextBox1, Me.ExtrasToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(869, 24)
        Me.MenuStrip1.TabIndex = 52
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.ToolStripSeparator3, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.EinfügenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'RückgängigToolStripMenuItem
        '
        Me.RückgängigToolStripMenuItem.Name = "RückgängigToolStripMenuItem"
        Me.RückgängigToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.RückgängigToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RückgängigToolStripMenuItem.Text = "Rückgängig"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'AusschneidenToolStripMenuItem
        '
        Me.AusschneidenToolStripMenuItem.Name = "AusschneidenToolStripMenuItem"
        Me.AusschneidenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.AusschneidenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AusschneidenToolStripMenuItem.Text = "Ausschneiden"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        '
        'EinfügenToolStripMenuItem
        '
        Me.EinfügenToolStripMenuItem.Name = "EinfügenToolStripMenuItem"
        Me.EinfügenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.EinfügenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.EinfügenToolStripMenuItem.Text = "Einfügen"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerwaltungToolStripMenuItem})
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(63, 20)
        Me.ToolStripTextBox1.Text = "Optionen"
        '
        'VerwaltungToolStripMenuItem
        '
        Me.VerwaltungToolStripMenuItem.Name = "VerwaltungToolStripMenuItem"
        Me.VerwaltungToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.VerwaltungToolStripMenuItem.Text = "Verwaltung"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KalenderToolStripMenuItem, Me.TaschenrechnerToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'KalenderToolStripMenuItem
        '
        Me.KalenderToolStripMenuItem.Name = "KalenderToolStripMenuItem"
        Me.KalenderToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.KalenderToolStripMenuItem.Text = "Kalender"
        '
        'TaschenrechnerToolStripMenuItem
        '
        Me.TaschenrechnerToolStripMenuItem.Name = "TaschenrechnerToolStripMenuItem"
        Me.TaschenrechnerToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TaschenrechnerToolStripMenuItem.Text = "Taschenrechner"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem1})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.HilfeToolStripMenuItem.Text = "?"
        '
        'HilfeToolStripMenuItem1
        '
        Me.HilfeToolStripMenuItem1.Name = "HilfeToolStripMenuItem1"
        Me.HilfeToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HilfeToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.HilfeToolStripMenuItem1.Text = "Hilfe"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fgRAP)
        Me.GroupBox2.Controls.Add(Me.fgBarwerttableau)
        Me.GroupBox2.Controls.Add(Me.fgEfftableau)
        Me.GroupBox2.Controls.Add(Me.fgS)
        Me.GroupBox2.Controls.Add(Me.fgD)
        Me.GroupBox2.Controls.Add(Me.Combo6)
        Me.GroupBox2.Controls.Add(Me.fggestilgplan)
        Me.GroupBox2.Controls.Add(Me.fg)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox2, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 436)
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 239)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tilgungsplan"
        '
        'fgRAP
        '
        Me.fgRAP.AllowEditing = False
        Me.fgRAP.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgRAP.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgRAP.ColumnInfo = resources.GetString("fgRAP.ColumnInfo")
        Me.fgRAP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgRAP.Location = New System.Drawing.Point(181, 34)
        Me.fgRAP.Name = "fgRAP"
        Me.fgRAP.Rows.DefaultSize = 15
        Me.fgRAP.Size = New System.Drawing.Size(663, 187)
        Me.fgRAP.StyleInfo = resources.GetString("fgRAP.StyleInfo")
        Me.fgRAP.TabIndex = 41
        '
        'fgBarwerttableau
        '
        Me.fgBarwerttableau.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgBarwerttableau.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgBarwerttableau.ColumnInfo = resources.GetString("fgBarwerttableau.ColumnInfo")
        Me.fgBarwerttableau.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgBarwerttableau.Location = New System.Drawing.Point(173, 26)
        Me.fgBarwerttableau.Name = "fgBarwerttableau"
        Me.fgBarwerttableau.Rows.DefaultSize = 15
        Me.fgBarwerttableau.Size = New System.Drawing.Size(663, 187)
        Me.fgBarwerttableau.StyleInfo = resources.GetString("fgBarwerttableau.StyleInfo")
        Me.fgBarwerttableau.TabIndex = 40
        '
        'fgEfftableau
        '
        Me.fgEfftableau.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgEfftableau.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEfftableau.ColumnInfo = resources.GetString("fgEfftableau.ColumnInfo")
        Me.fgEfftableau.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgEfftableau.Location = New System.Drawing.Point(32767, 32767)
        Me.fgEfftableau.Name = "fgEfftableau"
        Me.fgEfftableau.Rows.DefaultSize = 15
        Me.fgEfftableau.Size = New System.Drawing.Size(663, 187)
        Me.fgEfftableau.StyleInfo = resources.GetString("fgEfftableau.StyleInfo")
        Me.fgEfftableau.TabIndex = 39
        '
        'fgS
        '
        Me.fgS.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgS.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgS.ColumnInfo = resources.GetString("fgS.ColumnInfo")
        Me.fgS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgS.Location = New System.Drawing.Point(10000, 10000)
        Me.fgS.Name = "fgS"
        Me.fgS.Rows.DefaultSize = 15
        Me.fgS.Size = New System.Drawing.Size(663, 187)
        Me.fgS.StyleInfo = resources.GetString("fgS.StyleInfo")
        Me.fgS.TabIndex = 38
        '
        'fgD
        '
        Me.fgD.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgD.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgD.ColumnInfo = resources.GetString("fgD.ColumnInfo")
        Me.fgD.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgD.Location = New System.Drawing.Point(15000, 15000)
        Me.fgD.Name = "fgD"
        Me.fgD.Rows.DefaultSize = 15
        Me.fgD.Size = New System.Drawing.Size(661, 187)
        Me.fgD.StyleInfo = resources.GetString("fgD.StyleInfo")
        Me.fgD.TabIndex = 36
        '
        'Combo6
        '
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6.FormattingEnabled = True
        Me.Combo6.Items.AddRange(New Object() {"Tilgungsplan - Standard", "Tilgungsplan - Erweitert", "Tilgungsplan - Jahresweise"})
        Me.Combo6.Location = New System.Drawing.Point(10000, 10000)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(161, 21)
        Me.Combo6.TabIndex = 35
        '
        'fggestilgplan
        '
        Me.fggestilgplan.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fggestilgplan.ColumnInfo = "12,1,0,0,0,85,Columns:0{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{AllowResizing:False;AllowEditing:False;Style:""" & _
          "Format:""""d"""";DataType:System.DateTime;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fggestilgplan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fggestilgplan.Location = New System.Drawing.Point(10000, 30)
        Me.fggestilgplan.Name = "fggestilgplan"
        Me.fggestilgplan.Rows.DefaultSize = 17
        Me.fggestilgplan.Size = New System.Drawing.Size(234, 187)
        Me.fggestilgplan.StyleInfo = resources.GetString("fggestilgplan.StyleInfo")
        Me.fggestilgplan.TabIndex = 1
        '
        'fg
        '
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(6, 25)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 15
        Me.fg.Size = New System.Drawing.Size(663, 187)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 0
        '
        'TabRatenKredit
        '
        Me.TabRatenKredit.Controls.Add(Me.TabPage12)
        Me.TabRatenKredit.Controls.Add(Me.TabPage1)
        Me.TabRatenKredit.ImageList = Me.ImageList1
        Me.TabRatenKredit.Location = New System.Drawing.Point(8, 54)
        Me.TabRatenKredit.Name = "TabRatenKredit"
        Me.TabRatenKredit.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TabRatenKredit, True)
        Me.TabRatenKredit.Size = New System.Drawing.Size(563, 385)
        Me.TabRatenKredit.TabIndex = 67
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.GroupBox19)
        Me.TabPage12.Controls.Add(Me.Combo13)
        Me.TabPage12.Controls.Add(Me.Label55)
        Me.TabPage12.Controls.Add(Me.GroupBox13)
        Me.TabPage12.Location = New System.Drawing.Point(4, 23)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(555, 358)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "Profi-Version"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label34)
        Me.GroupBox19.Controls.Add(Me.GroupBox21)
        Me.GroupBox19.Controls.Add(Me.GroupBox20)
        Me.GroupBox19.Controls.Add(Me.fgRKredit)
        Me.GroupBox19.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(546, 320)
        Me.GroupBox19.TabIndex = 39
        Me.GroupBox19.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(6, 129)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(95, 13)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "Zahlungsraten :"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.KAuszDatum)
        Me.GroupBox21.Controls.Add(Me.Label18)
        Me.GroupBox21.Controls.Add(Me.Label56)
        Me.GroupBox21.Controls.Add(Me.DBetrag)
        Me.GroupBox21.Controls.Add(Me.Label59)
        Me.GroupBox21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox21.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(204, 100)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Grunddaten"
        '
        'KAuszDatum
        '
        Me.KAuszDatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.KAuszDatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.KAuszDatum.DisplayFormat.Inherit = CType(156, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.KAuszDatum.DisplayFormat.TrimStart = True
        Me.KAuszDatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.KAuszDatum.EditFormat.Inherit = CType(156, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.KAuszDatum.EditFormat.TrimStart = True
        Me.KAuszDatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KAuszDatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KAuszDatum.Location = New System.Drawing.Point(98, 43)
        Me.KAuszDatum.Name = "KAuszDatum"
        Me.KAuszDatum.Size = New System.Drawing.Size(102, 21)
        Me.KAuszDatum.TabIndex = 4
        Me.KAuszDatum.Tag = Nothing
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "Kreditauszahlung"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(176, 19)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(13, 13)
        Me.Label56.TabIndex = 53
        Me.Label56.Text = "€"
        '
        'DBetrag
        '
        Me.DBetrag.DataType = GetType(Double)
        Me.DBetrag.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.DBetrag.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DBetrag.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DBetrag.EmptyAsNull = True
        Me.DBetrag.ErrorInfo.ShowErrorMessage = False
        Me.DBetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBetrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DBetrag.Location = New System.Drawing.Point(99, 16)
        Me.DBetrag.MaxLength = 8
        Me.DBetrag.Name = "DBetrag"
        Me.DBetrag.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.DBetrag.Size = New System.Drawing.Size(71, 21)
        Me.DBetrag.TabIndex = 3
        Me.DBetrag.Tag = Nothing
        Me.DBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(6, 21)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(87, 13)
        Me.Label59.TabIndex = 51
        Me.Label59.Text = "Darlehensbetrag"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.combo19)
        Me.GroupBox20.Controls.Add(Me.combo18)
        Me.GroupBox20.Controls.Add(Me.Combo17)
        Me.GroupBox20.Controls.Add(Me.Label33)
        Me.GroupBox20.Controls.Add(Me.Label22)
        Me.GroupBox20.Controls.Add(Me.RVersicherung)
        Me.GroupBox20.Controls.Add(Me.Label21)
        Me.GroupBox20.Controls.Add(Me.SOkosten)
        Me.GroupBox20.Controls.Add(Me.Label20)
        Me.GroupBox20.Controls.Add(Me.Label17)
        Me.GroupBox20.Controls.Add(Me.BKosten)
        Me.GroupBox20.Controls.Add(Me.Label19)
        Me.GroupBox20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox20.Location = New System.Drawing.Point(212, 13)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(328, 100)
        Me.GroupBox20.TabIndex = 5
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Kosten (Optional)"
        '
        'combo19
        '
        Me.combo19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo19.FormattingEnabled = True
        Me.combo19.Items.AddRange(New Object() {"Zins-Verteilung", "Sofort Aufwand"})
        Me.combo19.Location = New System.Drawing.Point(222, 66)
        Me.combo19.Name = "combo19"
        Me.combo19.Size = New System.Drawing.Size(100, 21)
        Me.combo19.TabIndex = 11
        '
        'combo18
        '
        Me.combo18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo18.FormattingEnabled = True
        Me.combo18.Items.AddRange(New Object() {"Zins-Verteilung", "Sofort Aufwand", "gleiche Raten"})
        Me.combo18.Location = New System.Drawing.Point(223, 40)
        Me.combo18.Name = "combo18"
        Me.combo18.Size = New System.Drawing.Size(100, 21)
        Me.combo18.TabIndex = 9
        '
        'Combo17
        '
        Me.Combo17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo17.FormattingEnabled = True
        Me.Combo17.Items.AddRange(New Object() {"Zins-Verteilung", "Sofort Aufwand", "gleiche Raten"})
        Me.Combo17.Location = New System.Drawing.Point(223, 13)
        Me.Combo17.Name = "Combo17"
        Me.Combo17.Size = New System.Drawing.Size(100, 21)
        Me.Combo17.TabIndex = 7
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(209, 69)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 68
        Me.Label33.Text = "€"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(209, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 67
        Me.Label22.Text = "€"
        '
        'RVersicherung
        '
        Me.RVersicherung.DataType = GetType(Double)
        Me.RVersicherung.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RVersicherung.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RVersicherung.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RVersicherung.EmptyAsNull = True
        Me.RVersicherung.ErrorInfo.ShowErrorMessage = False
        Me.RVersicherung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVersicherung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RVersicherung.Location = New System.Drawing.Point(133, 66)
        Me.RVersicherung.MaxLength = 8
        Me.RVersicherung.Name = "RVersicherung"
        Me.RVersicherung.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RVersicherung.Size = New System.Drawing.Size(71, 21)
        Me.RVersicherung.TabIndex = 10
        Me.RVersicherung.Tag = Nothing
        Me.RVersicherung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(4, 69)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(121, 13)
        Me.Label21.TabIndex = 65
        Me.Label21.Text = "Restschuldversicherung"
        '
        'SOkosten
        '
        Me.SOkosten.DataType = GetType(Double)
        Me.SOkosten.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SOkosten.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SOkosten.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SOkosten.EmptyAsNull = True
        Me.SOkosten.ErrorInfo.ShowErrorMessage = False
        Me.SOkosten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SOkosten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SOkosten.Location = New System.Drawing.Point(133, 40)
        Me.SOkosten.MaxLength = 8
        Me.SOkosten.Name = "SOkosten"
        Me.SOkosten.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.SOkosten.Size = New System.Drawing.Size(71, 21)
        Me.SOkosten.TabIndex = 8
        Me.SOkosten.Tag = Nothing
        Me.SOkosten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(4, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 63
        Me.Label20.Text = "sonstige Kosten"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(209, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 62
        Me.Label17.Text = "€"
        '
        'BKosten
        '
        Me.BKosten.DataType = GetType(Double)
        Me.BKosten.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BKosten.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BKosten.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BKosten.EmptyAsNull = True
        Me.BKosten.ErrorInfo.ShowErrorMessage = False
        Me.BKosten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BKosten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BKosten.Location = New System.Drawing.Point(133, 13)
        Me.BKosten.MaxLength = 8
        Me.BKosten.Name = "BKosten"
        Me.BKosten.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BKosten.Size = New System.Drawing.Size(71, 21)
        Me.BKosten.TabIndex = 6
        Me.BKosten.Tag = Nothing
        Me.BKosten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(4, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Bearbeitungskosten"
        '
        'fgRKredit
        '
        Me.fgRKredit.ColumnInfo = resources.GetString("fgRKredit.ColumnInfo")
        Me.fgRKredit.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgRKredit.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgRKredit.Location = New System.Drawing.Point(6, 148)
        Me.fgRKredit.Name = "fgRKredit"
        Me.fgRKredit.Rows.DefaultSize = 17
        Me.fgRKredit.Size = New System.Drawing.Size(529, 156)
        Me.fgRKredit.StyleInfo = resources.GetString("fgRKredit.StyleInfo")
        Me.fgRKredit.TabIndex = 12
        '
        'Combo13
        '
        Me.Combo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo13.FormattingEnabled = True
        Me.Combo13.Items.AddRange(New Object() {"Raten berechnen", "Raten sind gegeben"})
        Me.Combo13.Location = New System.Drawing.Point(127, 6)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.Size = New System.Drawing.Size(167, 21)
        Me.Combo13.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(11, 9)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(109, 13)
        Me.Label55.TabIndex = 38
        Me.Label55.Text = "Typ des Ratenkredits"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.GroupBox16)
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.Controls.Add(Me.GroupBox14)
        Me.GroupBox13.Controls.Add(Me.GroupBox17)
        Me.GroupBox13.Controls.Add(Me.GroupBox18)
        Me.GroupBox13.Location = New System.Drawing.Point(10000, 10)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(546, 320)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Combo14)
        Me.GroupBox16.Controls.Add(Me.Combo11)
        Me.GroupBox16.Controls.Add(Me.RKost)
        Me.GroupBox16.Controls.Add(Me.Label76)
        Me.GroupBox16.Controls.Add(Me.Label75)
        Me.GroupBox16.Controls.Add(Me.Label74)
        Me.GroupBox16.Controls.Add(Me.RCourtage)
        Me.GroupBox16.Controls.Add(Me.Label73)
        Me.GroupBox16.Controls.Add(Me.Label69)
        Me.GroupBox16.Controls.Add(Me.RBebkost)
        Me.GroupBox16.Controls.Add(Me.Label72)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(3, 214)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(308, 102)
        Me.GroupBox16.TabIndex = 22
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Kosten"
        '
        'Combo14
        '
        Me.Combo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo14.FormattingEnabled = True
        Me.Combo14.Items.AddRange(New Object() {"Zins-Verteilung", "Sofort Aufwand", "gleiche Raten"})
        Me.Combo14.Location = New System.Drawing.Point(202, 74)
        Me.Combo14.Name = "Combo14"
        Me.Combo14.Size = New System.Drawing.Size(100, 21)
        Me.Combo14.TabIndex = 27
        '
        'Combo11
        '
        Me.Combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo11.FormattingEnabled = True
        Me.Combo11.Items.AddRange(New Object() {"Zins-Verteilung", "Sofort Aufwand", "gleiche Raten"})
        Me.Combo11.Location = New System.Drawing.Point(202, 19)
        Me.Combo11.Name = "Combo11"
        Me.Combo11.Size = New System.Drawing.Size(100, 21)
        Me.Combo11.TabIndex = 24
        '
        'RKost
        '
        Me.RKost.DataType = GetType(Double)
        Me.RKost.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RKost.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RKost.EmptyAsNull = True
        Me.RKost.ErrorInfo.ShowErrorMessage = False
        Me.RKost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RKost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RKost.Location = New System.Drawing.Point(122, 73)
        Me.RKost.MaxLength = 8
        Me.RKost.Name = "RKost"
        Me.RKost.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RKost.Size = New System.Drawing.Size(61, 21)
        Me.RKost.TabIndex = 26
        Me.RKost.Tag = Nothing
        Me.RKost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(189, 76)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 52
        Me.Label76.Text = "€"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(6, 76)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(110, 13)
        Me.Label75.TabIndex = 50
        Me.Label75.Text = "unverzinsliche Kosten"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(162, 49)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(18, 13)
        Me.Label74.TabIndex = 49
        Me.Label74.Text = "%"
        '
        'RCourtage
        '
        Me.RCourtage.DataType = GetType(Double)
        Me.RCourtage.EmptyAsNull = True
        Me.RCourtage.ErrorInfo.ShowErrorMessage = False
        Me.RCourtage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RCourtage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RCourtage.Location = New System.Drawing.Point(122, 46)
        Me.RCourtage.MaxLength = 8
        Me.RCourtage.Name = "RCourtage"
        Me.RCourtage.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RCourtage.Size = New System.Drawing.Size(34, 21)
        Me.RCourtage.TabIndex = 25
        Me.RCourtage.Tag = Nothing
        Me.RCourtage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(6, 49)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(52, 13)
        Me.Label73.TabIndex = 47
        Me.Label73.Text = "Courtage"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(162, 22)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(18, 13)
        Me.Label69.TabIndex = 46
        Me.Label69.Text = "%"
        '
        'RBebkost
        '
        Me.RBebkost.DataType = GetType(Double)
        Me.RBebkost.EmptyAsNull = True
        Me.RBebkost.ErrorInfo.ShowErrorMessage = False
        Me.RBebkost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBebkost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBebkost.Location = New System.Drawing.Point(122, 19)
        Me.RBebkost.MaxLength = 8
        Me.RBebkost.Name = "RBebkost"
        Me.RBebkost.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RBebkost.Size = New System.Drawing.Size(34, 21)
        Me.RBebkost.TabIndex = 23
        Me.RBebkost.Tag = Nothing
        Me.RBebkost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(6, 22)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(102, 13)
        Me.Label72.TabIndex = 44
        Me.Label72.Text = "Bearbeitungskosten"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label15)
        Me.GroupBox15.Controls.Add(Me.Combo15)
        Me.GroupBox15.Controls.Add(Me.Label5)
        Me.GroupBox15.Controls.Add(Me.RSVGesamtsumme)
        Me.GroupBox15.Controls.Add(Me.RSVMonatsrate)
        Me.GroupBox15.Controls.Add(Me.Label51)
        Me.GroupBox15.Controls.Add(Me.RadioButton16)
        Me.GroupBox15.Controls.Add(Me.RadioButton15)
        Me.GroupBox15.Controls.Add(Me.RadioButton14)
        Me.GroupBox15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(317, 97)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(224, 137)
        Me.GroupBox15.TabIndex = 31
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Restschuldversicherung"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "Kostenverteilung"
        '
        'Combo15
        '
        Me.Combo15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo15.FormattingEnabled = True
        Me.Combo15.Items.AddRange(New Object() {"Zins-Verteilung", "Sofort Aufwand"})
        Me.Combo15.Location = New System.Drawing.Point(116, 104)
        Me.Combo15.Name = "Combo15"
        Me.Combo15.Size = New System.Drawing.Size(100, 21)
        Me.Combo15.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(184, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "€"
        '
        'RSVGesamtsumme
        '
        Me.RSVGesamtsumme.DataType = GetType(Double)
        Me.RSVGesamtsumme.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RSVGesamtsumme.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RSVGesamtsumme.EmptyAsNull = True
        Me.RSVGesamtsumme.ErrorInfo.ShowErrorMessage = False
        Me.RSVGesamtsumme.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSVGesamtsumme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RSVGesamtsumme.Location = New System.Drawing.Point(117, 77)
        Me.RSVGesamtsumme.MaxLength = 8
        Me.RSVGesamtsumme.Name = "RSVGesamtsumme"
        Me.RSVGesamtsumme.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RSVGesamtsumme.Size = New System.Drawing.Size(61, 21)
        Me.RSVGesamtsumme.TabIndex = 36
        Me.RSVGesamtsumme.Tag = Nothing
        Me.RSVGesamtsumme.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RSVMonatsrate
        '
        Me.RSVMonatsrate.DataType = GetType(Double)
        Me.RSVMonatsrate.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RSVMonatsrate.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RSVMonatsrate.EmptyAsNull = True
        Me.RSVMonatsrate.ErrorInfo.ShowErrorMessage = False
        Me.RSVMonatsrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSVMonatsrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RSVMonatsrate.Location = New System.Drawing.Point(117, 50)
        Me.RSVMonatsrate.MaxLength = 8
        Me.RSVMonatsrate.Name = "RSVMonatsrate"
        Me.RSVMonatsrate.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RSVMonatsrate.Size = New System.Drawing.Size(61, 21)
        Me.RSVMonatsrate.TabIndex = 34
        Me.RSVMonatsrate.Tag = Nothing
        Me.RSVMonatsrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(184, 53)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(13, 13)
        Me.Label51.TabIndex = 35
        Me.Label51.Text = "€"
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton16.Location = New System.Drawing.Point(9, 78)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(93, 17)
        Me.RadioButton16.TabIndex = 35
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "Gesamtbetrag"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton15.Location = New System.Drawing.Point(9, 51)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(102, 17)
        Me.RadioButton15.TabIndex = 33
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "monatliche Rate"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton14.Location = New System.Drawing.Point(9, 24)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton14.TabIndex = 32
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Keine"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.RKreditbezeichnung)
        Me.GroupBox14.Controls.Add(Me.Label41)
        Me.GroupBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(317, 240)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(224, 46)
        Me.GroupBox14.TabIndex = 10
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Sonstiges"
        '
        'RKreditbezeichnung
        '
        Me.RKreditbezeichnung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RKreditbezeichnung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RKreditbezeichnung.Location = New System.Drawing.Point(117, 20)
        Me.RKreditbezeichnung.MaxLength = 20
        Me.RKreditbezeichnung.Name = "RKreditbezeichnung"
        Me.RKreditbezeichnung.Size = New System.Drawing.Size(99, 21)
        Me.RKreditbezeichnung.TabIndex = 38
        Me.RKreditbezeichnung.Tag = Nothing
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(3, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(95, 13)
        Me.Label41.TabIndex = 9
        Me.Label41.Text = "Kreditbezeichnung"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RRatbeginndatum)
        Me.GroupBox17.Controls.Add(Me.RAuszDatum)
        Me.GroupBox17.Controls.Add(Me.Label57)
        Me.GroupBox17.Controls.Add(Me.Label58)
        Me.GroupBox17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox17.Location = New System.Drawing.Point(317, 13)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(224, 78)
        Me.GroupBox17.TabIndex = 28
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Zahlungstermine"
        '
        'RRatbeginndatum
        '
        Me.RRatbeginndatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.RRatbeginndatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.RRatbeginndatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RRatbeginndatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.RRatbeginndatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RRatbeginndatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RRatbeginndatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RRatbeginndatum.Location = New System.Drawing.Point(117, 42)
        Me.RRatbeginndatum.Name = "RRatbeginndatum"
        Me.RRatbeginndatum.Size = New System.Drawing.Size(102, 21)
        Me.RRatbeginndatum.TabIndex = 30
        Me.RRatbeginndatum.Tag = Nothing
        '
        'RAuszDatum
        '
        Me.RAuszDatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.RAuszDatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.RAuszDatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RAuszDatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.RAuszDatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RAuszDatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAuszDatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RAuszDatum.Location = New System.Drawing.Point(117, 14)
        Me.RAuszDatum.Name = "RAuszDatum"
        Me.RAuszDatum.Size = New System.Drawing.Size(102, 21)
        Me.RAuszDatum.TabIndex = 29
        Me.RAuszDatum.Tag = Nothing
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(6, 45)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 13)
        Me.Label57.TabIndex = 49
        Me.Label57.Text = "1. Zahlungsrate"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(6, 18)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(89, 13)
        Me.Label58.TabIndex = 48
        Me.Label58.Text = "Kreditauszahlung"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label16)
        Me.GroupBox18.Controls.Add(Me.Combo16)
        Me.GroupBox18.Controls.Add(Me.Check3)
        Me.GroupBox18.Controls.Add(Me.Combo12)
        Me.GroupBox18.Controls.Add(Me.Label52)
        Me.GroupBox18.Controls.Add(Me.Label65)
        Me.GroupBox18.Controls.Add(Me.combo10)
        Me.GroupBox18.Controls.Add(Me.Label63)
        Me.GroupBox18.Controls.Add(Me.RAnzahl)
        Me.GroupBox18.Controls.Add(Me.Label61)
        Me.GroupBox18.Controls.Add(Me.Combo9)
        Me.GroupBox18.Controls.Add(Me.Label64)
        Me.GroupBox18.Controls.Add(Me.Label66)
        Me.GroupBox18.Controls.Add(Me.RDarlehensbetrag)
        Me.GroupBox18.Controls.Add(Me.RZins)
        Me.GroupBox18.Controls.Add(Me.Label67)
        Me.GroupBox18.Controls.Add(Me.Label68)
        Me.GroupBox18.Controls.Add(Me.Label70)
        Me.GroupBox18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox18.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(308, 196)
        Me.GroupBox18.TabIndex = 13
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Grunddaten"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Zahlungsweise"
        '
        'Combo16
        '
        Me.Combo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo16.FormattingEnabled = True
        Me.Combo16.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Combo16.Location = New System.Drawing.Point(121, 89)
        Me.Combo16.Name = "Combo16"
        Me.Combo16.Size = New System.Drawing.Size(118, 21)
        Me.Combo16.TabIndex = 18
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(9, 66)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(279, 17)
        Me.Check3.TabIndex = 17
        Me.Check3.Text = "Gesamtzinsen: abhängig vom Datum 1. Zahlungsrate"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Combo12
        '
        Me.Combo12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo12.FormattingEnabled = True
        Me.Combo12.Items.AddRange(New Object() {"alle gleich", "erste ab", "erste auf", "letzte ab", "letzte auf"})
        Me.Combo12.Location = New System.Drawing.Point(122, 143)
        Me.Combo12.Name = "Combo12"
        Me.Combo12.Size = New System.Drawing.Size(90, 21)
        Me.Combo12.TabIndex = 20
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(6, 146)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(101, 13)
        Me.Label52.TabIndex = 36
        Me.Label52.Text = "Rundung der Raten"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(189, 173)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(13, 13)
        Me.Label65.TabIndex = 34
        Me.Label65.Text = "€"
        '
        'combo10
        '
        Me.combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo10.FormattingEnabled = True
        Me.combo10.Items.AddRange(New Object() {"1", "10", "100"})
        Me.combo10.Location = New System.Drawing.Point(122, 170)
        Me.combo10.Name = "combo10"
        Me.combo10.Size = New System.Drawing.Size(61, 21)
        Me.combo10.TabIndex = 21
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(6, 173)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(87, 13)
        Me.Label63.TabIndex = 32
        Me.Label63.Text = "Rundungsbetrag"
        '
        'RAnzahl
        '
        Me.RAnzahl.DataType = GetType(Double)
        Me.RAnzahl.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.RAnzahl.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RAnzahl.EmptyAsNull = True
        Me.RAnzahl.ErrorInfo.ShowErrorMessage = False
        Me.RAnzahl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAnzahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RAnzahl.Location = New System.Drawing.Point(122, 116)
        Me.RAnzahl.MaxLength = 8
        Me.RAnzahl.Name = "RAnzahl"
        Me.RAnzahl.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RAnzahl.Size = New System.Drawing.Size(52, 21)
        Me.RAnzahl.TabIndex = 19
        Me.RAnzahl.Tag = Nothing
        Me.RAnzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(6, 118)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(90, 13)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "Anzahl der Raten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Combo9
        '
        Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo9.FormattingEnabled = True
        Me.Combo9.Items.AddRange(New Object() {"p.m.", "p.a."})
        Me.Combo9.Location = New System.Drawing.Point(122, 42)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(50, 21)
        Me.Combo9.TabIndex = 15
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(245, 44)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(18, 13)
        Me.Label64.TabIndex = 19
        Me.Label64.Text = "%"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(199, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(13, 13)
        Me.Label66.TabIndex = 17
        Me.Label66.Text = "€"
        '
        'RDarlehensbetrag
        '
        Me.RDarlehensbetrag.DataType = GetType(Double)
        Me.RDarlehensbetrag.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RDarlehensbetrag.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RDarlehensbetrag.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RDarlehensbetrag.EmptyAsNull = True
        Me.RDarlehensbetrag.ErrorInfo.ShowErrorMessage = False
        Me.RDarlehensbetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDarlehensbetrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RDarlehensbetrag.Location = New System.Drawing.Point(122, 15)
        Me.RDarlehensbetrag.MaxLength = 8
        Me.RDarlehensbetrag.Name = "RDarlehensbetrag"
        Me.RDarlehensbetrag.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RDarlehensbetrag.Size = New System.Drawing.Size(71, 21)
        Me.RDarlehensbetrag.TabIndex = 14
        Me.RDarlehensbetrag.Tag = Nothing
        Me.RDarlehensbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RZins
        '
        Me.RZins.DataType = GetType(Double)
        Me.RZins.EmptyAsNull = True
        Me.RZins.ErrorInfo.ShowErrorMessage = False
        Me.RZins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RZins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RZins.Location = New System.Drawing.Point(178, 42)
        Me.RZins.MaxLength = 8
        Me.RZins.Name = "RZins"
        Me.RZins.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RZins.Size = New System.Drawing.Size(61, 21)
        Me.RZins.TabIndex = 16
        Me.RZins.Tag = Nothing
        Me.RZins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(6, 158)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(0, 13)
        Me.Label67.TabIndex = 5
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(6, 45)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(26, 13)
        Me.Label68.TabIndex = 3
        Me.Label68.Text = "Zins"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(6, 18)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(87, 13)
        Me.Label70.TabIndex = 1
        Me.Label70.Text = "Darlehensbetrag"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(555, 358)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Einfach-Version"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBoxE1)
        Me.GroupBox1.Controls.Add(Me.GroupBoxNR1)
        Me.GroupBox1.Controls.Add(Me.ComboN)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(502, 334)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nebenrechnungen"
        '
        'GroupBoxE1
        '
        Me.GroupBoxE1.Controls.Add(Me.Ergebnis_2)
        Me.GroupBoxE1.Controls.Add(Me.Label14)
        Me.GroupBoxE1.Controls.Add(Me.Label23)
        Me.GroupBoxE1.Controls.Add(Me.Ergebnis_1)
        Me.GroupBoxE1.Controls.Add(Me.Label12)
        Me.GroupBoxE1.Controls.Add(Me.Label13)
        Me.GroupBoxE1.Controls.Add(Me.Button1)
        Me.GroupBoxE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBoxE1.Location = New System.Drawing.Point(8, 216)
        Me.GroupBoxE1.Name = "GroupBoxE1"
        Me.GroupBoxE1.Size = New System.Drawing.Size(392, 112)
        Me.GroupBoxE1.TabIndex = 69
        Me.GroupBoxE1.TabStop = False
        Me.GroupBoxE1.Text = "Ergebnis"
        '
        'Ergebnis_2
        '
        Me.Ergebnis_2.DataType = GetType(Double)
        Me.Ergebnis_2.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Ergebnis_2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnis_2.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnis_2.EmptyAsNull = True
        Me.Ergebnis_2.ErrorInfo.ShowErrorMessage = False
        Me.Ergebnis_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergebnis_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ergebnis_2.Location = New System.Drawing.Point(160, 47)
        Me.Ergebnis_2.MaxLength = 8
        Me.Ergebnis_2.Name = "Ergebnis_2"
        Me.Ergebnis_2.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Ergebnis_2.ReadOnly = True
        Me.Ergebnis_2.Size = New System.Drawing.Size(71, 21)
        Me.Ergebnis_2.TabIndex = 78
        Me.Ergebnis_2.Tag = Nothing
        Me.Ergebnis_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(239, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 13)
        Me.Label23.TabIndex = 76
        Me.Label23.Text = "Effektivzins"
        '
        'Ergebnis_1
        '
        Me.Ergebnis_1.DataType = GetType(Double)
        Me.Ergebnis_1.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Ergebnis_1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnis_1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnis_1.EmptyAsNull = True
        Me.Ergebnis_1.ErrorInfo.ShowErrorMessage = False
        Me.Ergebnis_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergebnis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ergebnis_1.Location = New System.Drawing.Point(160, 20)
        Me.Ergebnis_1.MaxLength = 8
        Me.Ergebnis_1.Name = "Ergebnis_1"
        Me.Ergebnis_1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Ergebnis_1.ReadOnly = True
        Me.Ergebnis_1.Size = New System.Drawing.Size(71, 21)
        Me.Ergebnis_1.TabIndex = 75
        Me.Ergebnis_1.Tag = Nothing
        Me.Ergebnis_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(239, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "aufgerundet"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 13)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "Laufzeit in Monaten"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(6, 78)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(365, 28)
        Me.Button1.TabIndex = 71
        Me.Button1.Text = "Detailberechnung "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBoxNR1
        '
        Me.GroupBoxNR1.Controls.Add(Me.Label25)
        Me.GroupBoxNR1.Controls.Add(Me.Laufmona)
        Me.GroupBoxNR1.Controls.Add(Me.label10)
        Me.GroupBoxNR1.Controls.Add(Me.Label9)
        Me.GroupBoxNR1.Controls.Add(Me.Label8)
        Me.GroupBoxNR1.Controls.Add(Me.Rate)
        Me.GroupBoxNR1.Controls.Add(Me.Label7)
        Me.GroupBoxNR1.Controls.Add(Me.Label4)
        Me.GroupBoxNR1.Controls.Add(Me.Bearbeitungssatz)
        Me.GroupBoxNR1.Controls.Add(Me.Label6)
        Me.GroupBoxNR1.Controls.Add(Me.Label2)
        Me.GroupBoxNR1.Controls.Add(Me.Zins_2)
        Me.GroupBoxNR1.Controls.Add(Me.Label3)
        Me.GroupBoxNR1.Controls.Add(Me.Kredit)
        Me.GroupBoxNR1.Controls.Add(Me.Label1)
        Me.GroupBoxNR1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBoxNR1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBoxNR1.Name = "GroupBoxNR1"
        Me.GroupBoxNR1.Size = New System.Drawing.Size(390, 163)
        Me.GroupBoxNR1.TabIndex = 68
        Me.GroupBoxNR1.TabStop = False
        Me.GroupBoxNR1.Text = "Eingaben"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(218, 139)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 13)
        Me.Label25.TabIndex = 71
        Me.Label25.Text = "aufgerundet"
        '
        'Laufmona
        '
        Me.Laufmona.DataType = GetType(Double)
        Me.Laufmona.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Laufmona.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Laufmona.EmptyAsNull = True
        Me.Laufmona.ErrorInfo.ShowErrorMessage = False
        Me.Laufmona.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Laufmona.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Laufmona.Location = New System.Drawing.Point(160, 136)
        Me.Laufmona.MaxLength = 8
        Me.Laufmona.Name = "Laufmona"
        Me.Laufmona.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Laufmona.Size = New System.Drawing.Size(52, 21)
        Me.Laufmona.TabIndex = 70
        Me.Laufmona.Tag = Nothing
        Me.Laufmona.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label10.Location = New System.Drawing.Point(6, 139)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(101, 13)
        Me.label10.TabIndex = 69
        Me.label10.Text = "Laufzeit in Monaten"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(272, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "€"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(272, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "€"
        '
        'Rate
        '
        Me.Rate.DataType = GetType(Double)
        Me.Rate.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Rate.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Rate.EmptyAsNull = True
        Me.Rate.ErrorInfo.ShowErrorMessage = False
        Me.Rate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rate.Location = New System.Drawing.Point(160, 107)
        Me.Rate.MaxLength = 8
        Me.Rate.Name = "Rate"
        Me.Rate.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Rate.Size = New System.Drawing.Size(106, 21)
        Me.Rate.TabIndex = 62
        Me.Rate.Tag = Nothing
        Me.Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Monatsrate (vorläufige)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(200, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "%"
        '
        'Bearbeitungssatz
        '
        Me.Bearbeitungssatz.DataType = GetType(Double)
        Me.Bearbeitungssatz.EmptyAsNull = True
        Me.Bearbeitungssatz.ErrorInfo.ShowErrorMessage = False
        Me.Bearbeitungssatz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bearbeitungssatz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bearbeitungssatz.Location = New System.Drawing.Point(160, 80)
        Me.Bearbeitungssatz.MaxLength = 8
        Me.Bearbeitungssatz.Name = "Bearbeitungssatz"
        Me.Bearbeitungssatz.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Bearbeitungssatz.Size = New System.Drawing.Size(34, 21)
        Me.Bearbeitungssatz.TabIndex = 59
        Me.Bearbeitungssatz.Tag = Nothing
        Me.Bearbeitungssatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "Bearbeitungskosten"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(227, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "%"
        '
        'Zins_2
        '
        Me.Zins_2.DataType = GetType(Double)
        Me.Zins_2.EmptyAsNull = True
        Me.Zins_2.ErrorInfo.ShowErrorMessage = False
        Me.Zins_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zins_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zins_2.Location = New System.Drawing.Point(160, 53)
        Me.Zins_2.MaxLength = 8
        Me.Zins_2.Name = "Zins_2"
        Me.Zins_2.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Zins_2.Size = New System.Drawing.Size(61, 21)
        Me.Zins_2.TabIndex = 57
        Me.Zins_2.Tag = Nothing
        Me.Zins_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Zins pro Monat"
        '
        'Kredit
        '
        Me.Kredit.DataType = GetType(Double)
        Me.Kredit.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Kredit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kredit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kredit.EmptyAsNull = True
        Me.Kredit.ErrorInfo.ShowErrorMessage = False
        Me.Kredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kredit.Location = New System.Drawing.Point(160, 26)
        Me.Kredit.MaxLength = 8
        Me.Kredit.Name = "Kredit"
        Me.Kredit.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Kredit.Size = New System.Drawing.Size(106, 21)
        Me.Kredit.TabIndex = 55
        Me.Kredit.Tag = Nothing
        Me.Kredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Darlehensbetrag"
        '
        'ComboN
        '
        Me.ComboN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboN.FormattingEnabled = True
        Me.ComboN.Items.AddRange(New Object() {"Laufzeit in Monaten", "Effektivzins", "Kreditbetrag", "Rate"})
        Me.ComboN.Location = New System.Drawing.Point(163, 20)
        Me.ComboN.Name = "ComboN"
        Me.ComboN.Size = New System.Drawing.Size(167, 21)
        Me.ComboN.TabIndex = 66
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "Berechnen"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ARW02DN.ico")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'EG
        '
        Me.EG.ColumnInfo = "6,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.Count = 4500
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(55, 43)
        Me.EG.TabIndex = 60
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.fgErgebnisKurz)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(577, 73)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(278, 353)
        Me.GroupBox6.TabIndex = 63
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ergebnis"
        '
        'fgErgebnisKurz
        '
        Me.fgErgebnisKurz.AllowEditing = False
        Me.fgErgebnisKurz.ColumnInfo = "6,1,0,0,0,90,Columns:1{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{AllowSorting:" & _
            "False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fgErgebnisKurz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgErgebnisKurz.Location = New System.Drawing.Point(7, 20)
        Me.fgErgebnisKurz.Name = "fgErgebnisKurz"
        Me.fgErgebnisKurz.Rows.Count = 26
        Me.fgErgebnisKurz.Rows.DefaultSize = 18
        Me.fgErgebnisKurz.ShowSort = False
        Me.fgErgebnisKurz.Size = New System.Drawing.Size(244, 324)
        Me.fgErgebnisKurz.StyleInfo = resources.GetString("fgErgebnisKurz.StyleInfo")
        Me.fgErgebnisKurz.TabIndex = 0
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 678)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(869, 22)
        Me.sst.TabIndex = 72
        Me.sst.Text = "StatusStrip1"
        '
        'TTs
        '
        Me.TTs.Name = "TTs"
        Me.TTs.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 700)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.TabRatenKredit)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Kreditrechner"
        Me.ToolTip1.SetToolTip(Me, "www.syvibex-soft.com")
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.fgRAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgBarwerttableau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEfftableau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fggestilgplan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRatenKredit.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.KAuszDatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBetrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.RVersicherung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SOkosten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BKosten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgRKredit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.RKost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCourtage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RBebkost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.RSVGesamtsumme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RSVMonatsrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.RKreditbezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.RRatbeginndatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RAuszDatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.RAnzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RDarlehensbetrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RZins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxE1.ResumeLayout(False)
        Me.GroupBoxE1.PerformLayout()
        CType(Me.Ergebnis_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ergebnis_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNR1.ResumeLayout(False)
        Me.GroupBoxNR1.PerformLayout()
        CType(Me.Laufmona, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bearbeitungssatz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zins_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.fgErgebnisKurz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
