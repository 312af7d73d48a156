/*
 * Dialog that presets the contribution of every pension product in the current scenario's
 * recommendation. The user either enters a fixed monthly net amount or resets the products so that
 * the needed contribution follows from the target withdrawals. The amount field is shown only
 * while the net option is selected. On OK, data change on the scenario's customer is suspended
 * while each product is updated, and the values tagged VIPA.VPS are set only for a married
 * customer.
 */
using System;
using System.Windows.Forms;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.DRAMEVANCustom
{
    public class BeitragsvorgabeEcht : UIDetailmasken
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.RadioButton rbSparbeitragBedarfsdeckung;
        private System.Windows.Forms.RadioButton rbNettosparbeitrag;
        protected Common_UI.Components.Input.CurrencyInput neNettorbeitragVorgegeben;

        public BeitragsvorgabeEcht()
        {
            InitializeComponent();
            // Syncs visibility with the designer default, where the needs-based option is checked,
            // so the amount field starts hidden.
            this.neNettorbeitragVorgegeben.Visible = this.rbNettosparbeitrag.Checked;
            DialogResult = DialogResult.Cancel;
        }

        private void rbNettosparbeitrag_CheckedChanged(object sender, EventArgs e)
        {
            this.neNettorbeitragVorgegeben.Visible = this.rbNettosparbeitrag.Checked;
        }

        private void btnOk_Click(object sender, EventArgs e) {
            this.Cursor = Cursors.WaitCursor;
            // The cast throws InvalidCastException if the scenario is not a ZenveLin.
            ZenveLin avSzenario = (ZenveLin)Kunde.getSzenario();
            avSzenario.getKunde().SuspendDataChange();
            // The input is a monthly amount and is passed on as a yearly one: 100 becomes 1200.
            decimal nettoBeitrag = this.neNettorbeitragVorgegeben.Value * 12m;
            EmpfehlungRente empfehlung = avSzenario.getEmpfehlungRentenProdukte();
            foreach(VersorgungswegRente rentenprodukt in empfehlung.getRentenprodukteAsList()){
                // Net option: the product is flagged as changed by the user and gets the fixed net
                // amount with no single premium.
                if(this.rbNettosparbeitrag.Checked){
                    rentenprodukt.setBeitragDurchUserGeaendert(true);
                    rentenprodukt.setBeitragsvariante(Beitragsvariante.NETTOBEITRAGSVORGABE);
                    rentenprodukt.setEinmalBeitrag(VIPA.VP, 0m);
                    rentenprodukt.setBeitragsvorgabe(Beitragsvorgabe.ZUR_BELASTUNG_SPAREN);
                    rentenprodukt.setNettobeitrag(VIPA.VP, nettoBeitrag);
                    if (avSzenario.getKunde().isVerheiratet()){
                        rentenprodukt.setNettobeitrag(VIPA.VPS, nettoBeitrag);
                        rentenprodukt.setEinmalBeitrag(VIPA.VPS, 0m);
                    }
                }else{
                    // Needs-based option: the product is reset to no shortened payment period, no
                    // dynamics, the default fund share with the fund flag cleared, and a guarantee
                    // period of 5. The user-change flag is cleared at the end.
                    rentenprodukt.setBeitragsvariante(Beitragsvariante.NETTOBEITRAGSVORGABE);
                    rentenprodukt.setEinmalBeitrag(VIPA.VP, 0m);
                    rentenprodukt.setBeitragsvorgabe(Beitragsvorgabe.NACH_ZIELENTNAHMEN);
                    rentenprodukt.setBeitragsZahlungsdauerKuerzen(VIPA.VP, false);
                    rentenprodukt.setBeitragsDynamik(VIPA.VP, 0);
                    rentenprodukt.setAnteilFENTATIAFonds(rentenprodukt.getAnteilFENTATIAFondsDefault());
                    rentenprodukt.setFENTATIAFondsVorhanden(false);
                    rentenprodukt.setRentengarantiezeit(VIPA.VP, 5);
                    if (avSzenario.getKunde().isVerheiratet()){
                        rentenprodukt.setBeitragsZahlungsdauerKuerzen(VIPA.VPS, false);
                        rentenprodukt.setBeitragsDynamik(VIPA.VPS, 0);
                        rentenprodukt.setEinmalBeitrag(VIPA.VPS, 0);
                        rentenprodukt.setRentengarantiezeit(VIPA.VPS, 5);
                    }
                    rentenprodukt.setBeitragDurchUserGeaendert(false);
                }
            }
            // Data change is resumed only after every product has been set.
            avSzenario.getKunde().ResumeDataChange(true);
            // Only the needs-based case marks the recommendation for cleanup and as dirty.
            if(rbSparbeitragBedarfsdeckung.Checked){
                empfehlung.setNeedCleanup(true);
                empfehlung.setDirty(true);
            }
            this.Cursor = Cursors.Default;
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.label1 = new System.Windows.Forms.Label();
            this.rbSparbeitragBedarfsdeckung = new System.Windows.Forms.RadioButton();
            this.rbNettosparbeitrag = new System.Windows.Forms.RadioButton();
            this.neNettorbeitragVorgegeben = new Common_UI.Components.Input.CurrencyInput();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettorbeitragVorgegeben)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(431, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(148, 14);
            this.lblTitel.Text = "Sparbeitrag für alle Produkte";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(231, 163);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(105, 163);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 47);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(407, 33);
            this.label1.TabIndex = 32;
            this.label1.Text = "Beitrag für alle Produkte gemäß nachfolgender Auswahl vorbelegen:";
            // 
            // rbSparbeitragBedarfsdeckung
            // 
            this.rbSparbeitragBedarfsdeckung.Checked = true;
            this.rbSparbeitragBedarfsdeckung.Location = new System.Drawing.Point(67, 80);
            this.rbSparbeitragBedarfsdeckung.Name = "rbSparbeitragBedarfsdeckung";
            this.rbSparbeitragBedarfsdeckung.Size = new System.Drawing.Size(242, 22);
            this.rbSparbeitragBedarfsdeckung.TabIndex = 33;
            this.rbSparbeitragBedarfsdeckung.TabStop = true;
            this.rbSparbeitragBedarfsdeckung.Text = "nötiger Sparbeitrag zur Bedarfsdeckung";
            this.rbSparbeitragBedarfsdeckung.UseVisualStyleBackColor = true;
            // 
            // rbNettosparbeitrag
            // 
            this.rbNettosparbeitrag.Location = new System.Drawing.Point(67, 108);
            this.rbNettosparbeitrag.Name = "rbNettosparbeitrag";
            this.rbNettosparbeitrag.Size = new System.Drawing.Size(222, 22);
            this.rbNettosparbeitrag.TabIndex = 34;
            this.rbNettosparbeitrag.Text = "gewünschter mtl. Nettosparbeitrag";
            this.rbNettosparbeitrag.UseVisualStyleBackColor = true;
            this.rbNettosparbeitrag.CheckedChanged += new System.EventHandler(this.rbNettosparbeitrag_CheckedChanged);
            // 
            // neNettorbeitragVorgegeben
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neNettorbeitragVorgegeben.Appearance = appearance1;
            this.neNettorbeitragVorgegeben.AutoSize = false;
            this.neNettorbeitragVorgegeben.Location = new System.Drawing.Point(295, 108);
            this.neNettorbeitragVorgegeben.Name = "neNettorbeitragVorgegeben";
            this.neNettorbeitragVorgegeben.PromptChar = ' ';
            this.neNettorbeitragVorgegeben.Size = new System.Drawing.Size(100, 22);
            this.neNettorbeitragVorgegeben.TabIndex = 35;
            this.neNettorbeitragVorgegeben.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // BeitragsvorgabeEcht
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(431, 192);
            this.Controls.Add(this.neNettorbeitragVorgegeben);
            this.Controls.Add(this.rbNettosparbeitrag);
            this.Controls.Add(this.rbSparbeitragBedarfsdeckung);
            this.Controls.Add(this.label1);
            this.Name = "BeitragsvorgabeEcht";
            this.Text = "Sparbeitrag für alle Produkte";
            this.Titel = "Sparbeitrag für alle Produkte";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.rbSparbeitragBedarfsdeckung, 0);
            this.Controls.SetChildIndex(this.rbNettosparbeitrag, 0);
            this.Controls.SetChildIndex(this.neNettorbeitragVorgegeben, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettorbeitragVorgegeben)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
