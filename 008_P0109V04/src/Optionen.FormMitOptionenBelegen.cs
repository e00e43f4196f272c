using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using static Utility;

namespace P0109V04
{
    public partial class Optionen : Form
    {
        private void ToolStripButton1_Click(object sender, EventArgs e)
        {
            this.OptionenSpeichern();
            this.OptionenSpeichern1();
            this.DialogResult = DialogResult.Yes;
        }

        public bool FormMitOptionenBelegen(string woher)
        {
            Utility_ErrPos = "01:FormMitOptionenBelegen";
            var returnValue = true;
            woher = Strings.Trim(woher.ToUpper());
            var dateipfad = Utility_ProgPfadDaten + "BABSY32.INI";
            string user = Utility_NWUserName;

            return returnValue;
        }
    }
}
