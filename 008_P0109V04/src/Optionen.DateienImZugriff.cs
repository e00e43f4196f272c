using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;


namespace P0109V04
{
    public partial class Optionen : System.Windows.Forms.Form
    {

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void DateienImZugriff()
        {
            int i, f;
            int anz = 0;
            string d;
            Utility.ImZugriff sIZ;
            sIZ.Datei = "";
            sIZ.NWUser = "";
            sIZ.User = "";
            sIZ.Datum = "";

            LV2.Items.Clear();
            DateienNichtImZugriff();

            Utility.Utility_ErrPos = "01:DateienImZugriff";
            f = FileSystem.FreeFile();
            FileSystem.FileOpen(f, Utility.Utility_DatenbankUserImZugriff, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, Utility.ImZugriffLaenge);
            anz = checked((int)Math.Round(FileSystem.LOF(f) / (double)Utility.ImZugriffLaenge));
            if (anz > 0)
            {
                try
                {
                    checked
                    {
                        int loopTo = anz;
                        for (i = 1; i <= loopTo; i++)
                        {
                            Utility.Utility_ErrPos = "02:DateienImZugriff";
                            ValueType record = sIZ;
                            FileSystem.FileGet(f, ref record, i);
                            sIZ = record == null ? default(Utility.ImZugriff) : (Utility.ImZugriff)record;
                            d = Strings.UCase(Strings.Trim(sIZ.Datei));
                            if (Operators.CompareString(d, "*", false) != 0)
                            {
                                var V4 = new ListViewItem(d);
                                V4.UseItemStyleForSubItems = false;
                                {
                                    var withBlock = V4;
                                    withBlock.SubItems.Add(Strings.Trim(sIZ.NWUser));
                                    withBlock.SubItems.Add(Strings.Trim(sIZ.User));
                                    withBlock.SubItems.Add(Strings.Trim(sIZ.Datum));
                                }
                                LV2.Items.AddRange(new ListViewItem[] { V4 });
                                V4 = null;
                            }
                        }
                    }
                }
                catch (Exception ex) when (ex is Exception)
                {
                    ProjectData.SetProjectError(ex);
                    Exception strErrorDescription = ex;
                    Utility.Utility_Titel = Utility.UDIALOG[0, 0] + " [" + Utility.Utility_ErrPos + "]";
                    Utility.Utility_Meldung = Utility.UDIALOG[0, 9] + Utility.Utility_NL;
                    Utility.Utility_Meldung = Utility.Utility_Meldung + Strings.LTrim(Conversion.Str(Information.Err().Number)) + " : " + Conversion.ErrorToString(Information.Err().Number) + Utility.Utility_NL;
                    Utility.Utility_Meldung = Utility.Utility_Meldung + strErrorDescription.Message;
                    Utility.Utility_Antwort = Interaction.MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel);
                    ProjectData.ClearProjectError();

                }
            }

            Utility.Utility_ErrPos = "03:DateienImZugriff";
            if (LV2.Items.Count > 0)
            {
                {
                    var withBlock1 = LV2;
                    withBlock1.Columns[0].Width = -1;
                    withBlock1.Columns[1].Width = -1;
                    withBlock1.Columns[2].Width = -1;
                    withBlock1.Columns[3].Width = -1;
                }
            }

            Utility.Utility_ErrPos = "99:DateienImZugriff";
            try
            {
                FileSystem.FileClose(new int[] { f });
            }
            catch (Exception ex) when (ex is Exception)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void DateienNichtImZugriff()
        {
            int i, F1, f, anz;
            string dn;
            Utility.ImZugriff sIZ;
            sIZ.Datei = "";
            sIZ.NWUser = "";
            sIZ.User = "";
            sIZ.Datum = "";
            Utility.ImZugriff sIZX;
            sIZX.Datei = "";
            sIZX.NWUser = "";
            sIZX.User = "";
            sIZX.Datum = "";

            Utility.Utility_ErrPos = "01:DateienNichtImZugriff";
            F1 = FileSystem.FreeFile();
            FileSystem.FileOpen(F1, Utility.Utility_DatenbankUserImZugriff, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Utility.ImZugriffLaenge);
            anz = checked((int)Math.Round(FileSystem.LOF(F1) / (double)Utility.ImZugriffLaenge));
            if (anz > 0)
            {
                try
                {
                    checked
                    {
                        int loopTo = anz;
                        for (i = 1; i <= loopTo; i++)
                        {
                            ValueType record = sIZ;
                            FileSystem.FileGet(F1, ref record, i);
                            sIZ = record == null ? default(Utility.ImZugriff) : (Utility.ImZugriff)record;
                            dn = Strings.UCase(Strings.Trim(sIZ.Datei));
                            if (Operators.CompareString(dn, "*", false) != 0)
                            {
                                try
                                {
                                    Utility.Utility_ErrPos = "02:DateienNichtImZugriff";
                                    f = FileSystem.FreeFile();
                                    FileSystem.FileOpen(f, dn, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1);
                                    FileSystem.FileClose(new int[] { f });
                                    try
                                    {
                                        Utility.Utility_ErrPos = "03:DateienNichtImZugriff";
                                        sIZX.Datei = "*";
                                        sIZX.User = "*";
                                        sIZX.NWUser = "*";
                                        sIZX.Datum = "*";
                                        FileSystem.Lock(F1, i);
                                        FileSystem.FilePut(F1, sIZX, i);
                                        FileSystem.Unlock(F1, i);
                                    }
                                    catch (Exception ex) when (ex is Exception)
                                    {
                                        ProjectData.SetProjectError(ex);
                                        Exception ex3 = ex;
                                        ProjectData.ClearProjectError();
                                    }
                                }
                                catch (Exception ex) when (ex is Exception)
                                {
                                    ProjectData.SetProjectError(ex);
                                    Exception ex4 = ex;
                                    ProjectData.ClearProjectError();
                                }
                            }
                        }
                    }
                }
                catch (Exception ex) when (ex is Exception)
                {
                    ProjectData.SetProjectError(ex);
                    Exception ex5 = ex;
                    ProjectData.ClearProjectError();
                }
            }

            Utility.Utility_ErrPos = "99:DateienNichtImZugriff";
            try
            {
                FileSystem.FileClose(new int[] { F1 });
            }
            catch (Exception ex) when (ex is Exception)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        private void LVReport2_ColumnClick(System.Object sender, ColumnClickEventArgs e)
        {
            Utility.Utility_ErrPos = "01:LVReport2_ColumnClick";
            if (LV2.Items.Count > 0)
            {
                {
                    var withBlock = LV2;
                    withBlock.ListViewItemSorter = new ListViewItemComparer(e.Column);
                    withBlock.Sort();
                }
            }
        }

        public class ListViewItemComparer : System.Collections.IComparer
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
                return string.Compare(((ListViewItem)x).SubItems[col].Text, ((ListViewItem)y).SubItems[col].Text);
            }
        }

        private void CB6_CheckedChanged(object sender, EventArgs e)
        {
            string strCheckBoxName = Conversions.ToString(NewLateBinding.LateGet(sender, null, "name", new object[] { }, null, null, null));
            strCheckBoxName = strCheckBoxName.ToUpper();
            if (Operators.CompareString(strCheckBoxName, "CB6", false) == 0)
                if (!CB6.Checked)
                    CB7.Checked = false;
            if (Operators.CompareString(strCheckBoxName, "CB7", false) == 0)
                if (CB7.Checked)
                    CB6.Checked = true;
        }

        private void CB8_CheckedChanged(object sender, EventArgs e)
        {
            string strCheckBoxName = Conversions.ToString(NewLateBinding.LateGet(sender, null, "name", new object[] { }, null, null, null));
            strCheckBoxName = strCheckBoxName.ToUpper();
            if (Operators.CompareString(strCheckBoxName, "CB8", false) == 0)
                if (!CB8.Checked)
                    CB9.Checked = false;
            if (Operators.CompareString(strCheckBoxName, "CB9", false) == 0)
                if (CB9.Checked)
                    CB8.Checked = true;
        }

        private void CB2_CheckedChanged(object sender, EventArgs e)
        {
            string strCheckBoxName = Conversions.ToString(NewLateBinding.LateGet(sender, null, "name", new object[] { }, null, null, null));
            strCheckBoxName = strCheckBoxName.ToUpper();
            if (Operators.CompareString(strCheckBoxName, "CBDOKUMENTEDRUCKEN", false) == 0)
            {
                if (CB2.Checked)
                    CB3.Checked = true;
                if (CB2.Checked == false)
                    CB3.Checked = false;
            }
            if (Operators.CompareString(strCheckBoxName, "CB3", false) == 0)
            {
                if (CB3.Checked)
                    CB2.Checked = true;
                if (CB3.Checked == false)
                    CB2.Checked = false;
            }
        }
    }
}
