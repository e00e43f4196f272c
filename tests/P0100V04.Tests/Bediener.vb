Imports System.Reflection
Imports System.Windows.Forms
Imports P0100V04

''' <summary>
''' Bedient die Dialoge, die START über seine Knöpfe modal öffnet, wie ein Benutzer: ein Timer des
''' Test-Threads läuft in deren Nachrichtenschleife mit und führt für jede geöffnete Form der
''' eingetragenen Art einmal deren Schritt aus, sobald sie geladen ist (das Warte-Fenster der
''' Serienrechnung ist zu); geht der Schritt nicht, wird die Form geschlossen. Meldungen bedient daneben Dialoge.vb.
''' </summary>
Public Class Bediener
    Implements IDisposable

    Private WithEvents Uhr As New Timer With {.Interval = 100}
    Private ReadOnly Schritte As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly Erledigt As New HashSet(Of Form)
    Public ReadOnly Geoeffnet As New List(Of String)

    Public Sub New()
        Uhr.Start()
    End Sub

    Public Sub Schritt(Of T As Form)(ByVal Aktion As Action(Of T))
        Schritte(GetType(T)) = Sub(f) Aktion(CType(f, T))
    End Sub

    Private Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
        If MyWaitGlobal.Visible Then Exit Sub
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso Schritte.ContainsKey(f.GetType()) AndAlso Erledigt.Add(f) Then
                Geoeffnet.Add(f.GetType().Name)
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        Schritte(f.GetType())(f)
                                                    Catch ex As Exception
                                                        Geoeffnet.Add(ex.Message)   '-- der Schritt ging nicht: Form schliessen, der Test schlägt fehl
                                                        f.Close()
                                                    End Try
                                                End Sub))
            End If
        Next
    End Sub

    '-- Knopf i der Werkzeugleiste (alte ToolBar ohne PerformClick)
    Public Shared Sub Knopf(ByVal t As ToolBar, ByVal i As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New ToolBarButtonClickEventArgs(t.Buttons(i))})
    End Sub

    '-- ein Steuerelement anklicken (Click-Ereignis)
    Public Shared Sub Klick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    '-- erste Zeile einer Liste anklicken
    Public Shared Sub ErsteZeile(ByVal l As ListView)
        l.Items(0).Selected = True
        Klick(l)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Dispose()
    End Sub
End Class
