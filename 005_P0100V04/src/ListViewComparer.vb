'----------------------------------------------------------------------------------------------
' Sortiert die Zeilen einer ListView nach einer Spalte (Klick auf den Spaltenkopf, FormExcelAusgang).
' New(ListView) meldet sich als ListViewItemSorter an; bis zum ersten Klick gilt SortOrder.None
' (keine Umsortierung).
'----------------------------------------------------------------------------------------------
Public Class ListViewComparer
    Implements IComparer

    Public SortColumn As Integer = 0
    Public SortOrder As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.None

    Public Sub New(ByVal lv As ListView)
        lv.ListViewItemSorter = Me
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim tx As String = "", ty As String = ""
        If SortOrder = System.Windows.Forms.SortOrder.None Then Return 0
        If SortColumn < CType(x, ListViewItem).SubItems.Count Then tx = CType(x, ListViewItem).SubItems(SortColumn).Text
        If SortColumn < CType(y, ListViewItem).SubItems.Count Then ty = CType(y, ListViewItem).SubItems(SortColumn).Text
        If SortOrder = System.Windows.Forms.SortOrder.Descending Then Return -String.Compare(tx, ty)
        Return String.Compare(tx, ty)
    End Function
End Class
