/*
 * Fills the accessory and material sections of the vdaten1 form from the shared record
 * GlobalBufferV4.bau and the tables in Global. zube_belegen builds the accessory list List2_1 from
 * Global.v_sonderheit and runs the P0100_VSEBerechnen exclusion checks on it. It then selects the
 * entries matching the eight stored accessory numbers and fills the accessory text boxes and
 * checkboxes. mat_belegen builds List2_0 from Global.v_material, filtering rows by
 * form1_VentilHaube and material code, and shows the stored material's Global.v_wcode row in
 * Label1_0 to Label1_9. Both methods clear and refill a list and its companion "a" list between
 * BeginUpdate and EndUpdate, and both append the companion's entries when form2_BereichSpezial is
 * -1.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ActiveDev;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace P0109V04
{
	public partial class vdaten1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Shows the stored accessory numbers and rebuilds the accessory list, selecting each entry
		/// whose code matches one of those numbers. It then fills the eight accessory text boxes
		/// and checkboxes, refilling the EndAus_vse_Sonderheit strings from their Unicode fields on
		/// the way.
		/// </summary>
		private void zube_belegen()
		{
			// Utility_ErrPos is a shared step marker; each numbered value set in this method names
			// the step that ran last.
			Utility.Utility_ErrPos = "00:Zube_Belegen";
			LabelZube1.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer1;
			LabelZube2.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer2;
			LabelZube3.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer3;
			LabelZube4.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer4;
			LabelZube5.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer5;
			LabelZube6.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer6;
			LabelZube7.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer7;
			LabelZube8.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer8;

			Utility.Utility_ErrPos = "01:Zube_Belegen";
			// Redrawing stops until EndUpdate below, and both lists are cleared so repeated calls
			// do not pile up entries.
			List2_1.BeginUpdate();
			List2_1.Items.Clear();
			List2_1a.Items.Clear();
			// Sorted is on only while the table entries are added, so they come out in order;
			// turning it off keeps that order and lets later additions go to the end unsorted.
			List2_1.Sorted = true;
			int i = 0;
			// UBound gives the last index, so the loop is inclusive; blank or all-space entries
			// are skipped.
			int ii = Information.UBound((Array) Global.v_sonderheit, 1);
			for (i = 0; i <= ii; i++)
			{
				string pp = Global.v_sonderheit[i];
				if (Operators.CompareString(Strings.Trim(pp), "", false) != 0)
					List2_1.Items.Add(pp);
			}
			List2_1.Sorted = false;
			
			Utility.Utility_ErrPos = "02:Zube_Belegen";
			// The list is in single-select mode while the exclusion checks run and is switched to
			// multi-select afterwards. ClearSelected then drops any selection left over, so only
			// the code matches below end up selected.
			List2_1.SelectionMode = SelectionMode.One;
			P0100_VSEBerechnen.VSEAusschlussKontrolle("ZUBEHOER", RTB1, List2_1, List2_1a);
			// The FALTENBALG check is skipped only when form1_VentilHaube is exactly "5".
			if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "5", false) != 0)
				P0100_VSEBerechnen.VSEAusschlussKontrolle("FALTENBALG", RTB1, List2_1, List2_1a);
			List2_1.SelectionMode = SelectionMode.MultiSimple;
			//Hier alle selektierten deselektieren
			List2_1.ClearSelected();
			
			int ll = 0;
			//Bei Sonderbereich vorhandene Findungen hinzufügen
			if (GlobalBufferV4.bau.form2_BereichSpezial == - 1)
			{
				// In the special range every entry of List2_1a is appended after the sorted ones,
				// so these entries can also be matched and selected below.
				ll = List2_1a.Items.Count - 1;
				for (i = 0; i <= ll; i++)
				{
					string pp = List2_1a.Items[i].ToString();
					List2_1.Items.Add(pp);
				}
			}
			
			Utility.Utility_ErrPos = "03:Zube_Belegen";
			int ss = List2_1.Items.Count - 1;
			for (i = 0; i <= ss; i++)
			{
				// The code of an entry is its first five characters, trimmed: an item starting
				// "AB12 " gives "AB12". It is compared case-sensitively with each of the eight
				// accessory numbers, and a match with any one selects the item.
				string pp = Strings.Trim(Strings.Mid(List2_1.Items[i].ToString(), 1, 5));
				if (Operators.CompareString(LabelZube1.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube2.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube3.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube4.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube5.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube6.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube7.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
				else if (Operators.CompareString(LabelZube8.Text, pp, false) == 0)
					List2_1.SetSelected(i, true);
			}
			List2_1.TopIndex = 0;
			List2_1.EndUpdate();

			Utility.Utility_ErrPos = "04:Zube_Belegen";
			// Counts the selected items; with three matches sel is 3.
			int sel = 0;
			int cc = List2_1.Items.Count - 1;
			for (i = 0; i <= cc; i++)
			{
				if (List2_1.GetSelected(i))
					sel++;
			}

			Utility.Utility_ErrPos = "05:Zube_Belegen";
			// The first sel checkboxes are unchecked and disabled, one per selected item: sel 3
			// affects C2_0 to C2_2. Only C2_0 to C2_7 are handled, so counts above 8 change
			// nothing more, and no checkbox is enabled again here.
			int anz = sel - 1;
			for (i = 0; i <= anz; i++)
			{
				string Label0 = "C2_" + Conversions.ToString(i);
				if (Operators.CompareString(Label0, "C2_0", false) == 0)
				{
					C2_0.Checked = false;
					C2_0.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_1", false) == 0)
				{
					C2_1.Checked = false;
					C2_1.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_2", false) == 0)
				{
					C2_2.Checked = false;
					C2_2.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_3", false) == 0)
				{
					C2_3.Checked = false;
					C2_3.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_4", false) == 0)
				{
					C2_4.Checked = false;
					C2_4.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_5", false) == 0)
				{
					C2_5.Checked = false;
					C2_5.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_6", false) == 0)
				{
					C2_6.Checked = false;
					C2_6.Enabled = false;
				}

				if (Operators.CompareString(Label0, "C2_7", false) == 0)
				{
					C2_7.Checked = false;
					C2_7.Enabled = false;
				}
			}

			//************
			//ZUBEHÖRTEXTE
			//************
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit1);
			// Each Sonderheit string is first refilled from its Unicode field through the ref
			// argument, then shown trimmed in the matching text box Text2_0 to Text2_7.
			Text2_0.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit1);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit2);
			Text2_1.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit2);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit3);
			Text2_2.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit3);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit4);
			Text2_3.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit4);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit5);
			Text2_4.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit5);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit6);
			Text2_5.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit6);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit7);
			Text2_6.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit7);
			Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode, ref GlobalBufferV4.bau.EndAus_vse_Sonderheit8);
			Text2_7.Text = Strings.Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit8);

			//EndAus_vse_iSonderheit1 = 0 = Nicht selektierbar, derselbe Code ist schon ausmultipliziert
			//EndAus_vse_iSonderheit1 = -1 = Nicht selektierbar, endausmultiplizierung = -1
			//EndAus_vse_iSonderheit1 = 1 = selektierbar, Standardeintrag
			//EndAus_vse_iSonderheit1 = 2 = selektierbar, Eintrag vom Anwender
			//****************
			//ZUBEHÖRCHECKBOX
			//****************
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit1 == - 1)
				C2_0.Checked = true;
			// These checks run after the disable loop, so a checkbox disabled there is still
			// checked here when its iSonderheit value is -1; other values leave Checked as the
			// loop set it.
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit2 == - 1)
				C2_1.Checked = true;
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit3 == - 1)
				C2_2.Checked = true;
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit4 == - 1)
				C2_3.Checked = true;
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit5 == - 1)
				C2_4.Checked = true;
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit6 == - 1)
				C2_5.Checked = true;
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit7 == - 1)
				C2_6.Checked = true;
			if (GlobalBufferV4.bau.EndAus_vse_iSonderheit8 == - 1)
				C2_7.Checked = true;
		}
		/// <summary>
		/// Rebuilds List2_0 from Global.v_material, keeping rows allowed for the current
		/// form1_VentilHaube and material codes and moving the others to List2_0a with an info line
		/// in RTB1. It then selects the stored material code and fills the labels from its v_wcode
		/// row.
		/// </summary>
		private void mat_belegen()
		{
			Utility.Utility_ErrPos = "01:Mat_Belegen";
			List2_0.BeginUpdate();
			List2_0.Items.Clear();
			List2_0a.Items.Clear();
			int i, m, ic;
			
			//Hier die gedehnte Tabelle Namens „vdatenshg_material“ einlesen
			int ss = Information.UBound((Array) Global.v_material, 1);
			for (i = 0; i <= ss; i++)
			{
				string pp = Global.v_material[i];
				Utility.UTILITYStringReplace("{", "", ref pp);
				Utility.UTILITYStringReplace("}", "", ref pp);
				ic = Strings.InStr(pp, "|", CompareMethod.Binary);
				if (ic > 0)
				{
					// Everything before the first "|" is padded or cut to 60 characters and the
					// rest, starting with the "|", is appended, so the bar sits at position 61:
					// "01 Steel|0124" becomes "01 Steel", 52 spaces, then "|0124".
					string ls_LinksString = Strings.Mid(Strings.Mid(pp, 1, ic - 1) + Strings.Space(60), 1, 60);
					string ls_RechtString = Strings.Mid(pp, ic);
					pp = ls_LinksString + ls_RechtString;
				}

				// The first table entry is added as it is, without any filtering.
				if (i == 0)
				{
					List2_0.Items.Add(pp);
				}
				else
				{
					// A non-blank row is kept only if form1_VentilHaube occurs in the six
					// characters after the bar, positions 62 to 67, and the row's two-character
					// code occurs in form1_VentilMatcodeEinsetzbar.
					if (Operators.CompareString(Strings.Trim(pp), "", false) != 0)
						if (Strings.InStr(Strings.Mid(pp, 62, 6), GlobalBufferV4.bau.form1_VentilHaube, CompareMethod.Binary) > 0)
						{
							string pp1;
							pp1 = Strings.Mid(pp, 1, 2);
							// InStr is a plain substring search, so the code is found at any
							// position in form1_VentilMatcodeEinsetzbar.
							ic = Strings.InStr(GlobalBufferV4.bau.form1_VentilMatcodeEinsetzbar, pp1, CompareMethod.Binary);
							if (ic > 0)
							{
								List2_0.Items.Add(pp);
							}
							else
							{
								// Rejected rows go to List2_0a and are also written to RTB1 as a
								// black Courier New line after an INFO.BMP bitmap, prefixed with
								// the text MDIALOG[39, 26].
								List2_0a.Items.Add(pp);
								pp = Global.MDIALOG[39, 26] + pp;
								Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir + "INFO.BMP");
								RTB1.SelectionColor = Color.Black;
								RTB1.SelectionFont = new Font("Courier New", 8f);
								RTB1.SelectedText = pp + "\r";
							}
						}
						else
						{
							// Rows failing the form1_VentilHaube check are set aside only when
							// their 60-character left part is not blank; they get the MDIALOG[39,
							// 25] text instead.
							if (Operators.CompareString(Strings.Trim(Strings.Mid(pp, 1, 60)), "", false) != 0)
							{
								List2_0a.Items.Add(pp);
								pp = Global.MDIALOG[39, 25] + pp;
								Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir + "INFO.BMP");
								RTB1.SelectionColor = Color.Black;
								RTB1.SelectionFont = new Font("Courier New", 8f);
								RTB1.SelectedText = pp + "\r";
							}
						}
				}
			}
			
			int ll = 0;
			//Bei Sonderbereich vorhandene Findungen hinzufügen
			if (GlobalBufferV4.bau.form2_BereichSpezial == - 1)
			{
				// In the special range all set-aside rows are appended to List2_0 after the kept
				// ones.
				ll = List2_0a.Items.Count - 1;
				for (i = 0; i <= ll; i++)
				{
					string pp = List2_0a.Items[i].ToString();
					List2_0.Items.Add(pp);
				}
			}
			
			//Labels mit Blau für Wcode verändern
			Label1_4.ForeColor = Color.Blue;
			// m turns -1 once the stored code is found. Label1_4 was set back to blue just above
			// so red from an earlier call does not stay.
			m = 0;
			int cc = List2_0.Items.Count - 1;
			for (i = 0; i <= cc; i++)
			{
				// Each row is selected in turn and its first two characters are compared with
				// EndAus_MatCode; the loop stops at the first match, leaving that row selected.
				List2_0.SelectedIndex = i;
				string pp = List2_0.SelectedItem.ToString();
				if (Operators.CompareString(Strings.Mid(pp, 1, 2), GlobalBufferV4.bau.EndAus_MatCode, false) == 0)
				{
					List2_0.SelectedIndex = i;
					m = - 1;
					// The v_wcode row is Val of the material code, rounded: "07" gives row 7.
					// Columns 0, 6, 3 and 7 fill Label1_0 to Label1_3, each with a matching
					// tooltip.
					Label1_0.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 0];
					ToolTip1.SetToolTip(Label1_0, Label1_0.Text);
					Label1_1.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 6];
					ToolTip1.SetToolTip(Label1_1, Label1_1.Text);
					Label1_2.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 3];
					ToolTip1.SetToolTip(Label1_2, Label1_2.Text);
					Label1_3.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 7];
					ToolTip1.SetToolTip(Label1_3, Label1_3.Text);
					
					//30/05/05 Speziell Anzeige Faltenbelag
					if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "0", false) == 0 | Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "1", false) == 0 | Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "2", false) == 0 | Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "4", false) == 0)
					{
						// For form1_VentilHaube 0, 1, 2 or 4 the Faltenbalg label stays empty.
						// Otherwise it shows v_wcode_special in red when
						// EndAus_vse_special_faltenbalg is -1, else
						// EndAus_vse_special_mat_faltenbalg, or column 8 when that is blank.
						Label1_4.Text = "";
						ToolTip1.SetToolTip(Label1_4, Label1_4.Text);
					}
					else
					{
						if (GlobalBufferV4.bau.EndAus_vse_special_faltenbalg == - 1)
						{
							Label1_4.ForeColor = Color.Red;
							Label1_4.Text = Global.v_wcode_special;
							ToolTip1.SetToolTip(Label1_4, Label1_4.Text);
						}
						else
						{
							if (Operators.CompareString(Strings.Trim(GlobalBufferV4.bau.EndAus_vse_special_mat_faltenbalg), "", false) == 0)
							{
								Label1_4.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 8];
								ToolTip1.SetToolTip(Label1_4, Label1_4.Text);
							}
							else
							{
								Label1_4.Text = GlobalBufferV4.bau.EndAus_vse_special_mat_faltenbalg;
								ToolTip1.SetToolTip(Label1_4, Label1_4.Text);
							}
						}
					}
					
					//30/05/05 Speziell Anzeige Haube
					if (Operators.CompareString(GlobalBufferV4.bau.form1_VentilHaube, "4", false) == 0)
					{
						// The Haube label is empty only for form1_VentilHaube "4" and otherwise
						// shows column 9.
						Label1_5.Text = "";
						ToolTip1.SetToolTip(Label1_5, Label1_5.Text);
					}
					else
					{
						Label1_5.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 9];
						ToolTip1.SetToolTip(Label1_5, Label1_5.Text);
					}
					
					// Columns 5, 4, 1 and 2 fill Label1_6 to Label1_9.
					Label1_6.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 5];
					ToolTip1.SetToolTip(Label1_6, Label1_6.Text);
					Label1_7.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 4];
					ToolTip1.SetToolTip(Label1_7, Label1_7.Text);
					Label1_8.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 1];
					ToolTip1.SetToolTip(Label1_8, Label1_8.Text);
					Label1_9.Text = Global.v_wcode[(int) System.Math.Round(Conversion.Val(GlobalBufferV4.bau.EndAus_MatCode)), 2];
					ToolTip1.SetToolTip(Label1_9, Label1_9.Text);
					break;
				}
			}
			
			//Labels Blank
			if (m == 0)
			{
				// With no match the first row is selected and all ten labels and tooltips are
				// cleared. Index 0 exists whenever v_material has an entry, since the first entry
				// is always added.
				List2_0.SelectedIndex = 0;
				Label1_0.Text = "";
				Label1_1.Text = "";
				Label1_2.Text = "";
				Label1_3.Text = "";
				Label1_4.Text = "";
				Label1_5.Text = "";
				Label1_6.Text = "";
				Label1_7.Text = "";
				Label1_8.Text = "";
				Label1_9.Text = "";
				ToolTip1.SetToolTip(Label1_0, "");
				ToolTip1.SetToolTip(Label1_1, "");
				ToolTip1.SetToolTip(Label1_2, "");
				ToolTip1.SetToolTip(Label1_3, "");
				ToolTip1.SetToolTip(Label1_4, "");
				ToolTip1.SetToolTip(Label1_5, "");
				ToolTip1.SetToolTip(Label1_6, "");
				ToolTip1.SetToolTip(Label1_7, "");
				ToolTip1.SetToolTip(Label1_8, "");
				ToolTip1.SetToolTip(Label1_9, "");
			}
			List2_0.EndUpdate();
		}
		private void eflansch_belegen()
		{
		}
	}
}
