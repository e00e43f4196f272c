/*
 * Two handlers: one collapses or expands a group box, clearing its four fields on collapse and
 * then calling ErgebnisClear; the other toggles zoom on a rich text box.
 */
using System;
using System.Windows.Forms;
using ADLabelEx;

namespace P0109V04
{
    public partial class sdaten5 : Form
    {
        private void CBAuslegungsdaten_CheckedChanged(object sender, EventArgs e)
        {
            Utility.Utility_ErrPos = "01:CheckBox1_CBAuslegungsdaten";
            if (NichtAusfuehren)
                return;
            // Only a height of exactly 116 counts as expanded; any other height expands the box.
            if (GroupBox3.Height == 116)
            {
                GroupBox3.Height = 16;
                Text1_0.Focus();
                Text1_10.Text = "";
                Text1_11.Text = "";
                Text1_12.Text = "";
                Text1_13.Text = "";
            }
            else
            {
                GroupBox3.Height = 116;
                Text1_10.Focus();
            }

            ErgebnisClear("", "");
        }

        private void RTB1_Click(object sender, EventArgs e)
        {
            // Any zoom other than exactly 1.0 is reset to 1.0.
            if (RTB1.ZoomFactor == 1.0F)
                RTB1.ZoomFactor = 1.5F;
            else
            {
                RTB1.ZoomFactor = 1.0F;
            }
        }
    }
}
