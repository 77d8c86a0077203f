Imports C1.Win.C1FlexGrid
Imports System.Math


Imports C1.C1Excel
Imports C1.C1Pdf


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Zinsbindungsdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Zinsbindung As C1.Win.C1Input.C1TextBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RSchuld As C1.Win.C1Input.C1TextBox
    Friend WithEvents Rate As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Tzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Darlehensbetrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Disagio As C1.Win.C1Input.C1TextBox
    Friend WithEvents zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents fgstilg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents fgzins As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents fggebühr As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents fgrate As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents fgSteu As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents QE As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This split button follows the same rule: the face and the drop-down entries are separate
    ''' events.
    ''' </summary>
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents EasyStandardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EasyMaximalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfessionellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents BeaG As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ComboG As System.Windows.Forms.ComboBox
    Friend WithEvents ComboD As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TA6 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TA5 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TA4 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TA3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TA2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TA1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents combo12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Combo13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents B_Zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents B_Zinsdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents B_Zinsbeginn As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Dis_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Dis_Monate As C1.Win.C1Input.C1TextBox
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboW As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

    Private loctoParseExact As Date 'Datum für Verteilungsplan
    Private Dis_agio As Double
    Private Bearb_Gebühr As Double

#Region "Variablen"

    'Tilgungsplanberechnung
    Private Dateiname As String 'Speicherpfad mit Dateiname
    Private intervz As Int32 'Zinsintervall in Monaten
    Private intervt As Int32 'Tilgungsintervall in Monaten
    Private zahlart As Int32 'nachschüssig=1, vorschüssig=0
    Private tage As Int32 'Aufzinsungstage für die ersten Monate eines neuen Zinsabschnittes
    Private grenze As Int32 'Zählergrenze für das Ablegen von Excel-Daten ins Grid
    ''' <summary>
    ''' This is a class-wide counter, so it must be reset before each fill, or a second run
    ''' continues from the last row.
    ''' </summary>
    Private z As Int32 'Zähler für Gridspeicherung
    ''' <summary>
    ''' This counter is a class field, not a local. Its last value survives between calls, so every
    ''' loop that uses it must set it first. Two methods that both use it, one calling the other,
    ''' overwrite each other's position.
    ''' </summary>
    Private i As Int32 'Zähler für Raten- und Zahlungsplan, also für die Jahre
    ''' <summary>
    ''' This counter is shared across the class in the same way as i. Nested use from two methods
    ''' changes the outer loop's position.
    ''' </summary>
    Private j As Int32 'Zähler für Tilgungs- und Zinstableau, also für die Jahre
    ''' <summary>
    ''' This starts at Date.MinValue until first assigned, like every Date field here.
    ''' </summary>
    Private Datum As System.DateTime 'Rechendatum

    Private Zwidat As System.DateTime 'internes Datum zur Berechnung des z. B. Quartals aus einem Datum
    Private Kennung As Int32
    ''' <summary>
    ''' Single keeps about 7 significant digits. For example, 1234567.89 is stored as 1234567.875,
    ''' so cent amounts above roughly 100000 are already rounded. Mixing it with the Double fields
    ''' carries that error along.
    ''' </summary>
    Private Betrag As Single 'zu- oder abzuziehender Betrag (z.B. 1000 €)


    Private Beschreibung As String 'hinterlegte Zahlung oder Buchung für die Zinsberechnung meisten Datum + Betrag
    Private Abstand As Integer 'Abstand eines Datums zu einem internen Stichtag
    Private abstand2 As Int32 'Abstand eines Datums zu einem internen Stichtag
    Private abstand3 As Int32 'Abstand eines Datums zu einem internen Stichtag
    Private abstand4 As Int32 'Abstand eines Datums zu einem internen Stichtag
    Private abst As Int32 'Abstand eines Datums zu einem AZ-Keznzahlen
    Private anzahl As Int32 'Anzahl der Rückzahlung im Jahr (Interpolation)
    Private Einheit As Int32 'Einheit für das Bearbeitungsraster (Tage, Monate, Quartale)
    Private Stufen As Int32 'Stufen der Rückzahlung im Dynamischen Tableau
    ''' <summary>
    ''' Single precision applies here too. Amounts in the millions lose their cents.
    ''' </summary>
    Private Dynbetrag As Single 'Betrag für die Dynamisierung (Prozent od. absolut)
    Private Dynprozent As Single 'Dynamisierungsprozentsatz für die Tilgung
    ''' <summary>
    ''' Single precision also applies to the maximum and the minimum amount. Comparing one against a
    ''' Double total can differ in the last digits.
    ''' </summary>
    Private Maxbetrag As Single 'maximal zurückzuzahlender Betrag im Rahmen der Jahressondertilgung
    Private Minbetrag As Single 'Mindestbetrag (absolute Größe) für den minimal zurückzuzahlenden Betrag, also die extra Tilgung
    'des Darlehens, sondern als merkliche Abweichung markiert werden soll


    Private Verteilungsdatum As System.DateTime 'einziges Datum für die Datenberechnung in Form 3 für zweiten Darlehensbetrag
    ''' <summary>
    ''' Byte only holds 0 to 255. Assigning a negative or larger number raises OverflowException
    ''' rather than wrapping.
    ''' </summary>
    Private ultimo As Byte 'Anzahl der kalendrische Monate für die Berechnung der zweiten Halbjahreszinsen
    Private startzeile As Int32 'Zeilenzähler einer Excel-Tablle
    Private startzeileKopie As Int32
    ''' <summary>
    ''' Both interest rates are Single. A rate such as 0.035 is not held exactly, so equality tests
    ''' against a Double rate can fail.
    ''' </summary>
    Private Gutzins1 As Single  'Fallunterscheidung: Guthabenzins positiv
    Private Gutzins2 As Single  'Fallunterscheidung: Guthabenzins negativ
    ''' <summary>
    ''' Being Object, this is late bound. It holds Nothing until assigned, and a wrong content type
    ''' only shows up as an exception at run time. Kreditlinie, by contrast, is a Double and starts
    ''' at 0.
    ''' </summary>
    Private Guthabenlinie As Object
    ''' <summary>
    ''' The credit rates are Single, so the same exactness limit applies as for the credit-balance
    ''' rates.
    ''' </summary>
    Private Kreditzins1 As Single  'Fallunterscheidung: Kreditzins positiv
    Private Kreditzins2 As Single  'Fallunterscheidung: Kreditzins negativ
    Private Kreditlinie As Double 'working lines in debit position
    ''' <summary>
    ''' This is a Byte, limited to 0 to 255. Decrementing below 0 raises OverflowException.
    ''' </summary>
    Private Limitindex As Byte 'working index for switcing a debit from position 1 to position 2
    Private rechendatum As Date 'locat rechendatum


    'lokale Berechnungsvariable in Sub func_Berechnung=
    Private vendwert As Double 'max.- resp. minimaler Kredtibetrag
    ''' <summary>
    ''' This is late bound like the other Object fields, and it is Nothing until the first
    ''' assignment.
    ''' </summary>
    Private Test As Object 'Abbruchkriterium

    'Kreditform
    Private datenok As Boolean
    Private Tableauart As Integer
    ''' <summary>
    ''' In VB.NET the As clause covers every name in the list, so wertalt, comboindexalt and
    ''' checkindexalt are all Object and start as Nothing. Reading a member from one before it is
    ''' assigned raises NullReferenceException at run time.
    ''' </summary>
    Private wertalt, comboindexalt, checkindexalt As Object 'hilfsvariablen für reset() und rücksicherung!
    Private datenänderung As Boolean 'reset wird nach xx_leave nach Datgenänderung 
    ''' <summary>
    ''' These three are declared without WithEvents, so Handles clauses cannot refer to them. Events
    ''' on the referenced control need AddHandler, and they are Nothing until assigned.
    ''' </summary>
    Private tb As System.Windows.Forms.TextBox
    Private tk As System.Windows.Forms.ComboBox
    Private tc As System.Windows.Forms.CheckBox
    Private öffnenstart As Boolean
    Private openmoken As Boolean

    'Selectstruktur
    Private Groupname As String
    Private Knotenindex As Int32 'Index des selektierten Knotens
    Private TabArt As Integer


    'Raten-, Effektiv- und Barwerttableau
    Private hi1, hi2, hi3, hi4, hi5, hi6, hi7, hi8, hi9 As Double 'Hilfsvariablen, Soll und Habenzinsen
    ''' <summary>
    ''' Ko1, Ko2, B1 and B2 are all Double and start at 0. A value left over from an earlier
    ''' calculation stays until it is assigned again.
    ''' </summary>
    Private Ko1, Ko2, B1, B2 As Double 'Hilfsvariable für Kontovariation Faktor
    Private Abb As Int32 'Hilfsvariable zur Fallunterscheidung Konto oder Bewertung
    Private DeltaletzteRAte As Double
    Private iterationsende As Boolean
    Private Anfangsschuld As Double
    ''' <summary>
    ''' Date fields start at Date.MinValue (01.01.0001), not at today. A calculation that reads them
    ''' before assignment works from that date.
    ''' </summary>
    Private dat1, dat2 As System.DateTime 'Abgrenzung Zins
    Private TAuszSumme As Double 'interne Summe des Tilgungsauszuges
    Private Rechenart As Integer 'Welche Art Ratentableau - - 1 = normal, 2 = Kreditabschnitt...

    Private docname As String 'Bezeichnung der Tableaufunktion
    Private letzteRateInvDatum As Date
    Private effzi, BWzi, Abzi As Double ' lokale Variablle für Grid + Textbox + Listbox
    ''' <summary>
    ''' These are Double. Assigning one to a Single field rounds it to about 7 significant digits.
    ''' </summary>
    Private Steuerersparnis As Double 'Hilfsvariable für Sonderrechnung Steuerersparnis
    Private Barwert As Double 'Hilfsvariable für Sonderrechnung Barwert

    ''' <summary>
    ''' These are Double fields and start at 0 until computed.
    ''' </summary>
    Private Ablösungsbetrag As Double
    Private abzinsraten As Double
    Private Risikoersparnis As Double
    Private reschuld As Double
    Private Disagioerstattung As Double
    ''' <summary>
    ''' This is a Byte field, range 0 to 255, with the same overflow rule as the others.
    ''' </summary>
    Private pdf_Tabelle As Byte
    Private Vollauszahlungsdatum As DateTime
    Private Dis_berechnen As Boolean
#End Region

End Class
