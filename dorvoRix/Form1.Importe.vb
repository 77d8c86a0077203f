Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Math          ' Rundungen etc.

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
