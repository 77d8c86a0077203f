' Holds the form's constructor, disposal and shared fields: accepted date patterns, three extra
' grids, flags and a spreadsheet path in the app data folder.
Option Explicit On
Option Strict On

Imports C1.Win.C1FlexGrid
Imports System.Globalization.CultureInfo
Imports System.Exception



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ZC As New Form3a

    Private zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Private enddatum As String = ""
    Private GesRechnen As Boolean = False
    Private fgR As New C1FlexGrid
    Private fgKZ As New C1FlexGrid
    Private fgeffzins As New C1FlexGrid
    Private datenänderungAussetzen As Boolean = False
    Private Laufzeitanpassen As Boolean = False
    ''' <summary>
    ''' Field initialisers run when the form is constructed, so appdatapath must already hold its
    ''' value by then; the path is joined with a backslash.
    ''' </summary>
    Private CPath As String = appdatapath & "\PEX_Renditen_ab_1987.xls"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finaliser.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
