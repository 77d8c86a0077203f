Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
		Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
		Me.Berechnen = New System.Windows.Forms.ToolStripButton
		Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton
		Me.TabelleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.ErgebnisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.p = New System.Windows.Forms.ToolStripSplitButton
		Me.TabelleVorschauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.TabelleDirektdruckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ErgebnisVorschauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ERgebnisDirektdruckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.Export = New System.Windows.Forms.ToolStripSplitButton
		Me.TabelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ErgebnisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSplitButton
		Me.EasyStandardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.EasyMaximalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ProfessionellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.SpeichernUnterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.DruckenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
		Me.sst = New System.Windows.Forms.StatusStrip
		Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.TabC = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.GroupBox16 = New System.Windows.Forms.GroupBox
		Me.Dis_Datum = New C1.Win.C1Input.C1DateEdit
		Me.Dis_Monate = New C1.Win.C1Input.C1TextBox
		Me.rb3 = New System.Windows.Forms.RadioButton
		Me.rb2 = New System.Windows.Forms.RadioButton
		Me.rb1 = New System.Windows.Forms.RadioButton
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.Button7 = New System.Windows.Forms.Button
		Me.QE = New System.Windows.Forms.RichTextBox
		Me.Label32 = New System.Windows.Forms.Label
		Me.Bezeichnung = New C1.Win.C1Input.C1TextBox
		Me.Label29 = New System.Windows.Forms.Label
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.combo5 = New System.Windows.Forms.ComboBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Zinsdatum = New C1.Win.C1Input.C1DateEdit
		Me.Tilgungsdatum = New C1.Win.C1Input.C1DateEdit
		Me.Zahlungsdatum = New C1.Win.C1Input.C1DateEdit
		Me.Kreditdatum = New C1.Win.C1Input.C1DateEdit
		Me.Combo4 = New System.Windows.Forms.ComboBox
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.Zinsbindungsdatum = New C1.Win.C1Input.C1DateEdit
		Me.Zinsbindung = New C1.Win.C1Input.C1TextBox
		Me.RadioButton5 = New System.Windows.Forms.RadioButton
		Me.RadioButton4 = New System.Windows.Forms.RadioButton
		Me.RadioButton3 = New System.Windows.Forms.RadioButton
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.RSchuld = New C1.Win.C1Input.C1TextBox
		Me.Rate = New C1.Win.C1Input.C1TextBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.RadioButton6 = New System.Windows.Forms.RadioButton
		Me.Tzins = New C1.Win.C1Input.C1TextBox
		Me.RadioButton2 = New System.Windows.Forms.RadioButton
		Me.RadioButton1 = New System.Windows.Forms.RadioButton
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.ComboW = New System.Windows.Forms.ComboBox
		Me.ComboG = New System.Windows.Forms.ComboBox
		Me.ComboD = New System.Windows.Forms.ComboBox
		Me.CheckBox2 = New System.Windows.Forms.CheckBox
		Me.BeaG = New C1.Win.C1Input.C1TextBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.CheckBox1 = New System.Windows.Forms.CheckBox
		Me.Label28 = New System.Windows.Forms.Label
		Me.Darlehensbetrag = New C1.Win.C1Input.C1TextBox
		Me.combo1 = New System.Windows.Forms.ComboBox
		Me.Disagio = New C1.Win.C1Input.C1TextBox
		Me.zins = New C1.Win.C1Input.C1TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.fgstilg = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.GroupBox15 = New System.Windows.Forms.GroupBox
		Me.combo11 = New System.Windows.Forms.ComboBox
		Me.Label47 = New System.Windows.Forms.Label
		Me.check3 = New System.Windows.Forms.CheckBox
		Me.GroupBox14 = New System.Windows.Forms.GroupBox
		Me.B_Zinsbeginn = New C1.Win.C1Input.C1DateEdit
		Me.Label53 = New System.Windows.Forms.Label
		Me.B_Zinsdatum = New C1.Win.C1Input.C1DateEdit
		Me.Label51 = New System.Windows.Forms.Label
		Me.Combo13 = New System.Windows.Forms.ComboBox
		Me.Label50 = New System.Windows.Forms.Label
		Me.Label49 = New System.Windows.Forms.Label
		Me.B_Zins = New C1.Win.C1Input.C1TextBox
		Me.combo12 = New System.Windows.Forms.ComboBox
		Me.Label48 = New System.Windows.Forms.Label
		Me.fgzins = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me.fggebühr = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.TabPage5 = New System.Windows.Forms.TabPage
		Me.fgrate = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.TabPage6 = New System.Windows.Forms.TabPage
		Me.GroupBox13 = New System.Windows.Forms.GroupBox
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.TA6 = New C1.Win.C1Input.C1TextBox
		Me.Label43 = New System.Windows.Forms.Label
		Me.TA5 = New C1.Win.C1Input.C1TextBox
		Me.Label42 = New System.Windows.Forms.Label
		Me.TA4 = New C1.Win.C1Input.C1TextBox
		Me.Label41 = New System.Windows.Forms.Label
		Me.TA3 = New C1.Win.C1Input.C1TextBox
		Me.Label40 = New System.Windows.Forms.Label
		Me.TA2 = New C1.Win.C1Input.C1TextBox
		Me.Label39 = New System.Windows.Forms.Label
		Me.TA1 = New C1.Win.C1Input.C1TextBox
		Me.Label38 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.fgAusz = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.check1 = New System.Windows.Forms.CheckBox
		Me.TabPage7 = New System.Windows.Forms.TabPage
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.GroupBox12 = New System.Windows.Forms.GroupBox
		Me.Button4 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button3 = New System.Windows.Forms.Button
		Me.Combo9 = New System.Windows.Forms.ComboBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.fgWZins = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.Combo8 = New System.Windows.Forms.ComboBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.VerwKost = New C1.Win.C1Input.C1TextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.BebGeb = New C1.Win.C1Input.C1TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.RZins = New C1.Win.C1Input.C1TextBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.Ablösetermin = New C1.Win.C1Input.C1DateEdit
		Me.Label5 = New System.Windows.Forms.Label
		Me.TabPage8 = New System.Windows.Forms.TabPage
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.GroupBox11 = New System.Windows.Forms.GroupBox
		Me.fgSteu = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.Label30 = New System.Windows.Forms.Label
		Me.KProz = New C1.Win.C1Input.C1TextBox
		Me.Label31 = New System.Windows.Forms.Label
		Me.combo10 = New System.Windows.Forms.ComboBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.fgSt = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgS = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgBarwerttableau = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgEfftableau = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgRAP = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgDis = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgV = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fgD = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.Combo6 = New System.Windows.Forms.ComboBox
		Me.fggestilgplan = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.fgErgebnisKurz = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.C1Pdf = New C1.C1Pdf.C1PdfDocument
		Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.Book = New C1.C1Excel.C1XLBook
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.Button5 = New System.Windows.Forms.Button
		Me.Button6 = New System.Windows.Forms.Button
		Me.ToolStrip1.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.sst.SuspendLayout()
		Me.TabC.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox16.SuspendLayout()
		CType(Me.Dis_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Dis_Monate, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox7.SuspendLayout()
		CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox4.SuspendLayout()
		CType(Me.Zinsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Tilgungsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Zahlungsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Kreditdatum, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox5.SuspendLayout()
		CType(Me.Zinsbindungsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Zinsbindung, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox3.SuspendLayout()
		CType(Me.RSchuld, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Rate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Tzins, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.BeaG, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Darlehensbetrag, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Disagio, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.zins, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage2.SuspendLayout()
		CType(Me.fgstilg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage3.SuspendLayout()
		Me.GroupBox15.SuspendLayout()
		Me.GroupBox14.SuspendLayout()
		CType(Me.B_Zinsbeginn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.B_Zinsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.B_Zins, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgzins, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage4.SuspendLayout()
		CType(Me.fggebühr, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage5.SuspendLayout()
		CType(Me.fgrate, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage6.SuspendLayout()
		Me.GroupBox13.SuspendLayout()
		CType(Me.TA6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TA5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TA4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TA3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TA2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TA1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgAusz, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage7.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.GroupBox12.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		CType(Me.fgWZins, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.VerwKost, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BebGeb, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RZins, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Ablösetermin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage8.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		Me.GroupBox11.SuspendLayout()
		CType(Me.fgSteu, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KProz, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		CType(Me.fgSt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgS, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgBarwerttableau, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgEfftableau, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgRAP, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgDis, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgV, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgD, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fggestilgplan, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox6.SuspendLayout()
		CType(Me.fgErgebnisKurz, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolStrip1
		'
		Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
		Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.ToolStripExcel, Me.p, Me.Export, Me.ToolStripButton2, Me.ToolStripButton1})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(983, 27)
		Me.ToolStrip1.Stretch = True
		Me.ToolStrip1.TabIndex = 55
		Me.ToolStrip1.Text = "ToolStrip1"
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
		'p
		'
		Me.p.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.p.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabelleVorschauToolStripMenuItem, Me.TabelleDirektdruckToolStripMenuItem, Me.ErgebnisVorschauToolStripMenuItem, Me.ERgebnisDirektdruckToolStripMenuItem})
		Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
		Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
		Me.p.Name = "p"
		Me.p.Size = New System.Drawing.Size(82, 24)
		Me.p.Text = "Drucken"
		'
		'TabelleVorschauToolStripMenuItem
		'
		Me.TabelleVorschauToolStripMenuItem.Name = "TabelleVorschauToolStripMenuItem"
		Me.TabelleVorschauToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
		Me.TabelleVorschauToolStripMenuItem.Text = "Tabelle - Vorschau"
		'
		'TabelleDirektdruckToolStripMenuItem
		'
		Me.TabelleDirektdruckToolStripMenuItem.Name = "TabelleDirektdruckToolStripMenuItem"
		Me.TabelleDirektdruckToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
		Me.TabelleDirektdruckToolStripMenuItem.Text = "Tabelle - Direktdruck"
		'
		'ErgebnisVorschauToolStripMenuItem
		'
		Me.ErgebnisVorschauToolStripMenuItem.Name = "ErgebnisVorschauToolStripMenuItem"
		Me.ErgebnisVorschauToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
		Me.ErgebnisVorschauToolStripMenuItem.Text = "Ergebnis - Vorschau"
		'
		'ERgebnisDirektdruckToolStripMenuItem
		'
		Me.ERgebnisDirektdruckToolStripMenuItem.Name = "ERgebnisDirektdruckToolStripMenuItem"
		Me.ERgebnisDirektdruckToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
		Me.ERgebnisDirektdruckToolStripMenuItem.Text = "Ergebnis - Direktdruck"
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
		'ToolStripButton2
		'
		Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EasyStandardToolStripMenuItem, Me.EasyMaximalToolStripMenuItem, Me.ProfessionellToolStripMenuItem})
		Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
		Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Size = New System.Drawing.Size(123, 24)
		Me.ToolStripButton2.Text = "Anwendungslevel"
		Me.ToolStripButton2.ToolTipText = "Steuert die Eingabefelder für die Zins-/Tilgungs-Verrechnungstermine."
		'
		'EasyStandardToolStripMenuItem
		'
		Me.EasyStandardToolStripMenuItem.Name = "EasyStandardToolStripMenuItem"
		Me.EasyStandardToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
		Me.EasyStandardToolStripMenuItem.Text = "Einfach"
		'
		'EasyMaximalToolStripMenuItem
		'
		Me.EasyMaximalToolStripMenuItem.Name = "EasyMaximalToolStripMenuItem"
		Me.EasyMaximalToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
		Me.EasyMaximalToolStripMenuItem.Text = "Mittel"
		'
		'ProfessionellToolStripMenuItem
		'
		Me.ProfessionellToolStripMenuItem.Name = "ProfessionellToolStripMenuItem"
		Me.ProfessionellToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
		Me.ProfessionellToolStripMenuItem.Text = "Professionell"
		'
		'ToolStripButton1
		'
		Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(97, 24)
		Me.ToolStripButton1.Text = "Profi-Eingaben"
		Me.ToolStripButton1.ToolTipText = "Alle Einstellungen für Berechnungen und Darstellung."
		'
		'MenuStrip1
		'
		Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripTextBox1, Me.ExtrasToolStripMenuItem, Me.HilfeToolStripMenuItem})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(983, 24)
		Me.MenuStrip1.TabIndex = 54
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.SpeichernUnterToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.DruckenToolStripMenuItem1, Me.BeendenToolStripMenuItem})
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
		Me.ToolStripMenuItem1.Text = "Datei"
		'
		'NeuToolStripMenuItem
		'
		Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
		Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
		Me.NeuToolStripMenuItem.Text = "Neu"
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
		'BearbeitenToolStripMenuItem
		'
		Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.ToolStripSeparator3, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.EinfügenToolStripMenuItem})
		Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
		Me.BearbeitenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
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
		Me.VerwaltungToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
		Me.VerwaltungToolStripMenuItem.Text = "Einstellungen"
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
		'sst
		'
		Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
		Me.sst.Location = New System.Drawing.Point(0, 692)
		Me.sst.Name = "sst"
		Me.sst.Size = New System.Drawing.Size(983, 22)
		Me.sst.TabIndex = 73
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
		'ToolTip1
		'
		Me.ToolTip1.AutomaticDelay = 0
		Me.ToolTip1.AutoPopDelay = 32000
		Me.ToolTip1.InitialDelay = 100
		Me.ToolTip1.IsBalloon = True
		Me.ToolTip1.ReshowDelay = 100
		'
		'HelpProvider1
		'
		Me.HelpProvider1.HelpNamespace = ""
		'
		'TabC
		'
		Me.TabC.Controls.Add(Me.TabPage1)
		Me.TabC.Controls.Add(Me.TabPage2)
		Me.TabC.Controls.Add(Me.TabPage3)
		Me.TabC.Controls.Add(Me.TabPage4)
		Me.TabC.Controls.Add(Me.TabPage5)
		Me.TabC.Controls.Add(Me.TabPage6)
		Me.TabC.Controls.Add(Me.TabPage7)
		Me.TabC.Controls.Add(Me.TabPage8)
		Me.TabC.ImageList = Me.ImageList1
		Me.TabC.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.TabC.Location = New System.Drawing.Point(12, 54)
		Me.TabC.Multiline = True
		Me.TabC.Name = "TabC"
		Me.TabC.SelectedIndex = 0
		Me.HelpProvider1.SetShowHelp(Me.TabC, True)
		Me.TabC.Size = New System.Drawing.Size(682, 402)
		Me.TabC.TabIndex = 76
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.GroupBox16)
		Me.TabPage1.Controls.Add(Me.GroupBox7)
		Me.TabPage1.Controls.Add(Me.GroupBox4)
		Me.TabPage1.Controls.Add(Me.GroupBox5)
		Me.TabPage1.Controls.Add(Me.GroupBox3)
		Me.TabPage1.Controls.Add(Me.GroupBox1)
		Me.TabPage1.Location = New System.Drawing.Point(4, 23)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(674, 375)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Grunddaten"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'GroupBox16
		'
		Me.GroupBox16.Controls.Add(Me.Dis_Datum)
		Me.GroupBox16.Controls.Add(Me.Dis_Monate)
		Me.GroupBox16.Controls.Add(Me.rb3)
		Me.GroupBox16.Controls.Add(Me.rb2)
		Me.GroupBox16.Controls.Add(Me.rb1)
		Me.GroupBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox16.Location = New System.Drawing.Point(305, 264)
		Me.GroupBox16.Name = "GroupBox16"
		Me.GroupBox16.Size = New System.Drawing.Size(177, 96)
		Me.GroupBox16.TabIndex = 5
		Me.GroupBox16.TabStop = False
		Me.GroupBox16.Text = "Zinsbindung"
		'
		'Dis_Datum
		'
		Me.Dis_Datum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Dis_Datum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Dis_Datum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Dis_Datum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Dis_Datum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Dis_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Dis_Datum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Dis_Datum.Location = New System.Drawing.Point(72, 68)
		Me.Dis_Datum.Name = "Dis_Datum"
		Me.Dis_Datum.Size = New System.Drawing.Size(102, 21)
		Me.Dis_Datum.TabIndex = 16
		Me.Dis_Datum.Tag = Nothing
		'
		'Dis_Monate
		'
		Me.Dis_Monate.DataType = GetType(Double)
		Me.Dis_Monate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
		Me.Dis_Monate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Dis_Monate.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
		Me.Dis_Monate.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Dis_Monate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Dis_Monate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Dis_Monate.Location = New System.Drawing.Point(72, 43)
		Me.Dis_Monate.MaxLength = 3
		Me.Dis_Monate.Name = "Dis_Monate"
		Me.Dis_Monate.Size = New System.Drawing.Size(40, 21)
		Me.Dis_Monate.TabIndex = 14
		Me.Dis_Monate.Tag = Nothing
		Me.Dis_Monate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'rb3
		'
		Me.rb3.AutoSize = True
		Me.rb3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rb3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rb3.Location = New System.Drawing.Point(8, 68)
		Me.rb3.Name = "rb3"
		Me.rb3.Size = New System.Drawing.Size(56, 17)
		Me.rb3.TabIndex = 15
		Me.rb3.TabStop = True
		Me.rb3.Text = "Datum"
		Me.rb3.UseVisualStyleBackColor = True
		'
		'rb2
		'
		Me.rb2.AutoSize = True
		Me.rb2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rb2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rb2.Location = New System.Drawing.Point(8, 43)
		Me.rb2.Name = "rb2"
		Me.rb2.Size = New System.Drawing.Size(61, 17)
		Me.rb2.TabIndex = 13
		Me.rb2.TabStop = True
		Me.rb2.Text = "Monate"
		Me.rb2.UseVisualStyleBackColor = True
		'
		'rb1
		'
		Me.rb1.AutoSize = True
		Me.rb1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rb1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rb1.Location = New System.Drawing.Point(8, 20)
		Me.rb1.Name = "rb1"
		Me.rb1.Size = New System.Drawing.Size(104, 17)
		Me.rb1.TabIndex = 12
		Me.rb1.TabStop = True
		Me.rb1.Text = "Bis Tilgungsende"
		Me.rb1.UseVisualStyleBackColor = True
		'
		'GroupBox7
		'
		Me.GroupBox7.Controls.Add(Me.Button7)
		Me.GroupBox7.Controls.Add(Me.QE)
		Me.GroupBox7.Controls.Add(Me.Label32)
		Me.GroupBox7.Controls.Add(Me.Bezeichnung)
		Me.GroupBox7.Controls.Add(Me.Label29)
		Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox7.Location = New System.Drawing.Point(6, 277)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(293, 83)
		Me.GroupBox7.TabIndex = 3
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "Sonstiges"
		'
		'Button7
		'
		Me.Button7.Location = New System.Drawing.Point(79, 45)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(31, 27)
		Me.Button7.TabIndex = 19
		Me.Button7.TabStop = False
		Me.Button7.Text = "..."
		Me.Button7.UseVisualStyleBackColor = True
		'
		'QE
		'
		Me.QE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.QE.Location = New System.Drawing.Point(116, 42)
		Me.QE.Name = "QE"
		Me.QE.Size = New System.Drawing.Size(171, 31)
		Me.QE.TabIndex = 18
		Me.QE.Text = ""
		'
		'Label32
		'
		Me.Label32.AutoSize = True
		Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(6, 50)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(31, 13)
		Me.Label32.TabIndex = 17
		Me.Label32.Text = "Notiz"
		'
		'Bezeichnung
		'
		Me.Bezeichnung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bezeichnung.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Bezeichnung.Location = New System.Drawing.Point(116, 19)
		Me.Bezeichnung.MaxLength = 20
		Me.Bezeichnung.Name = "Bezeichnung"
		Me.Bezeichnung.Size = New System.Drawing.Size(129, 21)
		Me.Bezeichnung.TabIndex = 15
		Me.Bezeichnung.Tag = Nothing
		'
		'Label29
		'
		Me.Label29.AutoSize = True
		Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(6, 22)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(95, 13)
		Me.Label29.TabIndex = 9
		Me.Label29.Text = "Kreditbezeichnung"
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.Check2)
		Me.GroupBox4.Controls.Add(Me.Combo2)
		Me.GroupBox4.Controls.Add(Me.Label7)
		Me.GroupBox4.Controls.Add(Me.combo5)
		Me.GroupBox4.Controls.Add(Me.Label14)
		Me.GroupBox4.Controls.Add(Me.Zinsdatum)
		Me.GroupBox4.Controls.Add(Me.Tilgungsdatum)
		Me.GroupBox4.Controls.Add(Me.Zahlungsdatum)
		Me.GroupBox4.Controls.Add(Me.Kreditdatum)
		Me.GroupBox4.Controls.Add(Me.Combo4)
		Me.GroupBox4.Controls.Add(Me.Combo3)
		Me.GroupBox4.Controls.Add(Me.Label13)
		Me.GroupBox4.Controls.Add(Me.Label12)
		Me.GroupBox4.Controls.Add(Me.Label11)
		Me.GroupBox4.Controls.Add(Me.Label10)
		Me.GroupBox4.Controls.Add(Me.Label9)
		Me.GroupBox4.Controls.Add(Me.Label8)
		Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox4.Location = New System.Drawing.Point(305, 6)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(360, 252)
		Me.GroupBox4.TabIndex = 4
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Verrechnungstermine"
		'
		'Check2
		'
		Me.Check2.AutoSize = True
		Me.Check2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(250, 129)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(78, 17)
		Me.Check2.TabIndex = 22
		Me.Check2.Text = "Zeitanteilig"
		Me.Check2.UseVisualStyleBackColor = True
		'
		'Combo2
		'
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Combo2.FormattingEnabled = True
		Me.Combo2.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
		Me.Combo2.Location = New System.Drawing.Point(142, 20)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(101, 21)
		Me.Combo2.TabIndex = 17
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(6, 23)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(77, 13)
		Me.Label7.TabIndex = 23
		Me.Label7.Text = "Zahlungsweise"
		'
		'combo5
		'
		Me.combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.combo5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.combo5.FormattingEnabled = True
		Me.combo5.Items.AddRange(New Object() {"zahlen", "erhöhen Restschuld"})
		Me.combo5.Location = New System.Drawing.Point(142, 207)
		Me.combo5.Name = "combo5"
		Me.combo5.Size = New System.Drawing.Size(129, 21)
		Me.combo5.TabIndex = 24
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 209)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(128, 13)
		Me.Label14.TabIndex = 18
		Me.Label14.Text = "Zinsen bis Tilgungsbeginn"
		'
		'Zinsdatum
		'
		Me.Zinsdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Zinsdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Zinsdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zinsdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Zinsdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zinsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Zinsdatum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Zinsdatum.Location = New System.Drawing.Point(142, 179)
		Me.Zinsdatum.Name = "Zinsdatum"
		Me.Zinsdatum.Size = New System.Drawing.Size(102, 21)
		Me.Zinsdatum.TabIndex = 23
		Me.Zinsdatum.Tag = Nothing
		'
		'Tilgungsdatum
		'
		Me.Tilgungsdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Tilgungsdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Tilgungsdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Tilgungsdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Tilgungsdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Tilgungsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tilgungsdatum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Tilgungsdatum.Location = New System.Drawing.Point(141, 153)
		Me.Tilgungsdatum.Name = "Tilgungsdatum"
		Me.Tilgungsdatum.Size = New System.Drawing.Size(102, 21)
		Me.Tilgungsdatum.TabIndex = 22
		Me.Tilgungsdatum.Tag = Nothing
		'
		'Zahlungsdatum
		'
		Me.Zahlungsdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Zahlungsdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Zahlungsdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zahlungsdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Zahlungsdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zahlungsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Zahlungsdatum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Zahlungsdatum.Location = New System.Drawing.Point(142, 127)
		Me.Zahlungsdatum.Name = "Zahlungsdatum"
		Me.Zahlungsdatum.Size = New System.Drawing.Size(102, 21)
		Me.Zahlungsdatum.TabIndex = 21
		Me.Zahlungsdatum.Tag = Nothing
		'
		'Kreditdatum
		'
		Me.Kreditdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Kreditdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Kreditdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Kreditdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Kreditdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Kreditdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Kreditdatum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Kreditdatum.Location = New System.Drawing.Point(142, 100)
		Me.Kreditdatum.Name = "Kreditdatum"
		Me.Kreditdatum.Size = New System.Drawing.Size(102, 21)
		Me.Kreditdatum.TabIndex = 20
		Me.Kreditdatum.Tag = Nothing
		'
		'Combo4
		'
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Combo4.FormattingEnabled = True
		Me.Combo4.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
		Me.Combo4.Location = New System.Drawing.Point(142, 74)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.Size = New System.Drawing.Size(101, 21)
		Me.Combo4.TabIndex = 19
		'
		'Combo3
		'
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Combo3.FormattingEnabled = True
		Me.Combo3.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
		Me.Combo3.Location = New System.Drawing.Point(142, 47)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.Size = New System.Drawing.Size(101, 21)
		Me.Combo3.TabIndex = 18
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(8, 182)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(100, 13)
		Me.Label13.TabIndex = 8
		Me.Label13.Text = "1. Zinsverrechnung"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 156)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(120, 13)
		Me.Label12.TabIndex = 7
		Me.Label12.Text = "1. Tilgungsverrechnung"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 130)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(83, 13)
		Me.Label11.TabIndex = 6
		Me.Label11.Text = "1. Zahlungsrate"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 103)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(124, 13)
		Me.Label10.TabIndex = 5
		Me.Label10.Text = "Kreditauszahlungsdatum"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(6, 77)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(87, 13)
		Me.Label9.TabIndex = 4
		Me.Label9.Text = "Zinsverrechnung"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(6, 50)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(107, 13)
		Me.Label8.TabIndex = 3
		Me.Label8.Text = "Tilgungsverrechnung"
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.Zinsbindungsdatum)
		Me.GroupBox5.Controls.Add(Me.Zinsbindung)
		Me.GroupBox5.Controls.Add(Me.RadioButton5)
		Me.GroupBox5.Controls.Add(Me.RadioButton4)
		Me.GroupBox5.Controls.Add(Me.RadioButton3)
		Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox5.Location = New System.Drawing.Point(488, 264)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(177, 96)
		Me.GroupBox5.TabIndex = 6
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "Berechnen bis"
		'
		'Zinsbindungsdatum
		'
		Me.Zinsbindungsdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Zinsbindungsdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Zinsbindungsdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zinsbindungsdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Zinsbindungsdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zinsbindungsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Zinsbindungsdatum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Zinsbindungsdatum.Location = New System.Drawing.Point(68, 67)
		Me.Zinsbindungsdatum.Name = "Zinsbindungsdatum"
		Me.Zinsbindungsdatum.Size = New System.Drawing.Size(102, 21)
		Me.Zinsbindungsdatum.TabIndex = 16
		Me.Zinsbindungsdatum.Tag = Nothing
		'
		'Zinsbindung
		'
		Me.Zinsbindung.DataType = GetType(Double)
		Me.Zinsbindung.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
		Me.Zinsbindung.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zinsbindung.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
		Me.Zinsbindung.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Zinsbindung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Zinsbindung.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Zinsbindung.Location = New System.Drawing.Point(68, 43)
		Me.Zinsbindung.MaxLength = 3
		Me.Zinsbindung.Name = "Zinsbindung"
		Me.Zinsbindung.Size = New System.Drawing.Size(40, 21)
		Me.Zinsbindung.TabIndex = 14
		Me.Zinsbindung.Tag = Nothing
		Me.Zinsbindung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'RadioButton5
		'
		Me.RadioButton5.AutoSize = True
		Me.RadioButton5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadioButton5.Location = New System.Drawing.Point(8, 68)
		Me.RadioButton5.Name = "RadioButton5"
		Me.RadioButton5.Size = New System.Drawing.Size(56, 17)
		Me.RadioButton5.TabIndex = 15
		Me.RadioButton5.TabStop = True
		Me.RadioButton5.Text = "Datum"
		Me.RadioButton5.UseVisualStyleBackColor = True
		'
		'RadioButton4
		'
		Me.RadioButton4.AutoSize = True
		Me.RadioButton4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadioButton4.Location = New System.Drawing.Point(8, 43)
		Me.RadioButton4.Name = "RadioButton4"
		Me.RadioButton4.Size = New System.Drawing.Size(61, 17)
		Me.RadioButton4.TabIndex = 13
		Me.RadioButton4.TabStop = True
		Me.RadioButton4.Text = "Monate"
		Me.RadioButton4.UseVisualStyleBackColor = True
		'
		'RadioButton3
		'
		Me.RadioButton3.AutoSize = True
		Me.RadioButton3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadioButton3.Location = New System.Drawing.Point(8, 20)
		Me.RadioButton3.Name = "RadioButton3"
		Me.RadioButton3.Size = New System.Drawing.Size(104, 17)
		Me.RadioButton3.TabIndex = 12
		Me.RadioButton3.TabStop = True
		Me.RadioButton3.Text = "Bis Tilgungsende"
		Me.RadioButton3.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.RSchuld)
		Me.GroupBox3.Controls.Add(Me.Rate)
		Me.GroupBox3.Controls.Add(Me.Label25)
		Me.GroupBox3.Controls.Add(Me.Label24)
		Me.GroupBox3.Controls.Add(Me.Label23)
		Me.GroupBox3.Controls.Add(Me.RadioButton6)
		Me.GroupBox3.Controls.Add(Me.Tzins)
		Me.GroupBox3.Controls.Add(Me.RadioButton2)
		Me.GroupBox3.Controls.Add(Me.RadioButton1)
		Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox3.Location = New System.Drawing.Point(6, 171)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(293, 102)
		Me.GroupBox3.TabIndex = 2
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Tilgung"
		'
		'RSchuld
		'
		Me.RSchuld.DataType = GetType(Double)
		Me.RSchuld.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.RSchuld.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.RSchuld.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.RSchuld.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.RSchuld.EmptyAsNull = True
		Me.RSchuld.ErrorInfo.ShowErrorMessage = False
		Me.RSchuld.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RSchuld.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RSchuld.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.RSchuld.Location = New System.Drawing.Point(116, 73)
		Me.RSchuld.MaxLength = 3
		Me.RSchuld.Name = "RSchuld"
		Me.RSchuld.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 _
					Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
					Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
					Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
		Me.RSchuld.Size = New System.Drawing.Size(77, 21)
		Me.RSchuld.TabIndex = 11
		Me.RSchuld.Tag = Nothing
		Me.RSchuld.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Rate
		'
		Me.Rate.DataType = GetType(Double)
		Me.Rate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.Rate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Rate.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.Rate.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Rate.EmptyAsNull = True
		Me.Rate.ErrorInfo.ShowErrorMessage = False
		Me.Rate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Rate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Rate.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.Rate.Location = New System.Drawing.Point(116, 47)
		Me.Rate.MaxLength = 3
		Me.Rate.Name = "Rate"
		Me.Rate.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 _
					Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
					Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
					Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
		Me.Rate.Size = New System.Drawing.Size(77, 21)
		Me.Rate.TabIndex = 9
		Me.Rate.Tag = Nothing
		Me.Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(198, 78)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(13, 13)
		Me.Label25.TabIndex = 18
		Me.Label25.Text = "€"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(198, 51)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(13, 13)
		Me.Label24.TabIndex = 17
		Me.Label24.Text = "€"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(183, 23)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(18, 13)
		Me.Label23.TabIndex = 16
		Me.Label23.Text = "%"
		'
		'RadioButton6
		'
		Me.RadioButton6.AutoSize = True
		Me.RadioButton6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadioButton6.Location = New System.Drawing.Point(10, 75)
		Me.RadioButton6.Name = "RadioButton6"
		Me.RadioButton6.Size = New System.Drawing.Size(77, 17)
		Me.RadioButton6.TabIndex = 10
		Me.RadioButton6.TabStop = True
		Me.RadioButton6.Text = "Restschuld"
		Me.RadioButton6.UseVisualStyleBackColor = True
		'
		'Tzins
		'
		Me.Tzins.DataType = GetType(Double)
		Me.Tzins.EmptyAsNull = True
		Me.Tzins.ErrorInfo.ShowErrorMessage = False
		Me.Tzins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tzins.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Tzins.Location = New System.Drawing.Point(116, 20)
		Me.Tzins.MaxLength = 8
		Me.Tzins.Name = "Tzins"
		Me.Tzins.Size = New System.Drawing.Size(61, 21)
		Me.Tzins.TabIndex = 7
		Me.Tzins.Tag = Nothing
		Me.Tzins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'RadioButton2
		'
		Me.RadioButton2.AutoSize = True
		Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadioButton2.Location = New System.Drawing.Point(10, 48)
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.Size = New System.Drawing.Size(48, 17)
		Me.RadioButton2.TabIndex = 8
		Me.RadioButton2.TabStop = True
		Me.RadioButton2.Text = "Rate"
		Me.RadioButton2.UseVisualStyleBackColor = True
		'
		'RadioButton1
		'
		Me.RadioButton1.AutoSize = True
		Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadioButton1.Location = New System.Drawing.Point(10, 21)
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.Size = New System.Drawing.Size(59, 17)
		Me.RadioButton1.TabIndex = 6
		Me.RadioButton1.TabStop = True
		Me.RadioButton1.Text = "Tilgung"
		Me.RadioButton1.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.ComboW)
		Me.GroupBox1.Controls.Add(Me.ComboG)
		Me.GroupBox1.Controls.Add(Me.ComboD)
		Me.GroupBox1.Controls.Add(Me.CheckBox2)
		Me.GroupBox1.Controls.Add(Me.BeaG)
		Me.GroupBox1.Controls.Add(Me.Label34)
		Me.GroupBox1.Controls.Add(Me.CheckBox1)
		Me.GroupBox1.Controls.Add(Me.Label28)
		Me.GroupBox1.Controls.Add(Me.Darlehensbetrag)
		Me.GroupBox1.Controls.Add(Me.combo1)
		Me.GroupBox1.Controls.Add(Me.Disagio)
		Me.GroupBox1.Controls.Add(Me.zins)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(293, 159)
		Me.GroupBox1.TabIndex = 1
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Grunddaten"
		'
		'ComboW
		'
		Me.ComboW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboW.FormattingEnabled = True
		Me.ComboW.Items.AddRange(New Object() {"€", "$", "£", "kr", "¥", "₤", "₱", "₪", "R", "руб", "Rp", "元"})
		Me.ComboW.Location = New System.Drawing.Point(224, 47)
		Me.ComboW.Name = "ComboW"
		Me.ComboW.Size = New System.Drawing.Size(49, 21)
		Me.ComboW.TabIndex = 3
		'
		'ComboG
		'
		Me.ComboG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboG.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ComboG.FormattingEnabled = True
		Me.ComboG.Items.AddRange(New Object() {"%", "€"})
		Me.ComboG.Location = New System.Drawing.Point(175, 101)
		Me.ComboG.Name = "ComboG"
		Me.ComboG.Size = New System.Drawing.Size(37, 21)
		Me.ComboG.TabIndex = 8
		'
		'ComboD
		'
		Me.ComboD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ComboD.FormattingEnabled = True
		Me.ComboD.Items.AddRange(New Object() {"%", "€"})
		Me.ComboD.Location = New System.Drawing.Point(175, 74)
		Me.ComboD.Name = "ComboD"
		Me.ComboD.Size = New System.Drawing.Size(37, 21)
		Me.ComboD.TabIndex = 5
		'
		'CheckBox2
		'
		Me.CheckBox2.AutoSize = True
		Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox2.Location = New System.Drawing.Point(218, 103)
		Me.CheckBox2.Name = "CheckBox2"
		Me.CheckBox2.Size = New System.Drawing.Size(73, 17)
		Me.CheckBox2.TabIndex = 9
		Me.CheckBox2.Text = "Finanziert"
		Me.CheckBox2.UseVisualStyleBackColor = True
		'
		'BeaG
		'
		Me.BeaG.DataType = GetType(Double)
		Me.BeaG.EmptyAsNull = True
		Me.BeaG.ErrorInfo.ShowErrorMessage = False
		Me.BeaG.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BeaG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BeaG.Location = New System.Drawing.Point(116, 101)
		Me.BeaG.MaxLength = 8
		Me.BeaG.Name = "BeaG"
		Me.BeaG.Size = New System.Drawing.Size(52, 21)
		Me.BeaG.TabIndex = 7
		Me.BeaG.Tag = Nothing
		Me.BeaG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(6, 104)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(104, 13)
		Me.Label34.TabIndex = 20
		Me.Label34.Text = "Bearbeitungsgebühr"
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox1.Location = New System.Drawing.Point(218, 76)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(73, 17)
		Me.CheckBox1.TabIndex = 6
		Me.CheckBox1.Text = "Finanziert"
		Me.CheckBox1.UseVisualStyleBackColor = True
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(184, 131)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(18, 13)
		Me.Label28.TabIndex = 19
		Me.Label28.Text = "%"
		'
		'Darlehensbetrag
		'
		Me.Darlehensbetrag.DataType = GetType(Double)
		Me.Darlehensbetrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.Darlehensbetrag.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Darlehensbetrag.EmptyAsNull = True
		Me.Darlehensbetrag.ErrorInfo.ShowErrorMessage = False
		Me.Darlehensbetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Darlehensbetrag.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Darlehensbetrag.Location = New System.Drawing.Point(116, 47)
		Me.Darlehensbetrag.MaxLength = 8
		Me.Darlehensbetrag.Name = "Darlehensbetrag"
		Me.Darlehensbetrag.Size = New System.Drawing.Size(102, 21)
		Me.Darlehensbetrag.TabIndex = 2
		Me.Darlehensbetrag.Tag = Nothing
		Me.Darlehensbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'combo1
		'
		Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.combo1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.combo1.FormattingEnabled = True
		Me.combo1.Items.AddRange(New Object() {"Annuitätendarlehen", "Tilgungsdarlehen", "Festdarlehen"})
		Me.combo1.Location = New System.Drawing.Point(116, 20)
		Me.combo1.Name = "combo1"
		Me.combo1.Size = New System.Drawing.Size(130, 21)
		Me.combo1.TabIndex = 1
		'
		'Disagio
		'
		Me.Disagio.DataType = GetType(Double)
		Me.Disagio.EmptyAsNull = True
		Me.Disagio.ErrorInfo.ShowErrorMessage = False
		Me.Disagio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Disagio.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Disagio.Location = New System.Drawing.Point(116, 75)
		Me.Disagio.MaxLength = 8
		Me.Disagio.Name = "Disagio"
		Me.Disagio.Size = New System.Drawing.Size(52, 21)
		Me.Disagio.TabIndex = 4
		Me.Disagio.Tag = Nothing
		Me.Disagio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'zins
		'
		Me.zins.DataType = GetType(Double)
		Me.zins.EmptyAsNull = True
		Me.zins.ErrorInfo.ShowErrorMessage = False
		Me.zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.zins.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zins.Location = New System.Drawing.Point(116, 128)
		Me.zins.MaxLength = 8
		Me.zins.Name = "zins"
		Me.zins.Size = New System.Drawing.Size(61, 21)
		Me.zins.TabIndex = 10
		Me.zins.Tag = Nothing
		Me.zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(6, 158)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(0, 13)
		Me.Label6.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(6, 130)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(26, 13)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "Zins"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 77)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(41, 13)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Disagio"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 50)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(87, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Darlehensbetrag"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(6, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(69, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Darlehensart"
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.fgstilg)
		Me.TabPage2.Location = New System.Drawing.Point(4, 23)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(674, 375)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Sondertilgungen"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'fgstilg
		'
		Me.fgstilg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgstilg.ColumnInfo = resources.GetString("fgstilg.ColumnInfo")
		Me.fgstilg.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgstilg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgstilg.Location = New System.Drawing.Point(6, 6)
		Me.fgstilg.Name = "fgstilg"
		Me.fgstilg.Rows.DefaultSize = 17
		Me.fgstilg.Size = New System.Drawing.Size(543, 306)
		Me.fgstilg.StyleInfo = resources.GetString("fgstilg.StyleInfo")
		Me.fgstilg.TabIndex = 1
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.GroupBox15)
		Me.TabPage3.Controls.Add(Me.check3)
		Me.TabPage3.Controls.Add(Me.GroupBox14)
		Me.TabPage3.Controls.Add(Me.fgzins)
		Me.TabPage3.Location = New System.Drawing.Point(4, 23)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(674, 375)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Zinssätze"
		Me.TabPage3.UseVisualStyleBackColor = True
		'
		'GroupBox15
		'
		Me.GroupBox15.Controls.Add(Me.combo11)
		Me.GroupBox15.Controls.Add(Me.Label47)
		Me.GroupBox15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox15.Location = New System.Drawing.Point(6, 6)
		Me.GroupBox15.Name = "GroupBox15"
		Me.GroupBox15.Size = New System.Drawing.Size(547, 60)
		Me.GroupBox15.TabIndex = 1
		Me.GroupBox15.TabStop = False
		Me.GroupBox15.Text = "Raten nach Zinssatzänderungen"
		'
		'combo11
		'
		Me.combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.combo11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.combo11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.combo11.FormattingEnabled = True
		Me.combo11.Items.AddRange(New Object() {"keine Anpassung", "neue Rate = Darlehensbetrag * (neuer Zins + anfängliche Tilgung) / (12 * 100)", "neue Rate = alte Rate + Restschuld * (neuer Zins - alter Zins) / (12 * 100)"})
		Me.combo11.Location = New System.Drawing.Point(122, 19)
		Me.combo11.Name = "combo11"
		Me.combo11.Size = New System.Drawing.Size(417, 21)
		Me.combo11.TabIndex = 3
		'
		'Label47
		'
		Me.Label47.AutoSize = True
		Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label47.Location = New System.Drawing.Point(12, 22)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(85, 13)
		Me.Label47.TabIndex = 4
		Me.Label47.Text = "Raten anpassen"
		'
		'check3
		'
		Me.check3.AutoSize = True
		Me.check3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.check3.Location = New System.Drawing.Point(263, 81)
		Me.check3.Name = "check3"
		Me.check3.Size = New System.Drawing.Size(126, 17)
		Me.check3.TabIndex = 3
		Me.check3.Text = "Bereitstellungszinsen"
		Me.check3.UseVisualStyleBackColor = True
		'
		'GroupBox14
		'
		Me.GroupBox14.Controls.Add(Me.B_Zinsbeginn)
		Me.GroupBox14.Controls.Add(Me.Label53)
		Me.GroupBox14.Controls.Add(Me.B_Zinsdatum)
		Me.GroupBox14.Controls.Add(Me.Label51)
		Me.GroupBox14.Controls.Add(Me.Combo13)
		Me.GroupBox14.Controls.Add(Me.Label50)
		Me.GroupBox14.Controls.Add(Me.Label49)
		Me.GroupBox14.Controls.Add(Me.B_Zins)
		Me.GroupBox14.Controls.Add(Me.combo12)
		Me.GroupBox14.Controls.Add(Me.Label48)
		Me.GroupBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox14.Location = New System.Drawing.Point(262, 104)
		Me.GroupBox14.Name = "GroupBox14"
		Me.GroupBox14.Size = New System.Drawing.Size(291, 138)
		Me.GroupBox14.TabIndex = 4
		Me.GroupBox14.TabStop = False
		Me.GroupBox14.Text = "Bereitstellungszinsen"
		'
		'B_Zinsbeginn
		'
		Me.B_Zinsbeginn.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.B_Zinsbeginn.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.B_Zinsbeginn.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.B_Zinsbeginn.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.B_Zinsbeginn.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.B_Zinsbeginn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.B_Zinsbeginn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.B_Zinsbeginn.Location = New System.Drawing.Point(119, 51)
		Me.B_Zinsbeginn.Name = "B_Zinsbeginn"
		Me.B_Zinsbeginn.Size = New System.Drawing.Size(102, 21)
		Me.B_Zinsbeginn.TabIndex = 7
		Me.B_Zinsbeginn.Tag = Nothing
		'
		'Label53
		'
		Me.Label53.AutoSize = True
		Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label53.Location = New System.Drawing.Point(5, 54)
		Me.Label53.Name = "Label53"
		Me.Label53.Size = New System.Drawing.Size(96, 13)
		Me.Label53.TabIndex = 34
		Me.Label53.Text = "Verzinsungsbeginn"
		'
		'B_Zinsdatum
		'
		Me.B_Zinsdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.B_Zinsdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.B_Zinsdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.B_Zinsdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.B_Zinsdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.B_Zinsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.B_Zinsdatum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.B_Zinsdatum.Location = New System.Drawing.Point(119, 105)
		Me.B_Zinsdatum.Name = "B_Zinsdatum"
		Me.B_Zinsdatum.Size = New System.Drawing.Size(102, 21)
		Me.B_Zinsdatum.TabIndex = 9
		Me.B_Zinsdatum.Tag = Nothing
		'
		'Label51
		'
		Me.Label51.AutoSize = True
		Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label51.Location = New System.Drawing.Point(6, 108)
		Me.Label51.Name = "Label51"
		Me.Label51.Size = New System.Drawing.Size(81, 13)
		Me.Label51.TabIndex = 30
		Me.Label51.Text = "1. Verrechnung"
		'
		'Combo13
		'
		Me.Combo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Combo13.FormattingEnabled = True
		Me.Combo13.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
		Me.Combo13.Location = New System.Drawing.Point(119, 78)
		Me.Combo13.Name = "Combo13"
		Me.Combo13.Size = New System.Drawing.Size(101, 21)
		Me.Combo13.TabIndex = 8
		'
		'Label50
		'
		Me.Label50.AutoSize = True
		Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label50.Location = New System.Drawing.Point(5, 81)
		Me.Label50.Name = "Label50"
		Me.Label50.Size = New System.Drawing.Size(68, 13)
		Me.Label50.TabIndex = 28
		Me.Label50.Text = "Verrechnung"
		'
		'Label49
		'
		Me.Label49.AutoSize = True
		Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label49.Location = New System.Drawing.Point(235, 27)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(18, 13)
		Me.Label49.TabIndex = 27
		Me.Label49.Text = "%"
		'
		'B_Zins
		'
		Me.B_Zins.DataType = GetType(Double)
		Me.B_Zins.EmptyAsNull = True
		Me.B_Zins.ErrorInfo.ShowErrorMessage = False
		Me.B_Zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.B_Zins.ForeColor = System.Drawing.SystemColors.ControlText
		Me.B_Zins.Location = New System.Drawing.Point(167, 24)
		Me.B_Zins.MaxLength = 8
		Me.B_Zins.Name = "B_Zins"
		Me.B_Zins.Size = New System.Drawing.Size(61, 21)
		Me.B_Zins.TabIndex = 5
		Me.B_Zins.Tag = Nothing
		Me.B_Zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'combo12
		'
		Me.combo12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.combo12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.combo12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.combo12.FormattingEnabled = True
		Me.combo12.Items.AddRange(New Object() {"p.a.", "p.m."})
		Me.combo12.Location = New System.Drawing.Point(119, 24)
		Me.combo12.Name = "combo12"
		Me.combo12.Size = New System.Drawing.Size(42, 21)
		Me.combo12.TabIndex = 4
		'
		'Label48
		'
		Me.Label48.AutoSize = True
		Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label48.Location = New System.Drawing.Point(6, 27)
		Me.Label48.Name = "Label48"
		Me.Label48.Size = New System.Drawing.Size(107, 13)
		Me.Label48.TabIndex = 24
		Me.Label48.Text = "Bereitstellungszinsen"
		'
		'fgzins
		'
		Me.fgzins.ColumnInfo = resources.GetString("fgzins.ColumnInfo")
		Me.fgzins.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgzins.Location = New System.Drawing.Point(6, 81)
		Me.fgzins.Name = "fgzins"
		Me.fgzins.Rows.DefaultSize = 17
		Me.fgzins.Size = New System.Drawing.Size(212, 288)
		Me.fgzins.StyleInfo = resources.GetString("fgzins.StyleInfo")
		Me.fgzins.TabIndex = 2
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(Me.fggebühr)
		Me.TabPage4.Location = New System.Drawing.Point(4, 23)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(674, 375)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "Gebühren"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'fggebühr
		'
		Me.fggebühr.ColumnInfo = resources.GetString("fggebühr.ColumnInfo")
		Me.fggebühr.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fggebühr.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fggebühr.Location = New System.Drawing.Point(6, 6)
		Me.fggebühr.Name = "fggebühr"
		Me.fggebühr.Rows.DefaultSize = 17
		Me.fggebühr.Size = New System.Drawing.Size(558, 312)
		Me.fggebühr.StyleInfo = resources.GetString("fggebühr.StyleInfo")
		Me.fggebühr.TabIndex = 2
		'
		'TabPage5
		'
		Me.TabPage5.Controls.Add(Me.fgrate)
		Me.TabPage5.Location = New System.Drawing.Point(4, 23)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage5.Size = New System.Drawing.Size(674, 375)
		Me.TabPage5.TabIndex = 4
		Me.TabPage5.Text = "Ratenänderung"
		Me.TabPage5.UseVisualStyleBackColor = True
		'
		'fgrate
		'
		Me.fgrate.ColumnInfo = resources.GetString("fgrate.ColumnInfo")
		Me.fgrate.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgrate.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgrate.Location = New System.Drawing.Point(6, 6)
		Me.fgrate.Name = "fgrate"
		Me.fgrate.Rows.DefaultSize = 17
		Me.fgrate.Size = New System.Drawing.Size(579, 308)
		Me.fgrate.StyleInfo = resources.GetString("fgrate.StyleInfo")
		Me.fgrate.TabIndex = 3
		'
		'TabPage6
		'
		Me.TabPage6.Controls.Add(Me.GroupBox13)
		Me.TabPage6.Controls.Add(Me.fgAusz)
		Me.TabPage6.Controls.Add(Me.check1)
		Me.TabPage6.Location = New System.Drawing.Point(4, 23)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage6.Size = New System.Drawing.Size(674, 375)
		Me.TabPage6.TabIndex = 5
		Me.TabPage6.Text = "Teilauszahlungen"
		Me.TabPage6.UseVisualStyleBackColor = True
		'
		'GroupBox13
		'
		Me.GroupBox13.Controls.Add(Me.Label46)
		Me.GroupBox13.Controls.Add(Me.Label45)
		Me.GroupBox13.Controls.Add(Me.Label44)
		Me.GroupBox13.Controls.Add(Me.TA6)
		Me.GroupBox13.Controls.Add(Me.Label43)
		Me.GroupBox13.Controls.Add(Me.TA5)
		Me.GroupBox13.Controls.Add(Me.Label42)
		Me.GroupBox13.Controls.Add(Me.TA4)
		Me.GroupBox13.Controls.Add(Me.Label41)
		Me.GroupBox13.Controls.Add(Me.TA3)
		Me.GroupBox13.Controls.Add(Me.Label40)
		Me.GroupBox13.Controls.Add(Me.TA2)
		Me.GroupBox13.Controls.Add(Me.Label39)
		Me.GroupBox13.Controls.Add(Me.TA1)
		Me.GroupBox13.Controls.Add(Me.Label38)
		Me.GroupBox13.Controls.Add(Me.Label37)
		Me.GroupBox13.Controls.Add(Me.Label36)
		Me.GroupBox13.Controls.Add(Me.Label35)
		Me.GroupBox13.Controls.Add(Me.Label33)
		Me.GroupBox13.Controls.Add(Me.Label27)
		Me.GroupBox13.Location = New System.Drawing.Point(257, 20)
		Me.GroupBox13.Name = "GroupBox13"
		Me.GroupBox13.Size = New System.Drawing.Size(261, 226)
		Me.GroupBox13.TabIndex = 2
		Me.GroupBox13.TabStop = False
		'
		'Label46
		'
		Me.Label46.AutoSize = True
		Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label46.Location = New System.Drawing.Point(130, 100)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(111, 13)
		Me.Label46.TabIndex = 31
		Me.Label46.Text = "============="
		'
		'Label45
		'
		Me.Label45.AutoSize = True
		Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label45.Location = New System.Drawing.Point(130, 167)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(111, 13)
		Me.Label45.TabIndex = 30
		Me.Label45.Text = "============="
		'
		'Label44
		'
		Me.Label44.AutoSize = True
		Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label44.Location = New System.Drawing.Point(241, 186)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(13, 13)
		Me.Label44.TabIndex = 29
		Me.Label44.Text = "€"
		'
		'TA6
		'
		Me.TA6.DataType = GetType(Double)
		Me.TA6.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.TA6.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.TA6.EmptyAsNull = True
		Me.TA6.ErrorInfo.ShowErrorMessage = False
		Me.TA6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TA6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TA6.Location = New System.Drawing.Point(133, 183)
		Me.TA6.MaxLength = 8
		Me.TA6.Name = "TA6"
		Me.TA6.ReadOnly = True
		Me.TA6.Size = New System.Drawing.Size(102, 21)
		Me.TA6.TabIndex = 28
		Me.TA6.Tag = Nothing
		Me.TA6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label43
		'
		Me.Label43.AutoSize = True
		Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.Location = New System.Drawing.Point(241, 146)
		Me.Label43.Name = "Label43"
		Me.Label43.Size = New System.Drawing.Size(13, 13)
		Me.Label43.TabIndex = 27
		Me.Label43.Text = "€"
		'
		'TA5
		'
		Me.TA5.DataType = GetType(Double)
		Me.TA5.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.TA5.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.TA5.EmptyAsNull = True
		Me.TA5.ErrorInfo.ShowErrorMessage = False
		Me.TA5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TA5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TA5.Location = New System.Drawing.Point(133, 143)
		Me.TA5.MaxLength = 8
		Me.TA5.Name = "TA5"
		Me.TA5.ReadOnly = True
		Me.TA5.Size = New System.Drawing.Size(102, 21)
		Me.TA5.TabIndex = 26
		Me.TA5.Tag = Nothing
		Me.TA5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label42
		'
		Me.Label42.AutoSize = True
		Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(241, 119)
		Me.Label42.Name = "Label42"
		Me.Label42.Size = New System.Drawing.Size(13, 13)
		Me.Label42.TabIndex = 25
		Me.Label42.Text = "€"
		'
		'TA4
		'
		Me.TA4.DataType = GetType(Double)
		Me.TA4.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.TA4.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.TA4.EmptyAsNull = True
		Me.TA4.ErrorInfo.ShowErrorMessage = False
		Me.TA4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TA4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TA4.Location = New System.Drawing.Point(133, 116)
		Me.TA4.MaxLength = 8
		Me.TA4.Name = "TA4"
		Me.TA4.ReadOnly = True
		Me.TA4.Size = New System.Drawing.Size(102, 21)
		Me.TA4.TabIndex = 24
		Me.TA4.Tag = Nothing
		Me.TA4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label41
		'
		Me.Label41.AutoSize = True
		Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(241, 79)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(13, 13)
		Me.Label41.TabIndex = 23
		Me.Label41.Text = "€"
		'
		'TA3
		'
		Me.TA3.DataType = GetType(Double)
		Me.TA3.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.TA3.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.TA3.EmptyAsNull = True
		Me.TA3.ErrorInfo.ShowErrorMessage = False
		Me.TA3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TA3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TA3.Location = New System.Drawing.Point(133, 76)
		Me.TA3.MaxLength = 8
		Me.TA3.Name = "TA3"
		Me.TA3.ReadOnly = True
		Me.TA3.Size = New System.Drawing.Size(102, 21)
		Me.TA3.TabIndex = 22
		Me.TA3.Tag = Nothing
		Me.TA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label40
		'
		Me.Label40.AutoSize = True
		Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(241, 52)
		Me.Label40.Name = "Label40"
		Me.Label40.Size = New System.Drawing.Size(13, 13)
		Me.Label40.TabIndex = 21
		Me.Label40.Text = "€"
		'
		'TA2
		'
		Me.TA2.DataType = GetType(Double)
		Me.TA2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.TA2.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.TA2.EmptyAsNull = True
		Me.TA2.ErrorInfo.ShowErrorMessage = False
		Me.TA2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TA2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TA2.Location = New System.Drawing.Point(133, 49)
		Me.TA2.MaxLength = 8
		Me.TA2.Name = "TA2"
		Me.TA2.ReadOnly = True
		Me.TA2.Size = New System.Drawing.Size(102, 21)
		Me.TA2.TabIndex = 20
		Me.TA2.Tag = Nothing
		Me.TA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label39
		'
		Me.Label39.AutoSize = True
		Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(241, 25)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(13, 13)
		Me.Label39.TabIndex = 19
		Me.Label39.Text = "€"
		'
		'TA1
		'
		Me.TA1.DataType = GetType(Double)
		Me.TA1.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.TA1.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.TA1.EmptyAsNull = True
		Me.TA1.ErrorInfo.ShowErrorMessage = False
		Me.TA1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TA1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TA1.Location = New System.Drawing.Point(133, 22)
		Me.TA1.MaxLength = 8
		Me.TA1.Name = "TA1"
		Me.TA1.ReadOnly = True
		Me.TA1.Size = New System.Drawing.Size(102, 21)
		Me.TA1.TabIndex = 18
		Me.TA1.Tag = Nothing
		Me.TA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label38
		'
		Me.Label38.AutoSize = True
		Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(6, 184)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(51, 13)
		Me.Label38.TabIndex = 7
		Me.Label38.Text = "Differenz"
		'
		'Label37
		'
		Me.Label37.AutoSize = True
		Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(6, 146)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(126, 13)
		Me.Label37.TabIndex = 6
		Me.Label37.Text = "Summe Teilauszahlungen"
		'
		'Label36
		'
		Me.Label36.AutoSize = True
		Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(6, 121)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(110, 13)
		Me.Label36.TabIndex = 5
		Me.Label36.Text = "= Auszahlungsbetrag"
		'
		'Label35
		'
		Me.Label35.AutoSize = True
		Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(6, 79)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(119, 13)
		Me.Label35.TabIndex = 4
		Me.Label35.Text = "./. Bearbeitungsgebühr"
		'
		'Label33
		'
		Me.Label33.AutoSize = True
		Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(6, 52)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(56, 13)
		Me.Label33.TabIndex = 3
		Me.Label33.Text = "./. Disagio"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(6, 25)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(87, 13)
		Me.Label27.TabIndex = 2
		Me.Label27.Text = "Darlehensbetrag"
		'
		'fgAusz
		'
		Me.fgAusz.ColumnInfo = resources.GetString("fgAusz.ColumnInfo")
		Me.fgAusz.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgAusz.Location = New System.Drawing.Point(6, 29)
		Me.fgAusz.Name = "fgAusz"
		Me.fgAusz.Rows.DefaultSize = 17
		Me.fgAusz.Size = New System.Drawing.Size(245, 340)
		Me.fgAusz.StyleInfo = resources.GetString("fgAusz.StyleInfo")
		Me.fgAusz.TabIndex = 1
		'
		'check1
		'
		Me.check1.AutoSize = True
		Me.check1.Location = New System.Drawing.Point(6, 6)
		Me.check1.Name = "check1"
		Me.check1.Size = New System.Drawing.Size(225, 17)
		Me.check1.TabIndex = 0
		Me.check1.Text = "Disagio auf die Teilauszahlungen verteilen"
		Me.check1.UseVisualStyleBackColor = True
		'
		'TabPage7
		'
		Me.TabPage7.Controls.Add(Me.GroupBox8)
		Me.TabPage7.Location = New System.Drawing.Point(4, 23)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage7.Size = New System.Drawing.Size(674, 375)
		Me.TabPage7.TabIndex = 6
		Me.TabPage7.Text = "Kreditablösung"
		Me.TabPage7.UseVisualStyleBackColor = True
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.GroupBox12)
		Me.GroupBox8.Controls.Add(Me.Combo9)
		Me.GroupBox8.Controls.Add(Me.Label21)
		Me.GroupBox8.Controls.Add(Me.GroupBox9)
		Me.GroupBox8.Controls.Add(Me.Combo8)
		Me.GroupBox8.Controls.Add(Me.Label19)
		Me.GroupBox8.Controls.Add(Me.VerwKost)
		Me.GroupBox8.Controls.Add(Me.Label20)
		Me.GroupBox8.Controls.Add(Me.Label17)
		Me.GroupBox8.Controls.Add(Me.BebGeb)
		Me.GroupBox8.Controls.Add(Me.Label18)
		Me.GroupBox8.Controls.Add(Me.Label15)
		Me.GroupBox8.Controls.Add(Me.RZins)
		Me.GroupBox8.Controls.Add(Me.Label16)
		Me.GroupBox8.Controls.Add(Me.Ablösetermin)
		Me.GroupBox8.Controls.Add(Me.Label5)
		Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(613, 363)
		Me.GroupBox8.TabIndex = 0
		Me.GroupBox8.TabStop = False
		'
		'GroupBox12
		'
		Me.GroupBox12.Controls.Add(Me.Button4)
		Me.GroupBox12.Controls.Add(Me.Button2)
		Me.GroupBox12.Controls.Add(Me.Button1)
		Me.GroupBox12.Controls.Add(Me.Button3)
		Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox12.Location = New System.Drawing.Point(8, 189)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Size = New System.Drawing.Size(332, 168)
		Me.GroupBox12.TabIndex = 35
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "Internet - Links:  Rendite - Quellen"
		'
		'Button4
		'
		Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button4.Location = New System.Drawing.Point(9, 112)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(307, 23)
		Me.Button4.TabIndex = 3
		Me.Button4.Text = "Bundesbank: Rendite Hypothekenpfandbriefe"
		Me.Button4.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button2.Location = New System.Drawing.Point(9, 83)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(307, 23)
		Me.Button2.TabIndex = 2
		Me.Button2.Text = "Bundesbank: Rendite Tagesgeld"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'Button1
		'
		Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Location = New System.Drawing.Point(9, 25)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(307, 23)
		Me.Button1.TabIndex = 0
		Me.Button1.Text = "FAZ : Hypothekenpfandbriefrenditen"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Button3
		'
		Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button3.Location = New System.Drawing.Point(9, 54)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(307, 23)
		Me.Button3.TabIndex = 1
		Me.Button3.Text = "Verband deutscher Pfandbriefbanken : PEX - Renditen"
		Me.Button3.UseVisualStyleBackColor = True
		'
		'Combo9
		'
		Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Combo9.FormattingEnabled = True
		Me.Combo9.Items.AddRange(New Object() {"Vorzeitige Ablösung eines Darlehens", "Nichtabnahme eines Darlehens", "Disagioerstattung"})
		Me.Combo9.Location = New System.Drawing.Point(115, 20)
		Me.Combo9.Name = "Combo9"
		Me.Combo9.Size = New System.Drawing.Size(226, 21)
		Me.Combo9.TabIndex = 21
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(6, 24)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(64, 13)
		Me.Label21.TabIndex = 34
		Me.Label21.Text = "Sachverhalt"
		'
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.fgWZins)
		Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox9.Location = New System.Drawing.Point(360, 20)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(247, 337)
		Me.GroupBox9.TabIndex = 33
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "Rendite von Hypothekenpfandbriefen"
		'
		'fgWZins
		'
		Me.fgWZins.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgWZins.ColumnInfo = resources.GetString("fgWZins.ColumnInfo")
		Me.fgWZins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgWZins.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgWZins.Location = New System.Drawing.Point(6, 28)
		Me.fgWZins.Name = "fgWZins"
		Me.fgWZins.Rows.Count = 13
		Me.fgWZins.Rows.DefaultSize = 18
		Me.fgWZins.Size = New System.Drawing.Size(234, 264)
		Me.fgWZins.StyleInfo = resources.GetString("fgWZins.StyleInfo")
		Me.fgWZins.TabIndex = 27
		'
		'Combo8
		'
		Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Combo8.FormattingEnabled = True
		Me.Combo8.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
		Me.Combo8.Location = New System.Drawing.Point(201, 128)
		Me.Combo8.Name = "Combo8"
		Me.Combo8.Size = New System.Drawing.Size(101, 21)
		Me.Combo8.TabIndex = 26
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(182, 103)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(13, 13)
		Me.Label19.TabIndex = 31
		Me.Label19.Text = "€"
		'
		'VerwKost
		'
		Me.VerwKost.DataType = GetType(Double)
		Me.VerwKost.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.VerwKost.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.VerwKost.EmptyAsNull = True
		Me.VerwKost.ErrorInfo.ShowErrorMessage = False
		Me.VerwKost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.VerwKost.ForeColor = System.Drawing.SystemColors.ControlText
		Me.VerwKost.Location = New System.Drawing.Point(115, 128)
		Me.VerwKost.MaxLength = 8
		Me.VerwKost.Name = "VerwKost"
		Me.VerwKost.Size = New System.Drawing.Size(61, 21)
		Me.VerwKost.TabIndex = 25
		Me.VerwKost.Tag = Nothing
		Me.VerwKost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(5, 132)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(98, 13)
		Me.Label20.TabIndex = 29
		Me.Label20.Text = "Verwaltungskosten"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(182, 131)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(13, 13)
		Me.Label17.TabIndex = 28
		Me.Label17.Text = "€"
		'
		'BebGeb
		'
		Me.BebGeb.DataType = GetType(Double)
		Me.BebGeb.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
		Me.BebGeb.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.BebGeb.EmptyAsNull = True
		Me.BebGeb.ErrorInfo.ShowErrorMessage = False
		Me.BebGeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BebGeb.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BebGeb.Location = New System.Drawing.Point(115, 101)
		Me.BebGeb.MaxLength = 8
		Me.BebGeb.Name = "BebGeb"
		Me.BebGeb.Size = New System.Drawing.Size(61, 21)
		Me.BebGeb.TabIndex = 24
		Me.BebGeb.Tag = Nothing
		Me.BebGeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(5, 105)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(104, 13)
		Me.Label18.TabIndex = 26
		Me.Label18.Text = "Bearbeitungsgebühr"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(182, 77)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(18, 13)
		Me.Label15.TabIndex = 25
		Me.Label15.Text = "%"
		'
		'RZins
		'
		Me.RZins.DataType = GetType(Double)
		Me.RZins.EmptyAsNull = True
		Me.RZins.ErrorInfo.ShowErrorMessage = False
		Me.RZins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RZins.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RZins.Location = New System.Drawing.Point(115, 74)
		Me.RZins.MaxLength = 8
		Me.RZins.Name = "RZins"
		Me.RZins.Size = New System.Drawing.Size(61, 21)
		Me.RZins.TabIndex = 23
		Me.RZins.Tag = Nothing
		Me.RZins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(6, 78)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(66, 13)
		Me.Label16.TabIndex = 23
		Me.Label16.Text = "Risikoprämie"
		'
		'Ablösetermin
		'
		Me.Ablösetermin.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
		Me.Ablösetermin.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Ablösetermin.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Ablösetermin.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Ablösetermin.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
					Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
		Me.Ablösetermin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Ablösetermin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Ablösetermin.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
		Me.Ablösetermin.Location = New System.Drawing.Point(115, 47)
		Me.Ablösetermin.Name = "Ablösetermin"
		Me.Ablösetermin.Size = New System.Drawing.Size(102, 21)
		Me.Ablösetermin.TabIndex = 22
		Me.Ablösetermin.Tag = Nothing
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(5, 51)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(69, 13)
		Me.Label5.TabIndex = 21
		Me.Label5.Text = "Ablösetermin"
		'
		'TabPage8
		'
		Me.TabPage8.Controls.Add(Me.GroupBox10)
		Me.TabPage8.Location = New System.Drawing.Point(4, 23)
		Me.TabPage8.Name = "TabPage8"
		Me.TabPage8.Size = New System.Drawing.Size(674, 375)
		Me.TabPage8.TabIndex = 7
		Me.TabPage8.Text = "Steuern"
		Me.TabPage8.UseVisualStyleBackColor = True
		'
		'GroupBox10
		'
		Me.GroupBox10.Controls.Add(Me.GroupBox11)
		Me.GroupBox10.Controls.Add(Me.Label30)
		Me.GroupBox10.Controls.Add(Me.KProz)
		Me.GroupBox10.Controls.Add(Me.Label31)
		Me.GroupBox10.Controls.Add(Me.combo10)
		Me.GroupBox10.Controls.Add(Me.Label22)
		Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(407, 347)
		Me.GroupBox10.TabIndex = 0
		Me.GroupBox10.TabStop = False
		'
		'GroupBox11
		'
		Me.GroupBox11.Controls.Add(Me.fgSteu)
		Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox11.Location = New System.Drawing.Point(13, 88)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Size = New System.Drawing.Size(368, 253)
		Me.GroupBox11.TabIndex = 29
		Me.GroupBox11.TabStop = False
		Me.GroupBox11.Text = "Steuersätze"
		'
		'fgSteu
		'
		Me.fgSteu.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgSteu.ColumnInfo = resources.GetString("fgSteu.ColumnInfo")
		Me.fgSteu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgSteu.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgSteu.Location = New System.Drawing.Point(6, 20)
		Me.fgSteu.Name = "fgSteu"
		Me.fgSteu.Rows.Count = 11
		Me.fgSteu.Rows.DefaultSize = 18
		Me.fgSteu.Size = New System.Drawing.Size(301, 206)
		Me.fgSteu.StyleInfo = resources.GetString("fgSteu.StyleInfo")
		Me.fgSteu.TabIndex = 26
		'
		'Label30
		'
		Me.Label30.AutoSize = True
		Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(278, 49)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(18, 13)
		Me.Label30.TabIndex = 28
		Me.Label30.Text = "%"
		'
		'KProz
		'
		Me.KProz.DataType = GetType(Double)
		Me.KProz.EmptyAsNull = True
		Me.KProz.ErrorInfo.ShowErrorMessage = False
		Me.KProz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KProz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.KProz.Location = New System.Drawing.Point(211, 46)
		Me.KProz.MaxLength = 8
		Me.KProz.Name = "KProz"
		Me.KProz.Size = New System.Drawing.Size(61, 21)
		Me.KProz.TabIndex = 25
		Me.KProz.Tag = Nothing
		Me.KProz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(10, 49)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(120, 13)
		Me.Label31.TabIndex = 26
		Me.Label31.Text = "steuerlicher Kreditanteil"
		'
		'combo10
		'
		Me.combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.combo10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.combo10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.combo10.FormattingEnabled = True
		Me.combo10.Items.AddRange(New Object() {"Überschuss", "Bestandsvergleich"})
		Me.combo10.Location = New System.Drawing.Point(211, 19)
		Me.combo10.Name = "combo10"
		Me.combo10.Size = New System.Drawing.Size(170, 21)
		Me.combo10.TabIndex = 24
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(10, 22)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(90, 13)
		Me.Label22.TabIndex = 25
		Me.Label22.Text = "Gewinnermittlung"
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "ARW02DN.ico")
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.fgSt)
		Me.GroupBox2.Controls.Add(Me.fgS)
		Me.GroupBox2.Controls.Add(Me.fgBarwerttableau)
		Me.GroupBox2.Controls.Add(Me.fgEfftableau)
		Me.GroupBox2.Controls.Add(Me.fgRAP)
		Me.GroupBox2.Controls.Add(Me.fgDis)
		Me.GroupBox2.Controls.Add(Me.fgV)
		Me.GroupBox2.Controls.Add(Me.fgD)
		Me.GroupBox2.Controls.Add(Me.Combo6)
		Me.GroupBox2.Controls.Add(Me.fggestilgplan)
		Me.GroupBox2.Controls.Add(Me.fg)
		Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.HelpProvider1.SetHelpNavigator(Me.GroupBox2, System.Windows.Forms.HelpNavigator.TableOfContents)
		Me.GroupBox2.Location = New System.Drawing.Point(12, 462)
		Me.GroupBox2.Name = "GroupBox2"
		Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
		Me.GroupBox2.Size = New System.Drawing.Size(966, 217)
		Me.GroupBox2.TabIndex = 77
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Tabelle"
		'
		'fgSt
		'
		Me.fgSt.AllowEditing = False
		Me.fgSt.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgSt.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgSt.ColumnInfo = resources.GetString("fgSt.ColumnInfo")
		Me.fgSt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgSt.Location = New System.Drawing.Point(10000, 10000)
		Me.fgSt.Name = "fgSt"
		Me.fgSt.Rows.DefaultSize = 15
		Me.fgSt.Size = New System.Drawing.Size(663, 187)
		Me.fgSt.StyleInfo = resources.GetString("fgSt.StyleInfo")
		Me.fgSt.TabIndex = 44
		'
		'fgS
		'
		Me.fgS.AllowAddNew = True
		Me.fgS.AllowEditing = False
		Me.fgS.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgS.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgS.ColumnInfo = resources.GetString("fgS.ColumnInfo")
		Me.fgS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgS.Location = New System.Drawing.Point(10000, 35)
		Me.fgS.Name = "fgS"
		Me.fgS.Rows.DefaultSize = 15
		Me.fgS.Size = New System.Drawing.Size(663, 187)
		Me.fgS.StyleInfo = resources.GetString("fgS.StyleInfo")
		Me.fgS.TabIndex = 43
		'
		'fgBarwerttableau
		'
		Me.fgBarwerttableau.AllowEditing = False
		Me.fgBarwerttableau.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgBarwerttableau.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgBarwerttableau.ColumnInfo = resources.GetString("fgBarwerttableau.ColumnInfo")
		Me.fgBarwerttableau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgBarwerttableau.Location = New System.Drawing.Point(10000, 10000)
		Me.fgBarwerttableau.Name = "fgBarwerttableau"
		Me.fgBarwerttableau.Rows.DefaultSize = 20
		Me.fgBarwerttableau.Size = New System.Drawing.Size(663, 187)
		Me.fgBarwerttableau.StyleInfo = resources.GetString("fgBarwerttableau.StyleInfo")
		Me.fgBarwerttableau.TabIndex = 42
		'
		'fgEfftableau
		'
		Me.fgEfftableau.AllowEditing = False
		Me.fgEfftableau.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgEfftableau.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgEfftableau.ColumnInfo = resources.GetString("fgEfftableau.ColumnInfo")
		Me.fgEfftableau.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgEfftableau.Location = New System.Drawing.Point(10000, 10000)
		Me.fgEfftableau.Name = "fgEfftableau"
		Me.fgEfftableau.Rows.DefaultSize = 15
		Me.fgEfftableau.Size = New System.Drawing.Size(663, 187)
		Me.fgEfftableau.StyleInfo = resources.GetString("fgEfftableau.StyleInfo")
		Me.fgEfftableau.TabIndex = 41
		'
		'fgRAP
		'
		Me.fgRAP.AllowEditing = False
		Me.fgRAP.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgRAP.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgRAP.ColumnInfo = resources.GetString("fgRAP.ColumnInfo")
		Me.fgRAP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgRAP.Location = New System.Drawing.Point(10000, 10000)
		Me.fgRAP.Name = "fgRAP"
		Me.fgRAP.Rows.DefaultSize = 15
		Me.fgRAP.Size = New System.Drawing.Size(663, 187)
		Me.fgRAP.StyleInfo = resources.GetString("fgRAP.StyleInfo")
		Me.fgRAP.TabIndex = 40
		'
		'fgDis
		'
		Me.fgDis.AllowEditing = False
		Me.fgDis.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgDis.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgDis.ColumnInfo = resources.GetString("fgDis.ColumnInfo")
		Me.fgDis.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgDis.Location = New System.Drawing.Point(10000, 10000)
		Me.fgDis.Name = "fgDis"
		Me.fgDis.Rows.Count = 11
		Me.fgDis.Rows.DefaultSize = 15
		Me.fgDis.Size = New System.Drawing.Size(663, 187)
		Me.fgDis.StyleInfo = resources.GetString("fgDis.StyleInfo")
		Me.fgDis.TabIndex = 39
		'
		'fgV
		'
		Me.fgV.AllowEditing = False
		Me.fgV.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fgV.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgV.ColumnInfo = resources.GetString("fgV.ColumnInfo")
		Me.fgV.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgV.Location = New System.Drawing.Point(10000, 10000)
		Me.fgV.Name = "fgV"
		Me.fgV.Rows.DefaultSize = 15
		Me.fgV.Size = New System.Drawing.Size(663, 187)
		Me.fgV.StyleInfo = resources.GetString("fgV.StyleInfo")
		Me.fgV.TabIndex = 38
		'
		'fgD
		'
		Me.fgD.AllowEditing = False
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
		Me.Combo6.Enabled = False
		Me.Combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo6.FormattingEnabled = True
		Me.Combo6.Items.AddRange(New Object() {"Tilgungsplan - Erweitert", "Tilgungsplan - Jahresweise", "Tilgungsplan - Detail", "Vorfälligkeitsentschädigung", "Disagioerstattung", "Zinsabgrenzung + Disagioabgrenzung", "Effektivzinssatz - Herleitung", "Barwert - Herleitung", "Tilgungsplan - Standard", "Steuerersparnis"})
		Me.Combo6.Location = New System.Drawing.Point(32767, 10000)
		Me.Combo6.Name = "Combo6"
		Me.Combo6.Size = New System.Drawing.Size(161, 21)
		Me.Combo6.TabIndex = 35
		Me.Combo6.Visible = False
		'
		'fggestilgplan
		'
		Me.fggestilgplan.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fggestilgplan.ColumnInfo = "12,1,0,0,0,85,Columns:0{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{AllowResizing:False;AllowEditing:False;Style:""Format:""""d"""";DataType:System.DateT" & _
			"ime;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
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
		Me.fg.AllowEditing = False
		Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
		Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
		Me.fg.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fg.Location = New System.Drawing.Point(6, 20)
		Me.fg.Name = "fg"
		Me.fg.Rows.DefaultSize = 15
		Me.fg.Size = New System.Drawing.Size(663, 185)
		Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
		Me.fg.TabIndex = 0
		'
		'PrintDialog1
		'
		Me.PrintDialog1.AllowCurrentPage = True
		Me.PrintDialog1.UseEXDialog = True
		'
		'GroupBox6
		'
		Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox6.Controls.Add(Me.fgErgebnisKurz)
		Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
		Me.GroupBox6.Location = New System.Drawing.Point(700, 54)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(278, 398)
		Me.GroupBox6.TabIndex = 75
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Ergebnis"
		'
		'fgErgebnisKurz
		'
		Me.fgErgebnisKurz.AllowEditing = False
		Me.fgErgebnisKurz.ColumnInfo = "6,1,0,0,0,90,Columns:1{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{AllowSorting:False;" & _
			"}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{AllowSorting:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
		Me.fgErgebnisKurz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fgErgebnisKurz.Location = New System.Drawing.Point(7, 20)
		Me.fgErgebnisKurz.Name = "fgErgebnisKurz"
		Me.fgErgebnisKurz.Rows.Count = 35
		Me.fgErgebnisKurz.Rows.DefaultSize = 18
		Me.fgErgebnisKurz.ShowSort = False
		Me.fgErgebnisKurz.Size = New System.Drawing.Size(244, 353)
		Me.fgErgebnisKurz.StyleInfo = resources.GetString("fgErgebnisKurz.StyleInfo")
		Me.fgErgebnisKurz.TabIndex = 0
		'
		'EG
		'
		Me.EG.ColumnInfo = "6,1,0,0,0,85,Columns:"
		Me.EG.Location = New System.Drawing.Point(10000, 10000)
		Me.EG.Name = "EG"
		Me.EG.Rows.Count = 4500
		Me.EG.Rows.DefaultSize = 17
		Me.EG.Size = New System.Drawing.Size(55, 43)
		Me.EG.TabIndex = 78
		'
		'Button5
		'
		Me.Button5.Location = New System.Drawing.Point(355, 0)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(162, 23)
		Me.Button5.TabIndex = 79
		Me.Button5.Text = "Vorschau  ""fg"""
		Me.Button5.UseVisualStyleBackColor = True
		Me.Button5.Visible = False
		'
		'Button6
		'
		Me.Button6.Location = New System.Drawing.Point(523, -2)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(162, 23)
		Me.Button6.TabIndex = 80
		Me.Button6.Text = "Vorschau  ""fgRAP"""
		Me.Button6.UseVisualStyleBackColor = True
		Me.Button6.Visible = False
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(983, 714)
		Me.Controls.Add(Me.Button6)
		Me.Controls.Add(Me.Button5)
		Me.Controls.Add(Me.EG)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.TabC)
		Me.Controls.Add(Me.GroupBox6)
		Me.Controls.Add(Me.sst)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.MenuStrip1)
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "Form1"
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.Text = "Form1"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.sst.ResumeLayout(False)
		Me.sst.PerformLayout()
		Me.TabC.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.GroupBox16.ResumeLayout(False)
		Me.GroupBox16.PerformLayout()
		CType(Me.Dis_Datum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Dis_Monate, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		CType(Me.Zinsdatum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Tilgungsdatum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Zahlungsdatum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Kreditdatum, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		CType(Me.Zinsbindungsdatum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Zinsbindung, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.RSchuld, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Rate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Tzins, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.BeaG, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Darlehensbetrag, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Disagio, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.zins, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage2.ResumeLayout(False)
		CType(Me.fgstilg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage3.ResumeLayout(False)
		Me.TabPage3.PerformLayout()
		Me.GroupBox15.ResumeLayout(False)
		Me.GroupBox15.PerformLayout()
		Me.GroupBox14.ResumeLayout(False)
		Me.GroupBox14.PerformLayout()
		CType(Me.B_Zinsbeginn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.B_Zinsdatum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.B_Zins, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgzins, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage4.ResumeLayout(False)
		CType(Me.fggebühr, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage5.ResumeLayout(False)
		CType(Me.fgrate, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage6.ResumeLayout(False)
		Me.TabPage6.PerformLayout()
		Me.GroupBox13.ResumeLayout(False)
		Me.GroupBox13.PerformLayout()
		CType(Me.TA6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TA5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TA4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TA3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TA2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TA1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgAusz, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage7.ResumeLayout(False)
		Me.GroupBox8.ResumeLayout(False)
		Me.GroupBox8.PerformLayout()
		Me.GroupBox12.ResumeLayout(False)
		Me.GroupBox9.ResumeLayout(False)
		CType(Me.fgWZins, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.VerwKost, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BebGeb, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RZins, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Ablösetermin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage8.ResumeLayout(False)
		Me.GroupBox10.ResumeLayout(False)
		Me.GroupBox10.PerformLayout()
		Me.GroupBox11.ResumeLayout(False)
		CType(Me.fgSteu, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.KProz, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.fgSt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgS, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgBarwerttableau, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgEfftableau, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgRAP, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgDis, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgV, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgD, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fggestilgplan, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox6.ResumeLayout(False)
		CType(Me.fgErgebnisKurz, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
