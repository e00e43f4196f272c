Partial Public Class sepdaten1
#Region "Vom Windows Form Designer generierter Code "
	Inherits System.Windows.Forms.Form

	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents LabelDSA As System.Windows.Forms.Label
	Friend WithEvents LabelFailSafeStatus As System.Windows.Forms.Label
	Friend WithEvents LabelSeat As System.Windows.Forms.Label
	Friend WithEvents LabelM1 As System.Windows.Forms.Label
	Friend WithEvents LabelM7 As System.Windows.Forms.Label
	Friend WithEvents LabelM6 As System.Windows.Forms.Label
	Friend WithEvents LabelM5 As System.Windows.Forms.Label
	Friend WithEvents LabelM4 As System.Windows.Forms.Label
	Friend WithEvents LabelM3 As System.Windows.Forms.Label
	Friend WithEvents LabelM2 As System.Windows.Forms.Label
	Friend WithEvents Label1_0 As System.Windows.Forms.Label
	Friend WithEvents Label1_1 As System.Windows.Forms.Label
	Friend WithEvents Label1_5 As System.Windows.Forms.Label
	Friend WithEvents Label1_4 As System.Windows.Forms.Label
	Friend WithEvents Label1_3 As System.Windows.Forms.Label
	Friend WithEvents Label1_2 As System.Windows.Forms.Label
	Friend WithEvents GBFailSafeStatus As System.Windows.Forms.GroupBox
	Friend WithEvents List1_3 As System.Windows.Forms.ListBox
	Friend WithEvents LabelPneumatik As System.Windows.Forms.Label
	Friend WithEvents GBPneumatik As System.Windows.Forms.GroupBox
	Friend WithEvents List1_4 As System.Windows.Forms.ListBox
	Friend WithEvents LabelBlowdown As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_G As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_H1 As System.Windows.Forms.Label
	Friend WithEvents Text3_0 As System.Windows.Forms.TextBox
	Friend WithEvents LabelText3_1 As System.Windows.Forms.Label
	Friend WithEvents LabelText3_0 As System.Windows.Forms.Label
	Friend WithEvents LabelUnit3_0 As System.Windows.Forms.Label
	Friend WithEvents Text3_1 As System.Windows.Forms.TextBox
	Friend WithEvents LabelUnit3_1 As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_DK As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_Berechnet As System.Windows.Forms.Label
	Friend WithEvents Check0 As System.Windows.Forms.CheckBox
	Friend WithEvents LabelPneumatik_DKBerechnet As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_DiffDruck As System.Windows.Forms.Label
	Friend WithEvents GBPneumatikErgebnisse As System.Windows.Forms.GroupBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_StartToOpen As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_FullyOpen As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_StartToOpen_Prozent As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_FullyOpen_Prozent As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_Dummy2 As System.Windows.Forms.Label
	Friend WithEvents LabelPneumatik_Dummy1 As System.Windows.Forms.Label
	Friend WithEvents LabelSpezialVentilX As System.Windows.Forms.Label

    Public NichtAusfuehren As Boolean = True
    Public SEP_Info(10) As String

    Public Sub New()
        MyBase.New()

        'Diese Funktion muss für den Windows Form-Designer aufgerufen werden.
        InitializeComponent()

    End Sub
	'Das Formular überschreibt den Löschvorgang der Basisklasse und bereinigt die Komponentenliste.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInfo2 As System.Windows.Forms.Label

    Friend WithEvents PBVentilStatus As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMatCodeM As System.Windows.Forms.Label
    Friend WithEvents ButtonInfoAN As System.Windows.Forms.Button
    Friend WithEvents LabelZube8 As System.Windows.Forms.Label
	Friend WithEvents LabelZube7 As System.Windows.Forms.Label
	Friend WithEvents LabelZube6 As System.Windows.Forms.Label
	Friend WithEvents LabelZube5 As System.Windows.Forms.Label
	Friend WithEvents LabelZube4 As System.Windows.Forms.Label
	Friend WithEvents LabelZube3 As System.Windows.Forms.Label
	Friend WithEvents LabelZube2 As System.Windows.Forms.Label
	Friend WithEvents LabelZube1 As System.Windows.Forms.Label
	Friend WithEvents LabelFlangeE As System.Windows.Forms.Label
	Friend WithEvents LabelCap As System.Windows.Forms.Label
#End Region
End Class
