Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test steps on one UI thread (Mono's WinForms wants one) and answers modal dialogs with a
''' timer, as a user would: each open form is handed to the answer function once.
''' </summary>
Public Module Oberfläche

    Private ReadOnly Aufträge As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UIThread As Thread

    Public Sub AufUI(ByVal aktion As Action)
        If UIThread Is Nothing Then
            UIThread = New Thread(Sub()
                                      For Each a In Aufträge.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UIThread.IsBackground = True
            UIThread.SetApartmentState(ApartmentState.STA)
            UIThread.Start()
        End If
        Dim fehler As Exception = Nothing
        Dim fertig As New ManualResetEventSlim
        Aufträge.Add(Sub()
                         Try
                             aktion()
                         Catch ex As Exception
                             fehler = ex
                         End Try
                         fertig.Set()
                     End Sub)
        If Not fertig.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI step hung")
        If fehler IsNot Nothing Then Throw New Exception(fehler.Message, fehler)
    End Sub

    ''' <summary>
    ''' Runs aktion; while it runs, every newly shown form is passed to antwort, after the timer's
    ''' tick, so that a dialog the answer opens is answered too.
    ''' </summary>
    Public Sub MitDialogen(ByVal aktion As Action, ByVal antwort As Action(Of Form))
        Dim gesehen As New HashSet(Of Form)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Visible AndAlso f.Modal AndAlso gesehen.Add(f) Then f.BeginInvoke(antwort, f)
                               Next
                           End Sub
        t.Start()
        Try
            aktion()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ' The single-loan calculator with a computed loan: the inputs, the Testversion's message,
    ' then the Berechnen dialog with view Kurz and the chosen calculation.
    Public Function Berechnet(ByVal rechnung As String, Optional ByVal eingaben As Action(Of dorvoRix.Form1) = Nothing) As dorvoRix.Form1
        Dim f As New dorvoRix.Form1
        f.Show()
        Application.DoEvents()
        If eingaben IsNot Nothing Then eingaben(f)
        MitDialogen(Sub() Feld(f, "Berechnen").PerformClick(),
                    Sub(d)
                        If TypeOf d Is dorvoRix.BerechnenButton Then
                            Feld(d, "Combo1").SelectedIndex = 0
                            Feld(d, rechnung).Checked = True
                            Feld(d, "OK_Button").PerformClick()
                        Else
                            d.Controls.OfType(Of Button)().First().PerformClick()
                        End If
                    End Sub)
        Return f
    End Function

    ' The text of a message box: Mono's message box draws it and keeps it in msgbox_text.
    Public Function Meldungstext(ByVal f As Form) As String
        Return Convert.ToString(Feld(f, "msgbox_text"))
    End Function

    Public Function Element(Of T As Control)(ByVal f As Control, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' A form's own field or property (WithEvents fields are properties), private ones too.
    ''' </summary>
    Public Function Feld(ByVal o As Object, ByVal name As String) As Object
        Const alle = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim p = o.GetType().GetProperty(name, alle)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, alle).GetValue(o)
    End Function

    Public Sub Rufe(ByVal o As Object, ByVal name As String, ParamArray args() As Object)
        o.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(o, args)
    End Sub
End Module
