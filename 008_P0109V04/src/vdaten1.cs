/*
 * Fills the valve data dialog from the shared record GlobalBufferV4.bau and keeps parts of that
 * record in step with what the dialog shows. FormMitWertenBelegen is the main path: it resets the
 * field arrays, sets which material boxes are enabled from the bonnet code, fills labels and
 * tooltips, and derives start values when no final design exists yet. It then calls the *_belegen
 * helpers and the blowdown calculation, and copies the material strings into the text boxes.
 * ErgebnisClear marks the form as modified and blanks the special-valve data for some controls.
 * VentilStatusBildSetzen swaps the status picture.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace P0109V04;
    
public partial class vdaten1 : Form
{
    /// <summary>
    /// Returns true on every path that reaches the end. It reads and writes many GlobalBufferV4.bau
    /// fields, and several steps depend on that shared state. One is the iEndauslegung_OK branch,
    /// which writes the EndAus_* values that the later labels read. Another is VSEBlowdown, which
    /// overwrites EndAus_blowdown on each call.
    /// </summary>
    private bool FormMitWertenBelegen(string woher)
    {
	    bool result;
	    string text = "";
	    string vorgabeMatCode = "";
	    float Wert = 0f;
	    string va = "";
	    // Utility_ErrPos is set here on entry and overwritten with the "99" marker just before the
	    // normal return.
	    Utility.Utility_ErrPos = "01:FormMitWertenBelegen";
	    Cursor.Current = Cursors.WaitCursor;
	    result = true;
	    woher = Strings.Trim(woher.ToUpper());
	    RTB1.Clear();
	    // RTB1 is writable only while this method inserts the info bitmap and text, and it is made
	    // read-only again at the end.
	    RTB1.ReadOnly = false;
	    Module1.SpezialVentilStringsAufbereiten();
	    // The arrays are reset to fixed defaults before sitz_belegen, kappe_belegen,
	    // eflansch_belegen, zube_belegen and mat_belegen run. efelder1 and erlaubt1 need at least
	    // 12 slots, and efelder2 and erlaubt2 need at least 8.
	    efelder1[0] = "A-          -          -  -  ";
	    efelder1[1] = "A-          -          -  -  ";
	    efelder1[2] = "A-          -          -  -  ";
	    efelder1[3] = "A-          -          -  -  ";
	    efelder1[4] = "A-          -          -  -  ";
	    efelder1[5] = "A-          -          -  -  ";
	    efelder1[6] = "A-          -          -  -  ";
	    efelder1[7] = "A-          -          -  -  ";
	    efelder1[8] = "A-          -          -  -  ";
	    efelder1[9] = "A-          -          -  -  ";
	    efelder1[10] = "A-          -          -  -  ";
	    efelder1[11] = "A-          -          -  -  ";
	    efelder2[0] = "A-          -          -  -  ";
	    efelder2[1] = "A-          -          -  -  ";
	    efelder2[2] = "A-          -          -  -  ";
	    efelder2[3] = "A-          -          -  -  ";
	    efelder2[4] = "A-          -          -  -  ";
	    efelder2[5] = "A-          -          -  -  ";
	    efelder2[6] = "A-          -          -  -  ";
	    efelder2[7] = "A-          -          -  -  ";
	    erlaubt1[0] = "";
	    erlaubt1[1] = "";
	    erlaubt1[2] = "";
	    erlaubt1[3] = "";
	    erlaubt1[4] = "";
	    erlaubt1[5] = "";
	    erlaubt1[6] = "";
	    erlaubt1[7] = "";
	    erlaubt1[8] = "";
	    erlaubt1[9] = "";
	    erlaubt1[10] = "";
	    erlaubt1[11] = "";
	    erlaubt2[0] = "";
	    erlaubt2[1] = "";
	    erlaubt2[2] = "";
	    erlaubt2[3] = "";
	    erlaubt2[4] = "";
	    erlaubt2[5] = "";
	    erlaubt2[6] = "";
	    erlaubt2[7] = "";
	    // Bonnet "0" enables boxes 2, 3, 5, 7, 8 and 10. Any other code enables 2, 3, 4, 5 and 7.
	    // Code "4" then disables 7 again, and code "5" also enables 6.
	    if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "0", false) == 0)
	    {
		    Text1_2.Enabled = true;
		    Text1_3.Enabled = true;
		    Text1_4.Enabled = false;
		    Text1_5.Enabled = true;
		    Text1_6.Enabled = false;
		    Text1_7.Enabled = true;
		    Text1_8.Enabled = true;
		    Text1_9.Enabled = false;
		    Text1_10.Enabled = true;
		    Text1_11.Enabled = false;
	    }
	    else
	    {
		    Text1_2.Enabled = true;
		    Text1_3.Enabled = true;
		    Text1_4.Enabled = true;
		    Text1_5.Enabled = true;
		    Text1_6.Enabled = false;
		    Text1_7.Enabled = true;
		    Text1_8.Enabled = false;
		    Text1_9.Enabled = false;
		    Text1_10.Enabled = false;
		    Text1_11.Enabled = false;
		    if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "4", false) == 0)
			    Text1_7.Enabled = false;
		    if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "5", false) == 0)
			    Text1_6.Enabled = true;
	    }
	    LabelStueckzahl.Text = Conversions.ToString(GlobalBufferV4.bau.form1_VentilMenge) + " " + Global.MDIALOG[39, 2];
	    LabelSerie.Text = GlobalBufferV4.bau.form1_VentilSerie;
	    LabelHaube.Text = GlobalBufferV4.bau.form1_VentilHaube;
	    LabelDNE.Text = GlobalBufferV4.bau.form1_VentilDNE;
	    LabelSKB.Text = GlobalBufferV4.bau.form1_VentilSKB;
	    LabelDNA.Text = GlobalBufferV4.bau.form1_VentilDNA;
	    // Kontrolle_VSE_ZubehoerAufSchweissende fills va. If va holds a "+", LabelDS shows "..."
	    // instead of the stored DS value.
	    Module1.Kontrolle_VSE_ZubehoerAufSchweissende(ref va);
	    if (Strings.InStr(va, "+", CompareMethod.Binary) > 0)
		    LabelDS.Text = "...";
	    else
		    LabelDS.Text = GlobalBufferV4.bau.form1_VentilDS;
	    text = Global.MDIALOG[39, 18] + GlobalBufferV4.bau.form1_VentilSerieIntern;
	    ToolTip1.SetToolTip(LabelSerie, text);
	    text = Global.MDIALOG[39, 19];
	    ToolTip1.SetToolTip(LabelStellring, text);
	    ToolBarButton4.Visible = false;
	    TextDS.Visible = false;
	    // Outside the special range (form2_BereichSpezial not -1), SP_VentilPN is emptied here. As
	    // a result TextDS then mirrors LabelDS, and only a special-range valve with a stored PN
	    // shows that PN.
	    if (GlobalBufferV4.bau.form2_BereichSpezial == -1)
		    TextDS.Visible = true;
	    else
		    GlobalBufferV4.bau.SP_VentilPN = "";
	    if (Operators.CompareString(Strings.Trim(GlobalBufferV4.bau.SP_VentilPN), "", false) == 0)
		    TextDS.Text = LabelDS.Text;
	    else
		    TextDS.Text = GlobalBufferV4.bau.SP_VentilPN;
	    // Only these four status strings change the picture. Any other status leaves the previous
	    // image in place.
	    if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilStatus, "ERROR", false) == 0)
		    VentilStatusBildSetzen(Utility.Utility_ProgPfadSystemBilder + "NO.BMP");
	    else if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilStatus, "OK", false) == 0)
		    VentilStatusBildSetzen(Utility.Utility_ProgPfadSystemBilder + "OK.BMP");
	    else if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilStatus, "OK1", false) == 0)
		    VentilStatusBildSetzen(Utility.Utility_ProgPfadSystemBilder + "OK1.BMP");
	    else if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilStatus, "WARNUNG", false) == 0)
		    VentilStatusBildSetzen(Utility.Utility_ProgPfadSystemBilder + "WARN.BMP");
	    // Each check compares against the bonnet code. Once one matches, text no longer equals a
	    // bare code, so at most one tooltip text is built. An unlisted code shows the raw code as
	    // its tooltip.
	    text = GlobalBufferV4.bau.form1_VentilHaube;
	    if (Operators.CompareString(text, "0", false) == 0)
		    text = Global.MDIALOG[39, 12] + text + Global.MDIALOG[8, 166];
	    if (Operators.CompareString(text, "1", false) == 0)
		    text = Global.MDIALOG[39, 12] + text + Global.MDIALOG[8, 167];
	    if (Operators.CompareString(text, "2", false) == 0)
		    text = Global.MDIALOG[39, 12] + text + Global.MDIALOG[8, 168];
	    if (Operators.CompareString(text, "4", false) == 0)
		    text = Global.MDIALOG[39, 12] + text + Global.MDIALOG[8, 169];
	    if (Operators.CompareString(text, "5", false) == 0)
		    text = Global.MDIALOG[39, 12] + text + Global.MDIALOG[8, 170];
	    ToolTip1.SetToolTip(LabelHaube, text);
	    text = GlobalBufferV4.bau.form1_VentilHaube;
	    if (Operators.CompareString(text, "0", false) == 0)
	    {
		    LabelBaureihe.Text = "";
		    LabelBaureihe.Visible = false;
	    }
	    else
	    {
		    LabelBaureihe.Text = GlobalBufferV4.bau.form1_VentilBaureihe;
		    LabelBaureihe.Visible = true;
	    }
	    text = Global.MDIALOG[39, 17];
	    ToolTip1.SetToolTip(LabelDS, text);
	    ToolTip1.SetToolTip(TextDS, text);
	    // This SKB tooltip is provisional. It is rebuilt later with the converted cross-section
	    // value appended.
	    text = Global.MDIALOG[39, 9] + GlobalBufferV4.bau.form1_VentilSKB + " , ";
	    text += Global.MDIALOG[39, 13];
	    ToolTip1.SetToolTip(LabelSKB, text);
	    Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir + "INFO.BMP");
	    RTB1.SelectionColor = Color.Black;
	    RTB1.SelectionFont = new Font("Arial", 10f);
	    RTB1.SelectedText = Global.MDIALOG[39, 22];
	    RTB1.SelectedText = "\r";
	    RTB1.Refresh();
	    // VSEMakeDatenbelegen runs before both design-state branches below, in every call.
	    P0100_VSEBerechnen.VSEMakeDatenbelegen(Utility.Utility_Sprache);
	    // A final design exists (-1 is true here). The dialog restores the saved adjusting-ring
	    // choice. The radio buttons stay changeable only when EndAus_Stellring is "*".
	    if (GlobalBufferV4.bau.form1_iEndauslegung_OK == -1)
	    {
		    LabelStellring.Text = GlobalBufferV4.bau.EndAus_StellringGewaehlt;
		    if (Operators.CompareString(GlobalBufferV4.bau.EndAus_StellringGewaehlt, "R", false) == 0)
			    option1_0.Checked = true;
		    else if (Operators.CompareString(GlobalBufferV4.bau.EndAus_StellringGewaehlt, "E", false) == 0)
			    option1_1.Checked = true;
		    if (Operators.CompareString(GlobalBufferV4.bau.EndAus_Stellring, "*", false) != 0)
		    {
			    option1_0.Enabled = false;
			    option1_1.Enabled = false;
		    }
	    }
	    // No final design yet. Start values are derived from the form1/form2 inputs, and
	    // VSE_Berechnen2 recalculates.
	    if (GlobalBufferV4.bau.form1_iEndauslegung_OK == 0)
	    {
		    GlobalBufferV4.bau.EndAus_MatCode = GlobalBufferV4.bau.form1_VentilMatCode;
		    GlobalBufferV4.bau.EndAus_Seat = "";
		    GlobalBufferV4.bau.EndAus_Cap = "";
		    GlobalBufferV4.bau.EndAus_FlangeE = "";
		    // Only unit codes 2, 4, 6, 14 and 16 are converted in unit group 1. Any other code
		    // uses the raw pressures unconverted.
		    if (GlobalBufferV4.bau.form2_u_pansprech == 2.0 | GlobalBufferV4.bau.form2_u_pansprech == 4.0 | GlobalBufferV4.bau.form2_u_pansprech == 6.0 | GlobalBufferV4.bau.form2_u_pansprech == 14.0 | GlobalBufferV4.bau.form2_u_pansprech == 16.0)
		    {
			    Einheiten.UNITGruppe = 1;
			    if (GlobalBufferV4.bau.form2_u_pansprech == 2.0)
				    Einheiten.UNITEinheit = 2;
			    if (GlobalBufferV4.bau.form2_u_pansprech == 4.0)
				    Einheiten.UNITEinheit = 4;
			    if (GlobalBufferV4.bau.form2_u_pansprech == 6.0)
				    Einheiten.UNITEinheit = 6;
			    if (GlobalBufferV4.bau.form2_u_pansprech == 14.0)
				    Einheiten.UNITEinheit = 14;
			    if (GlobalBufferV4.bau.form2_u_pansprech == 16.0)
				    Einheiten.UNITEinheit = 16;
			    // The target unit is the output unit of group 1 minus one. For example,
			    // AusgabeUnit 4 gives UNITEinheitNeu 3, and AusgabeUnit 16 gives 15.
			    if (GlobalBufferV4.bau.AusgabeUnit[Einheiten.UNITGruppe] == 2.0)
				    Einheiten.UNITEinheitNeu = 1;
			    if (GlobalBufferV4.bau.AusgabeUnit[Einheiten.UNITGruppe] == 4.0)
				    Einheiten.UNITEinheitNeu = 3;
			    if (GlobalBufferV4.bau.AusgabeUnit[Einheiten.UNITGruppe] == 6.0)
				    Einheiten.UNITEinheitNeu = 5;
			    if (GlobalBufferV4.bau.AusgabeUnit[Einheiten.UNITGruppe] == 14.0)
				    Einheiten.UNITEinheitNeu = 13;
			    if (GlobalBufferV4.bau.AusgabeUnit[Einheiten.UNITGruppe] == 16.0)
				    Einheiten.UNITEinheitNeu = 15;
			    Einheiten.UNITWert = GlobalBufferV4.bau.form2_pansprech;
			    // Each converted value is rounded to 4 decimals. The counterpressure result in
			    // Wert is reset to 0 when the conversion returns the marker value 3.0E+33f.
			    Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, ref Einheiten.UNITErgebnis);
			    Einheiten.UNITErgebnis = (float)Math.Round(Einheiten.UNITErgebnis, 4);
			    Einheiten.UNITWert1 = GlobalBufferV4.bau.form2_pgegen_kon;
			    Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert1, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, ref Wert);
			    if (Wert == 3.0E+33f)
				    Wert = 0f;
			    Wert = (float)Math.Round(Wert, 4);
		    }
		    else
		    {
			    Einheiten.UNITErgebnis = GlobalBufferV4.bau.form2_pansprech;
			    Wert = GlobalBufferV4.bau.form2_pgegen_kon;
		    }
		    // For bonnet "5" the converted set pressure is stored as it is. Otherwise the
		    // counterpressure is subtracted. For example, 10.0 and 2.5 give 7.5, or 10.0 for
		    // bonnet "5". The _save copy holds the same figure.
		    if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "5", false) == 0)
		    {
			    GlobalBufferV4.bau.form2_cold_diffUeberdruck = Einheiten.UNITErgebnis;
			    GlobalBufferV4.bau.form2_cold_diffUeberdruck_save = GlobalBufferV4.bau.form2_cold_diffUeberdruck;
		    }
		    else
		    {
			    if (Wert == 3.0E+33f)
				    Wert = 0f;
			    GlobalBufferV4.bau.form2_cold_diffUeberdruck = Einheiten.UNITErgebnis - Wert;
			    GlobalBufferV4.bau.form2_cold_diffUeberdruck_save = GlobalBufferV4.bau.form2_cold_diffUeberdruck;
		    }
		    GlobalBufferV4.bau.EndAus_Stellring = GlobalBufferV4.bau.form1_VentilStellring;
		    // "*" preselects "E" but leaves both options changeable. "E" forces "E" and locks both
		    // options. Any other value keeps the earlier EndAus_StellringGewaehlt.
		    if (Operators.CompareString(GlobalBufferV4.bau.EndAus_Stellring, "*", false) == 0)
		    {
			    GlobalBufferV4.bau.EndAus_StellringGewaehlt = "E";
			    option1_1.Checked = true;
		    }
		    else if (Operators.CompareString(GlobalBufferV4.bau.EndAus_Stellring, "E", false) == 0)
		    {
			    GlobalBufferV4.bau.EndAus_StellringGewaehlt = "E";
			    option1_1.Checked = true;
			    option1_0.Enabled = false;
			    option1_1.Enabled = false;
		    }
		    LabelStellring.Text = GlobalBufferV4.bau.EndAus_StellringGewaehlt;
		    // The lift-block results are cleared and set to the marker value before VSE_Berechnen2
		    // runs.
		    GlobalBufferV4.bau.form1_iHubblock_OK = 0;
		    GlobalBufferV4.bau.form27_qmerfblock = 3.0E+33f;
		    GlobalBufferV4.bau.form27_qverfblock = 3.0E+33f;
		    GlobalBufferV4.bau.form27_HubblockInMM = 3.0E+33f;
		    VSE_Berechnen2();
	    }
	    Einheiten.UNITra = "";
	    // The available cross-section is converted in unit group 4 from unit 1 to unit 3. It is
	    // then formatted with the current decimal separator into UNITra.
	    Einheiten.UNITWert = GlobalBufferV4.bau.form9_vorh_querschnitt;
	    Einheiten.UNITGruppe = 4;
	    Einheiten.UNITEinheit = 1;
	    Einheiten.UNITEinheitNeu = 3;
	    Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, ref Einheiten.UNITErgebnis);
	    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, ref Einheiten.UNITra, 0);
	    int tmpQuery2 = Utility.Utility_Sprache;
	    int tmpQuery3 = Einheiten.UNITGruppe;
	    int tmpQuery4 = Einheiten.UNITEinheitNeu;
	    // Text is a ref alias of Einheiten.UNITText, so UnitBestimmenText writes the unit name
	    // straight into that shared field.
	    ref string Text = ref Einheiten.UNITText;
	    string aText = "";
	    Einheiten.UnitBestimmenText(tmpQuery2, tmpQuery3, tmpQuery4, ref Text, ref aText);
	    text = Global.MDIALOG[39, 9] + GlobalBufferV4.bau.form1_VentilSKB + " , ";
	    text = text + Global.MDIALOG[39, 13] + Einheiten.UNITra + " " + Einheiten.UNITText;
	    ToolTip1.SetToolTip(LabelSKB, text);
	    LabelMatCode.Text = GlobalBufferV4.bau.EndAus_MatCode;
	    LabelMatCodeM.Text = GlobalBufferV4.bau.EndAus_vse_mat_code;
	    text = Strings.Trim(GlobalBufferV4.bau.EndAus_MatCode);
	    vorgabeMatCode = Strings.Trim(GlobalBufferV4.bau.form1_VentilMatCode);
	    // A trimmed material code that differs from the specified one is shown in red, with a
	    // tooltip naming the code. A matching code clears the tooltip.
	    if (Operators.CompareString(text, vorgabeMatCode, false) != 0)
	    {
		    LabelMatCode.ForeColor = Color.Red;
		    ToolTip1.SetToolTip(LabelMatCode, Global.MDIALOG[39, 11] + text);
	    }
	    else
	    {
		    LabelMatCode.ForeColor = Color.Black;
		    ToolTip1.SetToolTip(LabelMatCode, null);
	    }
	    // When manual entry is on (-1), the list is disabled and LabelMatCodeM replaces
	    // LabelMatCode. The list is owner-drawn only while it can be used.
	    if (GlobalBufferV4.bau.EndAus_MatcodeEingabe == -1)
	    {
		    Check2.Checked = true;
		    List2_0.Enabled = false;
		    LabelMatCode.Visible = false;
		    LabelMatCodeM.Visible = true;
		    List2_0.DrawMode = DrawMode.Normal;
	    }
	    else
	    {
		    Check2.Checked = false;
		    List2_0.Enabled = true;
		    LabelMatCode.Visible = true;
		    LabelMatCodeM.Visible = false;
		    List2_0.DrawMode = DrawMode.OwnerDrawFixed;
	    }
	    if (GlobalBufferV4.bau.EndAus_MatcodeMark == -1)
	    {
		    LabelMatcodeMark.Text = "X";
		    Check1.Checked = true;
	    }
	    else
	    {
		    LabelMatcodeMark.Text = "";
		    Check1.Checked = false;
	    }
	    sitz_belegen();
	    kappe_belegen();
	    eflansch_belegen();
	    zube_belegen();
	    mat_belegen();
	    // VSEBlowdown writes EndAus_blowdown, and each value is read right after its call.
	    // Swapping or merging these steps would show the "E" value for both options. The marker
	    // value 3.0E+33f is shown as "?".
	    P0100_VSEBerechnen.VSEBlowdown("R");
	    text = Global.MDIALOG[39, 5];
	    if (!(GlobalBufferV4.bau.EndAus_blowdown == 3.0E+33f))
		    Utility.UTILITYStringReplace("XX", Conversions.ToString(GlobalBufferV4.bau.EndAus_blowdown), ref text);
	    else
		    Utility.UTILITYStringReplace("XX", "?", ref text);
	    // This appends to the current option caption rather than replacing it, so each call adds
	    // another suffix.
	    option1_0.Text = option1_0.Text + " , " + text;
	    P0100_VSEBerechnen.VSEBlowdown("E");
	    text = Global.MDIALOG[39, 6];
	    if (!(GlobalBufferV4.bau.EndAus_blowdown == 3.0E+33f))
		    Utility.UTILITYStringReplace("XX", Conversions.ToString(GlobalBufferV4.bau.EndAus_blowdown), ref text);
	    else
		    Utility.UTILITYStringReplace("XX", "?", ref text);
	    option1_1.Text = option1_1.Text + " , " + text;
	    // Each material string is first rebuilt from its Unicode counterpart into the same bau
	    // field. The trimmed result is then shown in its box, numbered 0 to 11.
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_code_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_code);
	    Text1_0.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_code);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_code_text_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_code_text);
	    Text1_1.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_code_text);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_body_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_body);
	    Text1_2.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_body);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_bonnet_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_bonnet);
	    Text1_3.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_bonnet);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_nozzle_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_nozzle);
	    Text1_4.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_nozzle);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_disc_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_disc);
	    Text1_5.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_disc);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_bellows_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_bellows);
	    Text1_6.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_bellows);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_spring_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_spring);
	    Text1_7.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_spring);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_eflange_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_eflange);
	    Text1_8.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_eflange);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_egew_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_egew);
	    Text1_9.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_egew);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_aflange_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_aflange);
	    Text1_10.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_aflange);
	    Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_mat_agew_Unicode, ref GlobalBufferV4.bau.EndAus_vse_mat_agew);
	    Text1_11.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_mat_agew);
	    RTB1.ReadOnly = true;
	    Cursor.Current = Cursors.Default;
	    Utility.Utility_ErrPos = "99:FormMitWertenBelegen";
	    return result;
    }

    /// <summary>
    /// Sets the error marker and wait cursor, hides LabelSpezialVentilX and returns true. Nothing
    /// else on the form is changed.
    /// </summary>
    private bool FormMitWertenBelegenSpezialVentil(string woher)
    {
	    bool result;
	    Utility.Utility_ErrPos = "01:FormMitWertenBelegenSpezialVentil";
	    Cursor.Current = Cursors.WaitCursor;
	    result = true;
	    woher = Strings.Trim(woher.ToUpper());
	    LabelSpezialVentilX.Visible = false;
	    return result;
    }

    /// <summary>
    /// Every call sets Global_FormModify to -1. Only the sources LIST2_1, OPTION1_0 and OPTION1_1
    /// (case-insensitive) also blank the special-valve data through BauBlank. The default empty
    /// strings match none of them.
    /// </summary>
    private void ErgebnisClear(string Woher = "", string aktion = "")
    {
	    Utility.Utility_ErrPos = "01:ErgebnisClear";
	    Woher = Woher.ToUpper();
	    aktion = aktion.ToUpper();
	    Utility.Utility_ErrPos = "02:ErgebnisClear";
	    Global.Global_FormModify = -1;
	    int i = 0;
	    if (Operators.CompareString(Woher, "LIST2_1", false) == 0)
		    i = -1;
	    if (Operators.CompareString(Woher, "OPTION1_0", false) == 0)
		    i = -1;
	    if (Operators.CompareString(Woher, "OPTION1_1", false) == 0)
		    i = -1;
	    if (i == -1)
		    Module1.BauBlank("SPEZIALVENTIL");
    }

    private void sitz_kontrolle()
    {
    }

    private void sitz_belegen()
    {
    }

    private void kappe_belegen()
    {
    }

    /// <summary>
    /// The new image is loaded and assigned before the old one is disposed, so the PictureBox never
    /// holds a disposed image. Image.FromFile throws if the file is missing or unreadable, and in
    /// that case the old image stays shown.
    /// </summary>
    private void VentilStatusBildSetzen(string datei)
    {
	    Image altesBild = PBVentilStatus.Image;
	    PBVentilStatus.Image = Image.FromFile(datei);
	    if (altesBild != null)
		    altesBild.Dispose();
    }
}
