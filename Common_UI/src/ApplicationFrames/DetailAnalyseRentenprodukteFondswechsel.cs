/*
 * Dialog that hosts a DetailAnalysenFondswechel control and hands it a VersorgungswegRente, a
 * VersorgungswegFondswechsel, two label texts and a display flag. The constructor builds the
 * designer layout first and then overwrites the control's designer defaults with these arguments.
 * The form closes through btnOk, which returns DialogResult.OK; the cancel handler is wired, but
 * its button is hidden.
 */
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using System.Windows.Forms;
using Common_UI.CustomControls.DetailAnalyseRentenprodukte;

namespace Common_UI.ApplicationFrames
{
    public class DetailAnalyseRentenprodukteFondswechsel : UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        private DetailAnalysenFondswechel detailAnalysenFondswechsel1;

        public DetailAnalyseRentenprodukteFondswechsel(VersorgungswegRente rente, VersorgungswegFondswechsel kapital, string lblNettoRenditeProduktText, string lblNettoRenditeProduktText2, bool showRentenLeistungsphaseTextKV)
        {
            // InitializeComponent creates detailAnalysenFondswechsel1 and sets its products to
            // null and its labels to default texts. The assignments below must come after it, or
            // they would hit a null field or be reset.
            InitializeComponent();
            setVisualStyle();
            detailAnalysenFondswechsel1.RentenProdukt = rente;
            detailAnalysenFondswechsel1.KapitalProdukt = kapital;
            detailAnalysenFondswechsel1.LblNettoRenditeProduktText = lblNettoRenditeProduktText;
            detailAnalysenFondswechsel1.LblNettoRenditeProduktText2 =lblNettoRenditeProduktText2;
            detailAnalysenFondswechsel1.ShowRentenLeistungsphaseTextKV = showRentenLeistungsphaseTextKV;
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The hosted control is disposed whenever disposing is true, whether or not components
            // exists.
            if (disposing)
            {
                detailAnalysenFondswechsel1.Dispose();
            }
            base.Dispose(disposing);
        }
       
        #region Vom Windows Form-Designer generierter Code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DetailAnalyseRentenprodukteFondswechsel));
            detailAnalysenFondswechsel1 = new Common_UI.CustomControls.DetailAnalyseRentenprodukte.DetailAnalysenFondswechel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(942, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(126, 18);
            this.lblTitel.Text = "Produktanalysen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(567, 563);
            this.btnAbbrechen.Size = new System.Drawing.Size(98, 25);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(423, 563);
            this.btnOk.Size = new System.Drawing.Size(111, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(btnOk_Click);
            // 
            // detailAnalyseFondswechsel1
            // 
            detailAnalysenFondswechsel1.BackColor = System.Drawing.Color.White;
            detailAnalysenFondswechsel1.ForeColor = System.Drawing.SystemColors.ControlText;
            detailAnalysenFondswechsel1.KapitalProdukt = null;
            detailAnalysenFondswechsel1.LblNettoRenditeProduktText = "Rendite nach Steuer";
            detailAnalysenFondswechsel1.LblNettoRenditeProduktText2 = " (und Sozialversicherung)";
            detailAnalysenFondswechsel1.Location = new System.Drawing.Point(3, 38);
            detailAnalysenFondswechsel1.Name = "detailAnalysenFondswechsel1";
            detailAnalysenFondswechsel1.RentenProdukt = null;
            detailAnalysenFondswechsel1.ShowRentenLeistungsphaseTextKV = false;
            detailAnalysenFondswechsel1.Size = new System.Drawing.Size(936, 519);
            detailAnalysenFondswechsel1.TabIndex = 32;
            // 
            // DetailAnalyseRentenprodukteFondswechsel
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(942, 598);
            this.Controls.Add(detailAnalysenFondswechsel1);
            this.Name = "DetailAnalyseRentenprodukteFondswechsel";
            this.Text = "DetailAnalyseRentenprodukteEinmalbeitrag";
            this.Titel = "Produktanalysen";
            this.Controls.SetChildIndex(detailAnalysenFondswechsel1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
