/*
 * Asks the user whether the entries and changes of a consultation should be saved, and reports the
 * answer through DialogResult: Yes for "Ja", No for "Nein", Abort for cancel, closing the form in
 * each case.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    public class HinweisSpeichernDialog : UIDetailmasken
    {
        private IContainer components;
        private UltraLabel label1;
        private UltraButton btnNein;

        public HinweisSpeichernDialog()
        {
            InitializeComponent();

            setVisualStyle();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Yes;
            Close();
        }

        private void btnNein_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.No;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Cancelling yields Abort rather than Cancel, so callers must check for Abort.
            DialogResult = DialogResult.Abort;
            Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Only the label and the "Nein" button are created here; the header, title, "Ja" and
        /// cancel controls are inherited and only adjusted. Each SetChildIndex(…, 0) moves a
        /// control to the front, so pnlHeader, set last, ends up frontmost.
        /// </summary>
        private void InitializeComponent()
        {
            label1 = new UltraLabel();
            btnNein = new UltraButton();
            pnlHeader.SuspendLayout();
            SuspendLayout();

            pnlHeader.Size = new Size(417, 32);

            lblTitel.Size = new Size(81, 18);
            lblTitel.Text = "Speichern";

            btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnAbbrechen.Location = new Point(291, 105);
            btnAbbrechen.Size = new Size(98, 25);
            btnAbbrechen.TabIndex = 3;
            btnAbbrechen.Click += btnAbbrechen_Click;

            btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            btnOk.Location = new Point(34, 105);
            btnOk.Size = new Size(98, 25);
            btnOk.TabIndex = 1;
            btnOk.Text = "Ja";
            btnOk.Click += btnOk_Click;

            label1.AutoSize = true;
            label1.Location = new Point(11, 50);
            label1.Name = "label1";
            label1.Size = new Size(281, 32);
            label1.TabIndex = 0;
            label1.Text = "Sollen die Eingaben/ Änderungen der \r\ndurchgeführten Beratung gespeichert werden?";

            btnNein.Anchor = AnchorStyles.Bottom;
            btnNein.BackColor = Color.White;
            btnNein.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnNein.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            btnNein.ButtonStyle = UIElementButtonStyle.Flat;
            btnNein.Location = new Point(163, 105);
            btnNein.Name = "btnNein";
            btnNein.Size = new Size(98, 25);
            btnNein.TabIndex = 2;
            btnNein.Tag = "buttonDefault";
            btnNein.Text = "Nein";
            btnNein.Click += btnNein_Click;

            AutoScaleMode = AutoScaleMode.None;
            ClientSize = new Size(417, 135);
            Controls.Add(label1);
            Controls.Add(btnNein);
            Name = "HinweisSpeichernDialog";
            Titel = "Speichern";
            Controls.SetChildIndex(btnNein, 0);
            Controls.SetChildIndex(btnOk, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(label1, 0);
            Controls.SetChildIndex(pnlHeader, 0);
            pnlHeader.ResumeLayout(false);
            pnlHeader.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
