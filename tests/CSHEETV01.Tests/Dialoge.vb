Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Bedient die modalen Fenster, die der Code unter Test öffnet, damit er unter Xvfb nicht stehen
''' bleibt: ein Timer des Test-Threads läuft in deren Nachrichtenschleife mit. Eine Meldung wird mit
''' Ja/OK geschlossen und ihr Text gesammelt; ein Datei-Dialog bekommt Dateiname und wird bestätigt.
''' Die Test-Projekte der anderen Teile verlinken diese Datei.
''' </summary>
Public Class Dialoge
    Implements IDisposable

    Private WithEvents Uhr As New Timer With {.Interval = 100}
    Public ReadOnly Meldungen As New List(Of String)
    Public Dateiname As String = ""

    Public Sub New()
        Uhr.Start()
    End Sub

    Private Shared Function Feld(ByVal Typ As Type, ByVal Name As String, ByVal Objekt As Object) As Object
        Return Typ.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Objekt)
    End Function

    Private Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
        Dim Offen As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim Meldung As Boolean = Offen.Any(Function(x) x.GetType().Name = "MessageBoxForm")
        For Each f As Form In Offen
            If f.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(CStr(Feld(f.GetType(), "msgbox_text", f)))
                f.DialogResult = DialogResult.Yes
            ElseIf f.GetType().Name = "DialogForm" And Not Meldung And f.Visible Then
                '-- über einem offenen Datei-Dialog steht gerade keine Meldung (z.B. "überschreiben?")
                Dim Dialog As Object = Feld(f.GetType(), "owner", f)
                CType(Feld(GetType(FileDialog), "fileNameComboBox", Dialog), ComboBox).Text = Dateiname
                f.BeginInvoke(New MethodInvoker(AddressOf CType(Feld(GetType(FileDialog), "openSaveButton", Dialog), Button).PerformClick))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Dispose()
    End Sub
End Class
