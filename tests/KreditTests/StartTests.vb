''' <summary>
''' Each start of the program: the launcher and both calculators load and show their defaults.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Clicks Button1 and then Button4 on the launcher. Each modal form that opens is recorded as
    ''' its type name plus its status text and then closed, so the list keeps the forms in click
    ''' order.
    ''' </summary>
    <Fact>
    Public Sub Launcher_öffnet_beide_Rechner()
        ' This list is filled on the UI thread but read after AufUI returns. AufUI waits for the
        ' step to finish, so the assertion sees every entry.
        Dim geöffnet As New List(Of String)
        AufUI(Sub()
                  Dim start As New Kredit_Gesamt.Form1
                  start.Show()
                  Application.DoEvents()
                  For Each knopf In {"Button1", "Button4"}
                      MitDialogen(Sub() Element(Of Button)(start, knopf).PerformClick(),
                                  Sub(f)
                                      geöffnet.Add(f.GetType().FullName & ":" & Feld(f, "ToolStripStatusLabel1").Text)
                                      ' Closing the form ends its modal loop, which lets
                                      ' PerformClick return before the next button is clicked.
                                      f.Close()
                                  End Sub)
                  Next
                  start.Close()
              End Sub)
        ' Assert.Equal compares in sequence, so Button1 must open the single-loan calculator and
        ' Button4 the Ratenkredit one.
        Assert.Equal({"dorvoRix.Form1:Testversion", "dLL_Ratenkredit.Form1:Testversion"}, geöffnet)
    End Sub

    ' No key scheme is in the program: any code leaves it a Testversion, and the dialog says so.
    <Fact>
    Public Sub Freischaltcode_lässt_die_Testversion_bestehen()
        Dim meldung As String = Nothing
        AufUI(Sub()
                  Dim start As New Kredit_Gesamt.Form1
                  start.Show()
                  MitDialogen(Sub() CType(Feld(start, "FreischaltcodeEingebenToolStripMenuItem"), ToolStripMenuItem).PerformClick(),
                              Sub(f)
                                  ' Form34 is the code dialog; any other modal form is taken as
                                  ' the message box that follows it, and its text is read before
                                  ' its first button closes it.
                                  If TypeOf f Is Kredit_Gesamt.Form34 Then
                                      Element(Of TextBox)(f, "TextBox1").Text = "Max"
                                      Element(Of TextBox)(f, "TextBox3").Text = "1234-5678"
                                      Element(Of Button)(f, "OK_Button").PerformClick()
                                  Else
                                      meldung = Meldungstext(f)
                                      f.Controls.OfType(Of Button)().First().PerformClick()
                                  End If
                              End Sub)
                  start.Close()
              End Sub)
        ' The program stays a Testversion even though the entered name is kept in Reg(1).
        Assert.False(dorvoRix.Vollversion)
        Assert.Equal("Max", dorvoRix.Reg(1))
        Assert.Contains("Testversion", meldung)
    End Sub

    <Fact>
    Public Sub Einzelkredit_lädt_mit_den_Vorgaben_von_neu()
        AufUI(Sub()
                  Dim f As New dorvoRix.Form1
                  f.Show()
                  Application.DoEvents()
                  ' These values are read after Show and DoEvents, so the form's load code has
                  ' already set them.
                  Assert.Equal(0.06, CDbl(Feld(f, "RZins").Value))
                  Assert.Equal(204.52, CDbl(Feld(f, "BebGeb").Value))
                  Assert.Equal(Today, CDate(Feld(f, "Kreditdatum").Value))
                  Assert.Equal("Annuitätendarlehen", Feld(f, "combo1").Text)
                  Assert.Equal("Testversion", Feld(f, "ToolStripStatusLabel1").Text)
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub Ratenkredit_lädt_als_Testversion()
        AufUI(Sub()
                  Dim f As New dLL_Ratenkredit.Form1
                  f.Show()
                  Application.DoEvents()
                  Assert.Equal("Testversion", Feld(f, "ToolStripStatusLabel1").Text)
                  ' The first rate date defaults to one month after today.
                  Assert.Equal(Today.AddMonths(1), CDate(Feld(f, "RRatbeginndatum").Value))
                  f.Close()
              End Sub)
    End Sub
End Class
