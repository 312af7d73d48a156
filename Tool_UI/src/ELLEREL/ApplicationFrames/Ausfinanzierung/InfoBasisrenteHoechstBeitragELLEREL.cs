/*
 * Adapts the shared basis pension maximum contribution info dialog for this product line. The base
 * form builds and fills the controls, and the overrides then hide the partner row and relabel the
 * VI row. The designer layout pulls the remaining rows and the buttons up into the space the
 * partner row leaves free.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;

namespace Tool_UI.ELLEREL.ApplicationFrames.Ausfinanzierung
{
    public class InfoBasisrenteHoechstBeitragELLEREL : Common_UI.ApplicationFrames.InfoBasisrenteHoechstBeitrag
    {
        private IContainer components;
        /// <summary>
        /// This constructor skips InitializeComponent, so the moved rows, the resized group and the
        /// button positions apply only to the parameterless one.
        /// </summary>
        public InfoBasisrenteHoechstBeitragELLEREL(VersorgungswegRente rente, string fileNameInfoBox, bool showMonatswert) : base(rente, fileNameInfoBox, showMonatswert)
        {
        }

        public InfoBasisrenteHoechstBeitragELLEREL()
        {
            InitializeComponent();
        }

        protected override void fillGUI()
        {
            base.fillGUI();

            // The partner row is hidden after the base fill so that any visibility the base sets
            // is overridden, whichever constructor built the form.
            lblBasisrentePA.Visible = false;
            neBasisrentePA.Visible = false;
        }

        protected override void setLabelTexte()
        {
            base.setLabelTexte();
            
            // The VI row reads as a deduction of an existing basis pension contribution.
            lblBasisrenteVI.Text = "abzgl. Beitrag bereits bestehende Basisrente";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// Only repositions and resizes controls that the base form already creates. The maximum
        /// savings rows move to y 258 and 285, and the group shrinks to a height of 316, so that
        /// both buttons fit below it in the 395-pixel-high client area.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpHoechstbeitragBasisrente.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblMaxSparleistung
            // 
            this.lblMaxSparleistung.Location = new System.Drawing.Point(6, 258);
            // 
            // lblBasisrentePA
            // 
            this.lblBasisrentePA.Visible = false;
            // 
            // neMaxSparleistungJahr
            // 
            this.neMaxSparleistungJahr.Location = new System.Drawing.Point(561, 258);
            // 
            // neBasisrentePA
            // 
            this.neBasisrentePA.Visible = false;
            // 
            // panel3
            // 
            this.panel3.Location = new System.Drawing.Point(6, 247);
            // 
            // neMaxSparleistungMonat
            // 
            this.neMaxSparleistungMonat.Location = new System.Drawing.Point(561, 285);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 285);
            // 
            // grpHoechstbeitragBasisrente
            // 
            this.grpHoechstbeitragBasisrente.Size = new System.Drawing.Size(675, 316);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(434, 368);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(301, 363);
            // 
            // InfoBasisrenteHoechstBeitragELLEREL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(699, 395);
            this.Name = "InfoBasisrenteHoechstBeitragELLEREL";
            this.Text = "InfoBasisrenteHoechstBeitragELLEREL";
            this.grpHoechstbeitragBasisrente.ResumeLayout(false);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }
    }
}
