Partial Class daten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelDatenpool As System.Windows.Forms.Panel
    Friend WithEvents TabWstnr1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageWstnr1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
End Class
