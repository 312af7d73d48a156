/*
 * A Windows Forms panel that lays out five rows, each a product label with a Details button at the
 * same height. setData stores a term and a pension recommendation. A click reads the fund share
 * from one path of that recommendation and turns it into a whole percent. It then passes product
 * type, variant, percent and term to ObneVia.openVolatiumLink. The constructor builds the layout
 * first and then adds the button icons only when an application context is present.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_Core.Model.SzenarioDaten;
using DrateMex.Common;
using Common_Core.Util;
using Common_Base_Calc.Types.Enums;

namespace DrateMex.CustomControls
{
    /// <summary>
    /// Panel with one Details button per pension product; each button opens the volatility view for
    /// its product, using the fund share and term handed in through setData.
    /// </summary>
    public class PrintVolatium : UIBasisControl
    {
        public PrintVolatium()
        {
            // This must run before the image assignment below, because the buttons it reads are
            // only created here and would still be null otherwise.
            InitializeComponent();

            // The PDF icon is only loaded when an application context exists; without one, the
            // buttons are still built but show no image.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                // The chained assignment gives all five buttons the same image.
                btnGNR.Appearance.Image = btnGNBUK.Appearance.Image = btnGNBDV.Appearance.Image = btnGNBPZ.Appearance.Image = btnXRP.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
            }
        }

        /// <summary>
        /// Zero until setData runs; it is forwarded as the last argument of every link call.
        /// </summary>
        private int laufZeit;
        /// <summary>
        /// Read only at click time, so the fund share comes from whatever state the
        /// recommendation's paths report when the button is pressed.
        /// </summary>
        private EmpfehlungRente empfehlungRente;

        /// <summary>
        /// Must be called before any button is clicked, because every click handler dereferences
        /// empfehlungRente. The term is passed through unchanged.
        /// </summary>
        public void setData(int laufZeit1, EmpfehlungRente empfehlungRente)
        {
            // A later call replaces both values, and every following click uses the newer pair.
            this.laufZeit = laufZeit1;
            this.empfehlungRente = empfehlungRente;
        }

        private void btnGNR_Click(object sender, EventArgs e)
        {
            // The fund share is turned into a whole percent by truncating, not rounding. For
            // example, 0.657 * 100 = 65.7 becomes 65, and a share of 1 gives 100.
            ObneVia.openVolatiumLink(Rententyp.LV, ProduktVariante.SyraNor, (int)(empfehlungRente.getVersorgungsWegBasisrente().getAnteilFENTATIAFonds() * 100), laufZeit);
        }

        private void btnGNP_Click(object sender, EventArgs e)
        {
            ObneVia.openVolatiumLink(Rententyp.FLV, ProduktVariante.SyraNor, (int)(empfehlungRente.getVersorgungswegKlassischeRente().getAnteilFENTATIAFonds() * 100), laufZeit);
        }

        private void btnXRP_Click(object sender, EventArgs e)
        {
            // Reads the same path and fund share as btnGNP_Click; only the product variant
            // differs.
            ObneVia.openVolatiumLink(Rententyp.FLV, ProduktVariante.SofortRente, (int)(empfehlungRente.getVersorgungswegKlassischeRente().getAnteilFENTATIAFonds() * 100), laufZeit);
        }

        private void btnGNBDV_Click(object sender, EventArgs e)
        {
            // The three business rows differ only in the Rententyp and in which path of the
            // recommendation supplies the fund share.
            ObneVia.openVolatiumLink(Rententyp.BAV, ProduktVariante.SyraNor, (int)(empfehlungRente.getVersorgungsWegBetrieblicheAltersVorsorge().getAnteilFENTATIAFonds() * 100), laufZeit);
        }

        private void btnGNBUK_Click(object sender, EventArgs e)
        {
            // The share is truncated the same way as in btnGNR_Click, and the value is not clamped
            // here before it is passed on.
            ObneVia.openVolatiumLink(Rententyp.BU, ProduktVariante.SyraNor, (int)(empfehlungRente.getVersorgungsWegBAVUnterstuetzungskasse().getAnteilFENTATIAFonds() * 100), laufZeit);
        }

        private void btnGNBPZ_Click(object sender, EventArgs e)
        {
            ObneVia.openVolatiumLink(Rententyp.BD, ProduktVariante.SyraNor, (int)(empfehlungRente.getVersorgungsWegBAVDirektzusage().getAnteilFENTATIAFonds() * 100), laufZeit);
        }
        #region Component Designer generated code
        /// <summary>
        /// Only touched in Dispose, which skips it while it is null.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// The rows pair by vertical position: btnGNR with label1 at y 20, btnXRP with label3 at
        /// 61, btnGNBDV with label4 at 101, btnGNBUK with label5 at 141 and btnGNBPZ with label6 at
        /// 181.
        /// </summary>
        private Infragistics.Win.Misc.UltraButton btnGNR;
        private Infragistics.Win.Misc.UltraButton btnGNBPZ;
        private Infragistics.Win.Misc.UltraButton btnGNBUK;
        private Infragistics.Win.Misc.UltraButton btnGNBDV;
        private Infragistics.Win.Misc.UltraButton btnXRP;
        /// <summary>
        /// The labels only show product names and have no event handlers.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The container is disposed only on an explicit Dispose call, where disposing is true,
            // and never from a finalizer path.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The base call runs in both cases so the base control can release its own resources.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.btnGNR = new Infragistics.Win.Misc.UltraButton();
            this.btnGNBPZ = new Infragistics.Win.Misc.UltraButton();
            this.btnGNBUK = new Infragistics.Win.Misc.UltraButton();
            this.btnGNBDV = new Infragistics.Win.Misc.UltraButton();
            this.btnXRP = new Infragistics.Win.Misc.UltraButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.SuspendLayout();
            // 
            // btnGNR
            // 
            this.btnGNR.BackColorInternal = System.Drawing.Color.White;
            this.btnGNR.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonFullSubItem;
            this.btnGNR.Location = new System.Drawing.Point(280, 20);
            this.btnGNR.Name = "btnGNR";
            this.btnGNR.Size = new System.Drawing.Size(101, 25);
            this.btnGNR.TabIndex = 37;
            this.btnGNR.TabStop = false;
            this.btnGNR.Tag = "buttonDefault";
            this.btnGNR.Text = "Details";
            this.btnGNR.Click += new System.EventHandler(this.btnGNR_Click);
            // 
            // btnGNBPZ
            // 
            this.btnGNBPZ.BackColorInternal = System.Drawing.Color.White;
            this.btnGNBPZ.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonFullSubItem;
            this.btnGNBPZ.Location = new System.Drawing.Point(280, 181);
            this.btnGNBPZ.Name = "btnGNBPZ";
            this.btnGNBPZ.Size = new System.Drawing.Size(101, 25);
            this.btnGNBPZ.TabIndex = 38;
            this.btnGNBPZ.TabStop = false;
            this.btnGNBPZ.Tag = "buttonDefault";
            this.btnGNBPZ.Text = "Details";
            this.btnGNBPZ.Click += new System.EventHandler(this.btnGNBPZ_Click);
            // 
            // btnGNBUK
            // 
            this.btnGNBUK.BackColorInternal = System.Drawing.Color.White;
            this.btnGNBUK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonFullSubItem;
            this.btnGNBUK.Location = new System.Drawing.Point(280, 141);
            this.btnGNBUK.Name = "btnGNBUK";
            this.btnGNBUK.Size = new System.Drawing.Size(101, 25);
            this.btnGNBUK.TabIndex = 39;
            this.btnGNBUK.TabStop = false;
            this.btnGNBUK.Tag = "buttonDefault";
            this.btnGNBUK.Text = "Details";
            this.btnGNBUK.Click += new System.EventHandler(this.btnGNBUK_Click);
            // 
            // btnGNBDV
            // 
            this.btnGNBDV.BackColorInternal = System.Drawing.Color.White;
            this.btnGNBDV.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonFullSubItem;
            this.btnGNBDV.Location = new System.Drawing.Point(280, 101);
            this.btnGNBDV.Name = "btnGNBDV";
            this.btnGNBDV.Size = new System.Drawing.Size(101, 25);
            this.btnGNBDV.TabIndex = 40;
            this.btnGNBDV.TabStop = false;
            this.btnGNBDV.Tag = "buttonDefault";
            this.btnGNBDV.Text = "Details";
            this.btnGNBDV.Click += new System.EventHandler(this.btnGNBDV_Click);
            // 
            // btnXRP
            // 
            this.btnXRP.BackColorInternal = System.Drawing.Color.White;
            this.btnXRP.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonFullSubItem;
            this.btnXRP.Location = new System.Drawing.Point(280, 61);
            this.btnXRP.Name = "btnXRP";
            this.btnXRP.Size = new System.Drawing.Size(101, 25);
            this.btnXRP.TabIndex = 41;
            this.btnXRP.TabStop = false;
            this.btnXRP.Tag = "buttonDefault";
            this.btnXRP.Text = "Details";
            this.btnXRP.Click += new System.EventHandler(this.btnXRP_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(16, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(219, 25);
            this.label1.TabIndex = 43;
            this.label1.Text = "GENERATION basic plus";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(16, 61);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(219, 25);
            this.label3.TabIndex = 45;
            this.label3.Text = "GENERATION private plus";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(16, 101);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(219, 25);
            this.label4.TabIndex = 46;
            this.label4.Text = "GENERATION business DV";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(16, 141);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(219, 25);
            this.label5.TabIndex = 47;
            this.label5.Text = "GENERATION business UK";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(16, 181);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(219, 25);
            this.label6.TabIndex = 48;
            this.label6.Text = "GENERATION business PZ";
            // 
            // PrintVolatium
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.btnXRP);
            this.Controls.Add(this.btnGNBDV);
            this.Controls.Add(this.btnGNBUK);
            this.Controls.Add(this.btnGNBPZ);
            this.Controls.Add(this.btnGNR);
            this.Name = "PrintVolatium";
            this.Size = new System.Drawing.Size(765, 523);
            this.ResumeLayout(false);

        }
		#endregion Component Designer generated code
	}
}
