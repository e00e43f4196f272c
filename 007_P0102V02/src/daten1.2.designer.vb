Partial Class daten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelEintritt As System.Windows.Forms.Panel
    Friend WithEvents GBEintrittSchweissende As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittDINFlansche As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittANSIFlansche As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittDINSchweissendeNorm As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittANSISchweissendeNorm As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittDINNennweiten As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittANSINennweiten As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittDINMuffen As System.Windows.Forms.GroupBox
    Friend WithEvents GBEintrittANSIMuffen As System.Windows.Forms.GroupBox
    Friend WithEvents PanelAustritt As System.Windows.Forms.Panel
    Friend WithEvents GBAustrittANSIMuffen As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittDINMuffen As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittANSINennweiten As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittDINNennweiten As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittANSISchweissendeNorm As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittDINSchweissendeNorm As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittDINFlansche As System.Windows.Forms.GroupBox
    Friend WithEvents GBAustrittSchweissende As System.Windows.Forms.GroupBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents GBAustrittANSIFlansche As System.Windows.Forms.GroupBox
End Class
