' Prepares the main loan-calculator form when it loads. It makes sure the application data folder
' exists and registers named colour and alignment styles on the input and result grids. It then
' sets the window title, help file, key handling and position, attaches explanatory tooltips to
' the inputs, and lays out the grids' column widths, number formats and row captions. Only when
' Aufrufmodus is 0 does it choose default combo entries, select RadioButton1 and call neu(). It
' then calls Verwaltungladen and Verwaltung_Darstellung and, when syvibex is set, writes the
' version-check result into the status bar. Everything after the style registration runs inside
' one Try block, so the first failure shows a message and skips every remaining step.
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports System.Resources
Imports System.IO.IsolatedStorage
Imports System.IO
Imports C1.Win.C1Input
Imports C1.C1Excel.XLSheet
Imports System.Drawing.Printing



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole one-time form setup in a fixed order: folder, styles, window settings,
    ''' tooltips, grid layout, optional defaults, then the Verwaltung calls and the status text. The
    ''' folder and style steps sit outside the Try, so an exception there reaches the caller instead
    ''' of the message box at the end.
    ''' </summary>
    Private Sub laden()
        ' Each of these locals is assigned one style right after it is added. The styles
        ' themselves belong to the grids' Styles collections, so they stay on the grids after
        ' laden returns and can be looked up there by name.
        Dim style1 As CellStyle
        Dim style2 As CellStyle
        Dim style3 As CellStyle
        Dim style4 As CellStyle
        Dim style5 As CellStyle
        Dim style6 As CellStyle
        Dim style7 As CellStyle
        Dim style8 As CellStyle
        Dim style9 As CellStyle
        Dim style10 As CellStyle
        Dim style11 As CellStyle
        Dim style12 As CellStyle
        Dim style13 As CellStyle
        Dim style14 As CellStyle
        Dim style15 As CellStyle
        Dim style16 As CellStyle
        Dim style17 As CellStyle
        Dim style18 As CellStyle
        Dim style19 As CellStyle

        ' A new directory is created only when no file exists under appdatapath; the first branch
        ' is deliberately empty.
        If (File.Exists(appdatapath)) Then

        Else
            ' DirectoryInfo.Create also builds any missing parent folders and leaves an existing
            ' directory unchanged.
            Dim dir As New DirectoryInfo(appdatapath)
            dir.Create()
        End If

        ' Each of the six entry grids (fgzins, fgstilg, fggebühr, fgrate, fgAusz, fgSteu) gets the
        ' same pair of named styles: "red" with an OrangeRed background and "white" with a White
        ' background. Style names are scoped per grid, so "red" on fgzins and "red" on fgstilg are
        ' separate style objects.
        style2 = fgzins.Styles.Add("red")
        style2.BackColor = Color.OrangeRed
        style8 = fgzins.Styles.Add("white")
        style8.BackColor = Color.White

        style9 = fgstilg.Styles.Add("red")
        style9.BackColor = Color.OrangeRed
        style11 = fgstilg.Styles.Add("white")
        style11.BackColor = Color.White

        style12 = fggebühr.Styles.Add("red")
        style12.BackColor = Color.OrangeRed
        style13 = fggebühr.Styles.Add("white")
        style13.BackColor = Color.White

        style14 = fgrate.Styles.Add("red")
        style14.BackColor = Color.OrangeRed
        style15 = fgrate.Styles.Add("white")
        style15.BackColor = Color.White

        style16 = fgAusz.Styles.Add("red")
        style16.BackColor = Color.OrangeRed
        style3 = fgAusz.Styles.Add("white")
        style3.BackColor = Color.White

        style4 = fgSteu.Styles.Add("red")
        style4.BackColor = Color.OrangeRed
        style5 = fgSteu.Styles.Add("white")
        style5.BackColor = Color.White

        ' fgRAP gets no colour styles, only "Ausrichtung", which centres text horizontally and
        ' vertically in any cell or range it is applied to.
        style1 = fgRAP.Styles.Add("Ausrichtung")
        style1.TextAlign = TextAlignEnum.CenterCenter

        ' The three result grids fgErgebnisKurz, fgSt and fgBarwerttableau get "yellow" instead of
        ' "red", paired with "white" as on the entry grids.
        style6 = fgErgebnisKurz.Styles.Add("yellow")
        style6.BackColor = Color.Yellow
        style7 = fgErgebnisKurz.Styles.Add("white")
        style7.BackColor = Color.White


        style10 = fgSt.Styles.Add("yellow")
        style10.BackColor = Color.Yellow
        style17 = fgSt.Styles.Add("white")
        style17.BackColor = Color.White

        style18 = fgBarwerttableau.Styles.Add("yellow")
        style18.BackColor = Color.Yellow
        style19 = fgBarwerttableau.Styles.Add("white")
        style19.BackColor = Color.White

        ' Any exception from here to the end of the block is caught below. The steps that follow
        ' the failing one, including the grid layout and the version check, are then skipped.
        Try
            ' The window caption is the fixed German title followed directly by the value of
            ' Programmname.
            Me.Text = "Kredite - Vorfälligkeitsentschädigungen und mehr " & Programmname

            ' With KeyPreview on, the form sees key events before the focused control does.
            ' Form-level key handlers therefore fire regardless of which input has focus.
            KeyPreview = True
            ' Places the window at the top-left corner of the screen.
            Me.Location = New System.Drawing.Point(0, 0)

            ' The help file is expected next to the executable. HelpProvider1 opens it when the
            ' user presses F1, which the tooltips below refer to.
            Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Kredite.chm"

            Me.Location = New System.Drawing.Point(0, 0)
            öffnenstart = True

            ' öffnenstart is set to True before ausblenden() runs and stays set for neu() further
            ' down.
            ausblenden()

            ' A tooltip set on the form itself appears when the pointer rests on an area of the
            ' form not covered by a control. The vbCr characters split every tooltip text into
            ' separate lines.
            Me.ToolTip1.SetToolTip(Me, "Autor :" & vbCr & "Dipl.-Kfm. u. Steuerberater Max Mustermann" & vbCr & "www.kreditrechner.example")
            ' Explains the three repayment types offered in combo1: annuity loan with a constant
            ' total payment, repayment loan with constant principal plus interest on the remaining
            ' balance, and bullet loan with interest only.
            Me.ToolTip1.SetToolTip(combo1, "Annuitätendarlehen: Rate beinhaltet Zinsen und Tilgung und ist jeweils gleich hoch." & vbCr & "Tilgungskredit : Die Rate ist eine reine Tilgungsrate. Die Zinsen werden gesondert gezahlt bezogen auf die Restschuld." & vbCr & "Festdarlehen: Es werden nur Zinsen gezahlt. Eine Tilgung findet nicht statt.")
            Me.ToolTip1.SetToolTip(Darlehensbetrag, "Anfangskreditschuld" & vbCr & "Sofern das Disagio finanziert wird, erhöht sich die Anfangskreditschuld um das Disagio.")
            Me.ToolTip1.SetToolTip(Disagio, "Der Anteil vom Kreditbetrag in % oder €, den die Bank einbehält und nicht auszahlt.")
            Me.ToolTip1.SetToolTip(BeaG, "Der Anteil vom Kreditbetrag in % oder €, den die Bank als Bearbeitungsgebühr einbehält und nicht auszahlt.")
            Me.ToolTip1.SetToolTip(zins, "Kreditzins. Im Register 'Zinssätze' können weitere Zinssätze mit Gültigkeitsdatum eingetragen werden.")
            Me.ToolTip1.SetToolTip(Tzins, "Der anfängliche Tilgungszins. Er gibt an, wieviel Prozent des Anfangskreditbetrages jährlich getilgt wird." & vbCr & _
                "Bei einem Tilgungskredit ist der Tilgungsbetrag konstant. Der Zinsanteil verringert sich." & vbCr & _
                "Bei einem Annuitätenkredit ist die Zahlungsrate jeweils gleich hoch. Der Tilgungsanteil steigt und der Zinsanteil sinkt.")
            ' Each radio button repeats the text of the input field it belongs to, so the same
            ' hint appears over the field and over its selector. The pairs are Tzins/RadioButton1,
            ' Rate/RadioButton2, RSchuld/RadioButton6, Zinsbindungsdatum/RadioButton5 and
            ' Zinsbindung/RadioButton4. RadioButton3, full repayment, has no field.
            Me.ToolTip1.SetToolTip(RadioButton1, "Der anfängliche Tilgungszins. Er gibt an, wieviel Prozent des Anfangskreditbetrages jährlich getilgt wird." & vbCr & _
               "Bei einem Tilgungskredit ist der Tilgungsbetrag konstant. Der Zinsanteil verringert sich." & vbCr & _
               "Bei einem Annuitätenkredit ist die Zahlungsrate jeweils gleich hoch. Der Tilgungsanteil steigt und der Zinsanteil sinkt.")
            Me.ToolTip1.SetToolTip(Rate, "Der jeweilige Zahlungsbetrag am Zahlungstermin. Im Register 'Ratenänderung' können" & vbCr & _
                "weitere Raten mit Gültigkeitsdatum eingetragen werden.")
            Me.ToolTip1.SetToolTip(RadioButton2, "Der jeweilige Zahlungsbetrag am Zahlungstermin. Im Register 'Ratenänderung' können" & vbCr & _
                "weitere Raten mit Gültigkeitsdatum eingetragen werden.")
            Me.ToolTip1.SetToolTip(RSchuld, "Die Restschuld, die der Kredit zum Zeitpunkt der Kreditablösung haben soll." & vbCr & _
                "Geben Sie z.B. unter Zinsbindung eine Laufzeit von 120 Monaten ein und unter Restschuld einen Betrag von 20.000 €," & vbCr & _
                "so wird die Rate so berechnet, daß die Restschuld nach 120 Monaten genau 20.000 € beträgt." & vbCr & _
                "Auch 'Zinsänderungen' sowie 'Sondertilgungen' und 'Gebühren' werden dabei berücksichtgt !" & vbCr & vbCr & _
                "Sofern gleichzeitig im Register 'Ratenänderungen' Eintragungen vorgenommen wurden, bleiben sie unberücksichtigt.")
            Me.ToolTip1.SetToolTip(RadioButton6, "Die Restschuld, die der Kredit zum Zeitpunkt der Kreditablösung haben soll." & vbCr & _
                  "Geben Sie z.B. unter Zinsbindung eine Laufzeit von 120 Monaten ein und unter Restschuld einen Betrag von 20.000 €," & vbCr & _
                  "so wird die Rate so berechnet, daß die Restschuld nach 120 Monaten genau 20.000 € beträgt." & vbCr & _
                  "Auch 'Zinsänderungen' sowie 'Sondertilgungen' und 'Gebühren' werden dabei berücksichtgt !" & vbCr & vbCr & _
                  "Sofern gleichzeitig im Register 'Ratenänderungen' Eintragungen vorgenommen wurden, bleiben sie unberücksichtigt.")
            Me.ToolTip1.SetToolTip(Zinsbindungsdatum, "Das Datum, an dem der Kredit abgelöst wird - also die Restschuld des Darlehens an die Bank zurückgezahlt wird.")
            Me.ToolTip1.SetToolTip(RadioButton5, "Das Datum, an dem der Kredit abgelöst wird - also die Restschuld des Darlehens an die Bank zurückgezahlt wird.")
            Me.ToolTip1.SetToolTip(Zinsbindung, "Die Anzahl an Monaten nach Kreditaufnahme, nach denen der Kredit abgelöst wird - also die Restschuld des Darlehens an die Bank zurückbezahlt wird.")
            Me.ToolTip1.SetToolTip(RadioButton4, "Die Anzahl an Monaten nach Kreditaufnahme, nach denen der Kredit abgelöst wird - also die Restschuld des Darlehens an die Bank zurückbezahlt wird.")
            Me.ToolTip1.SetToolTip(RadioButton3, "Der Kredit wird vollständig getilgt. Es werden solange Kreditraten bezahlt, bis die Restschuld 0 € beträgt.")

            ' The worked example in the text follows from grossing up. When the discount is
            ' financed, the opening debt D must satisfy D − 10% of D = 100,000, so D = 100,000 /
            ' 0.9 = 111,111.11 and the discount is 11,111.11. When it is not financed, 10% of
            ' 100,000 is withheld and 90,000 is paid out.
            Me.ToolTip1.SetToolTip(CheckBox1, "Sofern das Disagio mitfinanziert wird, erhöht sich der Kreditbetrag um das Disagio." & vbCr & _
            "z.B: Sie haben ein Darlehen über 100.000 € mit 10% Disagio." & vbCr & vbCr & "Finanziert: Sie erhalten 100.000 € ausbezahlt. Die Anfangsdarlehensschuld beträgt 111.111,11 €. Das Disagio beträgt 11.111,11 €" & vbCr & vbCr & "Nicht finanziert: Sie erhalten 90.000 € ausbezahlt. Das Disagio beträgt 10.000 €")
            ' Same grossing-up arithmetic as for CheckBox1, applied to the processing fee instead
            ' of the discount.
            Me.ToolTip1.SetToolTip(CheckBox2, "Sofern die Bearbeitungsgebühren mitfinanziert werden, erhöht sich der Kreditbetrag um diese Gebühren." & vbCr & _
            "z.B: Sie haben ein Darlehen über 100.000 € mit 10% Gebühr." & vbCr & vbCr & "Finanziert: Sie erhalten 100.000 € ausbezahlt. Die Anfangsdarlehensschuld beträgt 111.111,11 €. Die Gebühr beträgt 11.111,11 €" & vbCr & vbCr & "Nicht finanziert: Sie erhalten 90.000 € ausbezahlt. Die Gebühr beträgt 10.000 €")
            ' check1 selects between two texts: the discount spread over the partial payouts in
            ' proportion to each payout's share of the total, or charged entirely to the first
            ' payout.
            Me.ToolTip1.SetToolTip(check1, "Verteilen :" & vbCr & "Das Disagio wird entsprechend der Höhe des Faktors Auszahlungsbetrag zu Gesamtauszahlungsbetrag verteilt." & vbCr & _
                    "Eine Bearbeitungsgebühr gilt dabei als ausgezahlt." & vbCr & vbCr & "Sonst :" & vbCr & _
                    "Das Disagio wird voll dem ersten Auszahlungsbetrag zugerechnet. Das führt zu einer insgesamt höheren Zinsbelastung.")

            Me.ToolTip1.SetToolTip(Combo2, "Zeitlicher Abstand zwischen den Kreditratenzahlungen.")
            Me.ToolTip1.SetToolTip(Combo4, "Zeitlicher Abstand zwischen den Zinsverrechnungsterminen.")
            Me.ToolTip1.SetToolTip(Combo3, "Zeitlicher Abstand zwischen den Tilgungsverrechnungsterminen.")

            ' The combo5 hint walks through a repayment holiday at the start of the loan. It sets
            ' first payment and first repayment to the same later date and the first interest
            ' settlement one period after payout. The choice is then either to pay interest
            ' meanwhile or to add it to the debt.
            Me.ToolTip1.SetToolTip(combo5, "Tilgungsaussetzung / Beispiel :" & vbCr & vbCr & "Kreditaufnahme am 01.01.2000." & vbCr & "Die Zinsen sollen monatlich bezahlt werden. Die erste reguläre Rate mit Tilgung erst ab dem 01.01.2001." & vbCr & "Geben Sie ein:" & vbCr & "1.Zahlungsrate: 01.01.2001" & vbCr & "1.Tilgungsverrechnung: 01.01.2001" & vbCr & "1.Zinsverrechnung: 01.02.2000" & vbCr & "Zinsen bis Tilgungsbeginn: zahlen" & vbCr & vbCr & "Sofern bis Tilgungsbeginn keine Zahlungen (auch keine Zinsen) erfolgen sollen, geben Sie ein:" & vbCr & "Datumseingaben wie oben" & vbCr & "Zinsen bis Tilgungsbeginn: erhöhen Restschuld." & vbCr & vbCr & _
              "Spätere Tilgungsaussetzungen:" & vbCr & "Gehen Sie ins Register ´Ratenänderungen´.")
            ' The text tells the user that this date is superseded whenever the fgAusz grid for
            ' partial payouts contains entries.
            Me.ToolTip1.SetToolTip(Kreditdatum, "Datum, an dem der Kredit vermindert um das Disagio ausbezahlt wird." & vbCr & _
                  "Sofern im Register 'Teilauszahlungen' Eintragungen vorgenommen worden sind, hat die Eintragung an dieser Stelle keine Bedeutung." & vbCr & _
                  "Dann gelten die Zahlungsdaten, die unter 'Teilauszahlungen' eingegeben worden sind.")

            Me.ToolTip1.SetToolTip(Zahlungsdatum, "Der 1. Termin, an dem eine reguläre Ratenzahlung erfolgt:" & vbCr & _
               "Bei Annuitätendarlehen: Datum der 1. Annuitätenzahlung." & vbCr & _
               "Bei Tilgungskrediten: Datum der 1. Ratenzahlung." & vbCr & _
               "Bei Festdarlehen: Datum der 1. Zinszahlung." & vbCr & vbCr & _
               "Tilgungsaussetzung bei Annuitätendarlehen:" & vbCr & _
               "Geben Sie ein Zahlungsdatum ein, daß größer gleich dem 1. Tilgungsdatum ist." & vbCr & _
               "Solange der Zinsverrechnungtermin kleiner als das 1.Tilgungsdatum ist," & vbCr & _
               "werden die Zinsen gezahlt (bzw. erhöhen die Restschuld)")

            Me.ToolTip1.SetToolTip(Tilgungsdatum, "Der 1. Termin, an dem die Restschuld um die kumulierten Zahlungen vermindert wird." & vbCr & _
                "Tilgungsverrechnung bedeutet:" & vbCr & "Die Summe aller Zahlungen seit dem letzten Tilgungstermin vermindert die Restschuld.")

            Me.ToolTip1.SetToolTip(Zinsdatum, "Der 1. Termin, an dem die Restschuld um die Zinsen seit Kreditauszahlung erhöht wird." & vbCr & _
                "Zinsverrechnung bedeutet:" & vbCr & "Die Summe aller Zinsen seit dem letzten Zinsverrechnungstermin wird der Restschuld hinzugerechnet.")

            ' The group box tooltip joins the three separate hints for repayment rate, instalment
            ' and remaining balance into one text for the whole box.
            Me.ToolTip1.SetToolTip(GroupBox3, "Tilgung:" & vbCr & "Der anfängliche Tilgungszins. Er gibt an, wieviel Prozent des Anfangskreditbetrages jährlich getilgt wird." & vbCr & _
                "Bei einem Tilgungskredit ist der Tilgungsbetrag konstant. Der Zinsanteil verringert sich." & vbCr & _
                "Bei einem Annuitätenkredit ist die Zahlungsrate jeweils gleich hoch. Der Tilgungsanteil steigt und der Zinsanteil sinkt." & vbCr & vbCr & "Rate:" & vbCr & "Der jeweilige Zahlungsbetrag am Zahlungstermin. Im Register 'Ratenänderung' können" & vbCr & _
                "weitere Raten mit Gültigkeitsdatum eingetragen werden." & vbCr & vbCr & "Restschuld:" & vbCr & _
                "Die Restschuld, die der Kredit zum Zeitpunkt der Kreditablösung haben soll." & vbCr & _
                "Geben Sie z.B. unter Zinsbindung eine Laufzeit von 120 Monaten ein und unter Restschuld einen Betrag von 20.000 €," _
                & vbCr & "so wird die Rate so berechnet, daß die Restschuld nach 120 Monaten genau 20.000 € beträgt." & vbCr & _
                "Auch 'Zinsänderungen' sowie 'Sondertilgungen' und 'Gebühren' werden dabei berücksichtgt !" & vbCr & vbCr & _
                "Sofern gleichzeitig im Register 'Ratenänderungen' Eintragungen vorgenommen wurden, bleiben sie unberücksichtigt.")

            ' The hints on the entry grids describe what each table's rows mean: rate changes,
            ' special repayments, fees, instalment changes and partial payouts.
            Me.ToolTip1.SetToolTip(fgzins, "Sofern der Zins im Register ´Grunddaten´ nicht über die gesamte Zeit gelten soll, geben Sie hier Zinsänderungen ein.")

            Me.ToolTip1.SetToolTip(fgstilg, "Hier geben Sie Sondertilgungen ein:" & vbCr & vbCr & "Zahlungsabstand: Hier können Sie auswählen, ob es sich um eine einmalige Sondertilgung oder aber wiederkehrende Zahlungen handelt." & vbCr & vbCr & "Anzahl (Zahlungen):" & vbCr & "Bei einmaliger Zahlung : Fest vorgegeben = 1" & vbCr & "keine Eingabe: regelmäßige Zahlungen bis zur Kreditablösung/-Tilgung." & vbCr & "sonst = begrenzte Anzahl an Sondertilgungen" & vbCr & vbCr & "Sofortige Tilgungsverrechnung:" & vbCr & "Die Zahlung mindert zum gleichen Datum die Restschuld - ansonsten erst zum nächsten Tilgungstermin." & vbCr & vbCr & _
                "Bei Vorfälligkeitsentschädigungen:" & vbCr & _
                "Tragen Sie ab dem Ablösungsdatum bis zum Ende der Kreditlaufzeit alle" & vbCr & "gem. Kreditvertrag noch zulässigen Sondertilgungen ein." & vbCr & "Dabei ist der jeweils frühestmögliche Zahlungstermin zu nehmen." & vbCr & _
                "z.B. jährliche Sondertilgungen: jeweils 01.01.des Jahres.")

            Me.ToolTip1.SetToolTip(fggebühr, "Hier geben Sie Gebühren ein:" & vbCr & vbCr & "Zahlungsabstand: Hier können Sie auswählen, ob es sich um eine einmalige Gebühr oder aber wiederkehrende Zahlungen handelt." & vbCr & vbCr & "Anzahl (Zahlungen):" & vbCr & "Bei einmaliger Zahlung : Fest vorgegeben = 1" & vbCr & "keine Eingabe: regelmäßige Zahlungen bis zur Kreditablösung/-Tilgung." & vbCr & "sonst = begrenzte Anzahl an Gebühren" & vbCr & vbCr & "Separate Zahlung:" & vbCr & "Die Gebühr erhöht nicht die Restschuld, da sie von einem separaten Konto bezahlt wird.")

            Me.ToolTip1.SetToolTip(fgrate, "Hier geben Sie Ratenänderungen ein:" & vbCr & vbCr & "Tilgungsaussetzung (Betrag = 0 ; Tilgungsaussetzung = Ja) :" & vbCr & "Ab dem Eingabedatum werden zu den unveränderten Zinsverrechnungsterminen nur die Zinsen gezahlt." & vbCr & "Tilgungsaussetzungen unmittelbar bei Kreditaufnahme steuern Sie bitte im Register 'Grunddaten' :" & vbCr & "1. Zahlungstermin, 1. Tilgungstermin sowie der Auswahl 'Zinsen bis Tilgungsbeginn'." & vbCr & vbCr & "Zahlungsabstand:" & vbCr & "Der zeitliche Abstand der Kreditraten in Monaten." & vbCr & vbCr & _
               "Wirkung:" & vbCr & "Betrag = 0 , Tilgungsaussetzung : Nein : Es wird weder getilgt noch werden Zinsen gezahlt. Die Restschuld erhöht sich." & vbCr & "Betrag = 0 , Tilgungsaussetzung : Ja   : Es werden nur die Zinsen gezahlt. Die zeitliche Zinsverrechnung findet jeweils statt gemäß den Dateneingaben zur Zinsverrechnung im Register ´Grunddaten´." & vbCr & _
               "Betrag > 0 , Tilgungsaussetzung : Nein: Es wird jeweils der neue Betrag und der neue zeitliche Zahlungsabstand herangezogen. Das jeweilige Datum der Zins- und Tilgungsverrechnung ändert sich nicht." & vbCr & _
               "Betrag > 0 , Tilgungsaussetzung : Ja   : Es werden die Beträge jeweils voll als Tilgung bezahlt. Am Zinsverrechnungstermin erfolgt zusätzlich die Zinszahlung.")

            Me.ToolTip1.SetToolTip(fgAusz, "Hier geben Sie Teilauszahlungen mit ihren Nettoauszahlungsbeträgen ein - also nach Abzug des jeweils einbehaltenen Disagios." & vbCr & vbCr & "Beispiel:" & vbCr & "Kredit: 100.000 €" & vbCr & "Disagio : 10% (=10.000 €)" & vbCr & "2 Teilauszahlungen zu je 50% = 45.000 €")
            ' These three hints cover the inputs for the prepayment-compensation calculation: risk
            ' rate, saved administration cost and calculation fee. The figures in them are
            ' explanatory text only; no field value is set here.
            Me.ToolTip1.SetToolTip(RZins, "Zins der Bank für die Risikovorsorge. Er kann gem. BGH in einer Spanne zwischen 0,014% und 0,06% liegen.")
            Me.ToolTip1.SetToolTip(VerwKost, "Eingesparte Verwaltungskosten der Bank. Der BGH hält 20,44 € pro Jahr bei vierteljährlicher Verrechnungsweise für angemessen.")
            Me.ToolTip1.SetToolTip(BebGeb, "Für die Durchführung der Berechnung hält das OLG Schleswig 204,52 € für angemessen.")
            ' The grid fgWZins and its group box GroupBox9 share one text describing the market
            ' yields to enter as of the payoff date.
            Me.ToolTip1.SetToolTip(fgWZins, "Geben Sie hier die Renditen für Hypotheken-Pfandbriefe ein. Es gelten die Konditionen am Ablösedatum." & vbCr & _
                "Es gelten die Daten der Kapitalmarktstatistik der deutschen Bundesbank." & vbCr & vbCr & _
                    "Den Button mit dem Internet - Link zur Kapitalmarktstatistik der deutschen Bundesbank" & vbCr & "finden Sie auf der linken Seite." & vbCr & vbCr & "Weitere Erläuterungen zu den Daten der Bundesbank finden Sie in der" & vbCr & "Hilfe (F1-Taste) unter Vorfälligkeitsentschädigungen.")
            Me.ToolTip1.SetToolTip(GroupBox9, "Geben Sie hier die Renditen für Hypotheken-Pfandbriefe ein. Es gelten die Konditionen am Ablösedatum." & vbCr & _
                "Es gelten die Daten der Kapitalmarktstatistik der deutschen Bundesbank." & vbCr & vbCr & _
                    "Den Button mit dem Internet - Link zur Kapitalmarktstatistik der deutschen Bundesbank" & vbCr & "finden Sie auf der linken Seite." & vbCr & vbCr & "Weitere Erläuterungen zu den Daten der Bundesbank finden Sie in der" & vbCr & "Hilfe (F1-Taste) unter Vorfälligkeitsentschädigungen.")

            Me.ToolTip1.SetToolTip(Ablösetermin, "Das Datum, zu dem der Kredit abgelöst werden soll." & vbCr & "Bei der Berechnung im Falle der Nichtabnahme eines Kredits handelt es sichn um das Kreditauszahlungsdatum.")
            ' combo10 chooses between two tax accounting methods: cash basis, where amounts count
            ' in the year paid, or accrual, where amounts are split exactly at 31.12. and the
            ' discount is released in proportion to interest expense.
            Me.ToolTip1.SetToolTip(combo10, "Überschuss:" & vbCr & "Zinsen, Disagio, Gebühren werden nicht abgegrenzt und im Jahr der Zahlung berücksichtigt." & vbCr & vbCr & "Bestandsvergleich:" & vbCr & "Zinsen, Disagio, Gebühren werden jeweils auf den 31.12. genau abgegrenzt." & vbCr & "Das Disagio wird proportional zum Zinsaufwand aufgelöst")
            Me.ToolTip1.SetToolTip(KProz, "Prozentualer Anteil des Darlehensbetrages, der steuerlich zu berücksichtigen ist." & vbCr & vbCr & _
            "Beispiel:" & vbCr & "Ein Haus wurde mit Kredit finanziert, zu 60% vermietet und zu 40% selbst bewohnt." & vbCr & "Einzugeben ist hier: 60%")
            Me.ToolTip1.SetToolTip(fgSteu, "Jahr : z.B. 2000 (Eingabe 4-Stellig) " & vbCr & vbCr & "Geben Sie ein, welche Steuersätze gelten sollen." & vbCr & _
                      "Zinsen, Gebühren, Disagio wirken sich in Abhängigkeit von der" & vbCr & _
                      "Gewinnermittlungsart und dem steuerlich zu berücksichtigen Kreditanteil einkommensmindernd aus.")
            Me.ToolTip1.SetToolTip(GroupBox11, "Geben Sie ein, welche Steuersätze gelten sollen." & vbCr & _
                      "Zinsen, Gebühren, Disagio wirken sich in Abhängigkeit von der" & vbCr & _
                      "Gewinnermittlungsart und dem steuerlich zu berücksichtigen Kreditanteil einkommensmindernd aus.")
            Me.ToolTip1.SetToolTip(GroupBox10, "Die Daten werden benötigt, um die jährliche Steuerersparnis und den Barwert der Steuerersparnis zu berechnen.")
            Me.ToolTip1.SetToolTip(fgRAP, "abgegrenzte Zinsen:" & vbCr & "Zinsen, die erst in der nächsten Periode verrechnet wurden, aber Aufwand der laufenden Periode darstellen." & vbCr & _
                 vbCr & "Zinsaufwand:" & vbCr & "gezahlte Zinsen der Periode + abgegrenzte Zinsen der Periode ./. abgegrenzte Zinsen der Vorperiode + Verbrauch Disagio" & vbCr & _
                 vbCr & "Restdisagio:" & vbCr & "Das ist der Rechnungsabgrenzungsposten = Restdisagio der Vorperiode ./. Verbrauch der laufenden Periode" & vbCr & _
                 vbCr & "abg. Zinsen : abgegrenzte Zinsen (ohne Bereitstellungszinsen)" & vbCr & _
                "abg. B-Zinsen : abgegrenzte Bereitstellungszinsen")

            ' Defines the effective rate as the rate at which the discounted payment series sums
            ' to a present value of zero.
            Me.ToolTip1.SetToolTip(fgEfftableau, "Der Effektivzins ist der Zins, der dazu führt," & vbCr & "daß die abgezinste Zahlungsreihe einen Barwert von 0 € ergibt.")
            Me.ToolTip1.SetToolTip(fgBarwerttableau, "Barwert:" & vbCr & vbCr & _
                             "Die einzelnen Zahlungen werden mit dem Diskontzins auf das Kreditausgabedatum abgezinst." & vbCr & _
                             "Die Barwerte werden addiert und ergeben den kumulierten Barwert.")
            ' fgV and Combo9 describe the same replacement-investment method: each lost payment is
            ' discounted with zero-bond factors to the payoff date, and costs and a risk saving
            ' are added.
            Me.ToolTip1.SetToolTip(fgV, "Die Bank bildet jede ausfallende Zahlung durch eine Anlage in Hypothekenpfandbriefe am Kapitalmarkt nach." & vbCr & _
                                         "Die Anlagebeträge werden mit den errechneten Zerobondabzinsungsfaktoren auf das Ablösedatum abdiskontiert." & vbCr & _
                                         "Der Barwert entspricht dem benötigten Wiederanlagebetrag = Ablösebetrag." & vbCr & _
                                         "Zusätzlich werden Verwaltungskosten und eine Risikoersparnis berücksichtigt.")
            Me.ToolTip1.SetToolTip(Combo9, "Vorzeitige Ablösung/ Nichtabnahme eines Darlehens:" & vbCr & vbCr & "Die Bank bildet jede ausfallende Zahlung durch eine Anlage in Hypothekenpfandbriefe am Kapitalmarkt nach." & vbCr & "Die Anlagebeträge werden mit den errechneten Zerobondabzinsungsfaktoren auf das Ablösedatum abdiskontiert." & vbCr & _
                   "Der Barwert entspricht dem benötigten Wiederanlagebetrag = Ablösebetrag." & vbCr & _
                   "Zusätzlich müssen Verwaltungskosten und eine Risikoersparnis berücksichtigt werden.")
            Me.ToolTip1.SetToolTip(combo11, "Ratenanpassung:" & vbCr & vbCr & "Die Zahlungsrate wird bei Zinsänderungen angepasst." & vbCr & "Diese Option steht nur zur Verfügung, wenn im Register ´Grunddaten´als Tilgungsart ´Tilgung in %´ ausgewählt wurde." & vbCr & vbCr & "Sofern im Register´Ratenänderung´ Ratenänderungen eingetragen sind, hat dies Vorrang." & vbCr & "In diesem Fall erfolgt nach Zinsänderungen eine rechnerische Ratenänderung bis zum ersten Datum der Tabelle unter´Ratenänderungen´.")
            Me.ToolTip1.SetToolTip(GroupBox15, "Ratenanpassung:" & vbCr & vbCr & "Die Zahlungsrate wird bei Zinsänderungen angepasst." & vbCr & "Diese Option steht nur zur Verfügung, wenn im Register ´Grunddaten´als Tilgungsart ´Tilgung in %´ ausgewählt wurde." & vbCr & vbCr & "Sofern im Register´Ratenänderung´ Ratenänderungen eingetragen sind, hat dies Vorrang." & vbCr & "In diesem Fall erfolgt nach Zinsänderungen eine rechnerische Ratenänderung bis zum ersten Datum der Tabelle unter´Ratenänderungen´.")
            Me.ToolTip1.SetToolTip(Check2, "Zeitanteilig : Die 1.Rate wird zeitanteilig bezahlt." & vbCr & "In Abhängigkeit vom Zeitraum: Auszahlungsdatum bis 1. Tilgungsverrechnungsdatum" & vbCr & vbCr & "Sonst: 1. Rate = Volle Rate")

            Me.ToolTip1.SetToolTip(check3, "Bereitstellungszinsen können anfallen ab dem Datum der Kreditzusage bis zur Vollauszahlung des Kredits." & vbCr & "Die Bereitstellungszinsen werden berechnet bezogen auf den noch nicht ausgezahlten Kreditbetrag und jeweils am Verrechnungstermin gezahlt." & vbCr & "Nach der ersten Teilauszahlung erfolgt die Verrechnung zu den Verrechnungsterminen, die für den Kredit gültig sind" & vbCr & "(siehe Eintragung unter 1. Zinsverrechnung im Register ´Grunddaten´.")
            ' Explains the two rate units in combo12. A monthly rate times 12 gives the annual
            ' rate, e.g. 0.25 % p.m. corresponds to 3 % p.a.
            Me.ToolTip1.SetToolTip(combo12, "p.a. = Jahreszins" & vbCr & "p.m. = Monatszins ; 12 * Monatszins = Jahreszins")

            Me.ToolTip1.SetToolTip(B_Zinsbeginn, "In der Regel fallen Bereitstellungszinsen erst dann an, wenn ein längerer Zeitraum zwischen Kreditzusage und Vollauszahlung liegt (häufig 3 Monate)." & vbCr & "Tragen Sie hier den Zeitpunkt ein, ab dem Bereitstellungszinsen anfallen.")
            Me.ToolTip1.SetToolTip(B_Zinsdatum, "Die Bereitstellungszinsen werden berechnet bezogen auf den noch nicht ausgezahlten Kreditbetrag und jeweils am Verrechnungstermin gezahlt." & vbCr & "Nach der ersten Teilauszahlung erfolgt die Verrechnung zu den Verrechnungsterminen, die für den Kredit gültig sind" & vbCr & "(siehe Eintragung unter 1. Zinsverrechnung im Register ´Grunddaten´.")
            Me.ToolTip1.SetToolTip(Combo13, "Die Bereitstellungszinsen werden berechnet bezogen auf den noch nicht ausgezahlten Kreditbetrag und jeweils am Verrechnungstermin gezahlt." & vbCr & "Nach der ersten Teilauszahlung erfolgt die Verrechnung zu den Verrechnungsterminen, die für den Kredit gültig sind" & vbCr & "(siehe Eintragung unter 1. Zinsverrechnung im Register ´Grunddaten´).")

            ' Column 1 of fgErgebnisKurz holds fixed captions: rows 1 to 9 summarise the loan,
            ' rows 10 and 11 stay without caption, and rows 12 to 17 hold the payoff block.
            fgErgebnisKurz.Item(1, 1) = "Darlehensbetrag"
            fgErgebnisKurz.Item(2, 1) = "Zahlungen"
            fgErgebnisKurz.Item(3, 1) = "Zinsen"
            fgErgebnisKurz.Item(4, 1) = "Tilgungen"
            fgErgebnisKurz.Item(5, 1) = "Restschuld"
            fgErgebnisKurz.Item(6, 1) = "Disagio"
            fgErgebnisKurz.Item(7, 1) = "Bearbeitungsgebühr"
            fgErgebnisKurz.Item(8, 1) = "Auszahlungsbetrag"
            fgErgebnisKurz.Item(9, 1) = "Effektivzins "

            ' The leading signs in the captions describe the payoff arithmetic row by row: balance
            ' plus discounted amounts, minus risk saving, plus processing costs, gives the payoff
            ' amount in row 17.
            fgErgebnisKurz.Item(12, 1) = "Kreditablösung:"
            fgErgebnisKurz.Item(13, 1) = "Saldo per "
            fgErgebnisKurz.Item(14, 1) = "+ abgezinste Beträge"
            fgErgebnisKurz.Item(15, 1) = "./. Risiko-Ersparnis"
            fgErgebnisKurz.Item(16, 1) = "+ Bearbeitungskosten"
            fgErgebnisKurz.Item(17, 1) = "= Kreditablösungsbetrag"

            ' Only caption column 1 and the right-aligned value column 2 stay visible, at 110
            ' each, for 220 in total. Setting the header row's height to 0 and columns 0, 3, 4 and
            ' 5 to width 0 hides them without removing them, so any values stored there are kept.
            With fgErgebnisKurz
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).Height = 0
                .Cols(0).Width = 0
                .Cols(1).Width = 110
                .Cols(2).Width = 110
                .Cols(3).Width = 0
                .Cols(4).Width = 0
                .Cols(5).Width = 0
                ' Grid width 245 equals the 220 of visible columns plus 25. Every grid laid out
                ' below uses the same 25 margin over the sum of its visible column widths.
                .Width = 245
            End With


            ' Only call mode 0 resets the inputs to defaults. Any other value leaves combo1,
            ' Combo6 and the radio selection as they are and does not call neu().
            If Aufrufmodus = 0 Then
                combo1.SelectedIndex = 0
                Combo6.SelectedIndex = 0

                RadioButton1.Select()
                ' neu() runs after the combos and RadioButton1 have been set, so it sees those
                ' defaults.
                neu()
            End If

            ' Every fg column from 1 onward is first set to width 60. Column 0 is outside the loop
            ' and is hidden separately.
            For i = 1 To fg.Cols.Count - 1
                fg.Cols(i).Width = 60
            Next
            ' Hiding columns 7 and 8 has to come after the loop, which would otherwise set them
            ' back to 60. fg must have at least 9 columns for these indexes.
            fg.Cols(0).Width = 0
            fg.Cols(7).Width = 0
            fg.Cols(8).Width = 0
            ' Columns 5 through 19 show two decimals with digit grouping, using the current
            ' culture's separators. For example, 1234.5 appears as 1,234.50 under en-US and as
            ' 1.234,50 under de-DE. fg needs at least 20 columns for this loop.
            For i = 5 To 19
                fg.Cols(i).Format = "##,##0.00"
            Next

            ' For fggebühr, the amount column 3 is right-aligned and the header row is centred,
            ' with column 0 hidden. The visible columns total 90+120+90+90+120 = 510, and the grid
            ' width of 535 adds the 25 margin.
            With fggebühr
                .Cols(3).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 120
                .Cols(3).Width = 90
                .Cols(4).Width = 90
                .Cols(5).Width = 120
                .Width = 535
            End With

            ' For fgstilg, the amount sits in column 2, and the narrow 40-wide column 4 is the
            ' count column. The visible columns total 90+90+120+40+160 = 500, so the grid is 525.
            With fgstilg
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Cols(3).Width = 120
                .Cols(4).Width = 40
                .Cols(5).Width = 160
                .Width = 525
            End With

            ' fgzins has two visible columns, date and rate, of 90 each. Their 180 plus 25 gives
            ' 205.
            With fgzins
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Width = 205
            End With

            ' For fgrate, the visible columns total 90+90+95+210 = 485, so the grid is 510. The
            ' wide column 4 leaves room for the longer entries in the last column.
            With fgrate
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Cols(3).Width = 95
                .Cols(4).Width = 210
                .Width = 510
            End With

            ' For fgAusz, the payout amount in column 2 is 120 wide. With column 1 that makes 210,
            ' plus 25 gives 235.
            With fgAusz
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 120
                .Width = 235
            End With

            ' fgWZins uses the same two-column layout as fgzins: 180 + 25 = 205.
            With fgWZins
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Width = 205
            End With

            ' Column 1 of fgWZins gets fixed row captions: row 1 reads "Tag", and rows 2 to 12
            ' hold the terms 1 to 11 years. Column 2 is then left for the yield the user enters
            ' for each term.
            fgWZins.Item(1, 1) = "Tag"

            fgWZins.Item(2, 1) = "1 Jahre"
            fgWZins.Item(3, 1) = "2 Jahre"
            fgWZins.Item(4, 1) = "3 Jahre"
            fgWZins.Item(5, 1) = "4 Jahre"
            fgWZins.Item(6, 1) = "5 Jahre"
            fgWZins.Item(7, 1) = "6 Jahre"
            fgWZins.Item(8, 1) = "7 Jahre"
            fgWZins.Item(9, 1) = "8 Jahre"
            fgWZins.Item(10, 1) = "9 Jahre"
            fgWZins.Item(11, 1) = "10 Jahre"
            fgWZins.Item(12, 1) = "11 Jahre"


            ' fgSteu uses the same two-column 205 layout. According to its tooltip, the year in
            ' column 1 is entered with four digits.
            With fgSteu
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Width = 205
            End With

            ' Both calls run only after every grid has its styles, widths and captions, and
            ' Verwaltungladen runs before Verwaltung_Darstellung.
            Verwaltungladen()
            Verwaltung_Darstellung()

            ' The version check runs only when syvibex is set. Otherwise the status label keeps
            ' whatever text it had.
            If syvibex Then
                ' The status label shows Vollversion as it stands once Vollversionscheck has
                ' returned. It reads "Testversion" when Vollversion is False; otherwise it shows
                ' "Registriert für" followed by Reg(1) and Reg(2), separated by a space.
                Versionscheck.Vollversionscheck()
                If Vollversion = False Then
                    ToolStripStatusLabel1.Text = "Testversion"
                Else
                    ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)

                End If

            End If

            Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Kredite.chm"

        Catch ex As Exception
            ' Only the exception's message text is shown to the user. laden then returns normally,
            ' so the caller cannot tell that setup stopped early.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Class
