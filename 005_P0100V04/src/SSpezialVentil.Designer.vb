Partial Class SSpezialVentil
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text2_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelAusgabesprache1 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents linie5 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents linie9 As System.Windows.Forms.Label
    Friend WithEvents linie10 As System.Windows.Forms.Label
    Friend WithEvents linie11 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
End Class
