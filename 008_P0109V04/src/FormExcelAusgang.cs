/*
 * Event handlers of a partial WinForms form that export checked entries of the list view LV1 into
 * a copy of an Excel template. Clicking a column header sorts LV1 through a shared comparer, and
 * two buttons check or uncheck all items. The copy handler builds template and target paths from
 * the program name, requires at least one checked item, puts a fresh copy of the template in the
 * temp folder and passes it to EXCEL_ListenBelegung_Starten. The list and copy handlers return
 * early while NichtAusfuehren is set, and steps are marked in U.Utility_ErrPos. A helper reads a
 * binary structure from a file into GL.bau.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;
using System.IO;

using V = P0109V04.Module1;
using GL = P0109V04.GlobalBufferV4;
using G = P0109V04.Global;
using U = P0109V04.Utility;
using D = P0109V04.Module1;

namespace P0109V04
{
    public partial class FormExcelAusgang
{

  private void ToolStripEXIT_Click(object sender, System.EventArgs e)
  {
      // On a form shown with ShowDialog, setting DialogResult closes it and hands No back to the
      // caller.
      DialogResult = DialogResult.No;
  }

// ==================================================================================================

  private bool VorhandeneDaten_Erweitert( string Datendatei)
  {
    // System-Babsy aus P0100 lesen, wg. erweiterten Strukturen
    bool b;
    // finr stays 0 until a file number is taken, so the catch block closes a file only if one was
    // obtained.
    int finr = 0;
        try
        {
            U.Utility_ErrPos = "01:VorhandeneDaten_Erweitert";
            b = true;
            // If the file is not found, nothing is read, GL.bau keeps its previous content and the
            // method still returns true.
            if (U.UTILITYFindeDatei(Datendatei))
            {
                finr = FileSystem.FreeFile();
                FileSystem.FileOpen(finr, Datendatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1);
                // FileGet needs a ValueType by reference, so the structure is boxed, filled from
                // the file and unboxed back into GL.bau; a null box falls back to the default
                // structure.
                ValueType puffer = GL.bau;
                FileSystem.FileGet(finr, ref puffer);
                GL.bau = puffer == null ? default(GlobalBufferV4.gurkeV4) : (GlobalBufferV4.gurkeV4)puffer;
                FileSystem.FileClose(finr);
            }
        }
        catch (Exception exc)
        {
            Exception e = exc;
            if (finr != 0)
                FileSystem.FileClose(finr);
            // On any read failure GL.bau is reinitialized and false is returned.
            GL.bau.Initialize();
            b = false;
            ProjectData.ClearProjectError();
        }

        return b;
  }  // private function VorhandeneDaten_Erweitert

// ==================================================================================================

  private void LV1_ColumnClick(Object sender, System.Windows.Forms.ColumnClickEventArgs e)
  {
    if (NichtAusfuehren) return;
        // Determine if clicked column is already the column that is being sorted.
        U.Utility_ErrPos = "01:LV1_ColumnClick";
        // With an empty list the sort state is left untouched.
        if (LV1.Items.Count > 0)
        {
            // Clicking the column already sorted flips its direction; any other column restarts
            // ascending.
            if (e.Column == cmpFileListViewComparer.SortColumn)
                // Reverse the current sort direction for this column.
                if ((cmpFileListViewComparer.SortOrder == SortOrder.Ascending))
                    cmpFileListViewComparer.SortOrder = SortOrder.Descending;
                else
                    cmpFileListViewComparer.SortOrder = SortOrder.Ascending;
            else
                {
                    // Set the column number that is to be sorted; default to ascending.
                    // Set the sort order to ascending by default.
                    cmpFileListViewComparer.SortOrder = SortOrder.Ascending;
                }
            // The column is stored only after the order is chosen, because the comparison above
            // needs the previous column.
            cmpFileListViewComparer.SortColumn = e.Column;
            LV1.Sort();
        }
  }
    
// ==================================================================================================

        // Click Checkboxen alle markieren
  private void Button4_Click(object sender, System.EventArgs e)
  {
    if (NichtAusfuehren) return;
        U.Utility_ErrPos = "01:Button4_Click";
        try
        {
        int i;
        // loopTo is Count - 1, so an empty list gives -1 and the loop does not run.
        var loopTo = LV1.Items.Count - 1;
            for (i = 0; i <= loopTo; i++)
                LV1.Items[i].Checked = true;
        }
        catch (Exception exc)
        {
            // Exceptions are swallowed; items changed before the failure stay as set.
            Exception e2 = exc;
            ProjectData.ClearProjectError();
        }
  }


        // Click Checkboxen alle demarkieren
  private void Button5_Click(object sender, System.EventArgs e)
  {
    if (NichtAusfuehren) return;
        U.Utility_ErrPos = "01:Button5_Click";
        try
        {
        int i;
        // Same loop as the check-all handler, clearing every checkbox instead.
        var loopTo = LV1.Items.Count - 1;
            for (i = 0; i <= loopTo; i++)
                LV1.Items[i].Checked = false;
        }
        catch (Exception exc)
        {
            Exception e2 = exc;
            ProjectData.ClearProjectError();
        }
  }

// ==================================================================================================

        // Click Kopieren&Ausfuellen
  private void Button1_Click(object sender, System.EventArgs e)
  {
    int inx = default;
    if (NichtAusfuehren) return;
    int j;
    string Vorlage = "";
    string Ziel = "";
    int i;
    string S = "";
        U.Utility_ErrPos = "01:Button1_Click";

        // Example: "p0109v04.exe" becomes "P0109V04" after trimming, upper-casing and removing
        // ".EXE".
        S = Strings.UCase(Strings.Trim(U.Utility_ProgName));
        U.UTILITYStringReplace(".EXE", "", ref S);
        // Firmenkennzeichenumsetzung
        if (Operators.CompareString(U.Utility_Diverses, "[SEP]", false) == 0)
            StringType.MidStmtStr(ref S, 1, 6, "P0100V");
        // With the "[SEP]" setting the first six characters were replaced, so "P0109V04" becomes
        // "P0100V04", and the template name becomes "P0100V04_ERGEBNISLISTEN.XLS" in the system
        // template folder.
        Vorlage = U.Utility_ProgPfadSystemVorlagen + S + "_ERGEBNISLISTEN.XLS";
        // Only the target path is upper-cased; the template path keeps the case of its configured
        // folder.
        Ziel = Strings.UCase(U.Utility_Lokal_Babsy32TempDir + S + "_ERGEBNISLISTEN.XLS");

        U.Utility_ErrPos = "02:Button1_Click";
        try
        {
            // inx is a flag: 0 means no checked item was found, -1 means at least one; the scan
            // stops at the first checked item.
            inx = 0;
            var loopTo = LV1.Items.Count - 1;
            for (j = 0; j <= loopTo; j++)
            {
                if (LV1.Items[j].Checked)
                {
                    inx = -1;
                    break;
                }
            }
        }
        catch (Exception exc)
        {
            Exception e2 = exc;
            ProjectData.ClearProjectError();
        }
        // A failure during the scan leaves inx at 0, so it is reported like an empty selection.
        if (inx == 0)
        {
            // N I C H T S   M A R K I E R T
            U.Utility_Titel = G.MDIALOG[35, 3];
			U.Utility_Meldung = G.MDIALOG[35, 6];
			U.Utility_Antwort = Interaction.MsgBox(U.Utility_Meldung, MsgBoxStyle.Critical, (object)U.Utility_Titel);
        }
        else
        {
            U.Utility_ErrPos = "03:Button1_Click";
            // A missing template is reported with its full path and nothing is copied.
            if (!U.UTILITYFindeDatei(Vorlage))
            {
                // D A T E I   F E H L T
                U.Utility_Titel = G.MDIALOG[35, 3] + " [" + U.Utility_ErrPos + "]";
				U.Utility_Meldung = G.MDIALOG[35, 7] + U.Utility_NL;
				U.Utility_Meldung += Vorlage;
				U.Utility_Antwort = Interaction.MsgBox(U.Utility_Meldung, MsgBoxStyle.Critical, (object)U.Utility_Titel);
            }
            else
            {
                U.Utility_ErrPos = "04:Button1_Click";
                // Any earlier copy in the temp folder is removed first, so the list filling always
                // starts from a fresh copy of the template. A copy still open elsewhere fails here
                // and is reported like a failed copy.
                bool kopiert = true;
                try
                {
                    if (U.UTILITYFindeDatei(Ziel))
                        FileSystem.Kill(Ziel);
                    U.Utility_ErrPos = "05:Button1_Click";
                    // The copy overwrites, and clearing the attributes removes a read-only flag
                    // inherited from the template so the copy can be filled.
                    File.Copy(Vorlage, Ziel, true);
                    File.SetAttributes(Ziel, FileAttributes.Normal);
                }
                catch (Exception exc)
                {
                    ProjectData.SetProjectError(exc);
                    Exception e3 = exc;
                    // Diskettenfehler
                    U.Utility_Titel = G.MDIALOG[35, 3] + " [" + U.Utility_ErrPos + "]";
					U.Utility_Meldung = G.MDIALOG[35, 2] + U.Utility_NL;
					// The error number comes from Err, which SetProjectError filled from the
					// caught exception.
					U.Utility_Meldung = U.Utility_Meldung + Strings.LTrim(Conversion.Str(Information.Err().Number)) + " : " + Conversion.ErrorToString(Information.Err().Number);
					U.Utility_Antwort = Interaction.MsgBox(U.Utility_Meldung, MsgBoxStyle.Critical, (object)U.Utility_Titel);
                    ProjectData.ClearProjectError();
                    // A failed delete or copy skips the list filling entirely.
                    kopiert = false;
                }
                if (kopiert)
                {
                    U.Utility_ErrPos = "06:Button1_Click";
                    // A non-zero result shows an information message naming the target file; a
                    // zero result shows nothing.
                    i = EXCEL_ListenBelegung_Starten(Ziel);
                    if (i != 0)
                    {
                        U.Utility_ErrPos = "07:Button1_Click";
                        U.Utility_Titel = G.MDIALOG[35, 8];
                        U.Utility_Meldung = G.MDIALOG[35, 9] + U.Utility_NL;
                        U.Utility_Meldung += Ziel;
                        U.Utility_Antwort = Interaction.MsgBox(U.Utility_Meldung, MsgBoxStyle.Information, (object)U.Utility_Titel);
                    }
                }
            }
        }
        // This marker is reached on every path through the handler, including the early messages.
        U.Utility_ErrPos = "99:Button1_Click";
  }
    }
}
