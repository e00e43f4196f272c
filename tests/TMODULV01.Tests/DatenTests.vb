Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports TMODULV01

''' <summary>
''' Mitgelieferte Daten: Modulgrundlagen und Modulhistorie aus SYSTEM/GRUNDLAGEN und
''' SYSTEM/HISTORIE der Suite (Beispieldaten), wie das Textmodul sie über seine Werkzeugleiste zeigt.
''' </summary>
Public Class DatenTests
    Implements IDisposable

    Private ReadOnly d As New Dialoge

    Public Sub New()
        Utility_VBREGProgInit = "TMODULV01_TESTS.INI"
        MyWait = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
        '-- Programm ist hier der Test-Runner: Ordner und Namen, die UTILITYVorbelegung TMODULV01.EXE in bin/ gibt
        Dim Ordner As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM")) & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemGrundlagen = Ordner & "GRUNDLAGEN" & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemHistorie = Ordner & "HISTORIE" & Path.DirectorySeparatorChar
        Utility_ModulGrundlagen = "TMODULV01_S?_GL.RTF"
        Utility_ModulRevisionsHistorie = "TMODULV01_S?_REV.RTF"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
    End Sub

    '-- Knopf 3 der Werkzeugleiste: ModulGrundlagen zeigt beide Texte in der Dialogsprache
    <Fact>
    Public Sub Werkzeugleiste_ModulGrundlagenZeigenGrundlagenUndHistorie()
        Dim Text As String = ""
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each m As ModulGrundlagen In Application.OpenForms.OfType(Of ModulGrundlagen).ToList()
                                     Uhr.Stop()
                                     Text = m.RTB1.Text & " | " & m.RTB2.Text
                                     m.Close()
                                 Next
                             End Sub
        Utility_Sprache = 1
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            Uhr.Start()
            Dim t As ToolBar = CType(f.Controls.Find("ToolBar1", True)(0), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New ToolBarButtonClickEventArgs(t.Buttons(3))})
            f.Close()
        End Using
        Uhr.Dispose()
        Assert.Contains("Modulgrundlagen TMODULV01: Textmodul", Text)
        Assert.Contains("Modulhistorie TMODULV01", Text)
    End Sub

End Class
