Imports System.ComponentModel

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wird ausgelöst, wenn der BackgroundWorker ein Ereignis hat, das nach der Methode System.ComponentModel.BackgroundWorker.ReportProgress(System.Int32,System.Object)
    ''' im DoWork-Ereignishandler abgerufen wird.
    ''' </summary>
    Private Sub bgw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW.ProgressChanged
        Dim s As String
        s = CStr(e.UserState)
        ' Only the first matching tag is used, so INFO00 wins over INFO01. Any other or empty
        ' state is ignored.
        If InStr(s, "INFO00|") > 0 Then
            LabelAllgemeineInfos.ForeColor = Color.Red
            LabelAllgemeineInfos.Text = MDIALOG(1, 6)
            LabelAllgemeineInfos.Visible = True
            ' Repaints right away instead of waiting for the next paint message.
            LabelAllgemeineInfos.Refresh()
        ElseIf InStr(s, "INFO01|") > 0 Then
            ' Drops the first 7 characters, the length of "INFO01|", so the tag must start the
            ' string. Example: "INFO01|Ready" gives "Ready".
            s = Mid$(s, 1 + 7)
            Label1_0.Text = s
            Label1_2.Text = s
        End If

    End Sub
    ''' <summary>
    ''' Tritt auf, wenn der Hintergrundvorgang ausgeführt oder abgebrochen wurde.
    ''' </summary>
    Private Sub bgw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW.RunWorkerCompleted
        'Wird aufgerufen, wenn ein BackgroundWorker die "DoWork" beendet hat
        On Error Resume Next
        ' This also runs after a cancelled or failed run, so the controls are unlocked in every
        ' case. Errors in single lines are skipped.
        TreeView2.Visible = True
        LabelAllgemeineInfos.Visible = False
        ' Resets the red colour set by INFO00 for the next use.
        LabelAllgemeineInfos.ForeColor = Color.Blue
        Button11.Enabled = True
        Button12.Enabled = True
        Button17.Enabled = True
        ButtonAModus.Enabled = True
        ButtonAModus1.Enabled = True
        TBSuchText.Enabled = True
    End Sub

    Public Class ListViewItemComparer
        Implements IComparer
        Private col As Integer
        ''' <summary>
        ''' Sortiert die Spalte 0
        ''' </summary>
        Public Sub New()
            col = 0
        End Sub
        ''' <summary>
        ''' Sortiert die Spalte column
        ''' </summary>
        ''' <param name="column"></param>
        Public Sub New(ByVal column As Integer)
            col = column
        End Sub
        ''' <summary>
        ''' Vergleicht zwei Strings 
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
           Implements IComparer.Compare
            ' Culture-aware comparison. Both items must have a subitem at index col, which is
            ' zero-based.
            Return [String].Compare(CType(x, ListViewItem).SubItems(col).Text,
                                    CType(y, ListViewItem).SubItems(col).Text)
        End Function
    End Class

End Class
