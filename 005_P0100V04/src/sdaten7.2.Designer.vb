Partial Class sdaten7
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelVentilSchweissende As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabelRegelwerk As System.Windows.Forms.Label
    Friend WithEvents LabelSortiment As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelVentilDSa As System.Windows.Forms.Label
    Friend WithEvents LabelAlpha_fluess_ist As System.Windows.Forms.Label
    Friend WithEvents LabelAlpha_gas_ist As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelVentilAusfuehrung As System.Windows.Forms.Label
    Friend WithEvents LabelAnzahl2 As System.Windows.Forms.Label
    Friend WithEvents LBMassenstrom As System.Windows.Forms.ListBox
    Friend WithEvents LabelAnzahl1 As System.Windows.Forms.Label
    Friend WithEvents LBMatcode As System.Windows.Forms.ListBox
    Friend WithEvents LabelVentilDNAzoll As System.Windows.Forms.Label
    Friend WithEvents LabelVentilDNEzoll As System.Windows.Forms.Label
    Friend WithEvents LabelVentilSerie As System.Windows.Forms.Label
    Friend WithEvents LabelVentilStellring As System.Windows.Forms.Label
    Friend WithEvents LabelVentilClass_A As System.Windows.Forms.Label
    Friend WithEvents LabelVentilClass_E As System.Windows.Forms.Label
    Friend WithEvents LabelVentilDS As System.Windows.Forms.Label
    Friend WithEvents LabelVentilHaube As System.Windows.Forms.Label
    Friend WithEvents LabelVentilStatus As System.Windows.Forms.Label
    Friend WithEvents LabelVentilDNA As System.Windows.Forms.Label
    Friend WithEvents LabelVentilSerieIntern As System.Windows.Forms.Label
    Friend WithEvents LabelVentilPos As System.Windows.Forms.Label
    Friend WithEvents LabelVentilBez As System.Windows.Forms.Label
    Friend WithEvents LabelVentilMatcodeEinsetzbar As System.Windows.Forms.Label
    Friend WithEvents LabelVentilStatus1 As System.Windows.Forms.Label
    Friend WithEvents LabelVentilifeld As System.Windows.Forms.Label
    Friend WithEvents LabelVentiliwahl As System.Windows.Forms.Label
    Friend WithEvents LabelVentilMatCode As System.Windows.Forms.Label
    Friend WithEvents LabelVentilSKB As System.Windows.Forms.Label
    Friend WithEvents LabelVentilMenge As System.Windows.Forms.Label
    Friend WithEvents LabelVentilDNE As System.Windows.Forms.Label
End Class
