Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents fgAusz As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgD As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents fggestilgplan As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1Pdf As C1.C1Pdf.C1PdfDocument
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RZins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Ablösetermin As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BebGeb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Combo8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents VerwKost As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents fgV As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Book As C1.C1Excel.C1XLBook
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents fgWZins As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents fgDis As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgRAP As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgEfftableau As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgBarwerttableau As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgS As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TabelleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TabelleVorschauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabelleDirektdruckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisVorschauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ERgebnisDirektdruckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents combo10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents KProz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox

End Class
