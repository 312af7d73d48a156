using Infragistics.Win.Misc;
using Common_UI.ButtonControls;
using Common_UI.CustomControls.Beitragserfassung;

namespace Tool_UI.FPR.CustomControls
{
	public partial class BasisrentenerfassungFPR
    {
        private System.ComponentModel.IContainer components;
        protected CalcButton btnOptionen;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel panel3;
        
        #region Windows Form Designer generated code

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
			this.btnOptionen = new Common_UI.ButtonControls.CalcButton();
			this.panel2 = new Infragistics.Win.Misc.UltraPanel();
			this.panel3 = new Infragistics.Win.Misc.UltraPanel();
			this.grpOptionen.SuspendLayout();
			this.pnlZahlungsdauer.SuspendLayout();
			this.pnlZahlungsDauerAbkuerzen.SuspendLayout();
			this.pnlDynamik.SuspendLayout();
			this.grpBeitrag.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.naHoechstBeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naGesamtErstesJahr)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.panel1.SuspendLayout();
			this.pnlProduktvariante.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvariante)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvorgabe)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).BeginInit();
			this.SuspendLayout();
			// 
			// lblProduktvariante
			// 
			this.lblProduktvariante.Size = new System.Drawing.Size(253, 23);
			// 
			// grpOptionen
			// 
			this.grpOptionen.Location = new System.Drawing.Point(0, 302);
			this.grpOptionen.Size = new System.Drawing.Size(391, 104);
			this.grpOptionen.Visible = false;
			// 
			// cbBeitragsZahlungsdauer
			// 
			this.cbBeitragsZahlungsdauer.Location = new System.Drawing.Point(262, 0);
			this.cbBeitragsZahlungsdauer.Size = new System.Drawing.Size(118, 21);
			// 
			// rdbBeitragsZahlungsdauerKuerzenNEIN
			// 
			this.rdbBeitragsZahlungsdauerKuerzenNEIN.Location = new System.Drawing.Point(327, 0);
			// 
			// rdbBeitragsZahlungsdauerKuerzenJA
			// 
			this.rdbBeitragsZahlungsdauerKuerzenJA.Location = new System.Drawing.Point(261, 0);
			// 
			// neBeitragsDynamik
			// 
			this.neBeitragsDynamik.Location = new System.Drawing.Point(262, 0);
			this.neBeitragsDynamik.Size = new System.Drawing.Size(118, 22);
			// 
			// grpBeitrag
			// 
			this.grpBeitrag.Controls.Add(this.panel3);
			this.grpBeitrag.Controls.Add(this.panel2);
			this.grpBeitrag.Size = new System.Drawing.Size(391, 215);
			this.grpBeitrag.Controls.SetChildIndex(this.panel2, 0);
			this.grpBeitrag.Controls.SetChildIndex(this.panel3, 0);
			// 
			// btnHoechstbeitrag
			// 
			this.btnHoechstbeitrag.Location = new System.Drawing.Point(233, 0);
			// 
			// naHoechstBeitrag
			// 
			this.naHoechstBeitrag.Location = new System.Drawing.Point(262, 0);
			this.naHoechstBeitrag.Size = new System.Drawing.Size(118, 22);
			// 
			// cbBeitragsvorgabe
			// 
			this.cbBeitragsvorgabe.Location = new System.Drawing.Point(262, 0);
			this.cbBeitragsvorgabe.Size = new System.Drawing.Size(118, 21);
			// 
			// label1
			// 
			this.label1.Size = new System.Drawing.Size(252, 22);
			// 
			// lblBeitragProMonat
			// 
			this.lblBeitragProMonat.Size = new System.Drawing.Size(253, 22);
			// 
			// neSparleistung
			// 
			this.neSparleistung.Location = new System.Drawing.Point(262, 0);
			this.neSparleistung.Size = new System.Drawing.Size(118, 22);
			// 
			// lblEinmalbeitrag
			// 
			this.lblEinmalbeitrag.Size = new System.Drawing.Size(253, 22);
			// 
			// neEinmalbeitrag
			// 
			this.neEinmalbeitrag.Location = new System.Drawing.Point(262, 0);
			this.neEinmalbeitrag.Size = new System.Drawing.Size(118, 22);
			// 
			// lblGesamtbeitrag
			// 
			this.lblGesamtbeitrag.Size = new System.Drawing.Size(253, 22);
			// 
			// naGesamtErstesJahr
			// 
			this.naGesamtErstesJahr.Location = new System.Drawing.Point(262, 0);
			this.naGesamtErstesJahr.Size = new System.Drawing.Size(118, 22);
			// 
			// btnVorsorgeaufwendungen
			// 
			this.btnVorsorgeaufwendungen.Location = new System.Drawing.Point(233, 0);
			// 
			// naSteuerErsparnis
			// 
			this.naSteuerErsparnis.Location = new System.Drawing.Point(262, 0);
			this.naSteuerErsparnis.Size = new System.Drawing.Size(118, 22);
			// 
			// lblNettobeitrag
			// 
			this.lblNettobeitrag.Size = new System.Drawing.Size(253, 22);
			// 
			// neNettobeitrag
			// 
			this.neNettobeitrag.Location = new System.Drawing.Point(262, 0);
			this.neNettobeitrag.Size = new System.Drawing.Size(118, 22);
			// 
			// groupBox1
			// 
			this.groupBox1.Size = new System.Drawing.Size(391, 79);
			// 
			// cbBeitragsvariante
			// 
			this.cbBeitragsvariante.Location = new System.Drawing.Point(263, 0);
			this.cbBeitragsvariante.Size = new System.Drawing.Size(118, 21);
			// 
			// cbProduktVariante
			// 
			this.cbProduktVariante.Location = new System.Drawing.Point(263, 0);
			this.cbProduktVariante.Size = new System.Drawing.Size(118, 21);
			// 
			// btnOptionen
			// 
			this.btnOptionen.BackColor = System.Drawing.Color.Blue;
			this.btnOptionen.ForeColor = System.Drawing.Color.Blue;
			this.btnOptionen.Location = new System.Drawing.Point(239, 157);
			this.btnOptionen.Margin = new System.Windows.Forms.Padding(0);
			this.btnOptionen.Name = "btnOptionen";
			this.btnOptionen.Size = new System.Drawing.Size(22, 22);
			this.btnOptionen.TabIndex = 7;
			this.btnOptionen.TabStop = false;
			this.btnOptionen.Tag = "calcButton";
			this.btnOptionen.Click += new System.EventHandler(this.btnOptionen_Click);
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.Black;
			this.panel2.Location = new System.Drawing.Point(12, 124);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(374, 1);
			this.panel2.TabIndex = 7;
			this.panel2.Tag = "ignore";
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.Color.Black;
			this.panel3.Location = new System.Drawing.Point(12, 181);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(374, 1);
			this.panel3.TabIndex = 8;
			this.panel3.Tag = "ignore";
			// 
			// BasisrentenerfassungFPR
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.btnOptionen);
			this.Name = "BasisrentenerfassungFPR";
			this.Size = new System.Drawing.Size(393, 410);
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.grpBeitrag, 0);
			this.Controls.SetChildIndex(this.grpOptionen, 0);
			this.Controls.SetChildIndex(this.btnOptionen, 0);
			this.grpOptionen.ResumeLayout(false);
			this.pnlZahlungsdauer.ResumeLayout(false);
			this.pnlZahlungsDauerAbkuerzen.ResumeLayout(false);
			this.pnlDynamik.ResumeLayout(false);
			this.grpBeitrag.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.naHoechstBeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naGesamtErstesJahr)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.pnlProduktvariante.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvariante)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvorgabe)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
