/*
 * Shows a dialog naming the fund portfolio type chosen in the current customer's scenario. The
 * constructor builds the controls, reads the scenario, then writes the portfolio type's display
 * text into a label. That replaces the placeholder text set at design time.
 */
using System.Windows.Forms;
using Common_Core.Util;
using EvnoTo.EBT.Model.SzenarioDaten;

using Common_UI.ApplicationImplementation.Base;
using Common_Base.Enums;
using EvnoTo.EBT.Model.Types;


namespace DrateMex.EBT.ApplicationFrames
{
    public class FondsInfoGIR : UIDetailmasken
    {
        private readonly EBTSzenario szenario;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblFondsportfolios;
        private Infragistics.Win.Misc.UltraLabel lblFondtyp;
        private Infragistics.Win.Misc.UltraLabel label2;

        public FondsInfoGIR()
		{
			this.InitializeComponent();
            // The cast throws InvalidCastException if the customer's scenario is not an
            // EBTSzenario.
            szenario = (EBTSzenario)this.Kunde.getSzenario();
            // Must run last, because it needs both the label created by InitializeComponent and
            // the scenario read above.
            this.fillGUI();
		}

        private void fillGUI()
        {
            FondtypGIR typGir = szenario.getVersorgungswegPRIDEREN().getFondtypGir();

            // Looks up the text paired with the enum value and overwrites the placeholder label
            // text.
            this.lblFondtyp.Text = EnumTextPairProvider.getEnumTextPair(typGir).getText();

        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FondsInfoGIR));
            this.lblFondtyp = new Infragistics.Win.Misc.UltraLabel();
            this.lblFondsportfolios = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(810, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(244, 13);
            this.lblTitel.Text = "Fondsportfolio GARANTIE INVESTMENT RENTE";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(673, 174);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(376, 174);
            this.btnOk.Text = "Schließen";
            // 
            // lblFondtyp
            // 
            this.lblFondtyp.Location = new System.Drawing.Point(335, 123);
            this.lblFondtyp.Name = "lblFondtyp";
            this.lblFondtyp.Size = new System.Drawing.Size(228, 22);
            this.lblFondtyp.TabIndex = 3;
            this.lblFondtyp.Tag = "labelWarningBold";
            this.lblFondtyp.Text = "GIR Portfolio 50 - Chance";
            // 
            // lblFondsportfolios
            // 
            this.lblFondsportfolios.Location = new System.Drawing.Point(12, 46);
            this.lblFondsportfolios.Name = "lblFondsportfolios";
            this.lblFondsportfolios.Size = new System.Drawing.Size(784, 71);
            this.lblFondsportfolios.TabIndex = 0;
            this.lblFondsportfolios.Text = resources.GetString("lblFondsportfolios.Text");
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 123);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(317, 22);
            this.label2.TabIndex = 32;
            this.label2.Text = "Aktuell vorbelegtes bzw. ausgewähltes Fondsportfolio:";
            // 
            // FondsInfoGIR
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.CancelButton = this.btnOk;
            this.ClientSize = new System.Drawing.Size(810, 203);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.lblFondtyp);
            this.Controls.Add(this.lblFondsportfolios);
            this.Name = "FondsInfoGIR";
            this.Text = "DetailFKP";
            this.Titel = "Fondsportfolio GARANTIE INVESTMENT RENTE";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblFondsportfolios, 0);
            this.Controls.SetChildIndex(this.lblFondtyp, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
