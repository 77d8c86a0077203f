' Holds the program's shared state: paths under the user's roaming application data folder, print
' and calculation settings, and a settings grid that Verwaltungladen reads from disk.
' Verwaltungladen writes default cells into the module-level grid fgVW, loads the saved file over
' them, and then maps two cells into Situ1 and Situ2. Situ1 and Situ2 only hold loaded values
' after Verwaltungladen has run. Module5 holds further shared values as public fields. The My
' namespace parts give lazy access to the embedded resources and to the default settings object.
#Region "Imports"
Imports System.Globalization.CultureInfo
Imports C1.Win.C1Input
#End Region
Public Module Module1
    Public dat1 As Date
    Public dat2 As Date
    Public dat4 As Date
    Public prompt As String
    Public reply As Object
    Public mistake As Boolean
    Public Dateifehler As Integer
    Public fehlerindex As Integer
    Public inhalt As String
    Public Fußzeile As String
    Public FußzeileB As String
    Public Kopfzeile As String
    Public BerechnenAktion As Integer
    Public DruckenAktion As Integer
    Public Druckart As Byte
    Public effmethode As String
    Public Extra_Headline As String
    Public hiSt As Boolean
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    Public syvibex As Boolean = True
    Public Programmname As String = " - syvibex-soft.com"
    Public Firmenname As String = "© syvibex-soft"
    ''' <summary>
    ''' Combines the roaming AppData folder with a subfolder. The paths below append
    ''' backslash-separated children to it, so they all sit inside that folder.
    ''' </summary>
    Public appdatapath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Kredite_Einfach")
    Public Excel_Speicherort As String = appdatapath & "\Kredite_Einfach"
    Public ZW_Speicherort As String = appdatapath & "\GTAQWRRR12"
    ''' <summary>
    ''' Created when the module loads. It is used as a table in which row numbers select a setting
    ''' and column 1 holds its value.
    ''' </summary>
    Public fgVW As New C1.Win.C1FlexGrid.C1FlexGrid
    Public dateiVerwaltung As String = appdatapath & "\VerwDBC"
    Public EditorAn As Boolean = True
#Region "Vollversion"
    Public Vers_Vollversionscheck As Integer = 102
    Public Vollversion As Boolean = True
    ''' <summary>
    ''' Declared without a type, so it is an Object array of eight elements, indices 0 to 7.
    ''' </summary>
    Public Reg(7)
#End Region
    Public Vers As Integer = 230
#Region "Verwaltungsteil"
    Public Sub Verwaltungladen()
        Try
            ' Defaults are written before LoadGrid. A successful load replaces the grid contents.
            ' If LoadGrid throws, these defaults stay, because the Catch block only touches other
            ' rows.
            If CStr(fgVW(1, 1)) = "" Then fgVW(1, 1) = 3
            If CStr(fgVW(20, 1)) = "" Then fgVW(20, 1) = 3
            If CStr(fgVW(21, 1)) = "" Then fgVW(21, 1) = 10
            If CStr(fgVW(22, 1)) = "" Then fgVW(22, 1) = 0
            If CStr(fgVW(24, 1)) = "" Then fgVW(24, 1) = "0"
            fgVW.LoadGrid(dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            ' Empty maps to -1, and 0, 1 or 2 map to themselves. Any other number leaves Situ1
            ' unchanged. Non-numeric text makes the late-bound comparison throw, which lands in
            ' the Catch block.
            If CStr(fgVW(12, 1)) = "" Then
                Situ1 = -1
            ElseIf fgVW(12, 1) = 0 Then
                Situ1 = 0
            ElseIf fgVW(12, 1) = 1 Then
                Situ1 = 1
            ElseIf fgVW(12, 1) = 2 Then
                Situ1 = 2
            End If
            ' Only the texts "0", "1" and "2" set Situ2; anything else leaves it unchanged. Exit
            ' Sub just ends the method once a match is found.
            If CStr(fgVW(24, 1)) = "1" Then Situ2 = 1 : Exit Sub
            If CStr(fgVW(24, 1)) = "2" Then Situ2 = 2 : Exit Sub
            If CStr(fgVW(24, 1)) = "0" Then Situ2 = 0 : Exit Sub
        Catch
            fgVW(2, 1) = ""
            fgVW(3, 1) = ""
            fgVW(4, 1) = ""
            fgVW(5, 1) = ""
            fgVW(6, 1) = ""
            fgVW(7, 1) = ""
            fgVW(8, 1) = ""
            fgVW(9, 1) = ""
            fgVW(11, 1) = ""
            fgVW(14, 1) = 1
        End Try

    End Sub
#End Region
End Module

Public Module Module5
    Public G_B_Zins As Double
    Public G_B_Zinsbeginn As Date
    Public G_Kreditdatum As Date
    Public G_Zahlungsdatum As Date
    Public G_combo5_index As Short
    Public G_combo9_index As Short
    Public G_check3 As Boolean
    Public G_Tilgungsdatum As Date
    ''' <summary>
    ''' No As clause, so this field is typed Object.
    ''' </summary>
    Public Aufrufmodus = 0
    Public GB_AbzinsSt As Double
    Public GB_Diszins As Double
    Public GB_Firstabgrenzdatum As Date
    Public GB_combo2_index As Short
    Public GB_combo3_index As Short
    Public GB_combo4_index As Short
    Public GB_combo5_index As Short
    Public GB_combo6_index As Short
    Public GB_combo5_Text As String
    Public GB_combo6_Text As String
    Public effBerArt As Byte
    Public TooltippActive As Boolean
    Public Situ2 As Short
    Public Situ1 As Short
    Public Notiz_string As String
End Module

Namespace My.Resources

  '''<summary>
  '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
  '''</summary>
  <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
   Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
   Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
   Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
  Friend Module Resources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
      Get
        ' Created on first access and cached afterwards. There is no locking, so two threads
        ' arriving at once may each build one.
        If Object.ReferenceEquals(resourceMan, Nothing) Then
          Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dorvoRix.Resources", GetType(Resources).Assembly)
          resourceMan = temp
        End If
        Return resourceMan
      End Get
    End Property

    '''<summary>
    '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
    '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
      Get
        ' Nothing means resource lookups fall back to the current thread's UI culture.
        Return resourceCulture
      End Get
      Set(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
      End Set
    End Property
  End Module
End Namespace

Namespace My

  <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
   Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
   Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
  Friend Module MySettingsProperty

    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
    Friend ReadOnly Property Settings() As Global.dorvoRix.My.MySettings
      Get
        Return Global.dorvoRix.My.MySettings.Default
      End Get
    End Property
  End Module
End Namespace
