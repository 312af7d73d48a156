using System;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;

namespace DrateMex.DRAMEVANCustom
{
    /// <summary>
    /// Tells that the need is better met by a single premium and asks whether to change to the
    /// single-premium module (OK) or to stay (Cancel).
    /// </summary>
    public class InfoBoxVersorgungsbedarf : HTMLInfoBox
    {
        public InfoBoxVersorgungsbedarf()
            : base("InfoVersorgungsbedarf", "Hinweis zum Versorgungsbedarf", "Hinweis")
        {
            btnOk.Text = "Wechseln";
            btnAbbrechen.Text = "Abbrechen";
            btnAbbrechen.Visible = true;
            btnAbbrechen.Left = btnOk.Left - btnAbbrechen.Width - 8;
            btnAbbrechen.Click += btnAbbrechen_Click;
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
