/*
 * Shows a read-only information dialog about the FENTATIA principle. The constructor builds the
 * layout, applies the shared key handling and visual style, then hands the product string to the
 * embedded fund-selection control. Its only visible button, "Schließen", closes the dialog with
 * Cancel.
 */
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;

namespace DrateMex.ApplicationFrames.INVEST
{
    public class FENTATIAInfo : UIDetailmasken
    {
        private System.ComponentModel.IContainer components = null;
        private DrateMex.CustomControls.INVEST.ctrlFENTATIAFondauswahl ctrlFENTATIAFondauswahl1;

        public FENTATIAInfo(String produkt1)
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            setVisualStyle();
            ctrlFENTATIAFondauswahl1.setData(produkt1);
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
            this.ctrlFENTATIAFondauswahl1 = new DrateMex.CustomControls.INVEST.ctrlFENTATIAFondauswahl();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(818, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(156, 13);
            this.lblTitel.Text = "Informationen zum FENTATIA-Prinzip";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(412, 573);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(339, 573);
            this.btnOk.Text = "Schließen";
            // 
            // ctrlFENTATIAFondauswahl1
            // 
            this.ctrlFENTATIAFondauswahl1.Location = new System.Drawing.Point(12, 38);
            this.ctrlFENTATIAFondauswahl1.Name = "ctrlFENTATIAFondauswahl1";
            this.ctrlFENTATIAFondauswahl1.Size = new System.Drawing.Size(798, 528);
            this.ctrlFENTATIAFondauswahl1.TabIndex = 32;
            // 
            // FENTATIAInfo
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.CancelButton = this.btnOk;
            this.ClientSize = new System.Drawing.Size(818, 610);
            this.Controls.Add(this.ctrlFENTATIAFondauswahl1);
            this.Name = "FENTATIAInfo";
            this.Text = "Anlegertyp bestimmen";
            this.Titel = "Informationen zum FENTATIA-Prinzip";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ctrlFENTATIAFondauswahl1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
