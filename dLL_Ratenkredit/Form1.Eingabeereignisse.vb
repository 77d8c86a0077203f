' Handles user input on the loan form and builds the short result summary. Each text box, the
' combo box and the check box save their value on GotFocus in shared fields (wertalt,
' comboindexalt, checkindexalt). On Leave or LostFocus that value is compared with the current
' one, and any difference sets datenänderung and calls ausblenden. Edits to the schedule grid
' fgRKredit are checked as dates, and each row's end date in column 5 is recomputed. ergebniskurz
' sums the columns of a result grid into fgErgebnisKurz and passes a cash-flow grid to
' effzinsglobal for the effective rate. On closing, datenänderung decides whether the user is
' asked to save.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.RowColEventArgs
Imports System.Globalization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '=================================================================================================================================
    '=================================================================================================================================

    Sub fgRKreditcellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgRKredit.LeaveCell


        '=====================================================================================================================
        '=====================================================================================================================
        Dim localraufmitbereich
        ' inhalt is cleared whenever the current grid cell is left, and again in
        ' fgRKredit_lostfocus.
        inhalt = ""
        Dim localquartal
        ' localraufmitbereich is the month step between payments and defaults to 0. It is 1 when
        ' column 3 starts with "Ei" or is blank, and otherwise it is the whole number in the first
        ' two characters of column 3.
        localraufmitbereich = 0
        If fgRKredit.Row > 0 Then
            localquartal = Trim(Mid(fgRKredit.Item(fgRKredit.Row, 3), 1, 2))
            If localquartal = "Ei" Or localquartal = "" Then
                localraufmitbereich = 1
            Else

                ' Column 3 must begin with a whole number here, because CInt throws on any other
                ' text.
                localraufmitbereich = CInt(Trim(Mid(fgRKredit.Item(fgRKredit.Row, 3), 1, 2)))
            End If
        End If
        '=====================================================================================================================
        If fgRKredit.Row > 0 AndAlso (fgRKredit.Item(fgRKredit.Row, 4) = "" Or fgRKredit.Item(fgRKredit.Row, 4) = "0") Then localraufmitbereich = 0

        ' Row 0 is the header, so only data rows get an end date.
        If fgRKredit.Row > 0 Then

            ' The end date is written only when column 1 is a date and columns 2 to 4 are all
            ' filled in; otherwise column 5 is cleared.
            If IsDate(fgRKredit.Item(fgRKredit.Row, 1)) = True _
                   And fgRKredit.Item(fgRKredit.Row, 2) <> "" _
                   And fgRKredit.Item(fgRKredit.Row, 3) <> "" _
                   And fgRKredit.Item(fgRKredit.Row, 4) <> "" Then
                ' End date = start date + (count − 1) × step months. For example, with 12 payments
                ' every 2 months the end date is 22 months after column 1. A count of "0" forces
                ' the step to 0, so the end date equals the start date.
                fgRKredit.Item(fgRKredit.Row, 5) = DateAdd(DateInterval.Month, _
                                                    (-1 + (fgRKredit.Item(fgRKredit.Row, 4))) * localraufmitbereich, _
                                                    fgRKredit.Item(fgRKredit.Row, 1))
            Else
                fgRKredit.Item(fgRKredit.Row, 5) = ""

            End If
        End If


    End Sub


    ''' <summary>
    ''' Only reacts while EditorAn is set. In column 1 it checks the date, and in column 3 it sets
    ''' the payment count for one-off entries.
    ''' </summary>
    Private Sub fgRKredit_cellchanged(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRKredit.CellChanged

        ' Prüfung des Datumdformates

        If EditorAn Then
            If e.Col = 1 Then
                Try
                    If Len(fgRKredit.Item(fgRKredit.Row, fgRKredit.Col)) > 0 Then

                        ' ParseExact accepts only the format(s) in zulässig under the current
                        ' culture. Any mismatch throws and is handled by the Catch below.
                        loctoParseExact = DateTime.ParseExact(CStr(fgRKredit.Item(fgRKredit.Row, fgRKredit.Col)), zulässig, CultureInfo.CurrentCulture, DateTimeStyles.None)

                        ' The parsed date is written back in its standard string form, so column 1
                        ' always holds one uniform date notation.
                        fgRKredit.Item(fgRKredit.Row, fgRKredit.Col) = CStr(loctoParseExact)
                        TTs.Text = ""
                        TTs.BackColor = Color.Empty


                        ' A valid date clears any red marking left by an earlier failed entry in
                        ' this cell.
                        Dim cr2 As CellRange = fgRKredit.GetCellRange(fgRKredit.Row, fgRKredit.Col, fgRKredit.Row, fgRKredit.Col)
                        cr2.Style = fgRKredit.Styles("white")
                    End If
                Catch
                    ' A wrong date empties the cell, shows a message in TTs and colours the cell
                    ' red.
                    fgRKredit.Item(fgRKredit.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"

                    Dim cr As CellRange = fgRKredit.GetCellRange(fgRKredit.Row, e.Col, fgRKredit.Row, e.Col)
                    cr.Style = fgRKredit.Styles("red")
                End Try
            ElseIf e.Col = 3 Then
                ' "Einmalig" means a single payment. Setting the count to 1 makes the end-date
                ' offset in fgRKreditcellleave (1 − 1) × 1 = 0 months.
                If fgRKredit.Item(e.Row, 3) = "Einmalig" Then
                    fgRKredit.Item(e.Row, 4) = "1"
                End If
            End If
        End If

    End Sub


    Private Sub fgRKredit_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRKredit.LostFocus
        ' KeyPreview is off while the grid has focus, so the form's key handlers get keys first
        ' only when the grid is not being edited.
        Me.KeyPreview = True
        inhalt = ""
    End Sub

    Private Sub fgRKredit_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgRKredit.GotFocus
        Me.KeyPreview = False

    End Sub

    Private Sub TextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KAuszDatum.Leave, RKreditbezeichnung.Leave, RCourtage.Leave, RKost.Leave, RBebkost.Leave, RSVGesamtsumme.Leave, RSVMonatsrate.Leave, RRatbeginndatum.Leave, Laufmona.Leave, Zins_2.Leave, Kredit.Leave, Rate.Leave, Bearbeitungssatz.Leave
        ' Änderung des Inhaltes bei Tastatureingabe oder Kopieren/Einfügen per rechter Maustaste

        Try
            ' A sender that is not a TextBox makes the cast throw, and the Catch then shows
            ' fehlertext instead.
            tb = CType(sender, TextBox)
            ' wertalt comes from TextBox_gotfocus. Any text difference counts as a change, even if
            ' the number it stands for is the same.
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch
            TTs.Text = fehlertext


        End Try
    End Sub

    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KAuszDatum.LostFocus, RKreditbezeichnung.LostFocus, RCourtage.LostFocus, RKost.LostFocus, RBebkost.LostFocus, RSVGesamtsumme.LostFocus, RSVMonatsrate.LostFocus, RRatbeginndatum.LostFocus, Laufmona.LostFocus, Zins_2.LostFocus, Kredit.LostFocus, Rate.LostFocus, Bearbeitungssatz.LostFocus
        ' Änderung des Inhaltes bei Tastatureingabe oder Kopieren/Einfügen per rechter Maustaste

        Try
            tb = CType(sender, TextBox)
            ' An empty box is filled with "0" before comparing. So clearing a box that held "0" is
            ' not counted as a change.
            If tb.Text = "" Then tb.Text = 0
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch
            TTs.Text = fehlertext


        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KAuszDatum.GotFocus, RKreditbezeichnung.GotFocus, RCourtage.GotFocus, RKost.GotFocus, RBebkost.GotFocus, RSVGesamtsumme.GotFocus, RSVMonatsrate.GotFocus, RRatbeginndatum.GotFocus, Laufmona.GotFocus, Zins_2.GotFocus, Kredit.GotFocus, Rate.GotFocus, Bearbeitungssatz.GotFocus
        ' nur zum vergelichen des Inhlates mit dem nach Verlassen des Feldes
        tb = CType(sender, TextBox)

        ' wertalt is shared by all the listed boxes and holds only the text of the box that last
        ' got focus.
        wertalt = tb.Text

    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo13.GotFocus
        tk = CType(sender, ComboBox)
        ' Saved here so combo_leave can tell whether the selection changed while the combo had
        ' focus.
        comboindexalt = tk.SelectedIndex

    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo13.Leave
        tk = CType(sender, ComboBox)
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            ausblenden()
        End If


    End Sub

    Private Sub radiobutton_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        RadioButton14.Click, _
        RadioButton15.Click, _
        RadioButton16.Click
        ' Clicks while öffnenstart is True, during opening, do not mark the data as changed.
        If öffnenstart = False Then
            datenänderung = True
            ausblenden()
        End If
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3.GotFocus
        tc = CType(sender, CheckBox)
        ' Saved here so checkbox_leave can tell whether the check state changed while the box had
        ' focus.
        checkindexalt = tc.Checked

    End Sub

    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3.Leave
        tc = CType(sender, CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            ausblenden()

        End If

    End Sub


    ''' <summary>
    ''' Fills fgErgebnisKurz from the result grid fgergebnis and works out the effective rate. Rows
    ''' of fgErgebnisKurz are shown or hidden depending on Rechenart and Combo13.
    ''' </summary>
    Sub ergebniskurz(ByVal fgergebnis As C1FlexGrid)
        'ergebniskurz
        Dim wert(14) As Double
        Dim t As CellRange
        Dim kostenbetrag As Double
        Dim k As Integer
        Try


            For i = 1 To fgErgebnisKurz.Rows.Count - 1
                fgErgebnisKurz.Rows(i).Height() = 20
            Next i
            ' Columns 3 and 4 are hidden by setting their width to 0.
            fgErgebnisKurz.Cols(1).Width() = 130
            fgErgebnisKurz.Cols(3).Width() = 0
            fgErgebnisKurz.Cols(4).Width() = 0
            fgErgebnisKurz.Width() = 265

            ' And binds tighter than Or, so this reads as Rechenart = 1 Or (Rechenart = 4 And
            ' Combo13 index 1).
            If Rechenart = 1 Or Rechenart = 4 And Combo13.SelectedIndex = 1 Then
                For i = 9 To 23
                    fgErgebnisKurz.Rows(i).Height() = 0
                Next i
                For i = 26 To fgErgebnisKurz.Rows.Count - 1
                    fgErgebnisKurz.Rows(i).Height() = 0
                Next i

            ElseIf Rechenart = 4 And Combo13.SelectedIndex = 0 Then
                For i = 1 To 15
                    fgErgebnisKurz.Rows(i).Height() = 0
                Next i
                For i = 26 To fgErgebnisKurz.Rows.Count - 1
                    fgErgebnisKurz.Rows(i).Height() = 0
                Next i
            End If

            For i = 1 To 13
                wert(i) = 0
            Next i
            ' Every data row (row 0 is the header) is added up. Columns 6, 5, 7, 8 and 15 go into
            ' wert(1) to wert(5), and column 11 goes into wert(6).
            For i = 1 To fgergebnis.Rows.Count - 1
                wert(1) = wert(1) + fgergebnis.Item(i, 6)
                wert(2) = wert(2) + fgergebnis.Item(i, 5)
                wert(3) = wert(3) + fgergebnis.Item(i, 7)
                wert(4) = wert(4) + fgergebnis.Item(i, 8)
                wert(5) = wert(5) + fgergebnis.Item(i, 15)
                ' When BerechnenAktion is 2, column 20 is also added into wert(6).
                If BerechnenAktion = 2 Then
                    wert(6) = wert(6) + fgergebnis.Item(i, 11) + fgergebnis.Item(i, 20)
                Else
                    wert(6) = wert(6) + fgergebnis.Item(i, 11)
                End If
            Next i

            ' wert(7) is not a sum. It is column 19 of the last row only.
            wert(7) = fgergebnis.Item(fgergebnis.Rows.Count - 1, 19)


            ' Row 1 shows the total of columns 6 and 7, that is wert(1) + wert(3).
            fgErgebnisKurz.Item(1, 2) = Format(wert(1) + wert(3), "###,#0.00 €")
            fgErgebnisKurz.Item(2, 2) = Format(wert(1), "###,#0.00 €")
            fgErgebnisKurz.Item(3, 2) = Format(wert(2), "###,#0.00 €")
            fgErgebnisKurz.Item(4, 2) = Format(wert(5), "###,#0.00 €")
            fgErgebnisKurz.Item(5, 2) = Format(wert(6), "###,#0.00 €")

            fgErgebnisKurz.Item(6, 2) = Format(wert(3), "###,#0.00 €")
            fgErgebnisKurz.Item(7, 2) = Format(wert(4), "###,#0.00 €")
            fgErgebnisKurz.Item(8, 2) = Format(wert(7), "###,#0.00 €")
            ' feste Bezeichnung wieder einsetzen, falls verwendung einmaliger Ratenkredite
            fgErgebnisKurz.Item(24, 1) = "Jahresvergleichszins"

            ' The "%" format multiplies by 100, so a value of 5.25 becomes 0.0525 and is shown as
            ' 5.25000 %.
            fgErgebnisKurz.Item(24, 2) = Format(Jahresvergleichszins / 100, "###,#0.00000 %")

            '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
            If RBebkost.Value <> 0 And Combo11.SelectedIndex = 0 Then
                ' kostenbetrag starts at 0. It adds values already standing in rows 20, 22 and 17
                ' of column 2, which this method itself does not write, for each cost that is
                ' non-zero and whose combo is at index 0.
                kostenbetrag = kostenbetrag + fgErgebnisKurz.Item(20, 2)
            End If
            If RKost.Value <> 0 And Combo14.SelectedIndex = 0 Then
                kostenbetrag = kostenbetrag + fgErgebnisKurz.Item(22, 2)
            End If
            If RadioButton15.Checked = True And RSVMonatsrate.Value <> 0 And Combo15.SelectedIndex = 0 Then
                kostenbetrag = kostenbetrag + fgErgebnisKurz.Item(17, 2)
            End If
            If RadioButton16.Checked = True And RSVGesamtsumme.Value <> 0 And Combo15.SelectedIndex = 0 Then
                kostenbetrag = kostenbetrag + fgErgebnisKurz.Item(17, 2)
            End If
            '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
            fgErgebnisKurz.Item(21, 2) = Format(wert(5) - kostenbetrag, "###,#0.00 €")
            ' Row 23 = Gesamtbetrag + wert(5) − geszinsen − kostenbetrag.
            fgErgebnisKurz.Item(23, 2) = Format(Gesamtbetrag + (wert(5) - geszinsen - kostenbetrag), "###,#0.00 €")

            ' With Combo13 at index 1, columns 4 and 5 get date labels: payout, first-payment
            ' dates from the first row of fgRKredit, and the last date of fgR.
            If Combo13.SelectedIndex = 1 Then
                fgErgebnisKurz.Item(1, 4) = "Auszahlung"
                fgErgebnisKurz.Item(1, 5) = KAuszDatum.Value
                fgErgebnisKurz.Item(2, 4) = "1. Rate"
                fgErgebnisKurz.Item(2, 5) = fgRKredit.Item(1, 1)
                fgErgebnisKurz.Item(3, 4) = "1. Tilgungsverrechnung"
                fgErgebnisKurz.Item(3, 5) = fgRKredit.Item(1, 1)

                fgErgebnisKurz.Item(4, 4) = "1. Zinsverrechnung"
                fgErgebnisKurz.Item(4, 5) = fgRKredit.Item(1, 1)

                fgErgebnisKurz.Item(5, 4) = "Zahlungsweise"
                fgErgebnisKurz.Item(5, 5) = "->Tilgungsplan"

                fgErgebnisKurz.Item(6, 4) = "Kreditablösung"
                fgErgebnisKurz.Item(6, 5) = fgR.Item(fgR.Rows.Count - 1, 1)
                fgErgebnisKurz.Item(7, 4) = ""
                fgErgebnisKurz.Item(7, 5) = ""
                fgErgebnisKurz.Item(8, 4) = ""
                fgErgebnisKurz.Item(8, 5) = ""

                ' In this mode row 24 is relabelled as the nominal rate, with the same value.
                fgErgebnisKurz.Item(24, 1) = "Nominalzins"
                fgErgebnisKurz.Item(24, 2) = Format(Jahresvergleichszins / 100, "###,#0.00000 %")
            End If

            'effektiver Jahreszins .............................................................................

            fgeffzins.Clear()
            fgEfftableau.Clear()
            ' Both helper grids get the same row count as fgergebnis and 10 columns.
            k = fgergebnis.Rows.Count
            fgeffzins.Rows.Count = k
            fgeffzins.Cols.Count = 10
            fgEfftableau.Rows.Count = k
            fgEfftableau.Cols.Count = 10
            ' Each cash-flow row takes the date from column 2 and the amount from −column 6 +
            ' column 5 + column 20. For example, 1000 in column 6 with zeros elsewhere gives
            ' −1000.
            For i = 1 To k - 1
                fgeffzins.Item(i, 1) = fgergebnis.Item(i, 2)
                fgeffzins.Item(i, 4) = -(fgergebnis.Item(i, 6)) + fgergebnis.Item(i, 5) + fgergebnis.Item(i, 20)

            Next i


            ' effzinsglobal takes the cash flows and the method effBerArt and fills fgEfftableau;
            ' effzi is then shown in row 25.
            effzinsglobal(fgeffzins, effBerArt, fgEfftableau, effzi)

            ' Only the values 0 to 3 set a label. Any other value leaves effmethode as it was
            ' before.
            Select Case effBerArt
                Case 0
                    effmethode = "PAngV - alt"
                Case 1
                    effmethode = "AIDB 360"
                Case 2
                    effmethode = "AIDB ISMA"
                Case 3
                    effmethode = "PAngV 2000"
            End Select

            fgErgebnisKurz.Item(25, 2) = Format(effzi / 100, "###,#0.00000 %")
            fgErgebnisKurz.Item(25, 1) = "Effektivzins " & effmethode
            t = fgErgebnisKurz.GetCellRange(25, 2, 25, 2)
            ' The highlight style is taken from fgBarwerttableau's style collection.
            t.Style = fgBarwerttableau.Styles("yellow")


            ' Moving the selection to cell 0,0 takes the highlight off the result cells.
            fgErgebnisKurz.Select(0, 0, 0, 0)


        Catch ex As Exception
            ' Any exception stops the remaining steps, so the summary may be only partly filled.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '=====================================================================================================
        Dim antwort
        ' The prompt appears only if some handler in this class set datenänderung.
        If datenänderung = True Then
            antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & _
                           vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, _
                           "Speichern")
            If antwort = MsgBoxResult.Cancel Then

                ' Cancel keeps the form open, and nothing is saved.
                e.Cancel = True

            ElseIf antwort = MsgBoxResult.No Then
                ' The flag is cleared before Me.Close, so if FormClosing fires again it does not
                ' ask a second time.
                datenänderung = False
                Me.Close()
            ElseIf antwort = MsgBoxResult.Yes Then
                ' After speichern the close goes on, because e.Cancel stays unset.
                speichern()

            End If

        End If


    End Sub


End Class
