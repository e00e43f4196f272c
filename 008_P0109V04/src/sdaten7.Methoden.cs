/*
 * Handles the events of the sdaten7 form. When a tab changes, either one of the inner tab controls
 * for a series (SM, SAPI, SDIN, VSE, SEP) or the outer tab control, the handlers find the first
 * selected row of the matching ListView and scroll it into view. AusgabeInfo builds a progress
 * line in clabelinfo1 from a series key and a step code. The checkbox click handler passes the
 * clicked control's name to FormMitWertenBelegen, or to FormMitWertenBelegenSEP when
 * Utility_Diverses is "[SEP]". Two checks compare the current data file's last write time with a
 * fixed reference time under German culture and reset form1_iVentilGewaehlt_OK if the file is
 * older. The tab handlers, AusgabeInfo and both checks first write their own tag into the shared
 * Utility_ErrPos.
 */
using System;
using System.Collections;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using static P0109V04.GlobalBufferV4;
using static P0109V04.Module1;
using static P0109V04.Utility;

namespace P0109V04
{
    public partial class sdaten7 : Form
    {
        #region EventBehandlungAlleInArbeit
        // EventBehandlungAlleInArbeit

        private void TCSM_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Maps the newly selected inner SM tab to its ListView and scrolls that list's first
            // selected row into view. Only tabs TP1 (LV_SM_C) and TP2 (LV_SM_B) have a list, so
            // any other tab name does nothing.
            ListView mlvw;
            int i;
            string mtp = "";
            Utility.Utility_ErrPos = "01:TCSM_SelectedIndexChanged";

            // SelectedTab is null when no tab is selected. The resulting exception is swallowed
            // and mtp stays empty, so no branch below matches. Upper-casing lets the binary,
            // case-sensitive CompareString calls match the upper-case names whatever case the
            // designer used.
            try { mtp = Strings.UCase(Strings.Trim(TCSM.SelectedTab.Name.ToString())); }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // tue nichts //
                ProjectData.ClearProjectError();
            }

            if (Operators.CompareString(mtp, "SM_HAUBE_TP1", false) == 0) // Ventilsortiment SM
            {
                mlvw = LV_SM_C;
                // For an empty list loopTo is -1, so the loop body never runs and nothing is
                // scrolled.
                var loopTo = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo; i = checked(i + 1))
                {
                    // Only the first selected row is handled; break ends the search right after
                    // it.
                    if (mlvw.Items[i].Selected)
                    {
                        // BeginUpdate/EndUpdate suppress repainting between the two scroll calls.
                        // Scrolling to the last row first means the following EnsureVisible(i) has
                        // to scroll upward. When the list is longer than its view, this brings row
                        // i in at the top of the visible area rather than leaving it wherever it
                        // happened to be.
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "SM_HAUBE_TP2", false) == 0) // Vorsteuerventile SM
            {
                // Same first-selected-row scroll for the second SM tab.
                mlvw = LV_SM_B;
                var loopTo1 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo1; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
        }


        // Event handler for the control you want to access.
        private void TCSAPI_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same pattern as the SM handler, with three inner tabs: TP1 maps to LV_SAPI_O, TP2 to
            // LV_SAPI_C and TP3 to LV_SAPI_B.
            ListView mlvw;
            int i;
            string mtp = "";
            Utility.Utility_ErrPos = "01:TCSAPI_SelectedIndexChanged";

            // A failed read leaves mtp empty, so none of the three names match and the handler
            // does nothing.
            try { mtp = Strings.UCase(Strings.Trim(TCSAPI.SelectedTab.Name.ToString())); }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // tue nichts //
                ProjectData.ClearProjectError();
            }
            if (Operators.CompareString(mtp, "SAPI_HAUBE_TP1", false) == 0) // Ventilsortiment SAPI
            {
                mlvw = LV_SAPI_O;
                var loopTo = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        // Last row first, then row i, so the upward scroll puts the selected row
                        // at the top when the list overflows its view.
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "SAPI_HAUBE_TP2", false) == 0) // Bürstendüsen SAPI
            {
                mlvw = LV_SAPI_C;
                var loopTo1 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo1; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "SAPI_HAUBE_TP3", false) == 0) // Sonderkanäle SAPI
            {
                mlvw = LV_SAPI_B;
                var loopTo2 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo2; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
        }


        // Event handler for the control you want to access.
        private void TCSDIN_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same pattern for the SDIN tabs: TP1 maps to LV_SDIN_O, TP2 to LV_SDIN_C and TP3 to
            // LV_SDIN_B.
            ListView mlvw;
            int i;
            string mtp = "";
            Utility.Utility_ErrPos = "01:TCSDIN_SelectedIndexChanged";

            // An empty mtp after a failed read falls through every branch.
            try { mtp = Strings.UCase(Strings.Trim(TCSDIN.SelectedTab.Name.ToString())); }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // tue nichts //
                ProjectData.ClearProjectError();
            }

            if (Operators.CompareString(mtp, "SDIN_HAUBE_TP1", false) == 0) // Ventilsortiment SDIN
            {
                mlvw = LV_SDIN_O;
                var loopTo = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        // The jump to the last row makes the next call scroll upward onto the
                        // selected row.
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "SDIN_HAUBE_TP2", false) == 0) // Bürstendüsen SDIN
            {
                mlvw = LV_SDIN_C;
                var loopTo1 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo1; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "SDIN_HAUBE_TP3", false) == 0) // Sonderkanäle SDIN
            {
                mlvw = LV_SDIN_B;
                var loopTo2 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo2; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
        }


        // Event handler for the control you want to access.
        private void TCVSE_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same pattern with five VSE tabs: TP1 to TP5 map in order to LV_VSE_0, LV_VSE_1,
            // LV_VSE_2, LV_VSE_4 and LV_VSE_5.
            ListView mlvw;
            int i;
            string mtp = "";
            Utility.Utility_ErrPos = "01:TCVSE_SelectedIndexChanged";

            try { mtp = Strings.UCase(Strings.Trim(TCVSE.SelectedTab.Name.ToString())); }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // tue nichts //
                ProjectData.ClearProjectError();
            }

            if (Operators.CompareString(mtp, "VSE_HAUBE_TP1", false) == 0) // Ventilsortiment VSE
            {
                mlvw = LV_VSE_0;
                var loopTo = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        // As in the other handlers, scrolling to the end first and then back to
                        // row i places the selected row at the top of an overflowing list.
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "VSE_HAUBE_TP2", false) == 0) // Bürstendüsen VSE
            {
                mlvw = LV_VSE_1;
                var loopTo1 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo1; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "VSE_HAUBE_TP3", false) == 0) // Bürstendüsen VSE
            {
                mlvw = LV_VSE_2;
                var loopTo2 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo2; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "VSE_HAUBE_TP4", false) == 0) // Sonderkanäle VSE
            {
                mlvw = LV_VSE_4;
                var loopTo3 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo3; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
            else if (Operators.CompareString(mtp, "VSE_HAUBE_TP5", false) == 0) // Sonderkanäle VSE
            {
                mlvw = LV_VSE_5;
                var loopTo4 = checked(mlvw.Items.Count - 1);
                for (i = 0; i <= loopTo4; i = checked(i + 1))
                {
                    if (mlvw.Items[i].Selected)
                    {
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(i);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }
        }

        // Event handler for the control you want to access.
        private void TCSEP_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only tab SEP_HAUBE_TP1 is handled, mapped to LV_SEP_O. For any other tab, mlvw2
            // stays null and is never used.
            ListView mlvw2 = default;
            int i;
            string mtp = "";
            Utility.Utility_ErrPos = "01:TCSEP_SelectedIndexChanged";

            try { mtp = Strings.UCase(Strings.Trim(TCSEP.SelectedTab.Name.ToString())); }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // tue nichts //
                ProjectData.ClearProjectError();
            }

            if (Operators.CompareString(mtp, "SEP_HAUBE_TP1", false) == 0) // Ventilsortiment SEP
            {
                mlvw2 = LV_SEP_O;
                var loopTo = checked(mlvw2.Items.Count - 1);
                for (i = 0; i <= loopTo; i = checked(i + 1))
                {
                    if (mlvw2.Items[i].Selected)
                    {
                        // Redraw is held off while the view jumps to the end and back to row i.
                        mlvw2.BeginUpdate();
                        mlvw2.EnsureVisible(checked(mlvw2.Items.Count - 1));
                        mlvw2.EnsureVisible(i);
                        mlvw2.EndUpdate();
                        break;
                    }
                }
            }
        }
        #endregion

        private void PBErgebnisINFO_Click(object sender, EventArgs e)
        {
            // The info panel toggles only when Utility_Diktator is -1 or Utility_WelvenorNetz is
            // set; otherwise the click does nothing.
            if ((Utility.Utility_Diktator == -1) | Utility.Utility_WelvenorNetz)
            {
                if (PanelInfo.Visible)
                    PanelInfo.Visible = false;
                else
                {
                    PanelInfo.Visible = true;
                }
            }
        }

        private void TabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // When the outer tab changes, all thirteen series lists are visited in a fixed order.
            // Each gets the same first-selected-row scroll as in the inner tab handlers, so every
            // list is positioned whichever page becomes visible. LV_SEP_O is not part of this
            // sequence.
            ListView mlvw = null;
            Utility.Utility_ErrPos = "01:TabControl1_SelectedIndexChanged";
            int i;
            // die alte Trickkiste

            int loopTo = 13;
            // i only chooses the list. For each value from 1 to 13 exactly one if assigns mlvw, so
            // mlvw is never null when its Items are read.
            for (i = 1; i <= loopTo; i++)
            {
                if (i == 1)
                    mlvw = LV_SM_C;
                if (i == 2)
                    mlvw = LV_SM_B;
                if (i == 3)
                    mlvw = LV_SAPI_O;
                if (i == 4)
                    mlvw = LV_SAPI_C;
                if (i == 5)
                    mlvw = LV_SAPI_B;
                if (i == 6)
                    mlvw = LV_SDIN_O;
                if (i == 7)
                    mlvw = LV_SDIN_C;
                if (i == 8)
                    mlvw = LV_SDIN_B;
                if (i == 9)
                    mlvw = LV_VSE_0;
                if (i == 10)
                    mlvw = LV_VSE_1;
                if (i == 11)
                    mlvw = LV_VSE_2;
                if (i == 12)
                    mlvw = LV_VSE_4;
                if (i == 13)
                    mlvw = LV_VSE_5;
                // An empty list gives -1 and skips the inner loop; the outer loop then moves on to
                // the next list.
                var loopTo1 = checked(mlvw.Items.Count - 1);
                for (int j = 0; j <= loopTo1; j = checked(j + 1))
                {
                    if (mlvw.Items[j].Selected)
                    {
                        // Jump to the last row, then back to row j, with painting suspended in
                        // between.
                        mlvw.BeginUpdate();
                        mlvw.EnsureVisible(checked(mlvw.Items.Count - 1));
                        mlvw.EnsureVisible(j);
                        mlvw.EndUpdate();
                        break;
                    }
                }
            }

            // The 99 tag is written only after all thirteen lists have been processed.
            Utility.Utility_ErrPos = "99:TabControl1_SelectedIndexChanged";
        }

        public void AusgabeInfo(string woher, string was)
        {
            // Builds the text of clabelinfo1 from a series key woher and a step code was. Both
            // arguments must not be null, since ToUpper is called on them directly.
            int anz;
            string a = "";
            string b = "";
            string c = "";
            string d = "";
            string e = "";
            Utility.Utility_ErrPos = "01:AusgabeInfo";

            // Trimming and upper-casing make " sapi " and "SAPI" match alike; the upper-case woher
            // also appears in the output text.
            woher = Strings.Trim(woher.ToUpper());
            was = Strings.Trim(was.ToUpper());

            // anz is the total number of series, shown after "von".
            anz = AnzahlZuBerechneneSerien;
            c = "Berechne : ";
            e = "Belege : ";

            // Each known key sets a fixed series number: SM 1, SAPI 2, SDIN 3, VSE 4 and SEP again
            // 1. Code "1" appends the "Berechne : " text plus the key, and "2" appends the "Belege
            // : " text; any other code leaves b empty, so only the series part is shown.
            if (Operators.CompareString(woher, "SM", false) == 0)
            {
                a = "Ventilserie 1 von " + Strings.Format(anz, "##") + " , ";
                if (Operators.CompareString(was, "1", false) == 0)
                    b = c + woher;
                if (Operators.CompareString(was, "2", false) == 0)
                    b = e + woher;
            }
            if (Operators.CompareString(woher, "SAPI", false) == 0)
            {
                a = "Ventilserie 2 von " + Strings.Format(anz, "##") + " , ";
                if (Operators.CompareString(was, "1", false) == 0)
                    b = c + woher;
                if (Operators.CompareString(was, "2", false) == 0)
                    b = e + woher;
            }
            if (Operators.CompareString(woher, "SDIN", false) == 0)
            {
                a = "Ventilserie 3 von " + Strings.Format(anz, "##") + " , ";
                if (Operators.CompareString(was, "1", false) == 0)
                    b = c + woher;
                if (Operators.CompareString(was, "2", false) == 0)
                    b = e + woher;
            }
            if (Operators.CompareString(woher, "VSE", false) == 0)
            {
                a = "Ventilserie 4 von " + Strings.Format(anz, "##") + " , ";
                if (Operators.CompareString(was, "1", false) == 0)
                    b = c + woher;
                if (Operators.CompareString(was, "2", false) == 0)
                    b = e + woher;
            }
            if (Operators.CompareString(woher, "SEP", false) == 0)
            {
                a = "Ventilserie 1 von " + Strings.Format(anz, "##") + " , ";
                if (Operators.CompareString(was, "1", false) == 0)
                    b = c + woher;
                if (Operators.CompareString(was, "2", false) == 0)
                    b = e + woher;
            }

            // Example: woher "vse", was "2" and anz 4 give "Ventilserie 4 von 4 , Belege : VSE".
            // An unknown key leaves both a and b empty, which clears the label.
            a += b;
            clabelinfo1.Text = a;
            // Refresh repaints the label at once, so the text shows even if the caller keeps the
            // UI thread busy afterwards.
            clabelinfo1.Refresh();
        }

        #region ButtonBehandlung
        /// <summary>
        /// Reads the name of whichever control raised the click and hands it, upper-cased, to the
        /// routine that fills the form.
        /// </summary>
        private void CB1_Click(object sender, EventArgs e)
        {
            // While NichtAusfuehren is true the handler returns before reading any checkbox or
            // filling anything.
            if (NichtAusfuehren)
                // wird von load benutzt !!!
                return;
            string was = "";
            // The name is read by VB late binding instead of a cast, so sender only needs a
            // property that binds to "name". A control named cb2 yields "CB2" after upper-casing.
            // If all four boxes end up unchecked, CB1 is checked again, so at least one stays on
            // before filling.
            was = Conversions.ToString(NewLateBinding.LateGet(sender, null, "name", new object[] { }, null, null, null)); // der Name von c1, c2, c3, c4
            was = was.ToUpper();

            // unmöglich alle deaktiviert!
            if ((CB1.Checked == false) & (CB2.Checked == false) & (CB3.Checked == false) & (CB4.Checked == false))
                CB1.Checked = true; // entweder /oder // standard

            // In "[SEP]" mode, only sortiments 15 and 16 are filled, through
            // FormMitWertenBelegenSEP; any other sortiment leaves the form unchanged. Outside that
            // mode FormMitWertenBelegen always runs with the control name.
            if (Operators.CompareString(Utility.Utility_Diverses, "[SEP]", false) == 0)
            {
                if ((GlobalBufferV4.bau.form1_iSortiment == 15) | (GlobalBufferV4.bau.form1_iSortiment == 16))
                    FormMitWertenBelegenSEP(was);
            }
            else
            {
                FormMitWertenBelegen(was);
            }
        }
        #endregion

        // ##### Berechnungs- und andere ggf. krude NEOS- Einschränkungen

        private void Kontrolle_Berechnung_Aufheben_MaxiS()
        {
            // Shows a notice when the current data file was last written before a fixed reference
            // time. The check runs only when Berechnet is 2 and a non-blank data file path is set;
            // otherwise nothing happens besides setting and restoring the culture.
            Utility.Utility_ErrPos = "01:Kontrolle_Berechnung_Aufheben_MaxiS";
            System.DateTime mzeit;
            System.DateTime dzeit;
            long mod;
            var mc = System.Threading.Thread.CurrentThread.CurrentCulture;
            // German culture makes the reference string parse as day.month.year. The times in the
            // message are also formatted this way, because the culture is still active when they
            // are converted. The saved culture mc is restored at the end.
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");

            mzeit = Conversions.ToDate("24.09.2015");

            if (GlobalBufferV4.bau.Berechnet == 2)          // Datei lesen und AV.OK muss 2 sein //
            {
                if (Operators.CompareString(Strings.Trim(Utility.Utility_AktuelleDatendatei), "", false) != 0)      // der Pfad muss vorhanden sein //
                {
                    dzeit = File.GetLastWriteTime(Utility.Utility_AktuelleDatendatei);     // Dateidatum ermitteln     
                    // DateDiff with "h" counts hour boundaries from the reference time to the file
                    // time, so a negative count means the file is older. Example: a file written
                    // three hours before the reference gives -3 and triggers the notice, while any
                    // later time gives zero or more and is accepted silently.
                    mod = DateAndTime.DateDiff("h", mzeit, dzeit, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1);
                    if (mod < 0)
                    {
                        // The flag is reset before the message box, so it is 0 whatever the user
                        // clicks. The message is MDIALOG[8,109] on one line, then the file time
                        // and the reference time in parentheses.
                        GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0;
                        Utility.Utility_Titel = Utility.UDIALOG[0, 1];
                        Utility.Utility_Meldung = Global.MDIALOG[8, 109] + Utility.Utility_NL + "(" + Conversions.ToString(dzeit) + " < " + Conversions.ToString(mzeit) + ")";
                        Utility.Utility_Antwort = Interaction.MsgBox(Utility.Utility_Meldung, Microsoft.VisualBasic.MsgBoxStyle.Information, Utility.Utility_Titel);     // 109 hinweis auf pc-Uhr
                    }
                }
            }

            Utility.Utility_ErrPos = "99:Kontrolle_Berechnung_Aufheben_MaxiS";
            // Returning to mc keeps the German culture from leaking into code that runs later on
            // this thread.
            System.Threading.Thread.CurrentThread.CurrentCulture = mc;
        }

        private void Kontrolle_Berechnung_Aufheben_SEP()
        {
            // Same check as Kontrolle_Berechnung_Aufheben_MaxiS; only the reference time differs.
            Utility.Utility_ErrPos = "01:Kontrolle_Berechnung_Aufheben_SEP";
            System.DateTime mzeit;
            System.DateTime dzeit;
            long mod;
            var mc = System.Threading.Thread.CurrentThread.CurrentCulture;
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            // Parsed under the German culture set just above, as day.month.year.
            mzeit = Conversions.ToDate("07.05.2014");

            if (GlobalBufferV4.bau.Berechnet == 2) // Datei lesen und AV.OK muss 2 sein //
            {
                if (Operators.CompareString(Strings.Trim(Utility.Utility_AktuelleDatendatei), "", false) != 0)      // der Pfad muss vorhanden sein //
                {
                    dzeit = File.GetLastWriteTime(Utility.Utility_AktuelleDatendatei);     // Dateidatum ermitteln     
                    // A negative hour count means the file predates the reference; zero or more
                    // passes silently.
                    mod = DateAndTime.DateDiff("h", mzeit, dzeit, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1);
                    if (mod < 0)
                    {
                        GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0;
                        Utility.Utility_Titel = Utility.UDIALOG[0, 1];
                        Utility.Utility_Meldung = Global.MDIALOG[8, 109] + Utility.Utility_NL + "(" + Conversions.ToString(dzeit) + " < " + Conversions.ToString(mzeit) + ")";
                        Utility.Utility_Antwort = Interaction.MsgBox(Utility.Utility_Meldung, Microsoft.VisualBasic.MsgBoxStyle.Information, Utility.Utility_Titel);     // 109 hinweis auf pc-Uhr
                    }
                }
            }

            Utility.Utility_ErrPos = "99:Kontrolle_Berechnung_Aufheben_SEP";
            System.Threading.Thread.CurrentThread.CurrentCulture = mc;
        }

        /// <summary>
        /// Orders ListView items by the text of one subitem column; the parameterless constructor
        /// uses column 0.
        /// </summary>
        public class ListViewItemComparer : IComparer
        {
            private int col;

            public ListViewItemComparer()
            {
                col = 0;
            }

            public ListViewItemComparer(int column)
            {
                col = column;
            }

            public int Compare(object x, object y)
            {
                // string.Compare uses the current culture. Both arguments must be ListViewItems
                // that have a subitem at index col; otherwise the cast or the index access throws.
                // Equal texts return 0.
                return string.Compare(((ListViewItem)x).SubItems[col].Text, ((ListViewItem)y).SubItems[col].Text);
            }
        }
    }  // sdaten7
} // namespace P0109V04
