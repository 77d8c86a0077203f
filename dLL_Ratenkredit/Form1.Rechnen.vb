' Runs the installment-loan calculations of the form and prepares the PDF header and footer texts.
' Rechnen either hands off to Nebenrechnungen for quick side calculations, or shows the
' BerechnenButton dialog, which sets BerechnenAktion, and then calls AktivenKreditberechnen.
' Nebenrechnungen solves one missing quantity with flat-interest formulas, writes a payment series
' into fg and gets the effective rate through effzinsglobal. Barwertberechnung fills
' fgBarwerttableau and Barwert. These methods and the PDF routines read and write shared module
' state such as BerechnenAktion, Barwert, BWZi, effzi, Kopfzeile and Fußzeile.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf

Imports dLL_Allgemein.Allgemeinmodul
Imports dLL_Allgemein.typVerändGlobal
Imports dLL_Barwertberechnung
Imports dLL_Barwertberechnung.Barwertmodul1
Imports dLL_Zahlungsreihe

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Private Sub Barwertberechnung()
		Try
			' The tableau is cleared first, so each chosen method writes into an empty grid.
			fgBarwerttableau.Clear()
			BWZi = GB_Diszins

			' The method the dialog chose. Any value outside 0 to 4 leaves Barwert at its previous
			' value.
			Select Case GB_combo5_index
				Case 0
					BarwertPangVAlt(fgeffzins, BWZi, "", 1, Barwert, fgBarwerttableau)
				Case 1
					BarwertAIDBBAR(fgeffzins, BWZi, "", 1, Barwert, fgBarwerttableau)
				Case 2
					BarwertISMABar(fgeffzins, BWZi, "", 1, Barwert, fgBarwerttableau)
				Case 3
					BarwertPAngVNeuBar(fgeffzins, BWZi, "", 1, Barwert, fgBarwerttableau)
				Case 4
					KlassikBarwert(fgeffzins, BWZi, 0, "", 1, Barwert, fgBarwerttableau)

			End Select
			' The result is rounded to cents before it is shown here and in the PDF header built
			' by pdf_Überschrift.
			runden(Barwert, 2)
			' Only action 5 writes the present value into row 24 of the short result grid.
			If BerechnenAktion = 5 Then
				fgErgebnisKurz(24, 1) = "Barwert " & GB_Diszins & " %"
				fgErgebnisKurz(24, 2) = Format(Barwert, "###,#0.00 €")
				fgErgebnisKurz.Rows(24).Height = 20
			End If

			Dim _CellRange As C1.Win.C1FlexGrid.CellRange

			' The cell in column 8 of the last tableau row gets the "yellow" style.
			fgBarwerttableau.Row = fgBarwerttableau.Rows.Count - 1
			_CellRange = fgBarwerttableau.GetCellRange(fgBarwerttableau.Rows.Count - 1, 8, fgBarwerttableau.Rows.Count - 1, 8)
			_CellRange.Style = fgBarwerttableau.Styles("yellow")

		Catch
			' Any failure only shows fehlertext in the status label, and the tableau may be left
			' partly filled.
			TTs.Text = fehlertext
		End Try
	End Sub

	Private Sub RückgängigToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
		' Sends End and then Backspace to the focused control, so only its last character is
		' removed.
		SendKeys.Send("{end}")
		SendKeys.Send("{Backspace}")
	End Sub

	Private Sub AusschneidenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
		' Home followed by Shift+End selects the current line of the focused control, so cut, copy
		' and paste act on that whole line.
		SendKeys.Send("{home}")
		SendKeys.Send("+({end})")
		SendKeys.Send("^(X)")
	End Sub

	Private Sub KopierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
		SendKeys.Send("{home}")
		SendKeys.Send("+({end})")
		SendKeys.Send("^(C)")
	End Sub

	Private Sub EinfügenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
		SendKeys.Send("{home}")
		SendKeys.Send("+({end})")
		SendKeys.Send("^(V)")
	End Sub

	Private Sub Nebenrechnungen()
		Try
			GroupBox2.Visible = False
			GroupBox6.Visible = False
			daten_Nebenrechnung_check()
			' daten_Nebenrechnung_check sets datok2, and nothing is computed when the inputs fail
			' that check.
			If datok2 = False Then Exit Sub


			If ComboN.SelectedIndex = 0 Then

				effBerArt = fgVW(1, 1)
				Dim z0, z1, z2, z3 As Double
				' Index 0 solves for the term: months = (100 + fee%) × loan / (100 × rate −
				' monthly interest% × loan). Example: loan 10000, fee 2, rate 500, interest 0.5
				' gives 1020000 / 45000 = 22.67.
				z2 = ((Bearbeitungssatz.Value + 100) * Kredit.Value)	'Zähler
				z3 = 100 * Rate.Value - Zins_2.Value * Kredit.Value 'Nenner
				' A zero denominator is replaced by a tiny value, so the division gives a huge
				' term instead of failing.
				If z3 = 0 Then z3 = 0.000000001
				z1 = z2 / z3
				' A fractional term is rounded up, so 22.67 becomes 23.
				If z1 <> Fix(z1) Then
					z1 = Fix(1 + z1)
				End If
				Laufmona.Value = Format(z1, "###,#0.00")
				Label7.Text = "Monatsrate (endgültige)"
				Label13.Text = "Laufzeit in Monaten"
				Label12.Text = "aufgerundet"
				Ergebnis_1.Value = Format(z1, "###,#0.00")
				GroupBoxE1.Visible = True

				' The rate is then recomputed for the whole-month term. Continuing the example:
				' 0.005 × 23 × 10000 = 1150 interest plus 200 fee plus 10000 loan gives 11350, and
				' 11350 / 23 = 493.48.
				z0 = (Zins_2.Value / 100) * Laufmona.Value * Kredit.Value
				z1 = (Bearbeitungssatz.Value / 100) * Kredit.Value
				z2 = (z0 + z1 + Kredit.Value)
				z3 = (z2 / Laufmona.Value)
				runden(z3, 2)
				Rate.Value = z3

				effBerArt = fgVW(1, 1)
				Dim heute1, Ratenzeitpunkt As Date
				heute1 = Today

				Ratenzeitpunkt = DateAdd(DateInterval.Month, 1, heute1)

				fg.Clear()

				' The loan is entered as one negative payment today, and the rates begin one month
				' later with Laufmona as the count. effzinsglobal then derives effzi from the
				' series in fg.
				Zahlungsreihe(fg, heute1, -Kredit.Value, "Zahlung", 1, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 1, 1, 1, 0)
				Zahlungsreihe(fg, Ratenzeitpunkt, Rate.Value, "Zahlung", Laufmona.Value, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 2, 1, 1, 0)

				Barwertmodul1.effzinsglobal(fg, effBerArt, fgeffzins, effzi)
				Ergebnis_2.Value = effzi

			ElseIf ComboN.SelectedIndex = 1 Then
				' Index 1 keeps all inputs as entered and only reports the effective rate of the
				' resulting series.
				Dim heute1, Ratenzeitpunkt As Date
				heute1 = Today
				Ratenzeitpunkt = DateAdd(DateInterval.Month, 1, heute1)

				effBerArt = fgVW(1, 1)

				fg.Clear()

				Zahlungsreihe(fg, heute1, -Kredit.Value, "Zahlung", 1, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 1, 1, 1, 0)
				Zahlungsreihe(fg, Ratenzeitpunkt, Rate.Value, "Zahlung", Laufmona.Value, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 2, 1, 1, 0)

				Barwertmodul1.effzinsglobal(fg, effBerArt, fgeffzins, effzi)

				Label13.Text = "Effektivzins"
				Label12.Text = " %"
				Ergebnis_1.Value = Format(effzi, "###,#0.0000")
				GroupBoxE1.Visible = True

			ElseIf ComboN.SelectedIndex = 2 Then

				effBerArt = fgVW(1, 1)
				Dim z1, z2, z3 As Double
				' Index 2 solves for the loan: rate × months / (1 + (months × interest% + fee%) /
				' 100). Example: 500 × 24 / (1 + 14/100) = 12000 / 1.14 = 10526.32.
				z2 = Rate.Value * Laufmona.Value	'Zähler
				z3 = 1 + ((Laufmona.Value * Zins_2.Value) + Bearbeitungssatz.Value) / 100 'Nenner
				If z3 = 0 Then z3 = 0.000000001
				z1 = z2 / z3
				runden(z1, 2)
				Kredit.Value = z1
				Label13.Text = "Kredit"
				Label12.Text = " €"
				Ergebnis_1.Value = z1
				GroupBoxE1.Visible = True


				effBerArt = fgVW(1, 1)
				Dim heute1, Ratenzeitpunkt As Date
				heute1 = Today

				Ratenzeitpunkt = DateAdd(DateInterval.Month, 1, heute1)

				fg.Clear()

				Zahlungsreihe(fg, heute1, -Kredit.Value, "Zahlung", 1, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 1, 1, 1, 0)
				Zahlungsreihe(fg, Ratenzeitpunkt, Rate.Value, "Zahlung", Laufmona.Value, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 2, 1, 1, 0)

				Barwertmodul1.effzinsglobal(fg, effBerArt, fgeffzins, effzi)
				Ergebnis_2.Value = effzi

			ElseIf ComboN.SelectedIndex = 3 Then
				Dim z0, z1, z2, z3 As Double
				' Index 3 solves for the monthly rate. Example: loan 10000, interest 0.5, 24
				' months, fee 2 gives (1200 + 200 + 10000) / 24 = 475.
				z0 = (Zins_2.Value / 100) * Laufmona.Value * Kredit.Value
				z1 = (Bearbeitungssatz.Value / 100) * Kredit.Value
				z2 = (z0 + z1 + Kredit.Value)
				z3 = (z2 / Laufmona.Value)
				runden(z3, 2)
				Rate.Value = z3
				effBerArt = fgVW(1, 1)
				Dim heute1, Ratenzeitpunkt As Date
				heute1 = Today

				Ratenzeitpunkt = DateAdd(DateInterval.Month, 1, heute1)

				fg.Clear()

				Zahlungsreihe(fg, heute1, -Kredit.Value, "Zahlung", 1, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 1, 1, 1, 0)
				Zahlungsreihe(fg, Ratenzeitpunkt, Rate.Value, "Zahlung", Laufmona.Value, 1, 1, 1, 0, 0, 1000000000000000.0, -100000000000000000.0, 0, 255, False, 2, 1, 1, 0)

				Barwertmodul1.effzinsglobal(fg, effBerArt, fgeffzins, effzi)

				Label13.Text = "Monatsrate"
				Label12.Text = " €"
				Ergebnis_1.Value = Rate.Value
				Ergebnis_2.Value = effzi
				GroupBoxE1.Visible = True
			End If


		Catch ex As Exception
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

	Private Sub Rechnen()
		Try

			Dim Berechnen As New BerechnenButton

			' On tab 1 without Detailberechnung, only the side calculation runs, and the dialog
			' and test-version limits are skipped.
			If TabRatenKredit.SelectedIndex = 1 And Detailberechnung = False Then
				ComboN.Focus()
				Nebenrechnungen()
				Exit Sub
			End If
			' A test version overwrites the inputs with fixed values before the calculation.
			If Vollversion = False Then
				RZins.Value = 0.3
				DBetrag.Value = 100000
				RDarlehensbetrag.Value = 100000

				prompt = "Testversion:" & Chr(13) & "Darlehensbetrag = 100.000 €" & Chr(13) & "Kreditzinsen = 0,3%"
				reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
			End If
			' The dialog sets BerechnenAktion. When Aufrufmodus is not 0, BerechnenAktion keeps
			' its previous value.
			If Nebenrechnen = False Then
				If Aufrufmodus = 0 Then
					Berechnen.ShowDialog()
					Berechnen.Dispose()
				End If
			Else
				BerechnenAktion = 1 'Berechnungsbutton war ausgelöst
			End If

			' A value of 0 means no action was chosen, so nothing is calculated.
			If BerechnenAktion = 0 Then
				Me.Cursor = Cursors.Default
				Exit Sub
			End If

			Me.Cursor = Cursors.WaitCursor

			AktivenKreditberechnen()

			Me.Cursor = Cursors.Default
		Catch ex As Exception
			Me.Cursor = Cursors.Default
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

	Private Sub Berechnen_Click(sender As System.Object, e As System.EventArgs) Handles Berechnen.Click
		Nebenrechnen = False
		Rechnen()
	End Sub

	Private Sub TaschenrechnerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TaschenrechnerToolStripMenuItem.Click
		Try
			System.Diagnostics.Process.Start("calc.exe")
		Catch
			MsgBox("Der Windows-Taschnrechner wurde nicht gefunden")
		End Try
	End Sub

	Private Sub Druckformatierung_pdf()
		Try

			Dim _Dateiname As String = Dateiname
			Fußzeile = ""
			' Rows 13 to 16 of fgVW act as switches for the footer. Row 13 appends fgVW(11,1) on
			' the same line after " - ", while the others each add a new line.
			If CStr(fgVW(14, 1)) <> "" Then
				Fußzeile = Fußzeile & Chr(10) & _Dateiname
			End If
			If CStr(fgVW(15, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
			End If
			If CStr(fgVW(13, 1)) <> "" Then
				Fußzeile = Fußzeile + " - " + fgVW(11, 1)
			End If
			If CStr(fgVW(16, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
			End If
			Fußzeile = Fußzeile & Chr(10) & Firmenname
			' FußzeileB holds the footer without the date, and Fußzeile also gets today's short
			' date as a last line.
			FußzeileB = Fußzeile
			Fußzeile = Fußzeile & Chr(10) & Format(Now, "d")
		Catch ex As Exception
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

	Private Sub pdf_Überschrift()
		Me.Cursor = Cursors.WaitCursor
		Dim ÜS As New ÜbSchrift, Berechnen As New BerechnenButton
		Kopfzeile = ""
		Extra_Headline = ""

		' The headline dialog appears only when the setting in fgVW(23,1) is "1". An entered
		' headline then becomes the first line of Kopfzeile.
		If fgVW(23, 1) = "1" Then
			ÜS.ShowDialog()
			If ÜS.Plus_Headline.Text <> "" Then Extra_Headline = ÜS.Plus_Headline.Text
			If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline

		End If

		Try

			' Only table types 1 and 2 get a second title line, and its text depends on
			' BerechnenAktion. Actions 4 and 5 add the effective rate or the present value, and
			' other tables get only a line break.
			If pdf_Tabelle = 1 Or pdf_Tabelle = 2 Then
				If BerechnenAktion = 1 Then
					Kopfzeile = Kopfzeile & Chr(10) & "Ratenkredit"
				ElseIf BerechnenAktion = 4 Then
					Kopfzeile = Kopfzeile & Chr(10) & "Ratenkredit" & " : Effektivzinssatz : " & effzi & " % / " & effmethode
				ElseIf BerechnenAktion = 5 Then
					Kopfzeile = Kopfzeile & Chr(10) & "Ratenkredit" & " : Barwert : " & Format(Barwert, "###,#0.00") & " € / " & Format(BWZi, "###,#0.00000") & "% /" & GB_combo5_Text
				ElseIf BerechnenAktion = 12 Then
					Kopfzeile = Kopfzeile & Chr(10) & "Ratenkredit"
				ElseIf BerechnenAktion = 10 Then
					Kopfzeile = Kopfzeile & Chr(10) & "Ratenkredit"

				End If
			Else
				Kopfzeile = Kopfzeile & Chr(10)
			End If
			TTs.BackColor = Color.Empty
		Catch
			Me.Cursor = Cursors.Default
			' On error the status label is coloured and shows fehlertext, while a successful run
			' resets the colour.
			TTs.BackColor = Color.FromArgb(255, 160, 122)
			TTs.Text = fehlertext
		End Try
		ÜS.Dispose()
		Berechnen.Dispose()

		Me.Cursor = Cursors.Default
	End Sub

End Class
