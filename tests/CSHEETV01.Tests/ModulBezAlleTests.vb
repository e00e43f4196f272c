Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports CSHEETV01

''' <summary>
''' Der Dialog der Modulbezeichnungen (005 ModulBezAlle), wie die Module ihn mit ShowDialog öffnen.
''' </summary>
Public Class ModulBezAlleTests
    Implements IDisposable

    Private ReadOnly d As New Dialoge

    Public Sub New()
        Utility_VBREGProgInit = "CSHEETV01_TESTS.INI"
        MyWait = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
    End Sub

    '-- C3.2: nach der Wahl im Dialog der Modulbezeichnungen nimmt das Formular darunter wieder Eingaben an
    <Fact>
    Public Sub ModulBezAlle_NachDerWahlIstDasFormularDarunterWiederBedienbar()
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            Dim Uhr As New Timer With {.Interval = 100}
            AddHandler Uhr.Tick, Sub()
                                     For Each m As ModulBezAlle In Application.OpenForms.OfType(Of ModulBezAlle).ToList()
                                         Uhr.Dispose()
                                         Dim t As ToolBar = CType(m.Controls.Find("ToolBar1", True)(0), ToolBar)
                                         GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New ToolBarButtonClickEventArgs(t.Buttons(0))})
                                     Next
                                 End Sub
            Uhr.Start()
            Dim Dialog As New ModulBezAlle
            Dialog.ShowDialog()
            Dialog.Dispose()
            Assert.True(f.Enabled)
            f.Close()
        End Using
    End Sub
End Class
