Partial Class daten2
    Inherits System.Windows.Forms.Form

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(daten2))
    Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.RTB1 = New System.Windows.Forms.RichTextBox
    Me.PictureBox2 = New System.Windows.Forms.PictureBox
    Me.LabelGewArmatur = New System.Windows.Forms.Label
    Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox
    Me.ButtonErgGross = New System.Windows.Forms.Button
    Me.PBErgebnisNO = New System.Windows.Forms.PictureBox
    Me.LabelErgebnisOK = New System.Windows.Forms.Label
    Me.LabelErgebnisWARN = New System.Windows.Forms.Label
    Me.PBergebnisWARN = New System.Windows.Forms.PictureBox
    Me.PBErgebnisOK = New System.Windows.Forms.PictureBox
    Me.LabelErgebnisINFO = New System.Windows.Forms.Label
    Me.PBErgebnisINFO = New System.Windows.Forms.PictureBox
    Me.LabelErgebnisNO = New System.Windows.Forms.Label
    Me.TabControl1 = New System.Windows.Forms.TabControl
    Me.TabPage1 = New System.Windows.Forms.TabPage
    Me.RB1_0 = New System.Windows.Forms.RadioButton
    Me.PanelKraefte = New System.Windows.Forms.Panel
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.PanelErgKraft = New System.Windows.Forms.Panel
    Me.GBErgKraft = New System.Windows.Forms.GroupBox
    Me.LabelInfo = New System.Windows.Forms.Label
    Me.LabelErgUnit0_3 = New System.Windows.Forms.Label
    Me.LabelErg0_3 = New System.Windows.Forms.Label
    Me.LabelErgText0_3 = New System.Windows.Forms.Label
    Me.LabelErgUnit0_2 = New System.Windows.Forms.Label
    Me.LabelErgUnit0_1 = New System.Windows.Forms.Label
    Me.LabelErg0_0 = New System.Windows.Forms.Label
    Me.LabelErgUnit0_0 = New System.Windows.Forms.Label
    Me.LabelErg0_2 = New System.Windows.Forms.Label
    Me.LabelErg0_1 = New System.Windows.Forms.Label
    Me.LabelErgText0_1 = New System.Windows.Forms.Label
    Me.LabelErgText0_0 = New System.Windows.Forms.Label
    Me.LabelErgText0_2 = New System.Windows.Forms.Label
    Me.GB6 = New System.Windows.Forms.GroupBox
    Me.LabelUnit0_5 = New System.Windows.Forms.Label
    Me.Label0_5 = New System.Windows.Forms.Label
    Me.Text0_5 = New System.Windows.Forms.TextBox
    Me.LabelUnit0_4 = New System.Windows.Forms.Label
    Me.Label0_4 = New System.Windows.Forms.Label
    Me.Text0_4 = New System.Windows.Forms.TextBox
    Me.LabelUnit0_3 = New System.Windows.Forms.Label
    Me.Label0_3 = New System.Windows.Forms.Label
    Me.Text0_3 = New System.Windows.Forms.TextBox
    Me.LabelUnit0_2 = New System.Windows.Forms.Label
    Me.Label0_2 = New System.Windows.Forms.Label
    Me.Text0_2 = New System.Windows.Forms.TextBox
    Me.LabelUnit0_1 = New System.Windows.Forms.Label
    Me.LabelUnit0_0 = New System.Windows.Forms.Label
    Me.Label0_1 = New System.Windows.Forms.Label
    Me.Label0_0 = New System.Windows.Forms.Label
    Me.Text0_1 = New System.Windows.Forms.TextBox
    Me.Text0_0 = New System.Windows.Forms.TextBox
    Me.GB9 = New System.Windows.Forms.GroupBox
    Me.LBMediumKraft = New System.Windows.Forms.ListBox
    Me.TabPage2 = New System.Windows.Forms.TabPage
    Me.RB1_1 = New System.Windows.Forms.RadioButton
    Me.PanelHandrad = New System.Windows.Forms.Panel
    Me.PanelErgHandrad = New System.Windows.Forms.Panel
    Me.GBErgHandrad = New System.Windows.Forms.GroupBox
    Me.LabelErgUnit1_2 = New System.Windows.Forms.Label
    Me.LabelErgUnit1_1 = New System.Windows.Forms.Label
    Me.LabelErg1_0 = New System.Windows.Forms.Label
    Me.LabelErgUnit1_0 = New System.Windows.Forms.Label
    Me.LabelErg1_2 = New System.Windows.Forms.Label
    Me.LabelErg1_1 = New System.Windows.Forms.Label
    Me.LabelErgText1_1 = New System.Windows.Forms.Label
    Me.LabelErgText1_0 = New System.Windows.Forms.Label
    Me.LabelErgText1_2 = New System.Windows.Forms.Label
    Me.LabelErgText1_3 = New System.Windows.Forms.Label
    Me.LabelErg1_3 = New System.Windows.Forms.Label
    Me.LabelErg1_4 = New System.Windows.Forms.Label
    Me.LabelErgText1_4 = New System.Windows.Forms.Label
    Me.LabelErgUnit1_4 = New System.Windows.Forms.Label
    Me.GB5 = New System.Windows.Forms.GroupBox
    Me.LBGetriebeTypHR = New System.Windows.Forms.ListBox
    Me.LBGetriebeHR = New System.Windows.Forms.ListBox
    Me.GB4 = New System.Windows.Forms.GroupBox
    Me.Text1_8 = New System.Windows.Forms.TextBox
    Me.LabelUnit1_8 = New System.Windows.Forms.Label
    Me.Label1_8 = New System.Windows.Forms.Label
    Me.LBAntriebHR = New System.Windows.Forms.ListBox
    Me.GB3 = New System.Windows.Forms.GroupBox
    Me.LBAntriebskopfHR = New System.Windows.Forms.ListBox
    Me.GB2 = New System.Windows.Forms.GroupBox
    Me.LBMediumHR = New System.Windows.Forms.ListBox
    Me.GB1 = New System.Windows.Forms.GroupBox
    Me.LabelUnit1_5 = New System.Windows.Forms.Label
    Me.Label1_5 = New System.Windows.Forms.Label
    Me.Text1_5 = New System.Windows.Forms.TextBox
    Me.LabelUnit1_4 = New System.Windows.Forms.Label
    Me.Label1_4 = New System.Windows.Forms.Label
    Me.Text1_4 = New System.Windows.Forms.TextBox
    Me.LabelUnit1_3 = New System.Windows.Forms.Label
    Me.Label1_3 = New System.Windows.Forms.Label
    Me.Text1_3 = New System.Windows.Forms.TextBox
    Me.LabelUnit1_2 = New System.Windows.Forms.Label
    Me.Label1_2 = New System.Windows.Forms.Label
    Me.Text1_2 = New System.Windows.Forms.TextBox
    Me.LabelUnit1_1 = New System.Windows.Forms.Label
    Me.LabelUnit1_0 = New System.Windows.Forms.Label
    Me.Label1_1 = New System.Windows.Forms.Label
    Me.Label1_0 = New System.Windows.Forms.Label
    Me.Text1_1 = New System.Windows.Forms.TextBox
    Me.Text1_0 = New System.Windows.Forms.TextBox
    Me.TabPage3 = New System.Windows.Forms.TabPage
    Me.RB1_2 = New System.Windows.Forms.RadioButton
    Me.PanelAUMA = New System.Windows.Forms.Panel
    Me.PanelErgAUMA = New System.Windows.Forms.Panel
    Me.GBErgAUMA = New System.Windows.Forms.GroupBox
    Me.LabelErgText2_5 = New System.Windows.Forms.Label
    Me.LabelErg2_5 = New System.Windows.Forms.Label
    Me.LabelErgUnit2_4 = New System.Windows.Forms.Label
    Me.LabelErg2_4 = New System.Windows.Forms.Label
    Me.LabelErgText2_4 = New System.Windows.Forms.Label
    Me.LabelErgUnit2_3 = New System.Windows.Forms.Label
    Me.LabelErg2_3 = New System.Windows.Forms.Label
    Me.LabelErgText2_3 = New System.Windows.Forms.Label
    Me.LabelErgUnit2_2 = New System.Windows.Forms.Label
    Me.LabelErgUnit2_1 = New System.Windows.Forms.Label
    Me.LabelErg2_0 = New System.Windows.Forms.Label
    Me.LabelErgUnit2_0 = New System.Windows.Forms.Label
    Me.LabelErg2_2 = New System.Windows.Forms.Label
    Me.LabelErg2_1 = New System.Windows.Forms.Label
    Me.LabelErgText2_1 = New System.Windows.Forms.Label
    Me.LabelErgText2_0 = New System.Windows.Forms.Label
    Me.LabelErgText2_2 = New System.Windows.Forms.Label
    Me.LabelErgText2_6 = New System.Windows.Forms.Label
    Me.LabelErg2_6 = New System.Windows.Forms.Label
    Me.LabelErg2_7 = New System.Windows.Forms.Label
    Me.LabelErgText2_7 = New System.Windows.Forms.Label
    Me.Label14 = New System.Windows.Forms.Label
    Me.GB18 = New System.Windows.Forms.GroupBox
    Me.LBAntriebsOptionAUMA = New System.Windows.Forms.ListBox
    Me.GB7 = New System.Windows.Forms.GroupBox
    Me.LabelUnit2_5 = New System.Windows.Forms.Label
    Me.Label2_5 = New System.Windows.Forms.Label
    Me.Text2_5 = New System.Windows.Forms.TextBox
    Me.LabelUnit2_4 = New System.Windows.Forms.Label
    Me.Label2_4 = New System.Windows.Forms.Label
    Me.Text2_4 = New System.Windows.Forms.TextBox
    Me.LabelUnit2_3 = New System.Windows.Forms.Label
    Me.Label2_3 = New System.Windows.Forms.Label
    Me.Text2_3 = New System.Windows.Forms.TextBox
    Me.LabelUnit2_2 = New System.Windows.Forms.Label
    Me.Label2_2 = New System.Windows.Forms.Label
    Me.Text2_2 = New System.Windows.Forms.TextBox
    Me.LabelUnit2_1 = New System.Windows.Forms.Label
    Me.LabelUnit2_0 = New System.Windows.Forms.Label
    Me.Label2_1 = New System.Windows.Forms.Label
    Me.Label2_0 = New System.Windows.Forms.Label
    Me.Text2_1 = New System.Windows.Forms.TextBox
    Me.Text2_0 = New System.Windows.Forms.TextBox
    Me.GB16 = New System.Windows.Forms.GroupBox
    Me.LBGetriebeTypAUMA = New System.Windows.Forms.ListBox
    Me.LBGetriebeAUMA = New System.Windows.Forms.ListBox
    Me.GB14 = New System.Windows.Forms.GroupBox
    Me.Text2_7 = New System.Windows.Forms.TextBox
    Me.LabelUnit2_7 = New System.Windows.Forms.Label
    Me.Label2_7 = New System.Windows.Forms.Label
    Me.Text2_6 = New System.Windows.Forms.TextBox
    Me.LabelUnit2_6 = New System.Windows.Forms.Label
    Me.Label2_6 = New System.Windows.Forms.Label
    Me.LBAntriebAUMA = New System.Windows.Forms.ListBox
    Me.GB12 = New System.Windows.Forms.GroupBox
    Me.LBAntriebskopfAUMA = New System.Windows.Forms.ListBox
    Me.GB10 = New System.Windows.Forms.GroupBox
    Me.LBMediumAUMA = New System.Windows.Forms.ListBox
    Me.TabPage4 = New System.Windows.Forms.TabPage
    Me.RB1_3 = New System.Windows.Forms.RadioButton
    Me.PanelEMG = New System.Windows.Forms.Panel
    Me.PanelErgEMG = New System.Windows.Forms.Panel
    Me.GBErgEMG = New System.Windows.Forms.GroupBox
    Me.LabelErgText3_5 = New System.Windows.Forms.Label
    Me.LabelErg3_5 = New System.Windows.Forms.Label
    Me.LabelErgUnit3_4 = New System.Windows.Forms.Label
    Me.LabelErg3_4 = New System.Windows.Forms.Label
    Me.LabelErgText3_4 = New System.Windows.Forms.Label
    Me.LabelErgUnit3_3 = New System.Windows.Forms.Label
    Me.LabelErg3_3 = New System.Windows.Forms.Label
    Me.LabelErgText3_3 = New System.Windows.Forms.Label
    Me.LabelErgUnit3_2 = New System.Windows.Forms.Label
    Me.LabelErgUnit3_1 = New System.Windows.Forms.Label
    Me.LabelErg3_0 = New System.Windows.Forms.Label
    Me.LabelErgUnit3_0 = New System.Windows.Forms.Label
    Me.LabelErg3_2 = New System.Windows.Forms.Label
    Me.LabelErg3_1 = New System.Windows.Forms.Label
    Me.LabelErgText3_1 = New System.Windows.Forms.Label
    Me.LabelErgText3_0 = New System.Windows.Forms.Label
    Me.LabelErgText3_2 = New System.Windows.Forms.Label
    Me.LabelErgText3_6 = New System.Windows.Forms.Label
    Me.LabelErg3_6 = New System.Windows.Forms.Label
    Me.LabelErg3_7 = New System.Windows.Forms.Label
    Me.LabelErgText3_7 = New System.Windows.Forms.Label
    Me.Label44 = New System.Windows.Forms.Label
    Me.GB19 = New System.Windows.Forms.GroupBox
    Me.LBAntriebsOptionEMG = New System.Windows.Forms.ListBox
    Me.GB8 = New System.Windows.Forms.GroupBox
    Me.LabelUnit3_5 = New System.Windows.Forms.Label
    Me.Label3_5 = New System.Windows.Forms.Label
    Me.Text3_5 = New System.Windows.Forms.TextBox
    Me.LabelUnit3_4 = New System.Windows.Forms.Label
    Me.Label3_4 = New System.Windows.Forms.Label
    Me.Text3_4 = New System.Windows.Forms.TextBox
    Me.LabelUnit3_3 = New System.Windows.Forms.Label
    Me.Label3_3 = New System.Windows.Forms.Label
    Me.Text3_3 = New System.Windows.Forms.TextBox
    Me.LabelUnit3_2 = New System.Windows.Forms.Label
    Me.Label3_2 = New System.Windows.Forms.Label
    Me.Text3_2 = New System.Windows.Forms.TextBox
    Me.LabelUnit3_1 = New System.Windows.Forms.Label
    Me.LabelUnit3_0 = New System.Windows.Forms.Label
    Me.Label3_1 = New System.Windows.Forms.Label
    Me.Label3_0 = New System.Windows.Forms.Label
    Me.Text3_1 = New System.Windows.Forms.TextBox
    Me.Text3_0 = New System.Windows.Forms.TextBox
    Me.GB17 = New System.Windows.Forms.GroupBox
    Me.LBGetriebeTypEMG = New System.Windows.Forms.ListBox
    Me.LBGetriebeEMG = New System.Windows.Forms.ListBox
    Me.GB15 = New System.Windows.Forms.GroupBox
    Me.Text3_7 = New System.Windows.Forms.TextBox
    Me.LabelUnit3_7 = New System.Windows.Forms.Label
    Me.Label3_7 = New System.Windows.Forms.Label
    Me.Text3_6 = New System.Windows.Forms.TextBox
    Me.LabelUnit3_6 = New System.Windows.Forms.Label
    Me.Label3_6 = New System.Windows.Forms.Label
    Me.LBAntriebEMG = New System.Windows.Forms.ListBox
    Me.GB13 = New System.Windows.Forms.GroupBox
    Me.LBAntriebskopfEMG = New System.Windows.Forms.ListBox
    Me.GB11 = New System.Windows.Forms.GroupBox
    Me.LBMediumEMG = New System.Windows.Forms.ListBox
    Me.TabPageDatenpool = New System.Windows.Forms.TabPage
    Me.TabControlDatenpool = New System.Windows.Forms.TabControl
    Me.TabPageAUMA = New System.Windows.Forms.TabPage
    Me.LVAUMA = New System.Windows.Forms.ListView
    Me.CHAUMA_0 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_1 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_2 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_3 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_4 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_5 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_6 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_7 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_8 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_9 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_10 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_11 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_12 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_13 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_14 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_15 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_16 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_17 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_18 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_19 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_20 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_21 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_22 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_23 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_24 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_25 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_26 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_27 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_28 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_29 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_30 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_31 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_32 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_33 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_34 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_35 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_36 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_37 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_38 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_39 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_40 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_41 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_42 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_43 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_44 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_45 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_46 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_47 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_48 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_49 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_50 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_51 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_52 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_53 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_54 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_55 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_56 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_57 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_58 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_59 = New System.Windows.Forms.ColumnHeader
    Me.CHAUMA_60 = New System.Windows.Forms.ColumnHeader
    Me.TabPageEMG = New System.Windows.Forms.TabPage
    Me.LVEMG = New System.Windows.Forms.ListView
    Me.CHEMG_0 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_1 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_2 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_3 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_4 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_5 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_6 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_7 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_8 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_9 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_10 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_11 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_12 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_13 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_14 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_15 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_16 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_17 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_18 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_19 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_20 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_21 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_22 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_23 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_24 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_25 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_26 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_27 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_28 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_29 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_30 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_31 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_32 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_33 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_34 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_35 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_36 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_37 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_38 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_39 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_40 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_41 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_42 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_43 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_44 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_45 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_46 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_47 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_48 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_49 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_50 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_51 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_52 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_53 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_54 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_55 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_56 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_57 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_58 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_59 = New System.Windows.Forms.ColumnHeader
    Me.CHEMG_60 = New System.Windows.Forms.ColumnHeader
    Me.TabPageKG = New System.Windows.Forms.TabPage
    Me.LVKG = New System.Windows.Forms.ListView
    Me.CHKG_0 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_1 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_2 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_3 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_4 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_5 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_6 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_7 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_8 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_9 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_10 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_11 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_12 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_13 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_14 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_15 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_16 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_17 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_18 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_19 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_20 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_21 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_22 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_23 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_24 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_25 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_26 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_27 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_28 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_29 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_30 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_31 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_32 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_33 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_34 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_35 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_36 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_37 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_38 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_39 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_40 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_41 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_42 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_43 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_44 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_45 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_46 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_47 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_48 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_49 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_50 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_51 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_52 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_53 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_54 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_55 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_56 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_57 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_58 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_59 = New System.Windows.Forms.ColumnHeader
    Me.CHKG_60 = New System.Windows.Forms.ColumnHeader
    Me.TabPageST = New System.Windows.Forms.TabPage
    Me.LVST = New System.Windows.Forms.ListView
    Me.CHST_0 = New System.Windows.Forms.ColumnHeader
    Me.CHST_1 = New System.Windows.Forms.ColumnHeader
    Me.CHST_2 = New System.Windows.Forms.ColumnHeader
    Me.CHST_3 = New System.Windows.Forms.ColumnHeader
    Me.CHST_4 = New System.Windows.Forms.ColumnHeader
    Me.CHST_5 = New System.Windows.Forms.ColumnHeader
    Me.CHST_6 = New System.Windows.Forms.ColumnHeader
    Me.CHST_7 = New System.Windows.Forms.ColumnHeader
    Me.CHST_8 = New System.Windows.Forms.ColumnHeader
    Me.CHST_9 = New System.Windows.Forms.ColumnHeader
    Me.CHST_10 = New System.Windows.Forms.ColumnHeader
    Me.CHST_11 = New System.Windows.Forms.ColumnHeader
    Me.CHST_12 = New System.Windows.Forms.ColumnHeader
    Me.CHST_13 = New System.Windows.Forms.ColumnHeader
    Me.CHST_14 = New System.Windows.Forms.ColumnHeader
    Me.CHST_15 = New System.Windows.Forms.ColumnHeader
    Me.CHST_16 = New System.Windows.Forms.ColumnHeader
    Me.CHST_17 = New System.Windows.Forms.ColumnHeader
    Me.CHST_18 = New System.Windows.Forms.ColumnHeader
    Me.CHST_19 = New System.Windows.Forms.ColumnHeader
    Me.CHST_20 = New System.Windows.Forms.ColumnHeader
    Me.CHST_21 = New System.Windows.Forms.ColumnHeader
    Me.CHST_22 = New System.Windows.Forms.ColumnHeader
    Me.CHST_23 = New System.Windows.Forms.ColumnHeader
    Me.CHST_24 = New System.Windows.Forms.ColumnHeader
    Me.CHST_25 = New System.Windows.Forms.ColumnHeader
    Me.CHST_26 = New System.Windows.Forms.ColumnHeader
    Me.CHST_27 = New System.Windows.Forms.ColumnHeader
    Me.CHST_28 = New System.Windows.Forms.ColumnHeader
    Me.CHST_29 = New System.Windows.Forms.ColumnHeader
    Me.CHST_30 = New System.Windows.Forms.ColumnHeader
    Me.CHST_31 = New System.Windows.Forms.ColumnHeader
    Me.CHST_32 = New System.Windows.Forms.ColumnHeader
    Me.CHST_33 = New System.Windows.Forms.ColumnHeader
    Me.CHST_34 = New System.Windows.Forms.ColumnHeader
    Me.CHST_35 = New System.Windows.Forms.ColumnHeader
    Me.CHST_36 = New System.Windows.Forms.ColumnHeader
    Me.CHST_37 = New System.Windows.Forms.ColumnHeader
    Me.CHST_38 = New System.Windows.Forms.ColumnHeader
    Me.CHST_39 = New System.Windows.Forms.ColumnHeader
    Me.CHST_40 = New System.Windows.Forms.ColumnHeader
    Me.CHST_41 = New System.Windows.Forms.ColumnHeader
    Me.CHST_42 = New System.Windows.Forms.ColumnHeader
    Me.CHST_43 = New System.Windows.Forms.ColumnHeader
    Me.CHST_44 = New System.Windows.Forms.ColumnHeader
    Me.CHST_45 = New System.Windows.Forms.ColumnHeader
    Me.CHST_46 = New System.Windows.Forms.ColumnHeader
    Me.CHST_47 = New System.Windows.Forms.ColumnHeader
    Me.CHST_48 = New System.Windows.Forms.ColumnHeader
    Me.CHST_49 = New System.Windows.Forms.ColumnHeader
    Me.CHST_50 = New System.Windows.Forms.ColumnHeader
    Me.CHST_51 = New System.Windows.Forms.ColumnHeader
    Me.CHST_52 = New System.Windows.Forms.ColumnHeader
    Me.CHST_53 = New System.Windows.Forms.ColumnHeader
    Me.CHST_54 = New System.Windows.Forms.ColumnHeader
    Me.CHST_55 = New System.Windows.Forms.ColumnHeader
    Me.CHST_56 = New System.Windows.Forms.ColumnHeader
    Me.CHST_57 = New System.Windows.Forms.ColumnHeader
    Me.CHST_58 = New System.Windows.Forms.ColumnHeader
    Me.CHST_59 = New System.Windows.Forms.ColumnHeader
    Me.CHST_60 = New System.Windows.Forms.ColumnHeader
    Me.TabPageAUS2 = New System.Windows.Forms.TabPage
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.List2_2 = New System.Windows.Forms.ListBox
    Me.List2_1 = New System.Windows.Forms.ListBox
    Me.List2_0 = New System.Windows.Forms.ListBox
    Me.StatusBar1 = New System.Windows.Forms.StatusBar
    Me.StatusBarPanelInfo = New System.Windows.Forms.StatusBarPanel
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.ToolStripEXIT = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
    Me.ToolStripBerechnen = New System.Windows.Forms.ToolStripButton
    Me.Panel1.SuspendLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBoxErgebnis.SuspendLayout()
    CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.PanelKraefte.SuspendLayout()
    Me.PanelErgKraft.SuspendLayout()
    Me.GBErgKraft.SuspendLayout()
    Me.GB6.SuspendLayout()
    Me.GB9.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.PanelHandrad.SuspendLayout()
    Me.PanelErgHandrad.SuspendLayout()
    Me.GBErgHandrad.SuspendLayout()
    Me.GB5.SuspendLayout()
    Me.GB4.SuspendLayout()
    Me.GB3.SuspendLayout()
    Me.GB2.SuspendLayout()
    Me.GB1.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.PanelAUMA.SuspendLayout()
    Me.PanelErgAUMA.SuspendLayout()
    Me.GBErgAUMA.SuspendLayout()
    Me.GB18.SuspendLayout()
    Me.GB7.SuspendLayout()
    Me.GB16.SuspendLayout()
    Me.GB14.SuspendLayout()
    Me.GB12.SuspendLayout()
    Me.GB10.SuspendLayout()
    Me.TabPage4.SuspendLayout()
    Me.PanelEMG.SuspendLayout()
    Me.PanelErgEMG.SuspendLayout()
    Me.GBErgEMG.SuspendLayout()
    Me.GB19.SuspendLayout()
    Me.GB8.SuspendLayout()
    Me.GB17.SuspendLayout()
    Me.GB15.SuspendLayout()
    Me.GB13.SuspendLayout()
    Me.GB11.SuspendLayout()
    Me.TabPageDatenpool.SuspendLayout()
    Me.TabControlDatenpool.SuspendLayout()
    Me.TabPageAUMA.SuspendLayout()
    Me.TabPageEMG.SuspendLayout()
    Me.TabPageKG.SuspendLayout()
    Me.TabPageST.SuspendLayout()
    Me.TabPageAUS2.SuspendLayout()
    CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ImageList1
    '
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList1.Images.SetKeyName(0, "")
    Me.ImageList1.Images.SetKeyName(1, "")
    '
    'ToolTip1
    '
    Me.ToolTip1.IsBalloon = True
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel1.Controls.Add(Me.RTB1)
    Me.Panel1.Controls.Add(Me.PictureBox2)
    Me.Panel1.Controls.Add(Me.LabelGewArmatur)
    Me.Panel1.Controls.Add(Me.GroupBoxErgebnis)
    Me.Panel1.Controls.Add(Me.TabControl1)
    Me.Panel1.Location = New System.Drawing.Point(0, 40)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(928, 484)
    Me.Panel1.TabIndex = 6
    '
    'RTB1
    '
    Me.RTB1.BackColor = System.Drawing.Color.White
    Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
    Me.RTB1.Location = New System.Drawing.Point(4, 440)
    Me.RTB1.Name = "RTB1"
    Me.RTB1.ReadOnly = True
    Me.RTB1.Size = New System.Drawing.Size(916, 4)
    Me.RTB1.TabIndex = 4
    Me.RTB1.TabStop = False
    Me.RTB1.Text = ""
    Me.RTB1.WordWrap = False
    '
    'PictureBox2
    '
    Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
    Me.PictureBox2.Location = New System.Drawing.Point(4, 416)
    Me.PictureBox2.Name = "PictureBox2"
    Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
    Me.PictureBox2.TabIndex = 165
    Me.PictureBox2.TabStop = False
    '
    'LabelGewArmatur
    '
    Me.LabelGewArmatur.BackColor = System.Drawing.Color.Transparent
    Me.LabelGewArmatur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelGewArmatur.Location = New System.Drawing.Point(24, 412)
    Me.LabelGewArmatur.Name = "LabelGewArmatur"
    Me.LabelGewArmatur.Size = New System.Drawing.Size(896, 24)
    Me.LabelGewArmatur.TabIndex = 164
    Me.LabelGewArmatur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBoxErgebnis
    '
    Me.GroupBoxErgebnis.BackColor = System.Drawing.Color.Transparent
    Me.GroupBoxErgebnis.Controls.Add(Me.ButtonErgGross)
    Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisNO)
    Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK)
    Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisWARN)
    Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisWARN)
    Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisOK)
    Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisINFO)
    Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisINFO)
    Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisNO)
    Me.GroupBoxErgebnis.Location = New System.Drawing.Point(4, 444)
    Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
    Me.GroupBoxErgebnis.Size = New System.Drawing.Size(916, 31)
    Me.GroupBoxErgebnis.TabIndex = 126
    Me.GroupBoxErgebnis.TabStop = False
    '
    'ButtonErgGross
    '
    Me.ButtonErgGross.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ButtonErgGross.Location = New System.Drawing.Point(888, 8)
    Me.ButtonErgGross.Name = "ButtonErgGross"
    Me.ButtonErgGross.Size = New System.Drawing.Size(24, 20)
    Me.ButtonErgGross.TabIndex = 128
    Me.ButtonErgGross.TabStop = False
    Me.ButtonErgGross.Text = "..."
    '
    'PBErgebnisNO
    '
    Me.PBErgebnisNO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PBErgebnisNO.Location = New System.Drawing.Point(72, 8)
    Me.PBErgebnisNO.Name = "PBErgebnisNO"
    Me.PBErgebnisNO.Size = New System.Drawing.Size(19, 19)
    Me.PBErgebnisNO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.PBErgebnisNO.TabIndex = 87
    Me.PBErgebnisNO.TabStop = False
    '
    'LabelErgebnisOK
    '
    Me.LabelErgebnisOK.Location = New System.Drawing.Point(24, 12)
    Me.LabelErgebnisOK.Name = "LabelErgebnisOK"
    Me.LabelErgebnisOK.Size = New System.Drawing.Size(32, 16)
    Me.LabelErgebnisOK.TabIndex = 86
    Me.LabelErgebnisOK.Text = "~OK"
    '
    'LabelErgebnisWARN
    '
    Me.LabelErgebnisWARN.Location = New System.Drawing.Point(240, 12)
    Me.LabelErgebnisWARN.Name = "LabelErgebnisWARN"
    Me.LabelErgebnisWARN.Size = New System.Drawing.Size(60, 16)
    Me.LabelErgebnisWARN.TabIndex = 94
    Me.LabelErgebnisWARN.Text = "~Warnung"
    '
    'PBergebnisWARN
    '
    Me.PBergebnisWARN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PBergebnisWARN.Location = New System.Drawing.Point(220, 8)
    Me.PBergebnisWARN.Name = "PBergebnisWARN"
    Me.PBergebnisWARN.Size = New System.Drawing.Size(19, 19)
    Me.PBergebnisWARN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.PBergebnisWARN.TabIndex = 93
    Me.PBergebnisWARN.TabStop = False
    '
    'PBErgebnisOK
    '
    Me.PBErgebnisOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PBErgebnisOK.Location = New System.Drawing.Point(4, 8)
    Me.PBErgebnisOK.Name = "PBErgebnisOK"
    Me.PBErgebnisOK.Size = New System.Drawing.Size(19, 19)
    Me.PBErgebnisOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.PBErgebnisOK.TabIndex = 85
    Me.PBErgebnisOK.TabStop = False
    '
    'LabelErgebnisINFO
    '
    Me.LabelErgebnisINFO.Location = New System.Drawing.Point(164, 12)
    Me.LabelErgebnisINFO.Name = "LabelErgebnisINFO"
    Me.LabelErgebnisINFO.Size = New System.Drawing.Size(52, 16)
    Me.LabelErgebnisINFO.TabIndex = 90
    Me.LabelErgebnisINFO.Text = "~Info"
    '
    'PBErgebnisINFO
    '
    Me.PBErgebnisINFO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PBErgebnisINFO.Location = New System.Drawing.Point(144, 8)
    Me.PBErgebnisINFO.Name = "PBErgebnisINFO"
    Me.PBErgebnisINFO.Size = New System.Drawing.Size(19, 19)
    Me.PBErgebnisINFO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.PBErgebnisINFO.TabIndex = 89
    Me.PBErgebnisINFO.TabStop = False
    '
    'LabelErgebnisNO
    '
    Me.LabelErgebnisNO.Location = New System.Drawing.Point(92, 12)
    Me.LabelErgebnisNO.Name = "LabelErgebnisNO"
    Me.LabelErgebnisNO.Size = New System.Drawing.Size(48, 16)
    Me.LabelErgebnisNO.TabIndex = 88
    Me.LabelErgebnisNO.Text = "~Fehler"
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Controls.Add(Me.TabPage4)
    Me.TabControl1.Controls.Add(Me.TabPageDatenpool)
    Me.TabControl1.Location = New System.Drawing.Point(0, 0)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(920, 408)
    Me.TabControl1.TabIndex = 0
    Me.TabControl1.TabStop = False
    '
    'TabPage1
    '
    Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TabPage1.Controls.Add(Me.RB1_0)
    Me.TabPage1.Controls.Add(Me.PanelKraefte)
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(912, 382)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "~Kräfte/Momente"
    '
    'RB1_0
    '
    Me.RB1_0.ForeColor = System.Drawing.Color.Blue
    Me.RB1_0.Location = New System.Drawing.Point(4, 4)
    Me.RB1_0.Name = "RB1_0"
    Me.RB1_0.Size = New System.Drawing.Size(216, 16)
    Me.RB1_0.TabIndex = 3
    Me.RB1_0.Text = "~Kräfte/Momente"
    '
    'PanelKraefte
    '
    Me.PanelKraefte.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelKraefte.Controls.Add(Me.GroupBox1)
    Me.PanelKraefte.Controls.Add(Me.PanelErgKraft)
    Me.PanelKraefte.Controls.Add(Me.GB6)
    Me.PanelKraefte.Controls.Add(Me.GB9)
    Me.PanelKraefte.Location = New System.Drawing.Point(4, 28)
    Me.PanelKraefte.Name = "PanelKraefte"
    Me.PanelKraefte.Size = New System.Drawing.Size(900, 388)
    Me.PanelKraefte.TabIndex = 0
    '
    'GroupBox1
    '
    Me.GroupBox1.Location = New System.Drawing.Point(128, 72)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(768, 112)
    Me.GroupBox1.TabIndex = 11
    Me.GroupBox1.TabStop = False
    '
    'PanelErgKraft
    '
    Me.PanelErgKraft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelErgKraft.Controls.Add(Me.GBErgKraft)
    Me.PanelErgKraft.Location = New System.Drawing.Point(0, 200)
    Me.PanelErgKraft.Name = "PanelErgKraft"
    Me.PanelErgKraft.Size = New System.Drawing.Size(896, 144)
    Me.PanelErgKraft.TabIndex = 10
    '
    'GBErgKraft
    '
    Me.GBErgKraft.Controls.Add(Me.LabelInfo)
    Me.GBErgKraft.Controls.Add(Me.LabelErgUnit0_3)
    Me.GBErgKraft.Controls.Add(Me.LabelErg0_3)
    Me.GBErgKraft.Controls.Add(Me.LabelErgText0_3)
    Me.GBErgKraft.Controls.Add(Me.LabelErgUnit0_2)
    Me.GBErgKraft.Controls.Add(Me.LabelErgUnit0_1)
    Me.GBErgKraft.Controls.Add(Me.LabelErg0_0)
    Me.GBErgKraft.Controls.Add(Me.LabelErgUnit0_0)
    Me.GBErgKraft.Controls.Add(Me.LabelErg0_2)
    Me.GBErgKraft.Controls.Add(Me.LabelErg0_1)
    Me.GBErgKraft.Controls.Add(Me.LabelErgText0_1)
    Me.GBErgKraft.Controls.Add(Me.LabelErgText0_0)
    Me.GBErgKraft.Controls.Add(Me.LabelErgText0_2)
    Me.GBErgKraft.Location = New System.Drawing.Point(4, 4)
    Me.GBErgKraft.Name = "GBErgKraft"
    Me.GBErgKraft.Size = New System.Drawing.Size(664, 120)
    Me.GBErgKraft.TabIndex = 5
    Me.GBErgKraft.TabStop = False
    Me.GBErgKraft.Text = "~Ergebnisse Kräfte / momente"
    '
    'LabelInfo
    '
    Me.LabelInfo.BackColor = System.Drawing.SystemColors.Info
    Me.LabelInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelInfo.Location = New System.Drawing.Point(354, 21)
    Me.LabelInfo.Name = "LabelInfo"
    Me.LabelInfo.Size = New System.Drawing.Size(301, 91)
    Me.LabelInfo.TabIndex = 172
    Me.LabelInfo.Text = "~Hier kommt ein Infotext hin"
    '
    'LabelErgUnit0_3
    '
    Me.LabelErgUnit0_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit0_3.Location = New System.Drawing.Point(292, 92)
    Me.LabelErgUnit0_3.Name = "LabelErgUnit0_3"
    Me.LabelErgUnit0_3.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit0_3.TabIndex = 171
    Me.LabelErgUnit0_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg0_3
    '
    Me.LabelErg0_3.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg0_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg0_3.Location = New System.Drawing.Point(216, 92)
    Me.LabelErg0_3.Name = "LabelErg0_3"
    Me.LabelErg0_3.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg0_3.TabIndex = 170
    Me.LabelErg0_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText0_3
    '
    Me.LabelErgText0_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText0_3.Location = New System.Drawing.Point(8, 92)
    Me.LabelErgText0_3.Name = "LabelErgText0_3"
    Me.LabelErgText0_3.Size = New System.Drawing.Size(208, 20)
    Me.LabelErgText0_3.TabIndex = 169
    Me.LabelErgText0_3.Text = "~Erforderliches Moment (Öffnen)"
    Me.LabelErgText0_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit0_2
    '
    Me.LabelErgUnit0_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit0_2.Location = New System.Drawing.Point(292, 68)
    Me.LabelErgUnit0_2.Name = "LabelErgUnit0_2"
    Me.LabelErgUnit0_2.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit0_2.TabIndex = 168
    Me.LabelErgUnit0_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit0_1
    '
    Me.LabelErgUnit0_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit0_1.Location = New System.Drawing.Point(292, 44)
    Me.LabelErgUnit0_1.Name = "LabelErgUnit0_1"
    Me.LabelErgUnit0_1.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit0_1.TabIndex = 167
    Me.LabelErgUnit0_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg0_0
    '
    Me.LabelErg0_0.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg0_0.Location = New System.Drawing.Point(216, 20)
    Me.LabelErg0_0.Name = "LabelErg0_0"
    Me.LabelErg0_0.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg0_0.TabIndex = 163
    Me.LabelErg0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit0_0
    '
    Me.LabelErgUnit0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit0_0.Location = New System.Drawing.Point(292, 20)
    Me.LabelErgUnit0_0.Name = "LabelErgUnit0_0"
    Me.LabelErgUnit0_0.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit0_0.TabIndex = 166
    Me.LabelErgUnit0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg0_2
    '
    Me.LabelErg0_2.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg0_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg0_2.Location = New System.Drawing.Point(216, 68)
    Me.LabelErg0_2.Name = "LabelErg0_2"
    Me.LabelErg0_2.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg0_2.TabIndex = 165
    Me.LabelErg0_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg0_1
    '
    Me.LabelErg0_1.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg0_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg0_1.Location = New System.Drawing.Point(216, 44)
    Me.LabelErg0_1.Name = "LabelErg0_1"
    Me.LabelErg0_1.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg0_1.TabIndex = 164
    Me.LabelErg0_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText0_1
    '
    Me.LabelErgText0_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText0_1.Location = New System.Drawing.Point(8, 44)
    Me.LabelErgText0_1.Name = "LabelErgText0_1"
    Me.LabelErgText0_1.Size = New System.Drawing.Size(208, 20)
    Me.LabelErgText0_1.TabIndex = 162
    Me.LabelErgText0_1.Text = "~Erforderliche Kraft (Öffnen)"
    Me.LabelErgText0_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText0_0
    '
    Me.LabelErgText0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText0_0.Location = New System.Drawing.Point(8, 20)
    Me.LabelErgText0_0.Name = "LabelErgText0_0"
    Me.LabelErgText0_0.Size = New System.Drawing.Size(208, 20)
    Me.LabelErgText0_0.TabIndex = 161
    Me.LabelErgText0_0.Text = "~Erforderliche Kraft (Schliessen)"
    Me.LabelErgText0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText0_2
    '
    Me.LabelErgText0_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText0_2.Location = New System.Drawing.Point(8, 68)
    Me.LabelErgText0_2.Name = "LabelErgText0_2"
    Me.LabelErgText0_2.Size = New System.Drawing.Size(208, 20)
    Me.LabelErgText0_2.TabIndex = 161
    Me.LabelErgText0_2.Text = "~Erforderliches Moment (Schliessen)"
    Me.LabelErgText0_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GB6
    '
    Me.GB6.Controls.Add(Me.LabelUnit0_5)
    Me.GB6.Controls.Add(Me.Label0_5)
    Me.GB6.Controls.Add(Me.Text0_5)
    Me.GB6.Controls.Add(Me.LabelUnit0_4)
    Me.GB6.Controls.Add(Me.Label0_4)
    Me.GB6.Controls.Add(Me.Text0_4)
    Me.GB6.Controls.Add(Me.LabelUnit0_3)
    Me.GB6.Controls.Add(Me.Label0_3)
    Me.GB6.Controls.Add(Me.Text0_3)
    Me.GB6.Controls.Add(Me.LabelUnit0_2)
    Me.GB6.Controls.Add(Me.Label0_2)
    Me.GB6.Controls.Add(Me.Text0_2)
    Me.GB6.Controls.Add(Me.LabelUnit0_1)
    Me.GB6.Controls.Add(Me.LabelUnit0_0)
    Me.GB6.Controls.Add(Me.Label0_1)
    Me.GB6.Controls.Add(Me.Label0_0)
    Me.GB6.Controls.Add(Me.Text0_1)
    Me.GB6.Controls.Add(Me.Text0_0)
    Me.GB6.Location = New System.Drawing.Point(0, 0)
    Me.GB6.Name = "GB6"
    Me.GB6.Size = New System.Drawing.Size(896, 64)
    Me.GB6.TabIndex = 3
    Me.GB6.TabStop = False
    Me.GB6.Text = "~Allgemeine Eingaben"
    '
    'LabelUnit0_5
    '
    Me.LabelUnit0_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit0_5.Location = New System.Drawing.Point(824, 36)
    Me.LabelUnit0_5.Name = "LabelUnit0_5"
    Me.LabelUnit0_5.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit0_5.TabIndex = 175
    Me.LabelUnit0_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label0_5
    '
    Me.Label0_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label0_5.Location = New System.Drawing.Point(596, 36)
    Me.Label0_5.Name = "Label0_5"
    Me.Label0_5.Size = New System.Drawing.Size(144, 20)
    Me.Label0_5.TabIndex = 174
    Me.Label0_5.Text = "~Differenzdruck Öffnen"
    Me.Label0_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text0_5
    '
    Me.Text0_5.Location = New System.Drawing.Point(740, 36)
    Me.Text0_5.MaxLength = 10
    Me.Text0_5.Name = "Text0_5"
    Me.Text0_5.Size = New System.Drawing.Size(84, 20)
    Me.Text0_5.TabIndex = 5
    '
    'LabelUnit0_4
    '
    Me.LabelUnit0_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit0_4.Location = New System.Drawing.Point(824, 16)
    Me.LabelUnit0_4.Name = "LabelUnit0_4"
    Me.LabelUnit0_4.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit0_4.TabIndex = 172
    Me.LabelUnit0_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label0_4
    '
    Me.Label0_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label0_4.Location = New System.Drawing.Point(596, 16)
    Me.Label0_4.Name = "Label0_4"
    Me.Label0_4.Size = New System.Drawing.Size(144, 20)
    Me.Label0_4.TabIndex = 171
    Me.Label0_4.Text = "~differenzdruck Schliessen"
    Me.Label0_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text0_4
    '
    Me.Text0_4.Location = New System.Drawing.Point(740, 16)
    Me.Text0_4.MaxLength = 10
    Me.Text0_4.Name = "Text0_4"
    Me.Text0_4.Size = New System.Drawing.Size(84, 20)
    Me.Text0_4.TabIndex = 4
    '
    'LabelUnit0_3
    '
    Me.LabelUnit0_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit0_3.Location = New System.Drawing.Point(524, 36)
    Me.LabelUnit0_3.Name = "LabelUnit0_3"
    Me.LabelUnit0_3.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit0_3.TabIndex = 169
    Me.LabelUnit0_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label0_3
    '
    Me.Label0_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label0_3.Location = New System.Drawing.Point(300, 36)
    Me.Label0_3.Name = "Label0_3"
    Me.Label0_3.Size = New System.Drawing.Size(140, 20)
    Me.Label0_3.TabIndex = 168
    Me.Label0_3.Text = "~Betriebsdruck Öffnen"
    Me.Label0_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text0_3
    '
    Me.Text0_3.Location = New System.Drawing.Point(440, 36)
    Me.Text0_3.MaxLength = 10
    Me.Text0_3.Name = "Text0_3"
    Me.Text0_3.Size = New System.Drawing.Size(84, 20)
    Me.Text0_3.TabIndex = 3
    '
    'LabelUnit0_2
    '
    Me.LabelUnit0_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit0_2.Location = New System.Drawing.Point(524, 16)
    Me.LabelUnit0_2.Name = "LabelUnit0_2"
    Me.LabelUnit0_2.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit0_2.TabIndex = 166
    Me.LabelUnit0_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label0_2
    '
    Me.Label0_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label0_2.Location = New System.Drawing.Point(300, 16)
    Me.Label0_2.Name = "Label0_2"
    Me.Label0_2.Size = New System.Drawing.Size(140, 20)
    Me.Label0_2.TabIndex = 165
    Me.Label0_2.Text = "~Betriebsdruck Schliessen"
    Me.Label0_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text0_2
    '
    Me.Text0_2.Location = New System.Drawing.Point(440, 16)
    Me.Text0_2.MaxLength = 10
    Me.Text0_2.Name = "Text0_2"
    Me.Text0_2.Size = New System.Drawing.Size(84, 20)
    Me.Text0_2.TabIndex = 2
    '
    'LabelUnit0_1
    '
    Me.LabelUnit0_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit0_1.Location = New System.Drawing.Point(232, 36)
    Me.LabelUnit0_1.Name = "LabelUnit0_1"
    Me.LabelUnit0_1.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit0_1.TabIndex = 163
    Me.LabelUnit0_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelUnit0_0
    '
    Me.LabelUnit0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit0_0.Location = New System.Drawing.Point(232, 16)
    Me.LabelUnit0_0.Name = "LabelUnit0_0"
    Me.LabelUnit0_0.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit0_0.TabIndex = 162
    Me.LabelUnit0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label0_1
    '
    Me.Label0_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label0_1.Location = New System.Drawing.Point(8, 36)
    Me.Label0_1.Name = "Label0_1"
    Me.Label0_1.Size = New System.Drawing.Size(140, 20)
    Me.Label0_1.TabIndex = 161
    Me.Label0_1.Text = "~Auslegungsdruck"
    Me.Label0_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label0_0
    '
    Me.Label0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label0_0.Location = New System.Drawing.Point(8, 16)
    Me.Label0_0.Name = "Label0_0"
    Me.Label0_0.Size = New System.Drawing.Size(140, 20)
    Me.Label0_0.TabIndex = 160
    Me.Label0_0.Text = "~Auslegungstemperatur"
    Me.Label0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text0_1
    '
    Me.Text0_1.Location = New System.Drawing.Point(148, 36)
    Me.Text0_1.MaxLength = 10
    Me.Text0_1.Name = "Text0_1"
    Me.Text0_1.Size = New System.Drawing.Size(84, 20)
    Me.Text0_1.TabIndex = 1
    '
    'Text0_0
    '
    Me.Text0_0.Location = New System.Drawing.Point(148, 16)
    Me.Text0_0.MaxLength = 10
    Me.Text0_0.Name = "Text0_0"
    Me.Text0_0.Size = New System.Drawing.Size(84, 20)
    Me.Text0_0.TabIndex = 0
    '
    'GB9
    '
    Me.GB9.Controls.Add(Me.LBMediumKraft)
    Me.GB9.Location = New System.Drawing.Point(0, 72)
    Me.GB9.Name = "GB9"
    Me.GB9.Size = New System.Drawing.Size(120, 112)
    Me.GB9.TabIndex = 2
    Me.GB9.TabStop = False
    Me.GB9.Text = "~Medium"
    '
    'LBMediumKraft
    '
    Me.LBMediumKraft.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBMediumKraft.ItemHeight = 14
    Me.LBMediumKraft.Location = New System.Drawing.Point(8, 16)
    Me.LBMediumKraft.Name = "LBMediumKraft"
    Me.LBMediumKraft.Size = New System.Drawing.Size(104, 88)
    Me.LBMediumKraft.TabIndex = 0
    '
    'TabPage2
    '
    Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TabPage2.Controls.Add(Me.RB1_1)
    Me.TabPage2.Controls.Add(Me.PanelHandrad)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Size = New System.Drawing.Size(912, 382)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "~Handrad"
    Me.TabPage2.Visible = False
    '
    'RB1_1
    '
    Me.RB1_1.ForeColor = System.Drawing.Color.Blue
    Me.RB1_1.Location = New System.Drawing.Point(4, 4)
    Me.RB1_1.Name = "RB1_1"
    Me.RB1_1.Size = New System.Drawing.Size(216, 16)
    Me.RB1_1.TabIndex = 2
    Me.RB1_1.Text = "~Handradberechnung"
    '
    'PanelHandrad
    '
    Me.PanelHandrad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelHandrad.Controls.Add(Me.PanelErgHandrad)
    Me.PanelHandrad.Controls.Add(Me.GB5)
    Me.PanelHandrad.Controls.Add(Me.GB4)
    Me.PanelHandrad.Controls.Add(Me.GB3)
    Me.PanelHandrad.Controls.Add(Me.GB2)
    Me.PanelHandrad.Controls.Add(Me.GB1)
    Me.PanelHandrad.Location = New System.Drawing.Point(4, 28)
    Me.PanelHandrad.Name = "PanelHandrad"
    Me.PanelHandrad.Size = New System.Drawing.Size(900, 348)
    Me.PanelHandrad.TabIndex = 1
    '
    'PanelErgHandrad
    '
    Me.PanelErgHandrad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelErgHandrad.Controls.Add(Me.GBErgHandrad)
    Me.PanelErgHandrad.Location = New System.Drawing.Point(368, 76)
    Me.PanelErgHandrad.Name = "PanelErgHandrad"
    Me.PanelErgHandrad.Size = New System.Drawing.Size(528, 268)
    Me.PanelErgHandrad.TabIndex = 7
    '
    'GBErgHandrad
    '
    Me.GBErgHandrad.Controls.Add(Me.LabelErgUnit1_2)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgUnit1_1)
    Me.GBErgHandrad.Controls.Add(Me.LabelErg1_0)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgUnit1_0)
    Me.GBErgHandrad.Controls.Add(Me.LabelErg1_2)
    Me.GBErgHandrad.Controls.Add(Me.LabelErg1_1)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgText1_1)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgText1_0)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgText1_2)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgText1_3)
    Me.GBErgHandrad.Controls.Add(Me.LabelErg1_3)
    Me.GBErgHandrad.Controls.Add(Me.LabelErg1_4)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgText1_4)
    Me.GBErgHandrad.Controls.Add(Me.LabelErgUnit1_4)
    Me.GBErgHandrad.Location = New System.Drawing.Point(120, 68)
    Me.GBErgHandrad.Name = "GBErgHandrad"
    Me.GBErgHandrad.Size = New System.Drawing.Size(332, 176)
    Me.GBErgHandrad.TabIndex = 5
    Me.GBErgHandrad.TabStop = False
    Me.GBErgHandrad.Text = "Ergebnisse Handrad / Getriebe"
    '
    'LabelErgUnit1_2
    '
    Me.LabelErgUnit1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit1_2.Location = New System.Drawing.Point(260, 68)
    Me.LabelErgUnit1_2.Name = "LabelErgUnit1_2"
    Me.LabelErgUnit1_2.Size = New System.Drawing.Size(64, 20)
    Me.LabelErgUnit1_2.TabIndex = 168
    Me.LabelErgUnit1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit1_1
    '
    Me.LabelErgUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit1_1.Location = New System.Drawing.Point(260, 44)
    Me.LabelErgUnit1_1.Name = "LabelErgUnit1_1"
    Me.LabelErgUnit1_1.Size = New System.Drawing.Size(64, 20)
    Me.LabelErgUnit1_1.TabIndex = 167
    Me.LabelErgUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg1_0
    '
    Me.LabelErg1_0.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg1_0.Location = New System.Drawing.Point(176, 20)
    Me.LabelErg1_0.Name = "LabelErg1_0"
    Me.LabelErg1_0.Size = New System.Drawing.Size(84, 20)
    Me.LabelErg1_0.TabIndex = 163
    Me.LabelErg1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit1_0
    '
    Me.LabelErgUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit1_0.Location = New System.Drawing.Point(260, 20)
    Me.LabelErgUnit1_0.Name = "LabelErgUnit1_0"
    Me.LabelErgUnit1_0.Size = New System.Drawing.Size(64, 20)
    Me.LabelErgUnit1_0.TabIndex = 166
    Me.LabelErgUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg1_2
    '
    Me.LabelErg1_2.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg1_2.Location = New System.Drawing.Point(176, 68)
    Me.LabelErg1_2.Name = "LabelErg1_2"
    Me.LabelErg1_2.Size = New System.Drawing.Size(84, 20)
    Me.LabelErg1_2.TabIndex = 165
    Me.LabelErg1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg1_1
    '
    Me.LabelErg1_1.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg1_1.Location = New System.Drawing.Point(176, 44)
    Me.LabelErg1_1.Name = "LabelErg1_1"
    Me.LabelErg1_1.Size = New System.Drawing.Size(84, 20)
    Me.LabelErg1_1.TabIndex = 164
    Me.LabelErg1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText1_1
    '
    Me.LabelErgText1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText1_1.Location = New System.Drawing.Point(8, 44)
    Me.LabelErgText1_1.Name = "LabelErgText1_1"
    Me.LabelErgText1_1.Size = New System.Drawing.Size(168, 20)
    Me.LabelErgText1_1.TabIndex = 162
    Me.LabelErgText1_1.Text = "~Zulässige Handradkraft"
    Me.LabelErgText1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText1_0
    '
    Me.LabelErgText1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText1_0.Location = New System.Drawing.Point(8, 20)
    Me.LabelErgText1_0.Name = "LabelErgText1_0"
    Me.LabelErgText1_0.Size = New System.Drawing.Size(168, 20)
    Me.LabelErgText1_0.TabIndex = 161
    Me.LabelErgText1_0.Text = "~Handraddurchmesser"
    Me.LabelErgText1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText1_2
    '
    Me.LabelErgText1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText1_2.Location = New System.Drawing.Point(8, 68)
    Me.LabelErgText1_2.Name = "LabelErgText1_2"
    Me.LabelErgText1_2.Size = New System.Drawing.Size(168, 20)
    Me.LabelErgText1_2.TabIndex = 161
    Me.LabelErgText1_2.Text = "~Vorhandene Handradkraft"
    Me.LabelErgText1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText1_3
    '
    Me.LabelErgText1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText1_3.Location = New System.Drawing.Point(8, 100)
    Me.LabelErgText1_3.Name = "LabelErgText1_3"
    Me.LabelErgText1_3.Size = New System.Drawing.Size(316, 20)
    Me.LabelErgText1_3.TabIndex = 161
    Me.LabelErgText1_3.Text = "Getriebe / Getriebetyp"
    Me.LabelErgText1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg1_3
    '
    Me.LabelErg1_3.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg1_3.Location = New System.Drawing.Point(8, 120)
    Me.LabelErg1_3.Name = "LabelErg1_3"
    Me.LabelErg1_3.Size = New System.Drawing.Size(316, 20)
    Me.LabelErg1_3.TabIndex = 163
    Me.LabelErg1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg1_4
    '
    Me.LabelErg1_4.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg1_4.Location = New System.Drawing.Point(176, 148)
    Me.LabelErg1_4.Name = "LabelErg1_4"
    Me.LabelErg1_4.Size = New System.Drawing.Size(84, 20)
    Me.LabelErg1_4.TabIndex = 164
    Me.LabelErg1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText1_4
    '
    Me.LabelErgText1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText1_4.Location = New System.Drawing.Point(8, 148)
    Me.LabelErgText1_4.Name = "LabelErgText1_4"
    Me.LabelErgText1_4.Size = New System.Drawing.Size(168, 20)
    Me.LabelErgText1_4.TabIndex = 162
    Me.LabelErgText1_4.Text = "~Getriebeübersetzung"
    Me.LabelErgText1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit1_4
    '
    Me.LabelErgUnit1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit1_4.Location = New System.Drawing.Point(260, 148)
    Me.LabelErgUnit1_4.Name = "LabelErgUnit1_4"
    Me.LabelErgUnit1_4.Size = New System.Drawing.Size(64, 20)
    Me.LabelErgUnit1_4.TabIndex = 167
    Me.LabelErgUnit1_4.Text = "-"
    Me.LabelErgUnit1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GB5
    '
    Me.GB5.Controls.Add(Me.LBGetriebeTypHR)
    Me.GB5.Controls.Add(Me.LBGetriebeHR)
    Me.GB5.Location = New System.Drawing.Point(0, 260)
    Me.GB5.Name = "GB5"
    Me.GB5.Size = New System.Drawing.Size(360, 84)
    Me.GB5.TabIndex = 4
    Me.GB5.TabStop = False
    Me.GB5.Text = "~Optionen bei Getriebe"
    '
    'LBGetriebeTypHR
    '
    Me.LBGetriebeTypHR.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBGetriebeTypHR.ItemHeight = 14
    Me.LBGetriebeTypHR.Location = New System.Drawing.Point(232, 16)
    Me.LBGetriebeTypHR.Name = "LBGetriebeTypHR"
    Me.LBGetriebeTypHR.Size = New System.Drawing.Size(120, 60)
    Me.LBGetriebeTypHR.TabIndex = 1
    '
    'LBGetriebeHR
    '
    Me.LBGetriebeHR.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBGetriebeHR.ItemHeight = 14
    Me.LBGetriebeHR.Location = New System.Drawing.Point(8, 16)
    Me.LBGetriebeHR.Name = "LBGetriebeHR"
    Me.LBGetriebeHR.Size = New System.Drawing.Size(216, 60)
    Me.LBGetriebeHR.TabIndex = 0
    '
    'GB4
    '
    Me.GB4.Controls.Add(Me.Text1_8)
    Me.GB4.Controls.Add(Me.LabelUnit1_8)
    Me.GB4.Controls.Add(Me.Label1_8)
    Me.GB4.Controls.Add(Me.LBAntriebHR)
    Me.GB4.Location = New System.Drawing.Point(0, 164)
    Me.GB4.Name = "GB4"
    Me.GB4.Size = New System.Drawing.Size(360, 84)
    Me.GB4.TabIndex = 3
    Me.GB4.TabStop = False
    Me.GB4.Text = "~Antrieb"
    '
    'Text1_8
    '
    Me.Text1_8.Location = New System.Drawing.Point(212, 36)
    Me.Text1_8.MaxLength = 10
    Me.Text1_8.Name = "Text1_8"
    Me.Text1_8.Size = New System.Drawing.Size(84, 20)
    Me.Text1_8.TabIndex = 1
    '
    'LabelUnit1_8
    '
    Me.LabelUnit1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_8.Location = New System.Drawing.Point(296, 36)
    Me.LabelUnit1_8.Name = "LabelUnit1_8"
    Me.LabelUnit1_8.Size = New System.Drawing.Size(56, 20)
    Me.LabelUnit1_8.TabIndex = 178
    Me.LabelUnit1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_8
    '
    Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_8.Location = New System.Drawing.Point(212, 16)
    Me.Label1_8.Name = "Label1_8"
    Me.Label1_8.Size = New System.Drawing.Size(140, 20)
    Me.Label1_8.TabIndex = 177
    Me.Label1_8.Text = "~Max. Handradfkraft"
    Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LBAntriebHR
    '
    Me.LBAntriebHR.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebHR.ItemHeight = 14
    Me.LBAntriebHR.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebHR.Name = "LBAntriebHR"
    Me.LBAntriebHR.Size = New System.Drawing.Size(196, 60)
    Me.LBAntriebHR.TabIndex = 0
    '
    'GB3
    '
    Me.GB3.Controls.Add(Me.LBAntriebskopfHR)
    Me.GB3.Location = New System.Drawing.Point(152, 72)
    Me.GB3.Name = "GB3"
    Me.GB3.Size = New System.Drawing.Size(208, 84)
    Me.GB3.TabIndex = 2
    Me.GB3.TabStop = False
    Me.GB3.Text = "~Antriebskopf"
    '
    'LBAntriebskopfHR
    '
    Me.LBAntriebskopfHR.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebskopfHR.ItemHeight = 14
    Me.LBAntriebskopfHR.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebskopfHR.Name = "LBAntriebskopfHR"
    Me.LBAntriebskopfHR.Size = New System.Drawing.Size(192, 60)
    Me.LBAntriebskopfHR.TabIndex = 0
    '
    'GB2
    '
    Me.GB2.Controls.Add(Me.LBMediumHR)
    Me.GB2.Location = New System.Drawing.Point(0, 72)
    Me.GB2.Name = "GB2"
    Me.GB2.Size = New System.Drawing.Size(144, 84)
    Me.GB2.TabIndex = 1
    Me.GB2.TabStop = False
    Me.GB2.Text = "~Medium"
    '
    'LBMediumHR
    '
    Me.LBMediumHR.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBMediumHR.ItemHeight = 14
    Me.LBMediumHR.Location = New System.Drawing.Point(8, 16)
    Me.LBMediumHR.Name = "LBMediumHR"
    Me.LBMediumHR.Size = New System.Drawing.Size(128, 60)
    Me.LBMediumHR.TabIndex = 0
    '
    'GB1
    '
    Me.GB1.Controls.Add(Me.LabelUnit1_5)
    Me.GB1.Controls.Add(Me.Label1_5)
    Me.GB1.Controls.Add(Me.Text1_5)
    Me.GB1.Controls.Add(Me.LabelUnit1_4)
    Me.GB1.Controls.Add(Me.Label1_4)
    Me.GB1.Controls.Add(Me.Text1_4)
    Me.GB1.Controls.Add(Me.LabelUnit1_3)
    Me.GB1.Controls.Add(Me.Label1_3)
    Me.GB1.Controls.Add(Me.Text1_3)
    Me.GB1.Controls.Add(Me.LabelUnit1_2)
    Me.GB1.Controls.Add(Me.Label1_2)
    Me.GB1.Controls.Add(Me.Text1_2)
    Me.GB1.Controls.Add(Me.LabelUnit1_1)
    Me.GB1.Controls.Add(Me.LabelUnit1_0)
    Me.GB1.Controls.Add(Me.Label1_1)
    Me.GB1.Controls.Add(Me.Label1_0)
    Me.GB1.Controls.Add(Me.Text1_1)
    Me.GB1.Controls.Add(Me.Text1_0)
    Me.GB1.Location = New System.Drawing.Point(0, 0)
    Me.GB1.Name = "GB1"
    Me.GB1.Size = New System.Drawing.Size(896, 64)
    Me.GB1.TabIndex = 0
    Me.GB1.TabStop = False
    Me.GB1.Text = "~Allgemeine Eingaben"
    '
    'LabelUnit1_5
    '
    Me.LabelUnit1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_5.Location = New System.Drawing.Point(824, 36)
    Me.LabelUnit1_5.Name = "LabelUnit1_5"
    Me.LabelUnit1_5.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit1_5.TabIndex = 175
    Me.LabelUnit1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_5
    '
    Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_5.Location = New System.Drawing.Point(596, 36)
    Me.Label1_5.Name = "Label1_5"
    Me.Label1_5.Size = New System.Drawing.Size(144, 20)
    Me.Label1_5.TabIndex = 174
    Me.Label1_5.Text = "~Differenzdruck Öffnen"
    Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text1_5
    '
    Me.Text1_5.Location = New System.Drawing.Point(740, 36)
    Me.Text1_5.MaxLength = 10
    Me.Text1_5.Name = "Text1_5"
    Me.Text1_5.Size = New System.Drawing.Size(84, 20)
    Me.Text1_5.TabIndex = 5
    '
    'LabelUnit1_4
    '
    Me.LabelUnit1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_4.Location = New System.Drawing.Point(824, 16)
    Me.LabelUnit1_4.Name = "LabelUnit1_4"
    Me.LabelUnit1_4.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit1_4.TabIndex = 172
    Me.LabelUnit1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_4
    '
    Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_4.Location = New System.Drawing.Point(596, 16)
    Me.Label1_4.Name = "Label1_4"
    Me.Label1_4.Size = New System.Drawing.Size(144, 20)
    Me.Label1_4.TabIndex = 171
    Me.Label1_4.Text = "~differenzdruck Schliessen"
    Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text1_4
    '
    Me.Text1_4.Location = New System.Drawing.Point(740, 16)
    Me.Text1_4.MaxLength = 10
    Me.Text1_4.Name = "Text1_4"
    Me.Text1_4.Size = New System.Drawing.Size(84, 20)
    Me.Text1_4.TabIndex = 4
    '
    'LabelUnit1_3
    '
    Me.LabelUnit1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_3.Location = New System.Drawing.Point(524, 36)
    Me.LabelUnit1_3.Name = "LabelUnit1_3"
    Me.LabelUnit1_3.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit1_3.TabIndex = 169
    Me.LabelUnit1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_3
    '
    Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_3.Location = New System.Drawing.Point(300, 36)
    Me.Label1_3.Name = "Label1_3"
    Me.Label1_3.Size = New System.Drawing.Size(140, 20)
    Me.Label1_3.TabIndex = 168
    Me.Label1_3.Text = "~Betriebsdruck Öffnen"
    Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text1_3
    '
    Me.Text1_3.Location = New System.Drawing.Point(440, 36)
    Me.Text1_3.MaxLength = 10
    Me.Text1_3.Name = "Text1_3"
    Me.Text1_3.Size = New System.Drawing.Size(84, 20)
    Me.Text1_3.TabIndex = 3
    '
    'LabelUnit1_2
    '
    Me.LabelUnit1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_2.Location = New System.Drawing.Point(524, 16)
    Me.LabelUnit1_2.Name = "LabelUnit1_2"
    Me.LabelUnit1_2.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit1_2.TabIndex = 166
    Me.LabelUnit1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_2
    '
    Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_2.Location = New System.Drawing.Point(300, 16)
    Me.Label1_2.Name = "Label1_2"
    Me.Label1_2.Size = New System.Drawing.Size(140, 20)
    Me.Label1_2.TabIndex = 165
    Me.Label1_2.Text = "~Betriebsdruck Schliessen"
    Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text1_2
    '
    Me.Text1_2.Location = New System.Drawing.Point(440, 16)
    Me.Text1_2.MaxLength = 10
    Me.Text1_2.Name = "Text1_2"
    Me.Text1_2.Size = New System.Drawing.Size(84, 20)
    Me.Text1_2.TabIndex = 2
    '
    'LabelUnit1_1
    '
    Me.LabelUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_1.Location = New System.Drawing.Point(232, 36)
    Me.LabelUnit1_1.Name = "LabelUnit1_1"
    Me.LabelUnit1_1.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit1_1.TabIndex = 163
    Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelUnit1_0
    '
    Me.LabelUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit1_0.Location = New System.Drawing.Point(232, 16)
    Me.LabelUnit1_0.Name = "LabelUnit1_0"
    Me.LabelUnit1_0.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit1_0.TabIndex = 162
    Me.LabelUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_1
    '
    Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_1.Location = New System.Drawing.Point(8, 36)
    Me.Label1_1.Name = "Label1_1"
    Me.Label1_1.Size = New System.Drawing.Size(140, 20)
    Me.Label1_1.TabIndex = 161
    Me.Label1_1.Text = "~Auslegungsdruck"
    Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1_0
    '
    Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1_0.Location = New System.Drawing.Point(8, 16)
    Me.Label1_0.Name = "Label1_0"
    Me.Label1_0.Size = New System.Drawing.Size(140, 20)
    Me.Label1_0.TabIndex = 160
    Me.Label1_0.Text = "~Auslegungstemperatur"
    Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text1_1
    '
    Me.Text1_1.Location = New System.Drawing.Point(148, 36)
    Me.Text1_1.MaxLength = 10
    Me.Text1_1.Name = "Text1_1"
    Me.Text1_1.Size = New System.Drawing.Size(84, 20)
    Me.Text1_1.TabIndex = 1
    '
    'Text1_0
    '
    Me.Text1_0.Location = New System.Drawing.Point(148, 16)
    Me.Text1_0.MaxLength = 10
    Me.Text1_0.Name = "Text1_0"
    Me.Text1_0.Size = New System.Drawing.Size(84, 20)
    Me.Text1_0.TabIndex = 0
    '
    'TabPage3
    '
    Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TabPage3.Controls.Add(Me.RB1_2)
    Me.TabPage3.Controls.Add(Me.PanelAUMA)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(912, 382)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "~AUMA SA"
    Me.TabPage3.Visible = False
    '
    'RB1_2
    '
    Me.RB1_2.ForeColor = System.Drawing.Color.Blue
    Me.RB1_2.Location = New System.Drawing.Point(4, 4)
    Me.RB1_2.Name = "RB1_2"
    Me.RB1_2.Size = New System.Drawing.Size(216, 16)
    Me.RB1_2.TabIndex = 3
    Me.RB1_2.Text = "~AUMA SA"
    '
    'PanelAUMA
    '
    Me.PanelAUMA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelAUMA.Controls.Add(Me.PanelErgAUMA)
    Me.PanelAUMA.Controls.Add(Me.GB18)
    Me.PanelAUMA.Controls.Add(Me.GB7)
    Me.PanelAUMA.Controls.Add(Me.GB16)
    Me.PanelAUMA.Controls.Add(Me.GB14)
    Me.PanelAUMA.Controls.Add(Me.GB12)
    Me.PanelAUMA.Controls.Add(Me.GB10)
    Me.PanelAUMA.Location = New System.Drawing.Point(4, 28)
    Me.PanelAUMA.Name = "PanelAUMA"
    Me.PanelAUMA.Size = New System.Drawing.Size(900, 348)
    Me.PanelAUMA.TabIndex = 1
    '
    'PanelErgAUMA
    '
    Me.PanelErgAUMA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelErgAUMA.Controls.Add(Me.GBErgAUMA)
    Me.PanelErgAUMA.Location = New System.Drawing.Point(292, 164)
    Me.PanelErgAUMA.Name = "PanelErgAUMA"
    Me.PanelErgAUMA.Size = New System.Drawing.Size(604, 180)
    Me.PanelErgAUMA.TabIndex = 9
    '
    'GBErgAUMA
    '
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_5)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_5)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgUnit2_4)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_4)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_4)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgUnit2_3)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_3)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_3)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgUnit2_2)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgUnit2_1)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_0)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgUnit2_0)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_2)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_1)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_1)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_0)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_2)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_6)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_6)
    Me.GBErgAUMA.Controls.Add(Me.LabelErg2_7)
    Me.GBErgAUMA.Controls.Add(Me.LabelErgText2_7)
    Me.GBErgAUMA.Controls.Add(Me.Label14)
    Me.GBErgAUMA.Location = New System.Drawing.Point(4, 4)
    Me.GBErgAUMA.Name = "GBErgAUMA"
    Me.GBErgAUMA.Size = New System.Drawing.Size(580, 144)
    Me.GBErgAUMA.TabIndex = 5
    Me.GBErgAUMA.TabStop = False
    Me.GBErgAUMA.Text = "~Ergebnisse Antrieb / Getriebe"
    '
    'LabelErgText2_5
    '
    Me.LabelErgText2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_5.Location = New System.Drawing.Point(308, 20)
    Me.LabelErgText2_5.Name = "LabelErgText2_5"
    Me.LabelErgText2_5.Size = New System.Drawing.Size(264, 20)
    Me.LabelErgText2_5.TabIndex = 175
    Me.LabelErgText2_5.Text = "~Antrieb / Antriebstyp"
    Me.LabelErgText2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_5
    '
    Me.LabelErg2_5.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_5.Location = New System.Drawing.Point(308, 40)
    Me.LabelErg2_5.Name = "LabelErg2_5"
    Me.LabelErg2_5.Size = New System.Drawing.Size(264, 20)
    Me.LabelErg2_5.TabIndex = 176
    Me.LabelErg2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit2_4
    '
    Me.LabelErgUnit2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit2_4.Location = New System.Drawing.Point(244, 116)
    Me.LabelErgUnit2_4.Name = "LabelErgUnit2_4"
    Me.LabelErgUnit2_4.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit2_4.TabIndex = 174
    Me.LabelErgUnit2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_4
    '
    Me.LabelErg2_4.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_4.Location = New System.Drawing.Point(168, 116)
    Me.LabelErg2_4.Name = "LabelErg2_4"
    Me.LabelErg2_4.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg2_4.TabIndex = 173
    Me.LabelErg2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_4
    '
    Me.LabelErgText2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_4.Location = New System.Drawing.Point(8, 116)
    Me.LabelErgText2_4.Name = "LabelErgText2_4"
    Me.LabelErgText2_4.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText2_4.TabIndex = 172
    Me.LabelErgText2_4.Text = "~Umdrehung pro Hub"
    Me.LabelErgText2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit2_3
    '
    Me.LabelErgUnit2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit2_3.Location = New System.Drawing.Point(244, 92)
    Me.LabelErgUnit2_3.Name = "LabelErgUnit2_3"
    Me.LabelErgUnit2_3.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit2_3.TabIndex = 171
    Me.LabelErgUnit2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_3
    '
    Me.LabelErg2_3.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_3.Location = New System.Drawing.Point(168, 92)
    Me.LabelErg2_3.Name = "LabelErg2_3"
    Me.LabelErg2_3.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg2_3.TabIndex = 170
    Me.LabelErg2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_3
    '
    Me.LabelErgText2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_3.Location = New System.Drawing.Point(8, 92)
    Me.LabelErgText2_3.Name = "LabelErgText2_3"
    Me.LabelErgText2_3.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText2_3.TabIndex = 169
    Me.LabelErgText2_3.Text = "~Einstellmoment (Öffnen)"
    Me.LabelErgText2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit2_2
    '
    Me.LabelErgUnit2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit2_2.Location = New System.Drawing.Point(244, 68)
    Me.LabelErgUnit2_2.Name = "LabelErgUnit2_2"
    Me.LabelErgUnit2_2.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit2_2.TabIndex = 168
    Me.LabelErgUnit2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit2_1
    '
    Me.LabelErgUnit2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit2_1.Location = New System.Drawing.Point(244, 44)
    Me.LabelErgUnit2_1.Name = "LabelErgUnit2_1"
    Me.LabelErgUnit2_1.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit2_1.TabIndex = 167
    Me.LabelErgUnit2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_0
    '
    Me.LabelErg2_0.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_0.Location = New System.Drawing.Point(168, 20)
    Me.LabelErg2_0.Name = "LabelErg2_0"
    Me.LabelErg2_0.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg2_0.TabIndex = 163
    Me.LabelErg2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit2_0
    '
    Me.LabelErgUnit2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit2_0.Location = New System.Drawing.Point(244, 20)
    Me.LabelErgUnit2_0.Name = "LabelErgUnit2_0"
    Me.LabelErgUnit2_0.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit2_0.TabIndex = 166
    Me.LabelErgUnit2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_2
    '
    Me.LabelErg2_2.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_2.Location = New System.Drawing.Point(168, 68)
    Me.LabelErg2_2.Name = "LabelErg2_2"
    Me.LabelErg2_2.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg2_2.TabIndex = 165
    Me.LabelErg2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_1
    '
    Me.LabelErg2_1.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_1.Location = New System.Drawing.Point(168, 44)
    Me.LabelErg2_1.Name = "LabelErg2_1"
    Me.LabelErg2_1.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg2_1.TabIndex = 164
    Me.LabelErg2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_1
    '
    Me.LabelErgText2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_1.Location = New System.Drawing.Point(8, 44)
    Me.LabelErgText2_1.Name = "LabelErgText2_1"
    Me.LabelErgText2_1.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText2_1.TabIndex = 162
    Me.LabelErgText2_1.Text = "~vorhandene Stellzeit"
    Me.LabelErgText2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_0
    '
    Me.LabelErgText2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_0.Location = New System.Drawing.Point(8, 20)
    Me.LabelErgText2_0.Name = "LabelErgText2_0"
    Me.LabelErgText2_0.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText2_0.TabIndex = 161
    Me.LabelErgText2_0.Text = "~Drehzahl"
    Me.LabelErgText2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_2
    '
    Me.LabelErgText2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_2.Location = New System.Drawing.Point(8, 68)
    Me.LabelErgText2_2.Name = "LabelErgText2_2"
    Me.LabelErgText2_2.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText2_2.TabIndex = 161
    Me.LabelErgText2_2.Text = "~Einstellmoment (Schliessen)"
    Me.LabelErgText2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_6
    '
    Me.LabelErgText2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_6.Location = New System.Drawing.Point(308, 68)
    Me.LabelErgText2_6.Name = "LabelErgText2_6"
    Me.LabelErgText2_6.Size = New System.Drawing.Size(264, 20)
    Me.LabelErgText2_6.TabIndex = 161
    Me.LabelErgText2_6.Text = "~Getriebe / Getriebetyp"
    Me.LabelErgText2_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_6
    '
    Me.LabelErg2_6.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_6.Location = New System.Drawing.Point(308, 88)
    Me.LabelErg2_6.Name = "LabelErg2_6"
    Me.LabelErg2_6.Size = New System.Drawing.Size(264, 20)
    Me.LabelErg2_6.TabIndex = 163
    Me.LabelErg2_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg2_7
    '
    Me.LabelErg2_7.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg2_7.Location = New System.Drawing.Point(460, 116)
    Me.LabelErg2_7.Name = "LabelErg2_7"
    Me.LabelErg2_7.Size = New System.Drawing.Size(72, 20)
    Me.LabelErg2_7.TabIndex = 164
    Me.LabelErg2_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText2_7
    '
    Me.LabelErgText2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText2_7.Location = New System.Drawing.Point(308, 116)
    Me.LabelErgText2_7.Name = "LabelErgText2_7"
    Me.LabelErgText2_7.Size = New System.Drawing.Size(152, 20)
    Me.LabelErgText2_7.TabIndex = 162
    Me.LabelErgText2_7.Text = "~Getriebeübersetzung"
    Me.LabelErgText2_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label14
    '
    Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label14.Location = New System.Drawing.Point(532, 116)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(40, 20)
    Me.Label14.TabIndex = 167
    Me.Label14.Text = "-"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GB18
    '
    Me.GB18.Controls.Add(Me.LBAntriebsOptionAUMA)
    Me.GB18.Location = New System.Drawing.Point(356, 72)
    Me.GB18.Name = "GB18"
    Me.GB18.Size = New System.Drawing.Size(224, 84)
    Me.GB18.TabIndex = 8
    Me.GB18.TabStop = False
    Me.GB18.Text = "~Optionen bei antrieb"
    '
    'LBAntriebsOptionAUMA
    '
    Me.LBAntriebsOptionAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebsOptionAUMA.ItemHeight = 14
    Me.LBAntriebsOptionAUMA.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebsOptionAUMA.Name = "LBAntriebsOptionAUMA"
    Me.LBAntriebsOptionAUMA.Size = New System.Drawing.Size(208, 60)
    Me.LBAntriebsOptionAUMA.TabIndex = 7
    '
    'GB7
    '
    Me.GB7.Controls.Add(Me.LabelUnit2_5)
    Me.GB7.Controls.Add(Me.Label2_5)
    Me.GB7.Controls.Add(Me.Text2_5)
    Me.GB7.Controls.Add(Me.LabelUnit2_4)
    Me.GB7.Controls.Add(Me.Label2_4)
    Me.GB7.Controls.Add(Me.Text2_4)
    Me.GB7.Controls.Add(Me.LabelUnit2_3)
    Me.GB7.Controls.Add(Me.Label2_3)
    Me.GB7.Controls.Add(Me.Text2_3)
    Me.GB7.Controls.Add(Me.LabelUnit2_2)
    Me.GB7.Controls.Add(Me.Label2_2)
    Me.GB7.Controls.Add(Me.Text2_2)
    Me.GB7.Controls.Add(Me.LabelUnit2_1)
    Me.GB7.Controls.Add(Me.LabelUnit2_0)
    Me.GB7.Controls.Add(Me.Label2_1)
    Me.GB7.Controls.Add(Me.Label2_0)
    Me.GB7.Controls.Add(Me.Text2_1)
    Me.GB7.Controls.Add(Me.Text2_0)
    Me.GB7.Location = New System.Drawing.Point(0, 0)
    Me.GB7.Name = "GB7"
    Me.GB7.Size = New System.Drawing.Size(896, 64)
    Me.GB7.TabIndex = 6
    Me.GB7.TabStop = False
    Me.GB7.Text = "~Allgemeine Eingaben"
    '
    'LabelUnit2_5
    '
    Me.LabelUnit2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_5.Location = New System.Drawing.Point(824, 36)
    Me.LabelUnit2_5.Name = "LabelUnit2_5"
    Me.LabelUnit2_5.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit2_5.TabIndex = 175
    Me.LabelUnit2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_5
    '
    Me.Label2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_5.Location = New System.Drawing.Point(596, 36)
    Me.Label2_5.Name = "Label2_5"
    Me.Label2_5.Size = New System.Drawing.Size(144, 20)
    Me.Label2_5.TabIndex = 174
    Me.Label2_5.Text = "~Differenzdruck Öffnen"
    Me.Label2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text2_5
    '
    Me.Text2_5.Location = New System.Drawing.Point(740, 36)
    Me.Text2_5.MaxLength = 10
    Me.Text2_5.Name = "Text2_5"
    Me.Text2_5.Size = New System.Drawing.Size(84, 20)
    Me.Text2_5.TabIndex = 5
    '
    'LabelUnit2_4
    '
    Me.LabelUnit2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_4.Location = New System.Drawing.Point(824, 16)
    Me.LabelUnit2_4.Name = "LabelUnit2_4"
    Me.LabelUnit2_4.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit2_4.TabIndex = 172
    Me.LabelUnit2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_4
    '
    Me.Label2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_4.Location = New System.Drawing.Point(596, 16)
    Me.Label2_4.Name = "Label2_4"
    Me.Label2_4.Size = New System.Drawing.Size(144, 20)
    Me.Label2_4.TabIndex = 171
    Me.Label2_4.Text = "~differenzdruck Schliessen"
    Me.Label2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text2_4
    '
    Me.Text2_4.Location = New System.Drawing.Point(740, 16)
    Me.Text2_4.MaxLength = 10
    Me.Text2_4.Name = "Text2_4"
    Me.Text2_4.Size = New System.Drawing.Size(84, 20)
    Me.Text2_4.TabIndex = 4
    '
    'LabelUnit2_3
    '
    Me.LabelUnit2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_3.Location = New System.Drawing.Point(524, 36)
    Me.LabelUnit2_3.Name = "LabelUnit2_3"
    Me.LabelUnit2_3.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit2_3.TabIndex = 169
    Me.LabelUnit2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_3
    '
    Me.Label2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_3.Location = New System.Drawing.Point(300, 36)
    Me.Label2_3.Name = "Label2_3"
    Me.Label2_3.Size = New System.Drawing.Size(140, 20)
    Me.Label2_3.TabIndex = 168
    Me.Label2_3.Text = "~Betriebsdruck Öffnen"
    Me.Label2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text2_3
    '
    Me.Text2_3.Location = New System.Drawing.Point(440, 36)
    Me.Text2_3.MaxLength = 10
    Me.Text2_3.Name = "Text2_3"
    Me.Text2_3.Size = New System.Drawing.Size(84, 20)
    Me.Text2_3.TabIndex = 3
    '
    'LabelUnit2_2
    '
    Me.LabelUnit2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_2.Location = New System.Drawing.Point(524, 16)
    Me.LabelUnit2_2.Name = "LabelUnit2_2"
    Me.LabelUnit2_2.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit2_2.TabIndex = 166
    Me.LabelUnit2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_2
    '
    Me.Label2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_2.Location = New System.Drawing.Point(300, 16)
    Me.Label2_2.Name = "Label2_2"
    Me.Label2_2.Size = New System.Drawing.Size(140, 20)
    Me.Label2_2.TabIndex = 165
    Me.Label2_2.Text = "~Betriebsdruck Schliessen"
    Me.Label2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text2_2
    '
    Me.Text2_2.Location = New System.Drawing.Point(440, 16)
    Me.Text2_2.MaxLength = 10
    Me.Text2_2.Name = "Text2_2"
    Me.Text2_2.Size = New System.Drawing.Size(84, 20)
    Me.Text2_2.TabIndex = 2
    '
    'LabelUnit2_1
    '
    Me.LabelUnit2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_1.Location = New System.Drawing.Point(232, 36)
    Me.LabelUnit2_1.Name = "LabelUnit2_1"
    Me.LabelUnit2_1.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit2_1.TabIndex = 163
    Me.LabelUnit2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelUnit2_0
    '
    Me.LabelUnit2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_0.Location = New System.Drawing.Point(232, 16)
    Me.LabelUnit2_0.Name = "LabelUnit2_0"
    Me.LabelUnit2_0.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit2_0.TabIndex = 162
    Me.LabelUnit2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_1
    '
    Me.Label2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_1.Location = New System.Drawing.Point(8, 36)
    Me.Label2_1.Name = "Label2_1"
    Me.Label2_1.Size = New System.Drawing.Size(140, 20)
    Me.Label2_1.TabIndex = 161
    Me.Label2_1.Text = "~Auslegungsdruck"
    Me.Label2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_0
    '
    Me.Label2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_0.Location = New System.Drawing.Point(8, 16)
    Me.Label2_0.Name = "Label2_0"
    Me.Label2_0.Size = New System.Drawing.Size(140, 20)
    Me.Label2_0.TabIndex = 160
    Me.Label2_0.Text = "~Auslegungstemperatur"
    Me.Label2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text2_1
    '
    Me.Text2_1.Location = New System.Drawing.Point(148, 36)
    Me.Text2_1.MaxLength = 10
    Me.Text2_1.Name = "Text2_1"
    Me.Text2_1.Size = New System.Drawing.Size(84, 20)
    Me.Text2_1.TabIndex = 1
    '
    'Text2_0
    '
    Me.Text2_0.Location = New System.Drawing.Point(148, 16)
    Me.Text2_0.MaxLength = 10
    Me.Text2_0.Name = "Text2_0"
    Me.Text2_0.Size = New System.Drawing.Size(84, 20)
    Me.Text2_0.TabIndex = 0
    '
    'GB16
    '
    Me.GB16.Controls.Add(Me.LBGetriebeTypAUMA)
    Me.GB16.Controls.Add(Me.LBGetriebeAUMA)
    Me.GB16.Location = New System.Drawing.Point(584, 72)
    Me.GB16.Name = "GB16"
    Me.GB16.Size = New System.Drawing.Size(312, 84)
    Me.GB16.TabIndex = 5
    Me.GB16.TabStop = False
    Me.GB16.Text = "~Optionen bei Getriebe"
    '
    'LBGetriebeTypAUMA
    '
    Me.LBGetriebeTypAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBGetriebeTypAUMA.ItemHeight = 14
    Me.LBGetriebeTypAUMA.Location = New System.Drawing.Point(204, 16)
    Me.LBGetriebeTypAUMA.Name = "LBGetriebeTypAUMA"
    Me.LBGetriebeTypAUMA.Size = New System.Drawing.Size(100, 60)
    Me.LBGetriebeTypAUMA.TabIndex = 0
    '
    'LBGetriebeAUMA
    '
    Me.LBGetriebeAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBGetriebeAUMA.ItemHeight = 14
    Me.LBGetriebeAUMA.Location = New System.Drawing.Point(8, 16)
    Me.LBGetriebeAUMA.Name = "LBGetriebeAUMA"
    Me.LBGetriebeAUMA.Size = New System.Drawing.Size(188, 60)
    Me.LBGetriebeAUMA.TabIndex = 0
    '
    'GB14
    '
    Me.GB14.Controls.Add(Me.Text2_7)
    Me.GB14.Controls.Add(Me.LabelUnit2_7)
    Me.GB14.Controls.Add(Me.Label2_7)
    Me.GB14.Controls.Add(Me.Text2_6)
    Me.GB14.Controls.Add(Me.LabelUnit2_6)
    Me.GB14.Controls.Add(Me.Label2_6)
    Me.GB14.Controls.Add(Me.LBAntriebAUMA)
    Me.GB14.Location = New System.Drawing.Point(0, 160)
    Me.GB14.Name = "GB14"
    Me.GB14.Size = New System.Drawing.Size(288, 184)
    Me.GB14.TabIndex = 4
    Me.GB14.TabStop = False
    Me.GB14.Text = "~Antrieb"
    '
    'Text2_7
    '
    Me.Text2_7.Location = New System.Drawing.Point(146, 156)
    Me.Text2_7.MaxLength = 10
    Me.Text2_7.Name = "Text2_7"
    Me.Text2_7.Size = New System.Drawing.Size(76, 20)
    Me.Text2_7.TabIndex = 182
    '
    'LabelUnit2_7
    '
    Me.LabelUnit2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_7.Location = New System.Drawing.Point(222, 156)
    Me.LabelUnit2_7.Name = "LabelUnit2_7"
    Me.LabelUnit2_7.Size = New System.Drawing.Size(58, 20)
    Me.LabelUnit2_7.TabIndex = 184
    Me.LabelUnit2_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_7
    '
    Me.Label2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_7.Location = New System.Drawing.Point(8, 156)
    Me.Label2_7.Name = "Label2_7"
    Me.Label2_7.Size = New System.Drawing.Size(140, 20)
    Me.Label2_7.TabIndex = 183
    Me.Label2_7.Text = "~Nennspannung"
    Me.Label2_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text2_6
    '
    Me.Text2_6.Location = New System.Drawing.Point(146, 136)
    Me.Text2_6.MaxLength = 10
    Me.Text2_6.Name = "Text2_6"
    Me.Text2_6.Size = New System.Drawing.Size(76, 20)
    Me.Text2_6.TabIndex = 179
    '
    'LabelUnit2_6
    '
    Me.LabelUnit2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit2_6.Location = New System.Drawing.Point(222, 136)
    Me.LabelUnit2_6.Name = "LabelUnit2_6"
    Me.LabelUnit2_6.Size = New System.Drawing.Size(58, 20)
    Me.LabelUnit2_6.TabIndex = 181
    Me.LabelUnit2_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2_6
    '
    Me.Label2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2_6.Location = New System.Drawing.Point(8, 136)
    Me.Label2_6.Name = "Label2_6"
    Me.Label2_6.Size = New System.Drawing.Size(140, 20)
    Me.Label2_6.TabIndex = 180
    Me.Label2_6.Text = "~Erforderliche Stellzeit"
    Me.Label2_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LBAntriebAUMA
    '
    Me.LBAntriebAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebAUMA.HorizontalScrollbar = True
    Me.LBAntriebAUMA.ItemHeight = 14
    Me.LBAntriebAUMA.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebAUMA.Name = "LBAntriebAUMA"
    Me.LBAntriebAUMA.Size = New System.Drawing.Size(272, 116)
    Me.LBAntriebAUMA.TabIndex = 0
    '
    'GB12
    '
    Me.GB12.Controls.Add(Me.LBAntriebskopfAUMA)
    Me.GB12.Location = New System.Drawing.Point(148, 72)
    Me.GB12.Name = "GB12"
    Me.GB12.Size = New System.Drawing.Size(204, 84)
    Me.GB12.TabIndex = 3
    Me.GB12.TabStop = False
    Me.GB12.Text = "~Antriebskopf"
    '
    'LBAntriebskopfAUMA
    '
    Me.LBAntriebskopfAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebskopfAUMA.ItemHeight = 14
    Me.LBAntriebskopfAUMA.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebskopfAUMA.Name = "LBAntriebskopfAUMA"
    Me.LBAntriebskopfAUMA.Size = New System.Drawing.Size(188, 60)
    Me.LBAntriebskopfAUMA.TabIndex = 0
    '
    'GB10
    '
    Me.GB10.Controls.Add(Me.LBMediumAUMA)
    Me.GB10.Location = New System.Drawing.Point(0, 72)
    Me.GB10.Name = "GB10"
    Me.GB10.Size = New System.Drawing.Size(144, 84)
    Me.GB10.TabIndex = 2
    Me.GB10.TabStop = False
    Me.GB10.Text = "~Medium"
    '
    'LBMediumAUMA
    '
    Me.LBMediumAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBMediumAUMA.ItemHeight = 14
    Me.LBMediumAUMA.Location = New System.Drawing.Point(8, 16)
    Me.LBMediumAUMA.Name = "LBMediumAUMA"
    Me.LBMediumAUMA.Size = New System.Drawing.Size(128, 60)
    Me.LBMediumAUMA.TabIndex = 0
    '
    'TabPage4
    '
    Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TabPage4.Controls.Add(Me.RB1_3)
    Me.TabPage4.Controls.Add(Me.PanelEMG)
    Me.TabPage4.Location = New System.Drawing.Point(4, 22)
    Me.TabPage4.Name = "TabPage4"
    Me.TabPage4.Size = New System.Drawing.Size(912, 382)
    Me.TabPage4.TabIndex = 3
    Me.TabPage4.Text = "~EMG D"
    Me.TabPage4.Visible = False
    '
    'RB1_3
    '
    Me.RB1_3.ForeColor = System.Drawing.Color.Blue
    Me.RB1_3.Location = New System.Drawing.Point(4, 4)
    Me.RB1_3.Name = "RB1_3"
    Me.RB1_3.Size = New System.Drawing.Size(216, 16)
    Me.RB1_3.TabIndex = 3
    Me.RB1_3.Text = "~EMG D"
    '
    'PanelEMG
    '
    Me.PanelEMG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelEMG.Controls.Add(Me.PanelErgEMG)
    Me.PanelEMG.Controls.Add(Me.GB19)
    Me.PanelEMG.Controls.Add(Me.GB8)
    Me.PanelEMG.Controls.Add(Me.GB17)
    Me.PanelEMG.Controls.Add(Me.GB15)
    Me.PanelEMG.Controls.Add(Me.GB13)
    Me.PanelEMG.Controls.Add(Me.GB11)
    Me.PanelEMG.Location = New System.Drawing.Point(4, 28)
    Me.PanelEMG.Name = "PanelEMG"
    Me.PanelEMG.Size = New System.Drawing.Size(900, 348)
    Me.PanelEMG.TabIndex = 1
    '
    'PanelErgEMG
    '
    Me.PanelErgEMG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelErgEMG.Controls.Add(Me.GBErgEMG)
    Me.PanelErgEMG.Location = New System.Drawing.Point(292, 164)
    Me.PanelErgEMG.Name = "PanelErgEMG"
    Me.PanelErgEMG.Size = New System.Drawing.Size(604, 180)
    Me.PanelErgEMG.TabIndex = 10
    '
    'GBErgEMG
    '
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_5)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_5)
    Me.GBErgEMG.Controls.Add(Me.LabelErgUnit3_4)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_4)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_4)
    Me.GBErgEMG.Controls.Add(Me.LabelErgUnit3_3)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_3)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_3)
    Me.GBErgEMG.Controls.Add(Me.LabelErgUnit3_2)
    Me.GBErgEMG.Controls.Add(Me.LabelErgUnit3_1)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_0)
    Me.GBErgEMG.Controls.Add(Me.LabelErgUnit3_0)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_2)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_1)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_1)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_0)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_2)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_6)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_6)
    Me.GBErgEMG.Controls.Add(Me.LabelErg3_7)
    Me.GBErgEMG.Controls.Add(Me.LabelErgText3_7)
    Me.GBErgEMG.Controls.Add(Me.Label44)
    Me.GBErgEMG.Location = New System.Drawing.Point(4, 4)
    Me.GBErgEMG.Name = "GBErgEMG"
    Me.GBErgEMG.Size = New System.Drawing.Size(580, 144)
    Me.GBErgEMG.TabIndex = 5
    Me.GBErgEMG.TabStop = False
    Me.GBErgEMG.Text = "~Ergebnisse Antrieb / Getriebe"
    '
    'LabelErgText3_5
    '
    Me.LabelErgText3_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_5.Location = New System.Drawing.Point(308, 20)
    Me.LabelErgText3_5.Name = "LabelErgText3_5"
    Me.LabelErgText3_5.Size = New System.Drawing.Size(264, 20)
    Me.LabelErgText3_5.TabIndex = 175
    Me.LabelErgText3_5.Text = "~Antrieb / Antriebstyp"
    Me.LabelErgText3_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_5
    '
    Me.LabelErg3_5.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_5.Location = New System.Drawing.Point(308, 40)
    Me.LabelErg3_5.Name = "LabelErg3_5"
    Me.LabelErg3_5.Size = New System.Drawing.Size(264, 20)
    Me.LabelErg3_5.TabIndex = 176
    Me.LabelErg3_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit3_4
    '
    Me.LabelErgUnit3_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit3_4.Location = New System.Drawing.Point(244, 116)
    Me.LabelErgUnit3_4.Name = "LabelErgUnit3_4"
    Me.LabelErgUnit3_4.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit3_4.TabIndex = 174
    Me.LabelErgUnit3_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_4
    '
    Me.LabelErg3_4.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_4.Location = New System.Drawing.Point(168, 116)
    Me.LabelErg3_4.Name = "LabelErg3_4"
    Me.LabelErg3_4.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg3_4.TabIndex = 173
    Me.LabelErg3_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_4
    '
    Me.LabelErgText3_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_4.Location = New System.Drawing.Point(8, 116)
    Me.LabelErgText3_4.Name = "LabelErgText3_4"
    Me.LabelErgText3_4.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText3_4.TabIndex = 172
    Me.LabelErgText3_4.Text = "~Umdrehung pro Hub"
    Me.LabelErgText3_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit3_3
    '
    Me.LabelErgUnit3_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit3_3.Location = New System.Drawing.Point(244, 92)
    Me.LabelErgUnit3_3.Name = "LabelErgUnit3_3"
    Me.LabelErgUnit3_3.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit3_3.TabIndex = 171
    Me.LabelErgUnit3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_3
    '
    Me.LabelErg3_3.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_3.Location = New System.Drawing.Point(168, 92)
    Me.LabelErg3_3.Name = "LabelErg3_3"
    Me.LabelErg3_3.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg3_3.TabIndex = 170
    Me.LabelErg3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_3
    '
    Me.LabelErgText3_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_3.Location = New System.Drawing.Point(8, 92)
    Me.LabelErgText3_3.Name = "LabelErgText3_3"
    Me.LabelErgText3_3.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText3_3.TabIndex = 169
    Me.LabelErgText3_3.Text = "~Einstellmoment (Öffnen)"
    Me.LabelErgText3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit3_2
    '
    Me.LabelErgUnit3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit3_2.Location = New System.Drawing.Point(244, 68)
    Me.LabelErgUnit3_2.Name = "LabelErgUnit3_2"
    Me.LabelErgUnit3_2.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit3_2.TabIndex = 168
    Me.LabelErgUnit3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit3_1
    '
    Me.LabelErgUnit3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit3_1.Location = New System.Drawing.Point(244, 44)
    Me.LabelErgUnit3_1.Name = "LabelErgUnit3_1"
    Me.LabelErgUnit3_1.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit3_1.TabIndex = 167
    Me.LabelErgUnit3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_0
    '
    Me.LabelErg3_0.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_0.Location = New System.Drawing.Point(168, 20)
    Me.LabelErg3_0.Name = "LabelErg3_0"
    Me.LabelErg3_0.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg3_0.TabIndex = 163
    Me.LabelErg3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgUnit3_0
    '
    Me.LabelErgUnit3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgUnit3_0.Location = New System.Drawing.Point(244, 20)
    Me.LabelErgUnit3_0.Name = "LabelErgUnit3_0"
    Me.LabelErgUnit3_0.Size = New System.Drawing.Size(56, 20)
    Me.LabelErgUnit3_0.TabIndex = 166
    Me.LabelErgUnit3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_2
    '
    Me.LabelErg3_2.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_2.Location = New System.Drawing.Point(168, 68)
    Me.LabelErg3_2.Name = "LabelErg3_2"
    Me.LabelErg3_2.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg3_2.TabIndex = 165
    Me.LabelErg3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_1
    '
    Me.LabelErg3_1.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_1.Location = New System.Drawing.Point(168, 44)
    Me.LabelErg3_1.Name = "LabelErg3_1"
    Me.LabelErg3_1.Size = New System.Drawing.Size(76, 20)
    Me.LabelErg3_1.TabIndex = 164
    Me.LabelErg3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_1
    '
    Me.LabelErgText3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_1.Location = New System.Drawing.Point(8, 44)
    Me.LabelErgText3_1.Name = "LabelErgText3_1"
    Me.LabelErgText3_1.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText3_1.TabIndex = 162
    Me.LabelErgText3_1.Text = "~vorhandene Stellzeit"
    Me.LabelErgText3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_0
    '
    Me.LabelErgText3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_0.Location = New System.Drawing.Point(8, 20)
    Me.LabelErgText3_0.Name = "LabelErgText3_0"
    Me.LabelErgText3_0.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText3_0.TabIndex = 161
    Me.LabelErgText3_0.Text = "~Drehzahl"
    Me.LabelErgText3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_2
    '
    Me.LabelErgText3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_2.Location = New System.Drawing.Point(8, 68)
    Me.LabelErgText3_2.Name = "LabelErgText3_2"
    Me.LabelErgText3_2.Size = New System.Drawing.Size(160, 20)
    Me.LabelErgText3_2.TabIndex = 161
    Me.LabelErgText3_2.Text = "~Einstellmoment (Schliessen)"
    Me.LabelErgText3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_6
    '
    Me.LabelErgText3_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_6.Location = New System.Drawing.Point(308, 68)
    Me.LabelErgText3_6.Name = "LabelErgText3_6"
    Me.LabelErgText3_6.Size = New System.Drawing.Size(264, 20)
    Me.LabelErgText3_6.TabIndex = 161
    Me.LabelErgText3_6.Text = "~Getriebe / Getriebetyp"
    Me.LabelErgText3_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_6
    '
    Me.LabelErg3_6.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_6.Location = New System.Drawing.Point(308, 88)
    Me.LabelErg3_6.Name = "LabelErg3_6"
    Me.LabelErg3_6.Size = New System.Drawing.Size(264, 20)
    Me.LabelErg3_6.TabIndex = 163
    Me.LabelErg3_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErg3_7
    '
    Me.LabelErg3_7.BackColor = System.Drawing.SystemColors.Info
    Me.LabelErg3_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErg3_7.Location = New System.Drawing.Point(460, 116)
    Me.LabelErg3_7.Name = "LabelErg3_7"
    Me.LabelErg3_7.Size = New System.Drawing.Size(72, 20)
    Me.LabelErg3_7.TabIndex = 164
    Me.LabelErg3_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelErgText3_7
    '
    Me.LabelErgText3_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelErgText3_7.Location = New System.Drawing.Point(308, 116)
    Me.LabelErgText3_7.Name = "LabelErgText3_7"
    Me.LabelErgText3_7.Size = New System.Drawing.Size(152, 20)
    Me.LabelErgText3_7.TabIndex = 162
    Me.LabelErgText3_7.Text = "~Getriebeübersetzung"
    Me.LabelErgText3_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label44
    '
    Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label44.Location = New System.Drawing.Point(532, 116)
    Me.Label44.Name = "Label44"
    Me.Label44.Size = New System.Drawing.Size(40, 20)
    Me.Label44.TabIndex = 167
    Me.Label44.Text = "-"
    Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GB19
    '
    Me.GB19.Controls.Add(Me.LBAntriebsOptionEMG)
    Me.GB19.Location = New System.Drawing.Point(356, 72)
    Me.GB19.Name = "GB19"
    Me.GB19.Size = New System.Drawing.Size(224, 84)
    Me.GB19.TabIndex = 9
    Me.GB19.TabStop = False
    Me.GB19.Text = "~Optionen bei Antrieb"
    '
    'LBAntriebsOptionEMG
    '
    Me.LBAntriebsOptionEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebsOptionEMG.ItemHeight = 14
    Me.LBAntriebsOptionEMG.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebsOptionEMG.Name = "LBAntriebsOptionEMG"
    Me.LBAntriebsOptionEMG.Size = New System.Drawing.Size(208, 60)
    Me.LBAntriebsOptionEMG.TabIndex = 8
    '
    'GB8
    '
    Me.GB8.Controls.Add(Me.LabelUnit3_5)
    Me.GB8.Controls.Add(Me.Label3_5)
    Me.GB8.Controls.Add(Me.Text3_5)
    Me.GB8.Controls.Add(Me.LabelUnit3_4)
    Me.GB8.Controls.Add(Me.Label3_4)
    Me.GB8.Controls.Add(Me.Text3_4)
    Me.GB8.Controls.Add(Me.LabelUnit3_3)
    Me.GB8.Controls.Add(Me.Label3_3)
    Me.GB8.Controls.Add(Me.Text3_3)
    Me.GB8.Controls.Add(Me.LabelUnit3_2)
    Me.GB8.Controls.Add(Me.Label3_2)
    Me.GB8.Controls.Add(Me.Text3_2)
    Me.GB8.Controls.Add(Me.LabelUnit3_1)
    Me.GB8.Controls.Add(Me.LabelUnit3_0)
    Me.GB8.Controls.Add(Me.Label3_1)
    Me.GB8.Controls.Add(Me.Label3_0)
    Me.GB8.Controls.Add(Me.Text3_1)
    Me.GB8.Controls.Add(Me.Text3_0)
    Me.GB8.Location = New System.Drawing.Point(0, 0)
    Me.GB8.Name = "GB8"
    Me.GB8.Size = New System.Drawing.Size(896, 64)
    Me.GB8.TabIndex = 6
    Me.GB8.TabStop = False
    Me.GB8.Text = "~Allgemeine Eingaben"
    '
    'LabelUnit3_5
    '
    Me.LabelUnit3_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_5.Location = New System.Drawing.Point(824, 36)
    Me.LabelUnit3_5.Name = "LabelUnit3_5"
    Me.LabelUnit3_5.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit3_5.TabIndex = 175
    Me.LabelUnit3_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_5
    '
    Me.Label3_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_5.Location = New System.Drawing.Point(596, 36)
    Me.Label3_5.Name = "Label3_5"
    Me.Label3_5.Size = New System.Drawing.Size(144, 20)
    Me.Label3_5.TabIndex = 174
    Me.Label3_5.Text = "~Differenzdruck Öffnen"
    Me.Label3_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text3_5
    '
    Me.Text3_5.Location = New System.Drawing.Point(740, 36)
    Me.Text3_5.MaxLength = 10
    Me.Text3_5.Name = "Text3_5"
    Me.Text3_5.Size = New System.Drawing.Size(84, 20)
    Me.Text3_5.TabIndex = 5
    '
    'LabelUnit3_4
    '
    Me.LabelUnit3_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_4.Location = New System.Drawing.Point(824, 16)
    Me.LabelUnit3_4.Name = "LabelUnit3_4"
    Me.LabelUnit3_4.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit3_4.TabIndex = 172
    Me.LabelUnit3_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_4
    '
    Me.Label3_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_4.Location = New System.Drawing.Point(596, 16)
    Me.Label3_4.Name = "Label3_4"
    Me.Label3_4.Size = New System.Drawing.Size(144, 20)
    Me.Label3_4.TabIndex = 171
    Me.Label3_4.Text = "~differenzdruck Schliessen"
    Me.Label3_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text3_4
    '
    Me.Text3_4.Location = New System.Drawing.Point(740, 16)
    Me.Text3_4.MaxLength = 10
    Me.Text3_4.Name = "Text3_4"
    Me.Text3_4.Size = New System.Drawing.Size(84, 20)
    Me.Text3_4.TabIndex = 4
    '
    'LabelUnit3_3
    '
    Me.LabelUnit3_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_3.Location = New System.Drawing.Point(524, 36)
    Me.LabelUnit3_3.Name = "LabelUnit3_3"
    Me.LabelUnit3_3.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit3_3.TabIndex = 169
    Me.LabelUnit3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_3
    '
    Me.Label3_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_3.Location = New System.Drawing.Point(300, 36)
    Me.Label3_3.Name = "Label3_3"
    Me.Label3_3.Size = New System.Drawing.Size(140, 20)
    Me.Label3_3.TabIndex = 168
    Me.Label3_3.Text = "~Betriebsdruck Öffnen"
    Me.Label3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text3_3
    '
    Me.Text3_3.Location = New System.Drawing.Point(440, 36)
    Me.Text3_3.MaxLength = 10
    Me.Text3_3.Name = "Text3_3"
    Me.Text3_3.Size = New System.Drawing.Size(84, 20)
    Me.Text3_3.TabIndex = 3
    '
    'LabelUnit3_2
    '
    Me.LabelUnit3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_2.Location = New System.Drawing.Point(524, 16)
    Me.LabelUnit3_2.Name = "LabelUnit3_2"
    Me.LabelUnit3_2.Size = New System.Drawing.Size(68, 20)
    Me.LabelUnit3_2.TabIndex = 166
    Me.LabelUnit3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_2
    '
    Me.Label3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_2.Location = New System.Drawing.Point(300, 16)
    Me.Label3_2.Name = "Label3_2"
    Me.Label3_2.Size = New System.Drawing.Size(140, 20)
    Me.Label3_2.TabIndex = 165
    Me.Label3_2.Text = "~Betriebsdruck Schliessen"
    Me.Label3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text3_2
    '
    Me.Text3_2.Location = New System.Drawing.Point(440, 16)
    Me.Text3_2.MaxLength = 10
    Me.Text3_2.Name = "Text3_2"
    Me.Text3_2.Size = New System.Drawing.Size(84, 20)
    Me.Text3_2.TabIndex = 2
    '
    'LabelUnit3_1
    '
    Me.LabelUnit3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_1.Location = New System.Drawing.Point(232, 36)
    Me.LabelUnit3_1.Name = "LabelUnit3_1"
    Me.LabelUnit3_1.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit3_1.TabIndex = 163
    Me.LabelUnit3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelUnit3_0
    '
    Me.LabelUnit3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_0.Location = New System.Drawing.Point(232, 16)
    Me.LabelUnit3_0.Name = "LabelUnit3_0"
    Me.LabelUnit3_0.Size = New System.Drawing.Size(64, 20)
    Me.LabelUnit3_0.TabIndex = 162
    Me.LabelUnit3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_1
    '
    Me.Label3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_1.Location = New System.Drawing.Point(8, 36)
    Me.Label3_1.Name = "Label3_1"
    Me.Label3_1.Size = New System.Drawing.Size(140, 20)
    Me.Label3_1.TabIndex = 161
    Me.Label3_1.Text = "~Auslegungsdruck"
    Me.Label3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_0
    '
    Me.Label3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_0.Location = New System.Drawing.Point(8, 16)
    Me.Label3_0.Name = "Label3_0"
    Me.Label3_0.Size = New System.Drawing.Size(140, 20)
    Me.Label3_0.TabIndex = 160
    Me.Label3_0.Text = "~Auslegungstemperatur"
    Me.Label3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text3_1
    '
    Me.Text3_1.Location = New System.Drawing.Point(148, 36)
    Me.Text3_1.MaxLength = 10
    Me.Text3_1.Name = "Text3_1"
    Me.Text3_1.Size = New System.Drawing.Size(84, 20)
    Me.Text3_1.TabIndex = 1
    '
    'Text3_0
    '
    Me.Text3_0.Location = New System.Drawing.Point(148, 16)
    Me.Text3_0.MaxLength = 10
    Me.Text3_0.Name = "Text3_0"
    Me.Text3_0.Size = New System.Drawing.Size(84, 20)
    Me.Text3_0.TabIndex = 0
    '
    'GB17
    '
    Me.GB17.Controls.Add(Me.LBGetriebeTypEMG)
    Me.GB17.Controls.Add(Me.LBGetriebeEMG)
    Me.GB17.Location = New System.Drawing.Point(584, 72)
    Me.GB17.Name = "GB17"
    Me.GB17.Size = New System.Drawing.Size(308, 84)
    Me.GB17.TabIndex = 5
    Me.GB17.TabStop = False
    Me.GB17.Text = "~Optionen bei Getriebe"
    '
    'LBGetriebeTypEMG
    '
    Me.LBGetriebeTypEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBGetriebeTypEMG.ItemHeight = 14
    Me.LBGetriebeTypEMG.Location = New System.Drawing.Point(204, 16)
    Me.LBGetriebeTypEMG.Name = "LBGetriebeTypEMG"
    Me.LBGetriebeTypEMG.Size = New System.Drawing.Size(100, 60)
    Me.LBGetriebeTypEMG.TabIndex = 0
    '
    'LBGetriebeEMG
    '
    Me.LBGetriebeEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBGetriebeEMG.ItemHeight = 14
    Me.LBGetriebeEMG.Location = New System.Drawing.Point(8, 16)
    Me.LBGetriebeEMG.Name = "LBGetriebeEMG"
    Me.LBGetriebeEMG.Size = New System.Drawing.Size(188, 60)
    Me.LBGetriebeEMG.TabIndex = 0
    '
    'GB15
    '
    Me.GB15.Controls.Add(Me.Text3_7)
    Me.GB15.Controls.Add(Me.LabelUnit3_7)
    Me.GB15.Controls.Add(Me.Label3_7)
    Me.GB15.Controls.Add(Me.Text3_6)
    Me.GB15.Controls.Add(Me.LabelUnit3_6)
    Me.GB15.Controls.Add(Me.Label3_6)
    Me.GB15.Controls.Add(Me.LBAntriebEMG)
    Me.GB15.Location = New System.Drawing.Point(0, 160)
    Me.GB15.Name = "GB15"
    Me.GB15.Size = New System.Drawing.Size(288, 184)
    Me.GB15.TabIndex = 4
    Me.GB15.TabStop = False
    Me.GB15.Text = "~Antrieb"
    '
    'Text3_7
    '
    Me.Text3_7.Location = New System.Drawing.Point(146, 156)
    Me.Text3_7.MaxLength = 10
    Me.Text3_7.Name = "Text3_7"
    Me.Text3_7.Size = New System.Drawing.Size(76, 20)
    Me.Text3_7.TabIndex = 188
    '
    'LabelUnit3_7
    '
    Me.LabelUnit3_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_7.Location = New System.Drawing.Point(222, 156)
    Me.LabelUnit3_7.Name = "LabelUnit3_7"
    Me.LabelUnit3_7.Size = New System.Drawing.Size(58, 20)
    Me.LabelUnit3_7.TabIndex = 190
    Me.LabelUnit3_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_7
    '
    Me.Label3_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_7.Location = New System.Drawing.Point(8, 156)
    Me.Label3_7.Name = "Label3_7"
    Me.Label3_7.Size = New System.Drawing.Size(140, 20)
    Me.Label3_7.TabIndex = 189
    Me.Label3_7.Text = "~Nennspannung"
    Me.Label3_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Text3_6
    '
    Me.Text3_6.Location = New System.Drawing.Point(146, 136)
    Me.Text3_6.MaxLength = 10
    Me.Text3_6.Name = "Text3_6"
    Me.Text3_6.Size = New System.Drawing.Size(76, 20)
    Me.Text3_6.TabIndex = 185
    '
    'LabelUnit3_6
    '
    Me.LabelUnit3_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelUnit3_6.Location = New System.Drawing.Point(222, 136)
    Me.LabelUnit3_6.Name = "LabelUnit3_6"
    Me.LabelUnit3_6.Size = New System.Drawing.Size(58, 20)
    Me.LabelUnit3_6.TabIndex = 187
    Me.LabelUnit3_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3_6
    '
    Me.Label3_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3_6.Location = New System.Drawing.Point(8, 136)
    Me.Label3_6.Name = "Label3_6"
    Me.Label3_6.Size = New System.Drawing.Size(140, 20)
    Me.Label3_6.TabIndex = 186
    Me.Label3_6.Text = "~Erforderliche Stellzeit"
    Me.Label3_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LBAntriebEMG
    '
    Me.LBAntriebEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebEMG.HorizontalScrollbar = True
    Me.LBAntriebEMG.ItemHeight = 14
    Me.LBAntriebEMG.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebEMG.Name = "LBAntriebEMG"
    Me.LBAntriebEMG.Size = New System.Drawing.Size(272, 116)
    Me.LBAntriebEMG.TabIndex = 0
    '
    'GB13
    '
    Me.GB13.Controls.Add(Me.LBAntriebskopfEMG)
    Me.GB13.Location = New System.Drawing.Point(148, 72)
    Me.GB13.Name = "GB13"
    Me.GB13.Size = New System.Drawing.Size(204, 84)
    Me.GB13.TabIndex = 3
    Me.GB13.TabStop = False
    Me.GB13.Text = "~Antriebskopf"
    '
    'LBAntriebskopfEMG
    '
    Me.LBAntriebskopfEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBAntriebskopfEMG.ItemHeight = 14
    Me.LBAntriebskopfEMG.Location = New System.Drawing.Point(8, 16)
    Me.LBAntriebskopfEMG.Name = "LBAntriebskopfEMG"
    Me.LBAntriebskopfEMG.Size = New System.Drawing.Size(188, 60)
    Me.LBAntriebskopfEMG.TabIndex = 0
    '
    'GB11
    '
    Me.GB11.Controls.Add(Me.LBMediumEMG)
    Me.GB11.Location = New System.Drawing.Point(0, 72)
    Me.GB11.Name = "GB11"
    Me.GB11.Size = New System.Drawing.Size(144, 84)
    Me.GB11.TabIndex = 2
    Me.GB11.TabStop = False
    Me.GB11.Text = "~Medium"
    '
    'LBMediumEMG
    '
    Me.LBMediumEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LBMediumEMG.ItemHeight = 14
    Me.LBMediumEMG.Location = New System.Drawing.Point(8, 16)
    Me.LBMediumEMG.Name = "LBMediumEMG"
    Me.LBMediumEMG.Size = New System.Drawing.Size(128, 60)
    Me.LBMediumEMG.TabIndex = 0
    '
    'TabPageDatenpool
    '
    Me.TabPageDatenpool.Controls.Add(Me.TabControlDatenpool)
    Me.TabPageDatenpool.Location = New System.Drawing.Point(4, 22)
    Me.TabPageDatenpool.Name = "TabPageDatenpool"
    Me.TabPageDatenpool.Size = New System.Drawing.Size(912, 382)
    Me.TabPageDatenpool.TabIndex = 4
    Me.TabPageDatenpool.Text = "~Datenpool"
    '
    'TabControlDatenpool
    '
    Me.TabControlDatenpool.Controls.Add(Me.TabPageAUMA)
    Me.TabControlDatenpool.Controls.Add(Me.TabPageEMG)
    Me.TabControlDatenpool.Controls.Add(Me.TabPageKG)
    Me.TabControlDatenpool.Controls.Add(Me.TabPageST)
    Me.TabControlDatenpool.Controls.Add(Me.TabPageAUS2)
    Me.TabControlDatenpool.Location = New System.Drawing.Point(4, 4)
    Me.TabControlDatenpool.Name = "TabControlDatenpool"
    Me.TabControlDatenpool.SelectedIndex = 0
    Me.TabControlDatenpool.Size = New System.Drawing.Size(904, 376)
    Me.TabControlDatenpool.TabIndex = 48
    '
    'TabPageAUMA
    '
    Me.TabPageAUMA.Controls.Add(Me.LVAUMA)
    Me.TabPageAUMA.Location = New System.Drawing.Point(4, 22)
    Me.TabPageAUMA.Name = "TabPageAUMA"
    Me.TabPageAUMA.Size = New System.Drawing.Size(896, 350)
    Me.TabPageAUMA.TabIndex = 0
    Me.TabPageAUMA.Text = "AUMA"
    '
    'LVAUMA
    '
    Me.LVAUMA.BackColor = System.Drawing.SystemColors.Window
    Me.LVAUMA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHAUMA_0, Me.CHAUMA_1, Me.CHAUMA_2, Me.CHAUMA_3, Me.CHAUMA_4, Me.CHAUMA_5, Me.CHAUMA_6, Me.CHAUMA_7, Me.CHAUMA_8, Me.CHAUMA_9, Me.CHAUMA_10, Me.CHAUMA_11, Me.CHAUMA_12, Me.CHAUMA_13, Me.CHAUMA_14, Me.CHAUMA_15, Me.CHAUMA_16, Me.CHAUMA_17, Me.CHAUMA_18, Me.CHAUMA_19, Me.CHAUMA_20, Me.CHAUMA_21, Me.CHAUMA_22, Me.CHAUMA_23, Me.CHAUMA_24, Me.CHAUMA_25, Me.CHAUMA_26, Me.CHAUMA_27, Me.CHAUMA_28, Me.CHAUMA_29, Me.CHAUMA_30, Me.CHAUMA_31, Me.CHAUMA_32, Me.CHAUMA_33, Me.CHAUMA_34, Me.CHAUMA_35, Me.CHAUMA_36, Me.CHAUMA_37, Me.CHAUMA_38, Me.CHAUMA_39, Me.CHAUMA_40, Me.CHAUMA_41, Me.CHAUMA_42, Me.CHAUMA_43, Me.CHAUMA_44, Me.CHAUMA_45, Me.CHAUMA_46, Me.CHAUMA_47, Me.CHAUMA_48, Me.CHAUMA_49, Me.CHAUMA_50, Me.CHAUMA_51, Me.CHAUMA_52, Me.CHAUMA_53, Me.CHAUMA_54, Me.CHAUMA_55, Me.CHAUMA_56, Me.CHAUMA_57, Me.CHAUMA_58, Me.CHAUMA_59, Me.CHAUMA_60})
    Me.LVAUMA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LVAUMA.ForeColor = System.Drawing.SystemColors.WindowText
    Me.LVAUMA.FullRowSelect = True
    Me.LVAUMA.GridLines = True
    Me.LVAUMA.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.LVAUMA.HideSelection = False
    Me.LVAUMA.Location = New System.Drawing.Point(4, 4)
    Me.LVAUMA.MultiSelect = False
    Me.LVAUMA.Name = "LVAUMA"
    Me.LVAUMA.Size = New System.Drawing.Size(888, 340)
    Me.LVAUMA.TabIndex = 2
    Me.LVAUMA.TabStop = False
    Me.LVAUMA.UseCompatibleStateImageBehavior = False
    Me.LVAUMA.View = System.Windows.Forms.View.Details
    '
    'CHAUMA_0
    '
    Me.CHAUMA_0.Text = "0"
    Me.CHAUMA_0.Width = 100
    '
    'CHAUMA_1
    '
    Me.CHAUMA_1.Text = "1"
    Me.CHAUMA_1.Width = 100
    '
    'CHAUMA_2
    '
    Me.CHAUMA_2.Text = "2"
    Me.CHAUMA_2.Width = 100
    '
    'CHAUMA_3
    '
    Me.CHAUMA_3.Text = "3"
    Me.CHAUMA_3.Width = 100
    '
    'CHAUMA_4
    '
    Me.CHAUMA_4.Text = "4"
    Me.CHAUMA_4.Width = 100
    '
    'CHAUMA_5
    '
    Me.CHAUMA_5.Text = "5"
    Me.CHAUMA_5.Width = 100
    '
    'CHAUMA_6
    '
    Me.CHAUMA_6.Text = "6"
    Me.CHAUMA_6.Width = 100
    '
    'CHAUMA_7
    '
    Me.CHAUMA_7.Text = "7"
    Me.CHAUMA_7.Width = 100
    '
    'CHAUMA_8
    '
    Me.CHAUMA_8.Text = "8"
    Me.CHAUMA_8.Width = 100
    '
    'CHAUMA_9
    '
    Me.CHAUMA_9.Text = "9"
    Me.CHAUMA_9.Width = 100
    '
    'CHAUMA_10
    '
    Me.CHAUMA_10.Text = "10"
    Me.CHAUMA_10.Width = 100
    '
    'CHAUMA_11
    '
    Me.CHAUMA_11.Text = "11"
    Me.CHAUMA_11.Width = 100
    '
    'CHAUMA_12
    '
    Me.CHAUMA_12.Text = "12"
    Me.CHAUMA_12.Width = 100
    '
    'CHAUMA_13
    '
    Me.CHAUMA_13.Text = "13"
    Me.CHAUMA_13.Width = 100
    '
    'CHAUMA_14
    '
    Me.CHAUMA_14.Text = "14"
    Me.CHAUMA_14.Width = 100
    '
    'CHAUMA_15
    '
    Me.CHAUMA_15.Text = "15"
    Me.CHAUMA_15.Width = 100
    '
    'CHAUMA_16
    '
    Me.CHAUMA_16.Text = "16"
    Me.CHAUMA_16.Width = 100
    '
    'CHAUMA_17
    '
    Me.CHAUMA_17.Text = "17"
    Me.CHAUMA_17.Width = 100
    '
    'CHAUMA_18
    '
    Me.CHAUMA_18.Text = "18"
    Me.CHAUMA_18.Width = 100
    '
    'CHAUMA_19
    '
    Me.CHAUMA_19.Text = "19"
    Me.CHAUMA_19.Width = 100
    '
    'CHAUMA_20
    '
    Me.CHAUMA_20.Text = "20"
    Me.CHAUMA_20.Width = 100
    '
    'CHAUMA_21
    '
    Me.CHAUMA_21.Text = "21"
    Me.CHAUMA_21.Width = 100
    '
    'CHAUMA_22
    '
    Me.CHAUMA_22.Text = "22"
    Me.CHAUMA_22.Width = 100
    '
    'CHAUMA_23
    '
    Me.CHAUMA_23.Text = "23"
    Me.CHAUMA_23.Width = 100
    '
    'CHAUMA_24
    '
    Me.CHAUMA_24.Text = "24"
    Me.CHAUMA_24.Width = 100
    '
    'CHAUMA_25
    '
    Me.CHAUMA_25.Text = "25"
    Me.CHAUMA_25.Width = 100
    '
    'CHAUMA_26
    '
    Me.CHAUMA_26.Text = "26"
    Me.CHAUMA_26.Width = 100
    '
    'CHAUMA_27
    '
    Me.CHAUMA_27.Text = "27"
    Me.CHAUMA_27.Width = 100
    '
    'CHAUMA_28
    '
    Me.CHAUMA_28.Text = "28"
    Me.CHAUMA_28.Width = 100
    '
    'CHAUMA_29
    '
    Me.CHAUMA_29.Text = "29"
    Me.CHAUMA_29.Width = 100
    '
    'CHAUMA_30
    '
    Me.CHAUMA_30.Text = "30"
    Me.CHAUMA_30.Width = 100
    '
    'CHAUMA_31
    '
    Me.CHAUMA_31.Text = "31"
    Me.CHAUMA_31.Width = 100
    '
    'CHAUMA_32
    '
    Me.CHAUMA_32.Text = "32"
    Me.CHAUMA_32.Width = 100
    '
    'CHAUMA_33
    '
    Me.CHAUMA_33.Text = "33"
    Me.CHAUMA_33.Width = 100
    '
    'CHAUMA_34
    '
    Me.CHAUMA_34.Text = "34"
    Me.CHAUMA_34.Width = 100
    '
    'CHAUMA_35
    '
    Me.CHAUMA_35.Text = "35"
    Me.CHAUMA_35.Width = 100
    '
    'CHAUMA_36
    '
    Me.CHAUMA_36.Text = "36"
    Me.CHAUMA_36.Width = 100
    '
    'CHAUMA_37
    '
    Me.CHAUMA_37.Text = "37"
    Me.CHAUMA_37.Width = 100
    '
    'CHAUMA_38
    '
    Me.CHAUMA_38.Text = "38"
    Me.CHAUMA_38.Width = 100
    '
    'CHAUMA_39
    '
    Me.CHAUMA_39.Text = "39"
    '
    'CHAUMA_40
    '
    Me.CHAUMA_40.Text = "40"
    Me.CHAUMA_40.Width = 100
    '
    'CHAUMA_41
    '
    Me.CHAUMA_41.Text = "41"
    Me.CHAUMA_41.Width = 100
    '
    'CHAUMA_42
    '
    Me.CHAUMA_42.Text = "42"
    Me.CHAUMA_42.Width = 100
    '
    'CHAUMA_43
    '
    Me.CHAUMA_43.Text = "43"
    Me.CHAUMA_43.Width = 100
    '
    'CHAUMA_44
    '
    Me.CHAUMA_44.Text = "44"
    Me.CHAUMA_44.Width = 100
    '
    'CHAUMA_45
    '
    Me.CHAUMA_45.Text = "45"
    Me.CHAUMA_45.Width = 100
    '
    'CHAUMA_46
    '
    Me.CHAUMA_46.Text = "46"
    Me.CHAUMA_46.Width = 100
    '
    'CHAUMA_47
    '
    Me.CHAUMA_47.Text = "47"
    Me.CHAUMA_47.Width = 100
    '
    'CHAUMA_48
    '
    Me.CHAUMA_48.Text = "48"
    Me.CHAUMA_48.Width = 100
    '
    'CHAUMA_49
    '
    Me.CHAUMA_49.Text = "49"
    Me.CHAUMA_49.Width = 100
    '
    'CHAUMA_50
    '
    Me.CHAUMA_50.Text = "50"
    Me.CHAUMA_50.Width = 100
    '
    'CHAUMA_51
    '
    Me.CHAUMA_51.Text = "51"
    Me.CHAUMA_51.Width = 100
    '
    'CHAUMA_52
    '
    Me.CHAUMA_52.Text = "52"
    Me.CHAUMA_52.Width = 100
    '
    'CHAUMA_53
    '
    Me.CHAUMA_53.Text = "53"
    Me.CHAUMA_53.Width = 100
    '
    'CHAUMA_54
    '
    Me.CHAUMA_54.Text = "54"
    Me.CHAUMA_54.Width = 100
    '
    'CHAUMA_55
    '
    Me.CHAUMA_55.Text = "55"
    Me.CHAUMA_55.Width = 100
    '
    'CHAUMA_56
    '
    Me.CHAUMA_56.Text = "56"
    Me.CHAUMA_56.Width = 100
    '
    'CHAUMA_57
    '
    Me.CHAUMA_57.Text = "57"
    Me.CHAUMA_57.Width = 100
    '
    'CHAUMA_58
    '
    Me.CHAUMA_58.Text = "58"
    Me.CHAUMA_58.Width = 100
    '
    'CHAUMA_59
    '
    Me.CHAUMA_59.Text = "59"
    Me.CHAUMA_59.Width = 100
    '
    'CHAUMA_60
    '
    Me.CHAUMA_60.Text = "60"
    Me.CHAUMA_60.Width = 100
    '
    'TabPageEMG
    '
    Me.TabPageEMG.Controls.Add(Me.LVEMG)
    Me.TabPageEMG.Location = New System.Drawing.Point(4, 22)
    Me.TabPageEMG.Name = "TabPageEMG"
    Me.TabPageEMG.Size = New System.Drawing.Size(896, 350)
    Me.TabPageEMG.TabIndex = 1
    Me.TabPageEMG.Text = "EMG"
    Me.TabPageEMG.Visible = False
    '
    'LVEMG
    '
    Me.LVEMG.BackColor = System.Drawing.SystemColors.Window
    Me.LVEMG.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHEMG_0, Me.CHEMG_1, Me.CHEMG_2, Me.CHEMG_3, Me.CHEMG_4, Me.CHEMG_5, Me.CHEMG_6, Me.CHEMG_7, Me.CHEMG_8, Me.CHEMG_9, Me.CHEMG_10, Me.CHEMG_11, Me.CHEMG_12, Me.CHEMG_13, Me.CHEMG_14, Me.CHEMG_15, Me.CHEMG_16, Me.CHEMG_17, Me.CHEMG_18, Me.CHEMG_19, Me.CHEMG_20, Me.CHEMG_21, Me.CHEMG_22, Me.CHEMG_23, Me.CHEMG_24, Me.CHEMG_25, Me.CHEMG_26, Me.CHEMG_27, Me.CHEMG_28, Me.CHEMG_29, Me.CHEMG_30, Me.CHEMG_31, Me.CHEMG_32, Me.CHEMG_33, Me.CHEMG_34, Me.CHEMG_35, Me.CHEMG_36, Me.CHEMG_37, Me.CHEMG_38, Me.CHEMG_39, Me.CHEMG_40, Me.CHEMG_41, Me.CHEMG_42, Me.CHEMG_43, Me.CHEMG_44, Me.CHEMG_45, Me.CHEMG_46, Me.CHEMG_47, Me.CHEMG_48, Me.CHEMG_49, Me.CHEMG_50, Me.CHEMG_51, Me.CHEMG_52, Me.CHEMG_53, Me.CHEMG_54, Me.CHEMG_55, Me.CHEMG_56, Me.CHEMG_57, Me.CHEMG_58, Me.CHEMG_59, Me.CHEMG_60})
    Me.LVEMG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LVEMG.ForeColor = System.Drawing.SystemColors.WindowText
    Me.LVEMG.FullRowSelect = True
    Me.LVEMG.GridLines = True
    Me.LVEMG.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.LVEMG.HideSelection = False
    Me.LVEMG.Location = New System.Drawing.Point(4, 4)
    Me.LVEMG.MultiSelect = False
    Me.LVEMG.Name = "LVEMG"
    Me.LVEMG.Size = New System.Drawing.Size(888, 340)
    Me.LVEMG.TabIndex = 3
    Me.LVEMG.TabStop = False
    Me.LVEMG.UseCompatibleStateImageBehavior = False
    Me.LVEMG.View = System.Windows.Forms.View.Details
    '
    'CHEMG_0
    '
    Me.CHEMG_0.Text = "0"
    Me.CHEMG_0.Width = 100
    '
    'CHEMG_1
    '
    Me.CHEMG_1.Text = "1"
    Me.CHEMG_1.Width = 100
    '
    'CHEMG_2
    '
    Me.CHEMG_2.Text = "2"
    Me.CHEMG_2.Width = 100
    '
    'CHEMG_3
    '
    Me.CHEMG_3.Text = "3"
    Me.CHEMG_3.Width = 100
    '
    'CHEMG_4
    '
    Me.CHEMG_4.Text = "4"
    Me.CHEMG_4.Width = 100
    '
    'CHEMG_5
    '
    Me.CHEMG_5.Text = "5"
    Me.CHEMG_5.Width = 100
    '
    'CHEMG_6
    '
    Me.CHEMG_6.Text = "6"
    Me.CHEMG_6.Width = 100
    '
    'CHEMG_7
    '
    Me.CHEMG_7.Text = "7"
    Me.CHEMG_7.Width = 100
    '
    'CHEMG_8
    '
    Me.CHEMG_8.Text = "8"
    Me.CHEMG_8.Width = 100
    '
    'CHEMG_9
    '
    Me.CHEMG_9.Text = "9"
    Me.CHEMG_9.Width = 100
    '
    'CHEMG_10
    '
    Me.CHEMG_10.Text = "10"
    Me.CHEMG_10.Width = 100
    '
    'CHEMG_11
    '
    Me.CHEMG_11.Text = "11"
    Me.CHEMG_11.Width = 100
    '
    'CHEMG_12
    '
    Me.CHEMG_12.Text = "12"
    Me.CHEMG_12.Width = 100
    '
    'CHEMG_13
    '
    Me.CHEMG_13.Text = "13"
    Me.CHEMG_13.Width = 100
    '
    'CHEMG_14
    '
    Me.CHEMG_14.Text = "14"
    Me.CHEMG_14.Width = 100
    '
    'CHEMG_15
    '
    Me.CHEMG_15.Text = "15"
    Me.CHEMG_15.Width = 100
    '
    'CHEMG_16
    '
    Me.CHEMG_16.Text = "16"
    Me.CHEMG_16.Width = 100
    '
    'CHEMG_17
    '
    Me.CHEMG_17.Text = "17"
    Me.CHEMG_17.Width = 100
    '
    'CHEMG_18
    '
    Me.CHEMG_18.Text = "18"
    Me.CHEMG_18.Width = 100
    '
    'CHEMG_19
    '
    Me.CHEMG_19.Text = "19"
    Me.CHEMG_19.Width = 100
    '
    'CHEMG_20
    '
    Me.CHEMG_20.Text = "20"
    Me.CHEMG_20.Width = 100
    '
    'CHEMG_21
    '
    Me.CHEMG_21.Text = "21"
    Me.CHEMG_21.Width = 100
    '
    'CHEMG_22
    '
    Me.CHEMG_22.Text = "22"
    Me.CHEMG_22.Width = 100
    '
    'CHEMG_23
    '
    Me.CHEMG_23.Text = "23"
    Me.CHEMG_23.Width = 100
    '
    'CHEMG_24
    '
    Me.CHEMG_24.Text = "24"
    Me.CHEMG_24.Width = 100
    '
    'CHEMG_25
    '
    Me.CHEMG_25.Text = "25"
    Me.CHEMG_25.Width = 100
    '
    'CHEMG_26
    '
    Me.CHEMG_26.Text = "26"
    Me.CHEMG_26.Width = 100
    '
    'CHEMG_27
    '
    Me.CHEMG_27.Text = "27"
    Me.CHEMG_27.Width = 100
    '
    'CHEMG_28
    '
    Me.CHEMG_28.Text = "28"
    Me.CHEMG_28.Width = 100
    '
    'CHEMG_29
    '
    Me.CHEMG_29.Text = "29"
    Me.CHEMG_29.Width = 100
    '
    'CHEMG_30
    '
    Me.CHEMG_30.Text = "30"
    Me.CHEMG_30.Width = 100
    '
    'CHEMG_31
    '
    Me.CHEMG_31.Text = "31"
    Me.CHEMG_31.Width = 100
    '
    'CHEMG_32
    '
    Me.CHEMG_32.Text = "32"
    Me.CHEMG_32.Width = 100
    '
    'CHEMG_33
    '
    Me.CHEMG_33.Text = "33"
    Me.CHEMG_33.Width = 100
    '
    'CHEMG_34
    '
    Me.CHEMG_34.Text = "34"
    Me.CHEMG_34.Width = 100
    '
    'CHEMG_35
    '
    Me.CHEMG_35.Text = "35"
    Me.CHEMG_35.Width = 100
    '
    'CHEMG_36
    '
    Me.CHEMG_36.Text = "36"
    Me.CHEMG_36.Width = 100
    '
    'CHEMG_37
    '
    Me.CHEMG_37.Text = "37"
    Me.CHEMG_37.Width = 100
    '
    'CHEMG_38
    '
    Me.CHEMG_38.Text = "38"
    Me.CHEMG_38.Width = 100
    '
    'CHEMG_39
    '
    Me.CHEMG_39.Text = "39"
    '
    'CHEMG_40
    '
    Me.CHEMG_40.Text = "40"
    Me.CHEMG_40.Width = 100
    '
    'CHEMG_41
    '
    Me.CHEMG_41.Text = "41"
    Me.CHEMG_41.Width = 100
    '
    'CHEMG_42
    '
    Me.CHEMG_42.Text = "42"
    Me.CHEMG_42.Width = 100
    '
    'CHEMG_43
    '
    Me.CHEMG_43.Text = "43"
    Me.CHEMG_43.Width = 100
    '
    'CHEMG_44
    '
    Me.CHEMG_44.Text = "44"
    Me.CHEMG_44.Width = 100
    '
    'CHEMG_45
    '
    Me.CHEMG_45.Text = "45"
    Me.CHEMG_45.Width = 100
    '
    'CHEMG_46
    '
    Me.CHEMG_46.Text = "46"
    Me.CHEMG_46.Width = 100
    '
    'CHEMG_47
    '
    Me.CHEMG_47.Text = "47"
    Me.CHEMG_47.Width = 100
    '
    'CHEMG_48
    '
    Me.CHEMG_48.Text = "48"
    Me.CHEMG_48.Width = 100
    '
    'CHEMG_49
    '
    Me.CHEMG_49.Text = "49"
    Me.CHEMG_49.Width = 100
    '
    'CHEMG_50
    '
    Me.CHEMG_50.Text = "50"
    Me.CHEMG_50.Width = 100
    '
    'CHEMG_51
    '
    Me.CHEMG_51.Text = "51"
    Me.CHEMG_51.Width = 100
    '
    'CHEMG_52
    '
    Me.CHEMG_52.Text = "52"
    Me.CHEMG_52.Width = 100
    '
    'CHEMG_53
    '
    Me.CHEMG_53.Text = "53"
    Me.CHEMG_53.Width = 100
    '
    'CHEMG_54
    '
    Me.CHEMG_54.Text = "54"
    Me.CHEMG_54.Width = 100
    '
    'CHEMG_55
    '
    Me.CHEMG_55.Text = "55"
    Me.CHEMG_55.Width = 100
    '
    'CHEMG_56
    '
    Me.CHEMG_56.Text = "56"
    Me.CHEMG_56.Width = 100
    '
    'CHEMG_57
    '
    Me.CHEMG_57.Text = "57"
    Me.CHEMG_57.Width = 100
    '
    'CHEMG_58
    '
    Me.CHEMG_58.Text = "58"
    Me.CHEMG_58.Width = 100
    '
    'CHEMG_59
    '
    Me.CHEMG_59.Text = "59"
    Me.CHEMG_59.Width = 100
    '
    'CHEMG_60
    '
    Me.CHEMG_60.Text = "60"
    Me.CHEMG_60.Width = 100
    '
    'TabPageKG
    '
    Me.TabPageKG.Controls.Add(Me.LVKG)
    Me.TabPageKG.Location = New System.Drawing.Point(4, 22)
    Me.TabPageKG.Name = "TabPageKG"
    Me.TabPageKG.Size = New System.Drawing.Size(896, 350)
    Me.TabPageKG.TabIndex = 3
    Me.TabPageKG.Text = "Welvenor KG"
    '
    'LVKG
    '
    Me.LVKG.BackColor = System.Drawing.SystemColors.Window
    Me.LVKG.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHKG_0, Me.CHKG_1, Me.CHKG_2, Me.CHKG_3, Me.CHKG_4, Me.CHKG_5, Me.CHKG_6, Me.CHKG_7, Me.CHKG_8, Me.CHKG_9, Me.CHKG_10, Me.CHKG_11, Me.CHKG_12, Me.CHKG_13, Me.CHKG_14, Me.CHKG_15, Me.CHKG_16, Me.CHKG_17, Me.CHKG_18, Me.CHKG_19, Me.CHKG_20, Me.CHKG_21, Me.CHKG_22, Me.CHKG_23, Me.CHKG_24, Me.CHKG_25, Me.CHKG_26, Me.CHKG_27, Me.CHKG_28, Me.CHKG_29, Me.CHKG_30, Me.CHKG_31, Me.CHKG_32, Me.CHKG_33, Me.CHKG_34, Me.CHKG_35, Me.CHKG_36, Me.CHKG_37, Me.CHKG_38, Me.CHKG_39, Me.CHKG_40, Me.CHKG_41, Me.CHKG_42, Me.CHKG_43, Me.CHKG_44, Me.CHKG_45, Me.CHKG_46, Me.CHKG_47, Me.CHKG_48, Me.CHKG_49, Me.CHKG_50, Me.CHKG_51, Me.CHKG_52, Me.CHKG_53, Me.CHKG_54, Me.CHKG_55, Me.CHKG_56, Me.CHKG_57, Me.CHKG_58, Me.CHKG_59, Me.CHKG_60})
    Me.LVKG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LVKG.ForeColor = System.Drawing.SystemColors.WindowText
    Me.LVKG.FullRowSelect = True
    Me.LVKG.GridLines = True
    Me.LVKG.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.LVKG.HideSelection = False
    Me.LVKG.Location = New System.Drawing.Point(4, 4)
    Me.LVKG.MultiSelect = False
    Me.LVKG.Name = "LVKG"
    Me.LVKG.Size = New System.Drawing.Size(888, 340)
    Me.LVKG.TabIndex = 5
    Me.LVKG.TabStop = False
    Me.LVKG.UseCompatibleStateImageBehavior = False
    Me.LVKG.View = System.Windows.Forms.View.Details
    '
    'CHKG_0
    '
    Me.CHKG_0.Text = "0"
    Me.CHKG_0.Width = 100
    '
    'CHKG_1
    '
    Me.CHKG_1.Text = "1"
    Me.CHKG_1.Width = 100
    '
    'CHKG_2
    '
    Me.CHKG_2.Text = "2"
    Me.CHKG_2.Width = 100
    '
    'CHKG_3
    '
    Me.CHKG_3.Text = "3"
    Me.CHKG_3.Width = 100
    '
    'CHKG_4
    '
    Me.CHKG_4.Text = "4"
    Me.CHKG_4.Width = 100
    '
    'CHKG_5
    '
    Me.CHKG_5.Text = "5"
    Me.CHKG_5.Width = 100
    '
    'CHKG_6
    '
    Me.CHKG_6.Text = "6"
    Me.CHKG_6.Width = 100
    '
    'CHKG_7
    '
    Me.CHKG_7.Text = "7"
    Me.CHKG_7.Width = 100
    '
    'CHKG_8
    '
    Me.CHKG_8.Text = "8"
    Me.CHKG_8.Width = 100
    '
    'CHKG_9
    '
    Me.CHKG_9.Text = "9"
    Me.CHKG_9.Width = 100
    '
    'CHKG_10
    '
    Me.CHKG_10.Text = "10"
    Me.CHKG_10.Width = 100
    '
    'CHKG_11
    '
    Me.CHKG_11.Text = "11"
    Me.CHKG_11.Width = 100
    '
    'CHKG_12
    '
    Me.CHKG_12.Text = "12"
    Me.CHKG_12.Width = 100
    '
    'CHKG_13
    '
    Me.CHKG_13.Text = "13"
    Me.CHKG_13.Width = 100
    '
    'CHKG_14
    '
    Me.CHKG_14.Text = "14"
    Me.CHKG_14.Width = 100
    '
    'CHKG_15
    '
    Me.CHKG_15.Text = "15"
    Me.CHKG_15.Width = 100
    '
    'CHKG_16
    '
    Me.CHKG_16.Text = "16"
    Me.CHKG_16.Width = 100
    '
    'CHKG_17
    '
    Me.CHKG_17.Text = "17"
    Me.CHKG_17.Width = 100
    '
    'CHKG_18
    '
    Me.CHKG_18.Text = "18"
    Me.CHKG_18.Width = 100
    '
    'CHKG_19
    '
    Me.CHKG_19.Text = "19"
    Me.CHKG_19.Width = 100
    '
    'CHKG_20
    '
    Me.CHKG_20.Text = "20"
    Me.CHKG_20.Width = 100
    '
    'CHKG_21
    '
    Me.CHKG_21.Text = "21"
    Me.CHKG_21.Width = 100
    '
    'CHKG_22
    '
    Me.CHKG_22.Text = "22"
    Me.CHKG_22.Width = 100
    '
    'CHKG_23
    '
    Me.CHKG_23.Text = "23"
    Me.CHKG_23.Width = 100
    '
    'CHKG_24
    '
    Me.CHKG_24.Text = "24"
    Me.CHKG_24.Width = 100
    '
    'CHKG_25
    '
    Me.CHKG_25.Text = "25"
    Me.CHKG_25.Width = 100
    '
    'CHKG_26
    '
    Me.CHKG_26.Text = "26"
    Me.CHKG_26.Width = 100
    '
    'CHKG_27
    '
    Me.CHKG_27.Text = "27"
    Me.CHKG_27.Width = 100
    '
    'CHKG_28
    '
    Me.CHKG_28.Text = "28"
    Me.CHKG_28.Width = 100
    '
    'CHKG_29
    '
    Me.CHKG_29.Text = "29"
    Me.CHKG_29.Width = 100
    '
    'CHKG_30
    '
    Me.CHKG_30.Text = "30"
    Me.CHKG_30.Width = 100
    '
    'CHKG_31
    '
    Me.CHKG_31.Text = "31"
    Me.CHKG_31.Width = 100
    '
    'CHKG_32
    '
    Me.CHKG_32.Text = "32"
    Me.CHKG_32.Width = 100
    '
    'CHKG_33
    '
    Me.CHKG_33.Text = "33"
    Me.CHKG_33.Width = 100
    '
    'CHKG_34
    '
    Me.CHKG_34.Text = "34"
    Me.CHKG_34.Width = 100
    '
    'CHKG_35
    '
    Me.CHKG_35.Text = "35"
    Me.CHKG_35.Width = 100
    '
    'CHKG_36
    '
    Me.CHKG_36.Text = "36"
    Me.CHKG_36.Width = 100
    '
    'CHKG_37
    '
    Me.CHKG_37.Text = "37"
    Me.CHKG_37.Width = 100
    '
    'CHKG_38
    '
    Me.CHKG_38.Text = "38"
    Me.CHKG_38.Width = 100
    '
    'CHKG_39
    '
    Me.CHKG_39.Text = "39"
    '
    'CHKG_40
    '
    Me.CHKG_40.Text = "40"
    Me.CHKG_40.Width = 100
    '
    'CHKG_41
    '
    Me.CHKG_41.Text = "41"
    Me.CHKG_41.Width = 100
    '
    'CHKG_42
    '
    Me.CHKG_42.Text = "42"
    Me.CHKG_42.Width = 100
    '
    'CHKG_43
    '
    Me.CHKG_43.Text = "43"
    Me.CHKG_43.Width = 100
    '
    'CHKG_44
    '
    Me.CHKG_44.Text = "44"
    Me.CHKG_44.Width = 100
    '
    'CHKG_45
    '
    Me.CHKG_45.Text = "45"
    Me.CHKG_45.Width = 100
    '
    'CHKG_46
    '
    Me.CHKG_46.Text = "46"
    Me.CHKG_46.Width = 100
    '
    'CHKG_47
    '
    Me.CHKG_47.Text = "47"
    Me.CHKG_47.Width = 100
    '
    'CHKG_48
    '
    Me.CHKG_48.Text = "48"
    Me.CHKG_48.Width = 100
    '
    'CHKG_49
    '
    Me.CHKG_49.Text = "49"
    Me.CHKG_49.Width = 100
    '
    'CHKG_50
    '
    Me.CHKG_50.Text = "50"
    Me.CHKG_50.Width = 100
    '
    'CHKG_51
    '
    Me.CHKG_51.Text = "51"
    Me.CHKG_51.Width = 100
    '
    'CHKG_52
    '
    Me.CHKG_52.Text = "52"
    Me.CHKG_52.Width = 100
    '
    'CHKG_53
    '
    Me.CHKG_53.Text = "53"
    Me.CHKG_53.Width = 100
    '
    'CHKG_54
    '
    Me.CHKG_54.Text = "54"
    Me.CHKG_54.Width = 100
    '
    'CHKG_55
    '
    Me.CHKG_55.Text = "55"
    Me.CHKG_55.Width = 100
    '
    'CHKG_56
    '
    Me.CHKG_56.Text = "56"
    Me.CHKG_56.Width = 100
    '
    'CHKG_57
    '
    Me.CHKG_57.Text = "57"
    Me.CHKG_57.Width = 100
    '
    'CHKG_58
    '
    Me.CHKG_58.Text = "58"
    Me.CHKG_58.Width = 100
    '
    'CHKG_59
    '
    Me.CHKG_59.Text = "59"
    Me.CHKG_59.Width = 100
    '
    'CHKG_60
    '
    Me.CHKG_60.Text = "60"
    Me.CHKG_60.Width = 100
    '
    'TabPageST
    '
    Me.TabPageST.Controls.Add(Me.LVST)
    Me.TabPageST.Location = New System.Drawing.Point(4, 22)
    Me.TabPageST.Name = "TabPageST"
    Me.TabPageST.Size = New System.Drawing.Size(896, 350)
    Me.TabPageST.TabIndex = 2
    Me.TabPageST.Text = "Welvenor ST"
    '
    'LVST
    '
    Me.LVST.BackColor = System.Drawing.SystemColors.Window
    Me.LVST.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHST_0, Me.CHST_1, Me.CHST_2, Me.CHST_3, Me.CHST_4, Me.CHST_5, Me.CHST_6, Me.CHST_7, Me.CHST_8, Me.CHST_9, Me.CHST_10, Me.CHST_11, Me.CHST_12, Me.CHST_13, Me.CHST_14, Me.CHST_15, Me.CHST_16, Me.CHST_17, Me.CHST_18, Me.CHST_19, Me.CHST_20, Me.CHST_21, Me.CHST_22, Me.CHST_23, Me.CHST_24, Me.CHST_25, Me.CHST_26, Me.CHST_27, Me.CHST_28, Me.CHST_29, Me.CHST_30, Me.CHST_31, Me.CHST_32, Me.CHST_33, Me.CHST_34, Me.CHST_35, Me.CHST_36, Me.CHST_37, Me.CHST_38, Me.CHST_39, Me.CHST_40, Me.CHST_41, Me.CHST_42, Me.CHST_43, Me.CHST_44, Me.CHST_45, Me.CHST_46, Me.CHST_47, Me.CHST_48, Me.CHST_49, Me.CHST_50, Me.CHST_51, Me.CHST_52, Me.CHST_53, Me.CHST_54, Me.CHST_55, Me.CHST_56, Me.CHST_57, Me.CHST_58, Me.CHST_59, Me.CHST_60})
    Me.LVST.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LVST.ForeColor = System.Drawing.SystemColors.WindowText
    Me.LVST.FullRowSelect = True
    Me.LVST.GridLines = True
    Me.LVST.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.LVST.HideSelection = False
    Me.LVST.Location = New System.Drawing.Point(4, 5)
    Me.LVST.MultiSelect = False
    Me.LVST.Name = "LVST"
    Me.LVST.Size = New System.Drawing.Size(888, 340)
    Me.LVST.TabIndex = 4
    Me.LVST.TabStop = False
    Me.LVST.UseCompatibleStateImageBehavior = False
    Me.LVST.View = System.Windows.Forms.View.Details
    '
    'CHST_0
    '
    Me.CHST_0.Text = "0"
    Me.CHST_0.Width = 100
    '
    'CHST_1
    '
    Me.CHST_1.Text = "1"
    Me.CHST_1.Width = 100
    '
    'CHST_2
    '
    Me.CHST_2.Text = "2"
    Me.CHST_2.Width = 100
    '
    'CHST_3
    '
    Me.CHST_3.Text = "3"
    Me.CHST_3.Width = 100
    '
    'CHST_4
    '
    Me.CHST_4.Text = "4"
    Me.CHST_4.Width = 100
    '
    'CHST_5
    '
    Me.CHST_5.Text = "5"
    Me.CHST_5.Width = 100
    '
    'CHST_6
    '
    Me.CHST_6.Text = "6"
    Me.CHST_6.Width = 100
    '
    'CHST_7
    '
    Me.CHST_7.Text = "7"
    Me.CHST_7.Width = 100
    '
    'CHST_8
    '
    Me.CHST_8.Text = "8"
    Me.CHST_8.Width = 100
    '
    'CHST_9
    '
    Me.CHST_9.Text = "9"
    Me.CHST_9.Width = 100
    '
    'CHST_10
    '
    Me.CHST_10.Text = "10"
    Me.CHST_10.Width = 100
    '
    'CHST_11
    '
    Me.CHST_11.Text = "11"
    Me.CHST_11.Width = 100
    '
    'CHST_12
    '
    Me.CHST_12.Text = "12"
    Me.CHST_12.Width = 100
    '
    'CHST_13
    '
    Me.CHST_13.Text = "13"
    Me.CHST_13.Width = 100
    '
    'CHST_14
    '
    Me.CHST_14.Text = "14"
    Me.CHST_14.Width = 100
    '
    'CHST_15
    '
    Me.CHST_15.Text = "15"
    Me.CHST_15.Width = 100
    '
    'CHST_16
    '
    Me.CHST_16.Text = "16"
    Me.CHST_16.Width = 100
    '
    'CHST_17
    '
    Me.CHST_17.Text = "17"
    Me.CHST_17.Width = 100
    '
    'CHST_18
    '
    Me.CHST_18.Text = "18"
    Me.CHST_18.Width = 100
    '
    'CHST_19
    '
    Me.CHST_19.Text = "19"
    Me.CHST_19.Width = 100
    '
    'CHST_20
    '
    Me.CHST_20.Text = "20"
    Me.CHST_20.Width = 100
    '
    'CHST_21
    '
    Me.CHST_21.Text = "21"
    Me.CHST_21.Width = 100
    '
    'CHST_22
    '
    Me.CHST_22.Text = "22"
    Me.CHST_22.Width = 100
    '
    'CHST_23
    '
    Me.CHST_23.Text = "23"
    Me.CHST_23.Width = 100
    '
    'CHST_24
    '
    Me.CHST_24.Text = "24"
    Me.CHST_24.Width = 100
    '
    'CHST_25
    '
    Me.CHST_25.Text = "25"
    Me.CHST_25.Width = 100
    '
    'CHST_26
    '
    Me.CHST_26.Text = "26"
    Me.CHST_26.Width = 100
    '
    'CHST_27
    '
    Me.CHST_27.Text = "27"
    Me.CHST_27.Width = 100
    '
    'CHST_28
    '
    Me.CHST_28.Text = "28"
    Me.CHST_28.Width = 100
    '
    'CHST_29
    '
    Me.CHST_29.Text = "29"
    Me.CHST_29.Width = 100
    '
    'CHST_30
    '
    Me.CHST_30.Text = "30"
    Me.CHST_30.Width = 100
    '
    'CHST_31
    '
    Me.CHST_31.Text = "31"
    Me.CHST_31.Width = 100
    '
    'CHST_32
    '
    Me.CHST_32.Text = "32"
    Me.CHST_32.Width = 100
    '
    'CHST_33
    '
    Me.CHST_33.Text = "33"
    Me.CHST_33.Width = 100
    '
    'CHST_34
    '
    Me.CHST_34.Text = "34"
    Me.CHST_34.Width = 100
    '
    'CHST_35
    '
    Me.CHST_35.Text = "35"
    Me.CHST_35.Width = 100
    '
    'CHST_36
    '
    Me.CHST_36.Text = "36"
    Me.CHST_36.Width = 100
    '
    'CHST_37
    '
    Me.CHST_37.Text = "37"
    Me.CHST_37.Width = 100
    '
    'CHST_38
    '
    Me.CHST_38.Text = "38"
    Me.CHST_38.Width = 100
    '
    'CHST_39
    '
    Me.CHST_39.Text = "39"
    '
    'CHST_40
    '
    Me.CHST_40.Text = "40"
    Me.CHST_40.Width = 100
    '
    'CHST_41
    '
    Me.CHST_41.Text = "41"
    Me.CHST_41.Width = 100
    '
    'CHST_42
    '
    Me.CHST_42.Text = "42"
    Me.CHST_42.Width = 100
    '
    'CHST_43
    '
    Me.CHST_43.Text = "43"
    Me.CHST_43.Width = 100
    '
    'CHST_44
    '
    Me.CHST_44.Text = "44"
    Me.CHST_44.Width = 100
    '
    'CHST_45
    '
    Me.CHST_45.Text = "45"
    Me.CHST_45.Width = 100
    '
    'CHST_46
    '
    Me.CHST_46.Text = "46"
    Me.CHST_46.Width = 100
    '
    'CHST_47
    '
    Me.CHST_47.Text = "47"
    Me.CHST_47.Width = 100
    '
    'CHST_48
    '
    Me.CHST_48.Text = "48"
    Me.CHST_48.Width = 100
    '
    'CHST_49
    '
    Me.CHST_49.Text = "49"
    Me.CHST_49.Width = 100
    '
    'CHST_50
    '
    Me.CHST_50.Text = "50"
    Me.CHST_50.Width = 100
    '
    'CHST_51
    '
    Me.CHST_51.Text = "51"
    Me.CHST_51.Width = 100
    '
    'CHST_52
    '
    Me.CHST_52.Text = "52"
    Me.CHST_52.Width = 100
    '
    'CHST_53
    '
    Me.CHST_53.Text = "53"
    Me.CHST_53.Width = 100
    '
    'CHST_54
    '
    Me.CHST_54.Text = "54"
    Me.CHST_54.Width = 100
    '
    'CHST_55
    '
    Me.CHST_55.Text = "55"
    Me.CHST_55.Width = 100
    '
    'CHST_56
    '
    Me.CHST_56.Text = "56"
    Me.CHST_56.Width = 100
    '
    'CHST_57
    '
    Me.CHST_57.Text = "57"
    Me.CHST_57.Width = 100
    '
    'CHST_58
    '
    Me.CHST_58.Text = "58"
    Me.CHST_58.Width = 100
    '
    'CHST_59
    '
    Me.CHST_59.Text = "59"
    Me.CHST_59.Width = 100
    '
    'CHST_60
    '
    Me.CHST_60.Text = "60"
    Me.CHST_60.Width = 100
    '
    'TabPageAUS2
    '
    Me.TabPageAUS2.Controls.Add(Me.Label6)
    Me.TabPageAUS2.Controls.Add(Me.Label5)
    Me.TabPageAUS2.Controls.Add(Me.Label3)
    Me.TabPageAUS2.Controls.Add(Me.List2_2)
    Me.TabPageAUS2.Controls.Add(Me.List2_1)
    Me.TabPageAUS2.Controls.Add(Me.List2_0)
    Me.TabPageAUS2.Location = New System.Drawing.Point(4, 22)
    Me.TabPageAUS2.Name = "TabPageAUS2"
    Me.TabPageAUS2.Size = New System.Drawing.Size(896, 350)
    Me.TabPageAUS2.TabIndex = 4
    Me.TabPageAUS2.Text = "Auslegung"
    '
    'Label6
    '
    Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label6.Location = New System.Drawing.Point(4, 8)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(312, 20)
    Me.Label6.TabIndex = 6
    Me.Label6.Text = "Übergabewerte"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label5
    '
    Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label5.Location = New System.Drawing.Point(652, 8)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(240, 20)
    Me.Label5.TabIndex = 5
    Me.Label5.Text = "Ergebniswerte"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3
    '
    Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3.Location = New System.Drawing.Point(316, 8)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(336, 20)
    Me.Label3.TabIndex = 4
    Me.Label3.Text = "Ergebnistext"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'List2_2
    '
    Me.List2_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.List2_2.HorizontalScrollbar = True
    Me.List2_2.ItemHeight = 14
    Me.List2_2.Location = New System.Drawing.Point(316, 28)
    Me.List2_2.Name = "List2_2"
    Me.List2_2.ScrollAlwaysVisible = True
    Me.List2_2.Size = New System.Drawing.Size(336, 312)
    Me.List2_2.TabIndex = 3
    '
    'List2_1
    '
    Me.List2_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.List2_1.HorizontalScrollbar = True
    Me.List2_1.ItemHeight = 14
    Me.List2_1.Location = New System.Drawing.Point(4, 28)
    Me.List2_1.Name = "List2_1"
    Me.List2_1.ScrollAlwaysVisible = True
    Me.List2_1.Size = New System.Drawing.Size(312, 312)
    Me.List2_1.TabIndex = 2
    '
    'List2_0
    '
    Me.List2_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.List2_0.HorizontalScrollbar = True
    Me.List2_0.ItemHeight = 14
    Me.List2_0.Location = New System.Drawing.Point(652, 28)
    Me.List2_0.Name = "List2_0"
    Me.List2_0.ScrollAlwaysVisible = True
    Me.List2_0.Size = New System.Drawing.Size(240, 312)
    Me.List2_0.TabIndex = 1
    '
    'StatusBar1
    '
    Me.StatusBar1.Location = New System.Drawing.Point(0, 524)
    Me.StatusBar1.Name = "StatusBar1"
    Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelInfo})
    Me.StatusBar1.ShowPanels = True
    Me.StatusBar1.Size = New System.Drawing.Size(930, 20)
    Me.StatusBar1.SizingGrip = False
    Me.StatusBar1.TabIndex = 53
    '
    'StatusBarPanelInfo
    '
    Me.StatusBarPanelInfo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
    Me.StatusBarPanelInfo.MinWidth = 2000
    Me.StatusBarPanelInfo.Name = "StatusBarPanelInfo"
    Me.StatusBarPanelInfo.Width = 2000
    '
    'ToolStrip1
    '
    Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
    Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripBerechnen})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(930, 39)
    Me.ToolStrip1.TabIndex = 55
    '
    'ToolStripEXIT
    '
    Me.ToolStripEXIT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripEXIT.Image = CType(resources.GetObject("ToolStripEXIT.Image"), System.Drawing.Image)
    Me.ToolStripEXIT.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripEXIT.Name = "ToolStripEXIT"
    Me.ToolStripEXIT.Size = New System.Drawing.Size(36, 36)
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
    '
    'ToolStripBerechnen
    '
    Me.ToolStripBerechnen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripBerechnen.Image = CType(resources.GetObject("ToolStripBerechnen.Image"), System.Drawing.Image)
    Me.ToolStripBerechnen.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripBerechnen.Name = "ToolStripBerechnen"
    Me.ToolStripBerechnen.Size = New System.Drawing.Size(36, 36)
    Me.ToolStripBerechnen.Text = "ToolStripButton3"
    '
    'daten2
    '
    Me.ClientSize = New System.Drawing.Size(930, 544)
    Me.ControlBox = False
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.StatusBar1)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "daten2"
    Me.HelpProvider1.SetShowHelp(Me, True)
    Me.Text = "~daten4"
    Me.Panel1.ResumeLayout(False)
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBoxErgebnis.ResumeLayout(False)
    CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.PanelKraefte.ResumeLayout(False)
    Me.PanelErgKraft.ResumeLayout(False)
    Me.GBErgKraft.ResumeLayout(False)
    Me.GB6.ResumeLayout(False)
    Me.GB6.PerformLayout()
    Me.GB9.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    Me.PanelHandrad.ResumeLayout(False)
    Me.PanelErgHandrad.ResumeLayout(False)
    Me.GBErgHandrad.ResumeLayout(False)
    Me.GB5.ResumeLayout(False)
    Me.GB4.ResumeLayout(False)
    Me.GB4.PerformLayout()
    Me.GB3.ResumeLayout(False)
    Me.GB2.ResumeLayout(False)
    Me.GB1.ResumeLayout(False)
    Me.GB1.PerformLayout()
    Me.TabPage3.ResumeLayout(False)
    Me.PanelAUMA.ResumeLayout(False)
    Me.PanelErgAUMA.ResumeLayout(False)
    Me.GBErgAUMA.ResumeLayout(False)
    Me.GB18.ResumeLayout(False)
    Me.GB7.ResumeLayout(False)
    Me.GB7.PerformLayout()
    Me.GB16.ResumeLayout(False)
    Me.GB14.ResumeLayout(False)
    Me.GB14.PerformLayout()
    Me.GB12.ResumeLayout(False)
    Me.GB10.ResumeLayout(False)
    Me.TabPage4.ResumeLayout(False)
    Me.PanelEMG.ResumeLayout(False)
    Me.PanelErgEMG.ResumeLayout(False)
    Me.GBErgEMG.ResumeLayout(False)
    Me.GB19.ResumeLayout(False)
    Me.GB8.ResumeLayout(False)
    Me.GB8.PerformLayout()
    Me.GB17.ResumeLayout(False)
    Me.GB15.ResumeLayout(False)
    Me.GB15.PerformLayout()
    Me.GB13.ResumeLayout(False)
    Me.GB11.ResumeLayout(False)
    Me.TabPageDatenpool.ResumeLayout(False)
    Me.TabControlDatenpool.ResumeLayout(False)
    Me.TabPageAUMA.ResumeLayout(False)
    Me.TabPageEMG.ResumeLayout(False)
    Me.TabPageKG.ResumeLayout(False)
    Me.TabPageST.ResumeLayout(False)
    Me.TabPageAUS2.ResumeLayout(False)
    CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
