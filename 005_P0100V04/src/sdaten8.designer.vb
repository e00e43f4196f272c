Partial Class sdaten8
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelSpezialVentilX As System.Windows.Forms.Label
    Public Sub New()
        MyBase.New()

        NichtAusfuehren = True
        S_Info = New String(10) {}

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8_0 As System.Windows.Forms.Label
    Friend WithEvents Label8_1 As System.Windows.Forms.Label
    Friend WithEvents Label8_2 As System.Windows.Forms.Label
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents List1_0 As System.Windows.Forms.ListBox
    Friend WithEvents List1_1 As System.Windows.Forms.ListBox
    Friend WithEvents List1_2 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents option1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents option1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisOK1 As System.Windows.Forms.Label
    Friend WithEvents PBergebnisOK1 As System.Windows.Forms.PictureBox
    Friend WithEvents List2_0 As System.Windows.Forms.ListBox
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
End Class
