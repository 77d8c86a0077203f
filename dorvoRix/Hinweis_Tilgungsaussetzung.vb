''' <summary>
''' Dialog that shows the entered first payment date, first repayment date and
''' interest-until-repayment entry next to suggested corrections in fgHinweis. The caller fills it
''' through Text_Übergabe. Button1 copies the two suggested dates from column 3 into G_Zahlungsdatum
''' and G_Tilgungsdatum, sets G_combo5_index to 0 and closes, while Button2 closes without changing
''' anything.
''' </summary>
Public Class Hinweis_Tilgungsaussetzung

    Dim i As Integer
   
    Private Sub Hinweis_Tilgungsaussetzung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Text_Übergabe(ByVal enda1 As String, ByVal Zahlungsdatum As String, ByVal Tilgungsdatum As String, ByVal zwidat1 As String, ByVal zwidat2 As String, ByVal cT As String)

        Try

            Label4.Text = enda1

            Me.fgHinweis.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            Me.fgHinweis.Cols.Count = 4
            Me.fgHinweis.Rows.Count = 4
            ' Column 0 gets width 0, so only columns 1 to 3 show: label, entered value, suggested
            ' value.
            Me.fgHinweis.Cols(0).Width = 0
            Me.fgHinweis.Cols(1).Width = 180
            Me.fgHinweis.Cols(2).Width = 120
            Me.fgHinweis.Cols(3).Width = 120
            Me.fgHinweis.Width = 445

            Me.fgHinweis.Item(0, 1) = "Eingaben unter ´Grunddaten´"
            Me.fgHinweis.Item(0, 2) = "Eingabe"
            Me.fgHinweis.Item(0, 3) = "Korrekturvorschlag"


            Me.fgHinweis.Item(1, 1) = "1. Zahlungsrate"
            Me.fgHinweis.Item(1, 2) = Zahlungsdatum
            Me.fgHinweis.Item(1, 3) = zwidat1

            Me.fgHinweis.Item(2, 1) = "1. Tilgungsrate"
            Me.fgHinweis.Item(2, 2) = Tilgungsdatum
            Me.fgHinweis.Item(2, 3) = zwidat2

            Me.fgHinweis.Item(3, 1) = "Zinsen bis Tilgungsbeginn"
            Me.fgHinweis.Item(3, 2) = cT
            Me.fgHinweis.Item(3, 3) = "zahlen"

            Me.fgHinweis.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' CDate parses the suggestion text. If it is not a valid date, the message appears and
            ' the dialog stays open, though a first date already parsed stays assigned.
            G_Zahlungsdatum = CDate(Me.fgHinweis.Item(1, 3))
            G_Tilgungsdatum = CDate(Me.fgHinweis.Item(2, 3))
            G_combo5_index = 0

            Me.Close()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
