' Estimates the payment per period from the debt grossed up by the Disagio percentage, the
' interest, the remaining debt and the fixed-rate months, then passes Betrag to runden.
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Daten"
#End Region

    Private Sub Betragermitteln()
        Try
            If RadioButton4.Checked = True Then
                hi1 = Zinsbindung.Value
            ElseIf RadioButton5.Checked = True Then
                ' Whole months between the two dates.
                hi1 = (DateDiff(DateInterval.Month, Zahlungsdatum.Value, Zinsbindungsdatum.Value))    'Zinsbindungszeit
            End If

            ' hi2 is months per payment period; other indexes leave it unchanged.
            Select Case Combo2.SelectedIndex
                Case 0
                    hi2 = 1
                Case 1
                    hi2 = 3
                Case 2
                    hi2 = 6
                Case 3
                    hi2 = 12
            End Select


            hi3 = (((Anfangsschuld / (1 - Disagio.Value / 100)) * (zins.Value / 100)) * hi1) / 12

            ' Half the interest, plus gross debt, minus remaining debt.
            hi3 = 0.5 * hi3 + Anfangsschuld / (1 - Disagio.Value / 100) - RSchuld.Value
            ' Monthly share times period length, e.g. hi1=120, hi2=3 gives one 40th.
            hi3 = hi2 * (hi3 / hi1)

            Betrag = hi3
            runden(Betrag, 2)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try

    End Sub
End Class
