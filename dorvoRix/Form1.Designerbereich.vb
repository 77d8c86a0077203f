Imports System.Drawing.Drawing2D
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
