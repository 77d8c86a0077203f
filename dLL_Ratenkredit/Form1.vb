' Declares the form's controls (Component One date edits, text boxes and flex grids, standard
' combo boxes, check boxes, labels, group boxes, menu and toolstrip items, a status strip and a
' C1XLBook workbook) together with a large set of class-level working fields. The controls are
' declared WithEvents, so handlers in the class can bind to their events with Handles clauses, and
' each stays Nothing until the constructor has run InitializeComponent. The working fields are
' instance fields, not locals, so every method of the class shares the same values and they keep
' their contents between calls. Disposal releases the component container before handing off to
' the base Form.
Imports System.Math
Imports C1.C1Excel
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Activator
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly. WithEvents lets a
    ''' method subscribe with a Handles clause; reassigning the field moves those subscriptions to
    ''' the new object.
    ''' </summary>
    Friend WithEvents RAuszDatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents combo10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents RAnzahl As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Combo9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents RDarlehensbetrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents RZins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents fgRKredit As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgErgebnisKurz As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Combo14 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Combo16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents RVersicherung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SOkosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BKosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents DBetrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents combo19 As System.Windows.Forms.ComboBox
    Friend WithEvents combo18 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents KAuszDatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerwaltungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KalenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TaschenrechnerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fgS As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' An in-memory Excel workbook object from the C1Excel library imported above.
    ''' </summary>
    Friend WithEvents Book As C1.C1Excel.C1XLBook
    Friend WithEvents HilfeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fgEfftableau As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgBarwerttableau As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Export, ToolStripExcel and p are split buttons, each followed here by a pair of menu items
    ''' for its drop-down.
    ''' </summary>
    Friend WithEvents Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TabelleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TabelleToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fgRAP As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxNR1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Rate As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Bearbeitungssatz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Zins_2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Kredit As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboN As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxE1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Laufmona As C1.Win.C1Input.C1TextBox
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Ergebnis_1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Ergebnis_2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label

    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' Exact date patterns in the form the string-array overload of DateTime.ParseExact accepts.
    ''' With it, the first pattern that fits wins: "05032024" fits "ddMMyyyy", "050324" fits
    ''' "ddMMyy" and "5.3.24" fits "d.M.yy". Inputs with other separators or orders fit none of
    ''' them.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim Dateiname As String
    Dim intervz As Integer ' Zahlen intervall
    Dim intervt As Integer ' Tage intbervall
    Dim zahlart As Integer
    Dim tage As Integer
    Dim grenze As Integer
    ''' <summary>
    ''' Class-level counters: any method that loops with z, i or j changes the value every other
    ''' method sees, so nested use across calls overwrites the outer loop's position.
    ''' </summary>
    Dim z As Integer
    Dim i As Integer
    Dim j As Integer
    Dim Datum As Date
    Dim Zwidat As Date
    Dim Kennung As Integer
    ''' <summary>
    ''' Single holds about seven significant decimal digits, so a value such as 1234567.89 is stored
    ''' as 1234567.875. Dynbetrag, Maxbetrag, Minbetrag and the Gutzins and Kreditzins fields share
    ''' this range, while the later amount fields are Double.
    ''' </summary>
    Dim Betrag As Single
    Dim Beschreibung As String
    Dim Abstand As Integer
    Dim abstand2 As Integer
    Dim abstand3 As Integer
    Dim abst As Integer
    Dim anzahl As Integer
    Dim Einheit As Integer
    Dim Stufen As Integer
    Dim Dynbetrag As Single  ' um hier Null zu entfernen 
    Dim Dynprozent As Single
    Dim Maxbetrag As Single
    Dim Minbetrag As Single
    Dim enddatum As String = ""
    ''' <summary>
    ''' Byte fields accept only 0 to 255. With VB's default overflow checking, arithmetic or
    ''' conversion outside that range throws OverflowException instead of wrapping.
    ''' </summary>
    Dim ultimo As Byte
    Dim startzeile As Integer
    Dim startzeileKopie As Integer
    Dim Gutzins1 As Single
    Dim Gutzins2 As Single
    ''' <summary>
    ''' Declared with no type, so it is Object (allowed only with Option Strict Off) and every use
    ''' is late-bound; Test, wertalt, comboindexalt and checkindexalt behave the same way.
    ''' </summary>
    Dim Guthabenlinie
    Dim Kreditzins1 As Single
    Dim Kreditzins2 As Single
    Dim Kreditlinie As Double
    Dim Limitindex As Byte
    Dim rechendatum As Date
    Dim KNr As Integer '  Konditionsnummer
    Dim Test

    ''' <summary>
    ''' Boolean fields start as False until some method sets them.
    ''' </summary>
    Dim datenok As Boolean
    Dim datok2 As Boolean

    Dim Tableauart As Integer

    Dim wertalt
    Dim comboindexalt
    Dim checkindexalt
    Dim datenänderung As Boolean

    ''' <summary>
    ''' Typed references that hold Nothing until assigned, so any member access before assignment
    ''' throws NullReferenceException.
    ''' </summary>
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim öffnenstart As Boolean
    Dim openmoken As Boolean

    Dim Groupname As String

    Dim Knotenindex As Integer
    Dim TabArt As Integer

    ''' <summary>
    ''' Doubles that start at 0 and keep whatever the last writer stored, since no method here
    ''' resets them.
    ''' </summary>
    Dim hi1 As Double
    Dim hi2 As Double
    Dim hi3 As Double
    Dim hi4 As Double
    Dim hi5 As Double
    Dim hi6 As Double
    Dim hi7 As Double
    Dim hi8 As Double
    Dim hi9 As Double
    Dim Ko1 As Double
    Dim Ko2 As Double
    Dim B1 As Double
    Dim B2 As Double
    Dim Abb As Integer

    Dim DeltaletzteRAte As Double
    Dim iterationsende As Boolean

    Dim Anfangsschuld As Double
    Dim dat1 As Date
    Dim dat2 As Date
    Dim TAuszSumme As Double
    ''' <summary>
    ''' The explicit False matches the default for a Boolean field, and the initializer runs before
    ''' the constructor body.
    ''' </summary>
    Dim GesRechnen As Boolean = False

    Dim Rechenart As Integer

    Dim docname As String

    ''' <summary>
    ''' These grids are built with New as part of field initialization, before InitializeComponent
    ''' runs. They are separate from the WithEvents grids above and have no event binding through
    ''' Handles.
    ''' </summary>
    Dim fgR As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgKZ As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgeffzins As New C1.Win.C1FlexGrid.C1FlexGrid

    Dim Barwert As Double
    Dim BWZi As Double
    Dim letzteRateInvDatum As Date
    Dim effzi As Double

    ''' <summary>
    ''' Starts False and is set before InitializeComponent, so any code that reads it during control
    ''' setup sees False.
    ''' </summary>
    Dim datenänderungAussetzen As Boolean = False

    ''' <summary>
    ''' Byte, so the same 0 to 255 range and overflow rule apply.
    ''' </summary>
    Dim pdf_Tabelle As Byte

    Dim Jahresvergleichszins As Double
    Dim Kreditdatum As Date
    Dim Nebenrechnen As Boolean = False
    Dim Detailberechnung As Boolean = False
    Dim Aufrufmodus As Byte
    Dim Abzi As Double
    Dim Gesamtbetrag As Double
    Dim geszinsen As Double

    ''' <summary>
    ''' Field initializers, including the date pattern array and the three grids, run before this
    ''' body. Any code that touches a WithEvents control before InitializeComponent returns finds
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        ' Die InitializeComponent()-Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when Dispose is called explicitly, and False when called from
        ' finalization, where other managed objects may already be gone. The container is Nothing
        ' when no component needing one was created, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form always releases its window handle and its own
        ' resources, even when no container exists.
        MyBase.Dispose(disposing)
    End Sub

End Class
