' Builds the header and footer texts and prints or previews whichever result grid the form is
' showing. drucken first calls Druckformatierung to fill the shared footer field Fußzeile from
' flag cells in row 1 of fgVW. It then optionally asks for an extra headline, picks a grid from
' Druckart and Combo6.SelectedIndex, sets that grid's page layout and preview window, and passes
' header and footer to PrintGrid. pdf_Überschrift builds the same header into the shared field
' Kopfzeile without printing. The Combo6 handler refuses index 3 unless the calculation state
' allows it, and the print paths report errors on TTs instead of throwing.
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only index 1 has a case, and that case has no statements, so every call returns without
    ''' changing anything. The Try block would show any exception in a message box.
    ''' </summary>
    Private Sub Tabzeigen(ByVal index As Integer)
        Dim Fehler As Exception
        Try
            Select Case index
                Case 1
            End Select
        Catch Fehler
            MsgBox("Fehler: " & Fehler.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the selection to 0 when index 3 is chosen in the wrong calculation state, and tells
    ''' the user why.
    ''' </summary>
    Private Sub Combo6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo6.SelectedIndexChanged
        ' Index 3 is allowed only when BerechnenAktion is 2 and Combo9.SelectedIndex is 0 or 1.
        ' For example, BerechnenAktion = 2 with Combo9 at 1 passes, while BerechnenAktion = 5, or
        ' Combo9 at 2, shows the message. Or and And are not short-circuit, so every operand is
        ' evaluated.
        If ((BerechnenAktion <> 2) Or (BerechnenAktion = 2 And Combo9.SelectedIndex > 1)) And Combo6.SelectedIndex = 3 Then
            MsgBox("Sie müssen zuvor den Button ´Berechnen´ anklicken und die Option ´Vorfälligkeitsentschädigung´ auswählen")
            ' Setting the index raises this event again. With index 0 the condition is false, so
            ' there is no second message and no loop.
            Combo6.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds Kopfzeile the way drucken does but prints nothing. pdf_Tabelle = 1 selects the
    ''' header variant that matches Combo6; any other value gives the plain name line.
    ''' </summary>
    Private Sub pdf_Überschrift()
        Dim dialog As New ÜbSchrift
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Kopfzeile = ""
        Extra_Headline = ""
        ' Cell (23, 1) of fgVW works as a switch: only the exact text "1" brings up the
        ' extra-headline dialog.
        If fgVW.Item(23, 1) = "1" Then
            dialog.ShowDialog()
            If dialog.Plus_Headline.Text <> "" Then
                Extra_Headline = dialog.Plus_Headline.Text
            End If
            ' Extra_Headline keeps the raw dialog text, but it becomes the first header line only
            ' if it is more than whitespace. Otherwise Kopfzeile stays empty, and the vbLf added
            ' below leaves a blank first line.
            If Trim$(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
        End If
        ' The dialog's text has already been copied, so it can be disposed before the header is
        ' assembled.
        dialog.Dispose()


        Try
            If pdf_Tabelle = 1 Then
                If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then
                    ' With no extra headline, combo1 "A" and Bezeichnung "B", the result here is
                    ' vbLf & "A B".
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                ElseIf Combo6.SelectedIndex = 3 Then
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " " & Combo9.Text
                ElseIf Combo6.SelectedIndex = 4 Then
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " " & Combo9.Text
                ElseIf Combo6.SelectedIndex = 5 Then
                    ' If BerechnenAktion is neither 3 nor 20, nothing is appended, so only the
                    ' optional extra headline remains. drucken differs here: it uses the second
                    ' title for any value other than 3.
                    If BerechnenAktion = 3 Then
                        Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Disagioabgrenzung"
                    ElseIf BerechnenAktion = 20 Then
                        Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Steuerersparnis und Barwert Steuerersparnis"
                    End If
                ElseIf Combo6.SelectedIndex = 6 Then
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Effektivzinssatz : " & effzi & " % / " & effmethode
                ElseIf Combo6.SelectedIndex = 7 Then
                    ' The pattern "###,#0.00" groups thousands and rounds to two decimals, and
                    ' BWzi is shown with five. Separators follow the current culture.
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Barwert : " & Format(Barwert, "###,#0.00") & " € / " & Format(BWzi, "###,#0.00000") & "% /" & GB_combo5_Text
                ElseIf Combo6.SelectedIndex = 8 Then
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                ElseIf Combo6.SelectedIndex = 9 Then
                    ' ComboW's text is placed inside the format pattern, so it appears right after
                    ' the formatted number.
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Steuerersparnis : " & Format(Steuerersparnis, "###,#0.00 " & ComboW.Text)
                Else
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                End If
            Else

                Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
            End If

            ' A successful run clears any error highlight left on TTs by an earlier failure.
            TTs.BackColor = Color.Empty
        Catch Fehler As Exception
            ' Failures are not rethrown. TTs is tinted and given fehlertext, and the wait cursor
            ' is restored on both paths.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = fehlertext
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints or previews one grid. The footer comes from Druckformatierung, and the header from
    ''' the optional dialog plus a title line that depends on the selected view.
    ''' </summary>
    Private Sub drucken()
        Dim ddialog As New ÜbSchrift
        Dim doc As PrintDocument
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Must run before PrintGrid, because every branch below passes the Fußzeile it builds.
        Call Druckformatierung()
        Kopfzeile = ""
        Extra_Headline = ""
        If fgVW.Item(23, 1) = "1" Then
            ddialog.ShowDialog()
            If ddialog.Plus_Headline.Text <> "" Then
                Extra_Headline = ddialog.Plus_Headline.Text
            End If
            If Trim$(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
        End If
        ddialog.Dispose()

        Try
            ' Druckart 1 and 2 print the grid chosen by Combo6; 1 opens the preview and 2 the
            ' print dialog. Any value of 3 or more prints fgErgebnisKurz instead.
            If Druckart < 3 Then
                If Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex = 2 Then
                    ' The grid's own PrintDocument is used, so the page settings changed below
                    ' apply to the PrintGrid call at the end of this branch.
                    doc = fg.PrintParameters.PrintDocument
                    ' The grid supplies the preview form. Here it gets docname as its title and
                    ' opens maximized.
                    Dim ppd As Form = fg.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    ' Collapses the selection to the single top-left cell before the grid is
                    ' printed.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    ' PageSettings margins are in hundredths of an inch, so the left margin is 0.5
                    ' inch and the bottom margin 1.8 inch, leaving room for the multi-line footer.
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                    ' Both calls pass the same header and footer; only the flag decides between a
                    ' preview window and the print dialog.
                    If Druckart = 1 Then

                        fg.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fg.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                ElseIf Combo6.SelectedIndex = 3 Then
                    doc = fgV.PrintParameters.PrintDocument
                    Dim ppd As Form = fgV.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgV.Select(0, 0, 0, 0)

                    fgV.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " " & Combo9.Text
                    If Druckart = 1 Then
                        fgV.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgV.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                ElseIf Combo6.SelectedIndex = 4 Then

                    doc = fgDis.PrintParameters.PrintDocument
                    Dim ppd As Form = fgDis.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgDis.Select(0, 0, 0, 0)

                    fgDis.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " " & Combo9.Text
                    If Druckart = 1 Then
                        fgDis.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgDis.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                ElseIf Combo6.SelectedIndex = 5 Then
                    doc = fgRAP.PrintParameters.PrintDocument
                    Dim ppd As Form = fgRAP.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgRAP.Select(0, 0, 0, 0)

                    fgRAP.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    ' Any BerechnenAktion other than 3 gets the tax-saving title.
                    If BerechnenAktion = 3 Then
                        Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Disagioabgrenzung"
                    Else
                        Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Steuerersparnis und Barwert Steuerersparnis"
                    End If
                    If Druckart = 1 Then
                        fgRAP.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgRAP.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If

                ElseIf Combo6.SelectedIndex = 6 Then
                    doc = fgEfftableau.PrintParameters.PrintDocument
                    Dim ppd As Form = fgEfftableau.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgEfftableau.Select(0, 0, 0, 0)

                    fgEfftableau.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Effektivzinssatz : " & effzi & " % / " & effmethode
                    If Druckart = 1 Then
                        fgEfftableau.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgEfftableau.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                ElseIf Combo6.SelectedIndex = 7 Then
                    doc = fgBarwerttableau.PrintParameters.PrintDocument
                    Dim ppd As Form = fgBarwerttableau.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgBarwerttableau.Select(0, 0, 0, 0)

                    fgBarwerttableau.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Barwert : " & Format(Barwert, "###,#0.00") & " € / " & Format(BWzi, "###,#0.00000") & "% /" & GB_combo5_Text

                    If Druckart = 1 Then
                        fgBarwerttableau.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgBarwerttableau.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                ElseIf Combo6.SelectedIndex = 8 Then
                    doc = fgS.PrintParameters.PrintDocument
                    Dim ppd As Form = fgS.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgS.Select(0, 0, 0, 0)

                    fgS.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                    If Druckart = 1 Then
                        fgS.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgS.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                ElseIf Combo6.SelectedIndex = 9 Then
                    doc = fgSt.PrintParameters.PrintDocument
                    Dim ppd As Form = fgSt.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgSt.Select(0, 0, 0, 0)

                    fgSt.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text & " : Steuerersparnis : " & Format(Steuerersparnis, "###,#0.00 " & ComboW.Text)
                    If Druckart = 1 Then
                        fgSt.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgSt.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If


                Else
                    ' Reached for index 1 and for any index not handled above, including -1 when
                    ' nothing is selected. Those cases print fgD.
                    doc = fgD.PrintParameters.PrintDocument
                    Dim ppd As Form = fgD.PrintParameters.PrintPreviewDialog
                    ppd.Text = docname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized
                    fgD.Select(0, 0, 0, 0)

                    fgD.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With

                    Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                    If Druckart = 1 Then
                        fgD.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    Else
                        fgD.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                    End If
                End If
            Else
                ' Druckart 3 or higher ignores Combo6 and always prints fgErgebnisKurz.
                doc = fgErgebnisKurz.PrintParameters.PrintDocument
                Dim ppd As Form = fgErgebnisKurz.PrintParameters.PrintPreviewDialog
                ppd.Text = docname
                ppd.StartPosition = FormStartPosition.Manual
                ppd.WindowState = FormWindowState.Maximized
                fgErgebnisKurz.Select(0, 0, 0, 0)

                fgErgebnisKurz.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                With doc.DefaultPageSettings
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    ' Unlike every grid above, this one prints in portrait orientation.
                    .Landscape = False
                End With

                Kopfzeile = Kopfzeile & vbLf & combo1.Text & " " & Bezeichnung.Text
                ' Here Druckart 3 opens the preview; every higher value opens the print dialog.
                If Druckart = 3 Then
                    fgErgebnisKurz.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Else
                    fgErgebnisKurz.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                End If
            End If

            TTs.BackColor = Color.Empty
        Catch Fehler As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = fehlertext
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds Fußzeile line by line from fgVW row 1. Columns 13 to 16 act as switches, and columns
    ''' 2, 11 and 16 supply the text.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            Dim DateinamePfad As String = Dateiname
            Fußzeile = ""
            ' An empty or unset cell compares equal to "", so its part is left out. A filled
            ' column 14 adds the file name on its own line.
            If CStr(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile & vbLf & DateinamePfad
            End If
            If CStr(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbLf + fgVW.Item(2, 1)
            End If
            If CStr(fgVW.Item(13, 1)) <> "" Then
                ' Column 13 adds no new line. " - " and column 11 go onto the end of the current
                ' last line, which is the column 2 line when column 15 is set.
                Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            End If
            If CStr(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbLf + fgVW.Item(16, 1)
            End If

            Fußzeile = Fußzeile & vbLf & Firmenname
            ' FußzeileB keeps the footer without the date and page line. For example, with only
            ' columns 14 and 16 set, it is vbLf & Dateiname & vbLf & column 16 & vbLf &
            ' Firmenname.
            FußzeileB = Fußzeile

            ' The date uses the culture's short date pattern. The tabs split the footer into
            ' PrintGrid's sections, and the grid fills {0} and {1} with the page number and page
            ' count.
            Fußzeile = Fußzeile & vbLf & Format(DateTime.Now, "d") & vbTab & vbTab & "Seite {0} / {1}"
        Catch Fehler As Exception
            MsgBox("Fehler: " & Fehler.Message)
        End Try
    End Sub
End Class
