/*
 * Shows a retrieval code in a dialog built on the detail-mask base, with a hint text and the code
 * in a read-only editor so it can be selected and copied. Only the OK button is shown; it closes
 * the dialog with an OK result.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.ApplicationFrames
{
    /// <summary>
    /// Shows the retrieval code of a proposal sent to the online application, read-only so it can
    /// be copied.
    /// </summary>
    public class AntragPasswort : UIDetailmasken
    {
        private readonly UltraLabel lblHinweis = new UltraLabel();
        private readonly UltraTextEditor txtCode = new UltraTextEditor();

        public AntragPasswort(string code)
        {
            Text = "Antrag";
            lblTitel.Text = "Abrufcode des Antrags";
            ClientSize = new Size(420, 200);
            lblHinweis.Text = "Der Antrag wurde übermittelt. Mit diesem Abrufcode rufen Sie ihn in der Online-Antragsstrecke auf; er ist bereits in die Zwischenablage kopiert.";
            lblHinweis.Location = new Point(12, 50);
            lblHinweis.Size = new Size(396, 48);
            txtCode.Text = code;
            txtCode.ReadOnly = true;
            txtCode.Location = new Point(12, 104);
            txtCode.Size = new Size(396, 22);
            Controls.Add(lblHinweis);
            Controls.Add(txtCode);
            // This must follow the ClientSize assignment. It places OK in the bottom-right corner
            // with a 12 pixel margin, computed from the button's own size.
            btnOk.Location = new Point(ClientSize.Width - btnOk.Width - 12, ClientSize.Height - btnOk.Height - 12);
            btnOk.Visible = true;
            btnOk.Click += btnOk_Click;
            btnAbbrechen.Visible = false;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close so a caller of ShowDialog receives OK.
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
