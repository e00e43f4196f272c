Partial Class daten2
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPageAUS2 As System.Windows.Forms.TabPage
    Friend WithEvents List2_0 As System.Windows.Forms.ListBox
    Friend WithEvents List2_1 As System.Windows.Forms.ListBox
    Friend WithEvents List2_2 As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelErgKraft As System.Windows.Forms.Panel
    Friend WithEvents GBErgKraft As System.Windows.Forms.GroupBox
    Friend WithEvents LabelErgUnit0_3 As System.Windows.Forms.Label
    Friend WithEvents LabelErg0_3 As System.Windows.Forms.Label
    Friend WithEvents LabelErgText0_3 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit0_2 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit0_1 As System.Windows.Forms.Label
    Friend WithEvents LabelErg0_0 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit0_0 As System.Windows.Forms.Label
    Friend WithEvents LabelErg0_2 As System.Windows.Forms.Label
    Friend WithEvents LabelErg0_1 As System.Windows.Forms.Label
    Friend WithEvents LabelErgText0_1 As System.Windows.Forms.Label
    Friend WithEvents LabelErgText0_0 As System.Windows.Forms.Label
    Friend WithEvents LabelErgText0_2 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit2_4 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit2_3 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit2_2 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit2_1 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit2_0 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit3_4 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit3_3 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit3_2 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit3_1 As System.Windows.Forms.Label
    Friend WithEvents LabelErgUnit3_0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanelInfo As System.Windows.Forms.StatusBarPanel
End Class
