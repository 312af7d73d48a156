/*
 * Builds a read-only summary of work-capacity cover for the customer's current scenario, split
 * into three columns. The constructor lays out the controls, takes the scenario from the base
 * class's Kunde, stores three yearly pension figures and then calls fillGUI once. fillGUI turns
 * the pensions into monthly amounts, picks which one each column shows and hands off to setBUS,
 * setGFV and setEU. Each of these reads desired cover, existing and newly arranged cover and a gap
 * from the scenario, then writes them into its own column's controls and sets that column's rating
 * colour. The two button handlers only close the dialog with a result.
 */
using Infragistics.Win.Misc;using System;using System.Collections.Generic;using System.ComponentModel;using System.Data;using System.Drawing;using System.Text;using System.Windows.Forms;using EvnoTo.BIO;using EvnoTo.BIO.Model;using EvnoTo.BIO.Model.SzenarioDaten;using EvnoTo.BIO.Types.Enum;using DrateMex.BIO.CustomControls;using Common_UI.Components.Input;
namespace DrateMex.BIO.ApplicationFrames {
    
    /// <summary>
    /// Read-only dialog with three columns (BUS, GFV, EU). Each column shows the desired monthly
    /// cover, the amounts subtracted from it, the resulting gap and a colour rating. All values are
    /// filled once in the constructor, and nothing on the form writes back to the scenario.
    /// </summary>
    public class UebersichtArbeitskraftabsicherung : Common_UI.ApplicationImplementation.Base.UIDetailmasken {
        
        /// <summary>
        /// Yearly partial-BU pension. Like the two fields below, it is kept undivided because the
        /// gap methods in setBUS, setGFV and setEU receive the yearly figures. Only the displayed
        /// statutory row is divided by 12.
        /// </summary>
        private readonly decimal rentenhoeheteilweiseBU;
        
        private readonly EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario szenario;
        
        private readonly decimal teilweiseErwerbsminderungsrente;
        
        private readonly decimal volleErwerbsminderungsrente;
        
        /// <summary>
        /// Value controls follow the pattern ne&lt;column&gt;_&lt;row&gt;, so
        /// neBUS_BestGFV_Vorsorge is the GFV cover row of the BUS column. The BUS column has no EU
        /// cover row; only the GFV and EU columns show all three private cover rows.
        /// </summary>
        private global::Common_UI.Components.Input.CurrencyInput neBUS_BestGFV_Vorsorge;
        
        private global::Common_UI.Components.Input.CurrencyInput neEU_BestGFV_Vorsorge;
        
        private global::Infragistics.Win.Misc.UltraLabel label5;
        
        private global::Common_UI.Components.Input.CurrencyInput neBUS_BestBUS_Vorsorge;
        
        private global::Common_UI.Components.Input.CurrencyInput neBUS_VersLuecke;
        
        private global::Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherungEU;
        
        private global::Common_UI.Components.Input.CurrencyInput neEU_GesetzlErwerbsminRente;
        
        private global::Common_UI.Components.Input.CurrencyInput neEU_BestBUS_Vorsorge;
        
        private global::Common_UI.Components.Input.CurrencyInput neEU_VersLuecke;
        
        private global::Common_UI.Components.Input.CurrencyInput neEU_BestEU_Vorsorge;
        
        private global::Common_UI.Components.Input.CurrencyInput neBUS_GesetzlErwerbsminRente;
        
        private global::Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherungBUS;
        
        private global::Infragistics.Win.Misc.UltraLabel label12;
        
        private global::Common_UI.Components.Input.CurrencyInput neGFV_BestGFV_Vorsorge;
        
        private global::Infragistics.Win.Misc.UltraLabel neBUBestGrund;
        
        private global::Infragistics.Win.Misc.UltraLabel label2;
        
        private global::Infragistics.Win.Misc.UltraPanel pnlLinie;
        
        private global::Infragistics.Win.Misc.UltraPanel panel1;
        
        private global::Infragistics.Win.Misc.UltraPanel panel3;
        
        private global::Infragistics.Win.Misc.UltraLabel label9;
        
        private global::Common_UI.Components.Input.CurrencyInput neGFV_VersLuecke;
        
        private global::Infragistics.Win.Misc.UltraLabel label3;
        
        private global::Infragistics.Win.Misc.UltraLabel label4;
        
        private global::Common_UI.Components.Input.CurrencyInput neGFV_BestBUS_Vorsorge;
        
        private global::Common_UI.Components.Input.CurrencyInput neGFV_BestEU_Vorsorge;
        
        private global::Common_UI.Components.Input.CurrencyInput neGFV_GesetzlErwerbsminRente;
        
        private global::Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherungGFV;
        
        private global::Infragistics.Win.Misc.UltraLabel label6;
        
        private global::Infragistics.Win.Misc.UltraLabel lblNettoeinkommen;
        
        private global::Infragistics.Win.Misc.UltraLabel lblRente;
        
        /// <summary>
        /// One rating indicator per column, set only through setLegendenFarbe in the set methods.
        /// </summary>
        private VorsorgeFarbe vfBUS;
        
        private VorsorgeFarbe vfGFV;

        private VorsorgeFarbe vfEU;
        
        private global::Infragistics.Win.Misc.UltraLabel label1;
        
        protected global::Infragistics.Win.Misc.UltraLabel ultraLabel1;
        
        /// <summary>
        /// The three pension amounts are taken as yearly figures, because fillGUI divides each of
        /// them by 12 before showing it.
        /// </summary>
        public UebersichtArbeitskraftabsicherung(decimal volleErwerbsminderungsrente1, decimal teilweiseErwerbsminderungsrente1, decimal rentenhoeheteilweiseBU1) {
            // InitializeComponent must run before fillGUI, which writes straight into the controls
            // it creates.
            this.InitializeComponent();
            this.setVisualStyle();
            // The scenario is read once here and kept for the dialog's lifetime. fillGUI depends
            // on it, so it has to be assigned first.
            this.szenario = ((EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario)(this.Kunde.getSzenario()));
            this.volleErwerbsminderungsrente = volleErwerbsminderungsrente1;
            this.teilweiseErwerbsminderungsrente = teilweiseErwerbsminderungsrente1;
            this.rentenhoeheteilweiseBU = rentenhoeheteilweiseBU1;
            this.fillGUI();
        }
        
        private void fillGUI() {
            // The designer text of lblRente holds a {0} placeholder for the kind of reduced
            // earning capacity. After this call the placeholder is gone, so running fillGUI a
            // second time would leave the label unchanged.
            this.lblRente.Text = string.Format(this.lblRente.Text, this.szenario.getArbeitskraftabsicherung().getErwerbsminderungsArt());
            // Monthly statutory amount for the BUS column.
            decimal gesetzlErwerbsminRente;
            // Monthly statutory amount shared by the GFV and EU columns, assigned in one of the
            // two branches below.
            decimal gesetzlErwerbsminRente1;
            // The BUS column always uses the partial-BU amount, whatever kind is selected. For
            // example, 14400 a year gives 1200 a month.
            gesetzlErwerbsminRente = (this.rentenhoeheteilweiseBU / 12M);
            // Only the GFV and EU columns follow the selected kind: the full pension if it is
            // Volle_Erwerbsminderungsrente, the partial one otherwise.
            if ((this.szenario.getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.volle)) {
                gesetzlErwerbsminRente1 = (this.volleErwerbsminderungsrente / 12M);
            }
            else {
                // For example, a partial pension of 9000 a year shows as 750 a month. Decimal
                // division keeps fractions, so 9100 a year gives 758.33….
                gesetzlErwerbsminRente1 = (this.teilweiseErwerbsminderungsrente / 12M);
            }
            // The three set methods write disjoint sets of controls and only read the scenario, so
            // their order does not change the result.
            this.setBUS(gesetzlErwerbsminRente);
            // The GFV column subtracts the statutory pension only when this setting is on.
            // Otherwise it shows 0, although the desired cover is still shown in full.
            if (this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsminderungsrente) {
                this.setGFV(gesetzlErwerbsminRente1);
            }
            else {
                // The 0 only changes the displayed statutory row. setGFV's gap call does not use
                // its parameter, so this branch leaves the GFV gap unaffected.
                this.setGFV(0);
            }
            this.setEU(gesetzlErwerbsminRente1);
        }
        
        /// <summary>
        /// Fills the BUS column: the statutory pension passed in, plus existing and newly arranged
        /// private cover.
        /// </summary>
        private void setBUS(decimal gesetzlErwerbsminRente) {
            // The same desired-cover figure is written to all three columns, and each column reads
            // it from the scenario separately.
            this.neGewuenschteArbeitskraftabsicherungBUS.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            this.neBUS_GesetzlErwerbsminRente.Value = gesetzlErwerbsminRente;
            // Each "Best…" field is existing cover plus the newly arranged sum, so the dialog
            // shows cover after the advice has been put into effect.
            this.neBUS_BestBUS_Vorsorge.Value = (this.szenario.getBUS().getBestehendeAbsicherung() + this.szenario.getBUS().getUmgesetzteVersicherungssumme());
            // Newly arranged GFV cover counts toward the BUS column only when Bu_GFV is set.
            // Without it, only the existing GFV cover is shown here.
            if (this.szenario.getArbeitskraftabsicherungEinstellungen().Bu_GFV) {
                // Mixes two parts of the scenario: the existing GFV cover held on the BUS part
                // plus the sum newly arranged on the GFV part. For example, 300 + 200 shows 500.
                this.neBUS_BestGFV_Vorsorge.Value = (this.szenario.getBUS().getBestehendeAbsicherungGFV() + this.szenario.getGFV().getUmgesetzteVersicherungssumme());
            }
            else {
                this.neBUS_BestGFV_Vorsorge.Value = this.szenario.getBUS().getBestehendeAbsicherungGFV();
            }
            // The gap itself comes from the scenario model rather than from the fields above. The
            // displayed rows and the gap therefore only agree as far as that model applies the
            // same settings.
            this.neBUS_VersLuecke.Value = this.szenario.getBUS().getAbsicherungslueckeNachUmsetzungCL(this.volleErwerbsminderungsrente, this.teilweiseErwerbsminderungsrente, this.rentenhoeheteilweiseBU);
            // Each column reads its rating from a fixed entry of the same list (BUS 3, GFV 2, EU
            // 7). These indices must stay in step with how that list is built.
            this.vfBUS.setLegendenFarbe((this.szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(3)));
        }
        
        /// <summary>
        /// Fills the GFV column. BU and EU cover is subtracted only when the matching VerlustGFV_
        /// setting is on, and is shown as 0 otherwise.
        /// </summary>
        private void setGFV(decimal gesetzlErwerbsminRente) {
            this.neGewuenschteArbeitskraftabsicherungGFV.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            this.neGFV_GesetzlErwerbsminRente.Value = gesetzlErwerbsminRente;
            // Here the BU row pairs the GFV part's existing BU cover with the BUS part's newly
            // arranged sum. The other two columns read existing BU cover from the BUS part
            // instead.
            if (this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Berufsunfaehigkeitsrente) {
                this.neGFV_BestBUS_Vorsorge.Value = (this.szenario.getGFV().getBestehendeAbsicherungBU() + this.szenario.getBUS().getUmgesetzteVersicherungssumme());
            }
            else {
                this.neGFV_BestBUS_Vorsorge.Value = 0M;
            }
            // The column's own cover row is always shown, and no setting switches it off.
            this.neGFV_BestGFV_Vorsorge.Value = (this.szenario.getGFV().getBestehendeAbsicherung() + this.szenario.getGFV().getUmgesetzteVersicherungssumme());
            if (this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsunfaehigkeitsrente) {
                // The newly arranged EU sum comes from getUmsetzungEu, the same source setEU uses
                // for its own EU row.
                this.neGFV_BestEU_Vorsorge.Value = (this.szenario.getGFV().getBestehendeAbsicherungEU() + this.szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme());
            }
            else {
                this.neGFV_BestEU_Vorsorge.Value = 0M;
            }
            // Passes all three yearly figures, as the BUS gap does, and does not use
            // gesetzlErwerbsminRente.
            this.neGFV_VersLuecke.Value = this.szenario.getGFV().getAbsicherungslueckeNachUmsetzungCL(this.volleErwerbsminderungsrente, this.teilweiseErwerbsminderungsrente, this.rentenhoeheteilweiseBU);
            this.vfGFV.setLegendenFarbe((this.szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(2)));
        }
        
        /// <summary>
        /// Fills the EU column. GFV cover counts only when Ewb_GFV is set.
        /// </summary>
        private void setEU(decimal gesetzlErwerbsminRente) {
            this.neGewuenschteArbeitskraftabsicherungEU.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            this.neEU_GesetzlErwerbsminRente.Value = gesetzlErwerbsminRente;
            // Always filled, and equal to the BUS column's own BU row, because both add the same
            // two BUS values without checking any setting.
            this.neEU_BestBUS_Vorsorge.Value = (this.szenario.getBUS().getBestehendeAbsicherung() + this.szenario.getBUS().getUmgesetzteVersicherungssumme());
            if (this.szenario.getArbeitskraftabsicherungEinstellungen().Ewb_GFV) {
                // Existing GFV cover is read here from the scenario's Erwerbsunfaehigkeit part,
                // not from the GFV part.
                this.neEU_BestGFV_Vorsorge.Value = (this.szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGFV() + this.szenario.getGFV().getUmgesetzteVersicherungssumme());
            }
            else {
                this.neEU_BestGFV_Vorsorge.Value = 0M;
            }
            // The column's own row is always filled: existing cover from the Erwerbsunfaehigkeit
            // part plus the newly arranged sum from getUmsetzungEu.
            this.neEU_BestEU_Vorsorge.Value = (this.szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherung() + this.szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme());
            // Unlike the BUS and GFV gaps, the EU gap is computed without the partial-BU amount.
            this.neEU_VersLuecke.Value = this.szenario.getErwerbsunfaehigkeit().getAbsicherungslueckeNachUmsetzungCL(this.volleErwerbsminderungsrente, this.teilweiseErwerbsminderungsrente);
            // Index 7 of the rating list, tied to this column in the way described in setBUS.
            this.vfEU.setLegendenFarbe((this.szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(7)));
        }
        
        /// <summary>
        /// Sets DialogResult to OK before Close, so a caller showing the dialog modally reads OK.
        /// Nothing is saved, because every value input on the form is read-only.
        /// </summary>
        private void btnOk_Click(object sender, System.EventArgs e) {
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        
        /// <summary>
        /// Works like btnOk_Click but reports Cancel. Since the form writes nothing back, the two
        /// results differ only in what the caller sees.
        /// </summary>
        private void btnAbbrechen_Click(object sender, System.EventArgs e) {
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }
        /// <summary>
        /// Creates and places the controls. Row labels sit at x 21, and the value columns at x 443
        /// (BUS), 574 (GFV) and 705 (EU). The rows hold desired cover, statutory pension, and BU,
        /// GFV and EU cover. A separator lies at y 219, and the gap row is at y 226 with a 16×16
        /// rating box left of each gap. Every value input is ReadOnly with TabStop off. lblRente
        /// receives the {0} template that fillGUI formats, and both button handlers are attached
        /// here.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.neBUS_BestGFV_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_BestGFV_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neBUS_BestBUS_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neBUS_VersLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteArbeitskraftabsicherungEU = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_GesetzlErwerbsminRente = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_BestBUS_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_VersLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_BestEU_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neBUS_GesetzlErwerbsminRente = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteArbeitskraftabsicherungBUS = new Common_UI.Components.Input.CurrencyInput();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.neGFV_BestGFV_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neBUBestGrund = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlLinie = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neGFV_VersLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neGFV_BestBUS_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neGFV_BestEU_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neGFV_GesetzlErwerbsminRente = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteArbeitskraftabsicherungGFV = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.lblNettoeinkommen = new Infragistics.Win.Misc.UltraLabel();
            this.lblRente = new Infragistics.Win.Misc.UltraLabel();
            this.vfBUS = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.vfGFV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.vfEU = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestGFV_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestGFV_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestBUS_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_VersLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_GesetzlErwerbsminRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestBUS_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_VersLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestEU_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_GesetzlErwerbsminRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungBUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestGFV_Vorsorge)).BeginInit();
            this.pnlLinie.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_VersLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestBUS_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestEU_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_GesetzlErwerbsminRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungGFV)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(829, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(193, 14);
            this.lblTitel.Text = "Übersicht zur Arbeitskraftabsicherung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(443, 285);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            ((Infragistics.Win.Misc.UltraButtonBase)(this.btnOk)).DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnOk.Location = new System.Drawing.Point(301, 285);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // neBUS_BestGFV_Vorsorge
            // 
            appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBUS_BestGFV_Vorsorge.Appearance = appearance;
            this.neBUS_BestGFV_Vorsorge.AutoSize = false;
            this.neBUS_BestGFV_Vorsorge.Location = new System.Drawing.Point(443, 168);
            this.neBUS_BestGFV_Vorsorge.Name = "neBUS_BestGFV_Vorsorge";
            this.neBUS_BestGFV_Vorsorge.PromptChar = ' ';
            this.neBUS_BestGFV_Vorsorge.ReadOnly = true;
            this.neBUS_BestGFV_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neBUS_BestGFV_Vorsorge.TabIndex = 428;
            this.neBUS_BestGFV_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBUS_BestGFV_Vorsorge.TabStop = false;
            // 
            // neEU_BestGFV_Vorsorge
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEU_BestGFV_Vorsorge.Appearance = appearance2;
            this.neEU_BestGFV_Vorsorge.AutoSize = false;
            this.neEU_BestGFV_Vorsorge.Location = new System.Drawing.Point(705, 168);
            this.neEU_BestGFV_Vorsorge.Name = "neEU_BestGFV_Vorsorge";
            this.neEU_BestGFV_Vorsorge.PromptChar = ' ';
            this.neEU_BestGFV_Vorsorge.ReadOnly = true;
            this.neEU_BestGFV_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neEU_BestGFV_Vorsorge.TabIndex = 430;
            this.neEU_BestGFV_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neEU_BestGFV_Vorsorge.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(705, 44);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(98, 35);
            this.label5.TabIndex = 435;
            this.label5.Text = "teilweise / voll erwerbsunfähig";
            // 
            // neBUS_BestBUS_Vorsorge
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBUS_BestBUS_Vorsorge.Appearance = appearance3;
            this.neBUS_BestBUS_Vorsorge.AutoSize = false;
            this.neBUS_BestBUS_Vorsorge.Location = new System.Drawing.Point(443, 142);
            this.neBUS_BestBUS_Vorsorge.Name = "neBUS_BestBUS_Vorsorge";
            this.neBUS_BestBUS_Vorsorge.PromptChar = ' ';
            this.neBUS_BestBUS_Vorsorge.ReadOnly = true;
            this.neBUS_BestBUS_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neBUS_BestBUS_Vorsorge.TabIndex = 425;
            this.neBUS_BestBUS_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBUS_BestBUS_Vorsorge.TabStop = false;
            // 
            // neBUS_VersLuecke
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBUS_VersLuecke.Appearance = appearance4;
            this.neBUS_VersLuecke.AutoSize = false;
            this.neBUS_VersLuecke.Location = new System.Drawing.Point(443, 226);
            this.neBUS_VersLuecke.Name = "neBUS_VersLuecke";
            this.neBUS_VersLuecke.PromptChar = ' ';
            this.neBUS_VersLuecke.ReadOnly = true;
            this.neBUS_VersLuecke.Size = new System.Drawing.Size(98, 22);
            this.neBUS_VersLuecke.TabIndex = 445;
            this.neBUS_VersLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBUS_VersLuecke.TabStop = false;
            // 
            // neGewuenschteArbeitskraftabsicherungEU
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGewuenschteArbeitskraftabsicherungEU.Appearance = appearance5;
            this.neGewuenschteArbeitskraftabsicherungEU.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherungEU.Location = new System.Drawing.Point(705, 85);
            this.neGewuenschteArbeitskraftabsicherungEU.Name = "neGewuenschteArbeitskraftabsicherungEU";
            this.neGewuenschteArbeitskraftabsicherungEU.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherungEU.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherungEU.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherungEU.TabIndex = 422;
            this.neGewuenschteArbeitskraftabsicherungEU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGewuenschteArbeitskraftabsicherungEU.TabStop = false;
            // 
            // neEU_GesetzlErwerbsminRente
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEU_GesetzlErwerbsminRente.Appearance = appearance6;
            this.neEU_GesetzlErwerbsminRente.AutoSize = false;
            this.neEU_GesetzlErwerbsminRente.Location = new System.Drawing.Point(705, 114);
            this.neEU_GesetzlErwerbsminRente.Name = "neEU_GesetzlErwerbsminRente";
            this.neEU_GesetzlErwerbsminRente.PromptChar = ' ';
            this.neEU_GesetzlErwerbsminRente.ReadOnly = true;
            this.neEU_GesetzlErwerbsminRente.Size = new System.Drawing.Size(98, 22);
            this.neEU_GesetzlErwerbsminRente.TabIndex = 450;
            this.neEU_GesetzlErwerbsminRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neEU_GesetzlErwerbsminRente.TabStop = false;
            // 
            // neEU_BestBUS_Vorsorge
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEU_BestBUS_Vorsorge.Appearance = appearance7;
            this.neEU_BestBUS_Vorsorge.AutoSize = false;
            this.neEU_BestBUS_Vorsorge.Location = new System.Drawing.Point(705, 142);
            this.neEU_BestBUS_Vorsorge.Name = "neEU_BestBUS_Vorsorge";
            this.neEU_BestBUS_Vorsorge.PromptChar = ' ';
            this.neEU_BestBUS_Vorsorge.ReadOnly = true;
            this.neEU_BestBUS_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neEU_BestBUS_Vorsorge.TabIndex = 427;
            this.neEU_BestBUS_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neEU_BestBUS_Vorsorge.TabStop = false;
            // 
            // neEU_VersLuecke
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEU_VersLuecke.Appearance = appearance8;
            this.neEU_VersLuecke.AutoSize = false;
            this.neEU_VersLuecke.Location = new System.Drawing.Point(705, 226);
            this.neEU_VersLuecke.Name = "neEU_VersLuecke";
            this.neEU_VersLuecke.PromptChar = ' ';
            this.neEU_VersLuecke.ReadOnly = true;
            this.neEU_VersLuecke.Size = new System.Drawing.Size(98, 22);
            this.neEU_VersLuecke.TabIndex = 453;
            this.neEU_VersLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neEU_VersLuecke.TabStop = false;
            // 
            // neEU_BestEU_Vorsorge
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEU_BestEU_Vorsorge.Appearance = appearance9;
            this.neEU_BestEU_Vorsorge.AutoSize = false;
            this.neEU_BestEU_Vorsorge.Location = new System.Drawing.Point(705, 193);
            this.neEU_BestEU_Vorsorge.Name = "neEU_BestEU_Vorsorge";
            this.neEU_BestEU_Vorsorge.PromptChar = ' ';
            this.neEU_BestEU_Vorsorge.ReadOnly = true;
            this.neEU_BestEU_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neEU_BestEU_Vorsorge.TabIndex = 432;
            this.neEU_BestEU_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neEU_BestEU_Vorsorge.TabStop = false;
            // 
            // neBUS_GesetzlErwerbsminRente
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBUS_GesetzlErwerbsminRente.Appearance = appearance10;
            this.neBUS_GesetzlErwerbsminRente.AutoSize = false;
            this.neBUS_GesetzlErwerbsminRente.Location = new System.Drawing.Point(443, 115);
            this.neBUS_GesetzlErwerbsminRente.Name = "neBUS_GesetzlErwerbsminRente";
            this.neBUS_GesetzlErwerbsminRente.PromptChar = ' ';
            this.neBUS_GesetzlErwerbsminRente.ReadOnly = true;
            this.neBUS_GesetzlErwerbsminRente.Size = new System.Drawing.Size(98, 22);
            this.neBUS_GesetzlErwerbsminRente.TabIndex = 441;
            this.neBUS_GesetzlErwerbsminRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBUS_GesetzlErwerbsminRente.TabStop = false;
            // 
            // neGewuenschteArbeitskraftabsicherungBUS
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGewuenschteArbeitskraftabsicherungBUS.Appearance = appearance11;
            this.neGewuenschteArbeitskraftabsicherungBUS.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherungBUS.Location = new System.Drawing.Point(443, 87);
            this.neGewuenschteArbeitskraftabsicherungBUS.Name = "neGewuenschteArbeitskraftabsicherungBUS";
            this.neGewuenschteArbeitskraftabsicherungBUS.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherungBUS.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherungBUS.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherungBUS.TabIndex = 421;
            this.neGewuenschteArbeitskraftabsicherungBUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGewuenschteArbeitskraftabsicherungBUS.TabStop = false;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(443, 44);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(98, 35);
            this.label12.TabIndex = 433;
            this.label12.Text = "berufsunfähig";
            // 
            // neGFV_BestGFV_Vorsorge
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGFV_BestGFV_Vorsorge.Appearance = appearance12;
            this.neGFV_BestGFV_Vorsorge.AutoSize = false;
            this.neGFV_BestGFV_Vorsorge.Location = new System.Drawing.Point(574, 167);
            this.neGFV_BestGFV_Vorsorge.Name = "neGFV_BestGFV_Vorsorge";
            this.neGFV_BestGFV_Vorsorge.PromptChar = ' ';
            this.neGFV_BestGFV_Vorsorge.ReadOnly = true;
            this.neGFV_BestGFV_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neGFV_BestGFV_Vorsorge.TabIndex = 429;
            this.neGFV_BestGFV_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGFV_BestGFV_Vorsorge.TabStop = false;
            // 
            // neBUBestGrund
            // 
            this.neBUBestGrund.Location = new System.Drawing.Point(21, 189);
            this.neBUBestGrund.Name = "neBUBestGrund";
            this.neBUBestGrund.Size = new System.Drawing.Size(387, 22);
            this.neBUBestGrund.TabIndex = 451;
            this.neBUBestGrund.Text = "abzgl. private Erwerbsunfähigkeitsrente p.M.";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(21, 140);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(387, 22);
            this.label2.TabIndex = 440;
            this.label2.Text = "abzgl. private Berufsunfähigkeitsrente p.M. ";
            // 
            // pnlLinie
            // 
            this.pnlLinie.BackColorInternal = System.Drawing.Color.Black;
            this.pnlLinie.Location = new System.Drawing.Point(24, 219);
            this.pnlLinie.Name = "pnlLinie";
            this.pnlLinie.Size = new System.Drawing.Size(775, 1);
            this.pnlLinie.TabIndex = 447;
            this.pnlLinie.Tag = "ignore";
            // 
            // panel1
            // 
            this.panel1.BackColorInternal = System.Drawing.Color.Black;
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.panel3);
            this.panel1.ClientArea.Controls.Add(this.label9);
            this.panel1.Location = new System.Drawing.Point(24, 219);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(775, 1);
            this.panel1.TabIndex = 448;
            this.panel1.Tag = "ignore";
            // 
            // panel3
            // 
            this.panel3.BackColorInternal = System.Drawing.Color.Black;
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(775, 1);
            this.panel3.TabIndex = 415;
            this.panel3.Tag = "ignore";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(434, -181);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(103, 35);
            this.label9.TabIndex = 88;
            this.label9.Text = "Berufsunfähig-\r\nkeitsvorsorge";
            // 
            // neGFV_VersLuecke
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGFV_VersLuecke.Appearance = appearance13;
            this.neGFV_VersLuecke.AutoSize = false;
            this.neGFV_VersLuecke.Location = new System.Drawing.Point(574, 226);
            this.neGFV_VersLuecke.Name = "neGFV_VersLuecke";
            this.neGFV_VersLuecke.PromptChar = ' ';
            this.neGFV_VersLuecke.ReadOnly = true;
            this.neGFV_VersLuecke.Size = new System.Drawing.Size(98, 22);
            this.neGFV_VersLuecke.TabIndex = 446;
            this.neGFV_VersLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGFV_VersLuecke.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(21, 164);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(387, 22);
            this.label3.TabIndex = 443;
            this.label3.Text = "abzgl. private Grundfähigkeitsrente p.M.";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(21, 224);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(387, 22);
            this.label4.TabIndex = 444;
            this.label4.Tag = "labelBold";
            this.label4.Text = "Ihre Versorgungslücken p.M.";
            // 
            // neGFV_BestBUS_Vorsorge
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGFV_BestBUS_Vorsorge.Appearance = appearance14;
            this.neGFV_BestBUS_Vorsorge.AutoSize = false;
            this.neGFV_BestBUS_Vorsorge.Location = new System.Drawing.Point(574, 141);
            this.neGFV_BestBUS_Vorsorge.Name = "neGFV_BestBUS_Vorsorge";
            this.neGFV_BestBUS_Vorsorge.PromptChar = ' ';
            this.neGFV_BestBUS_Vorsorge.ReadOnly = true;
            this.neGFV_BestBUS_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neGFV_BestBUS_Vorsorge.TabIndex = 426;
            this.neGFV_BestBUS_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGFV_BestBUS_Vorsorge.TabStop = false;
            // 
            // neGFV_BestEU_Vorsorge
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGFV_BestEU_Vorsorge.Appearance = appearance15;
            this.neGFV_BestEU_Vorsorge.AutoSize = false;
            this.neGFV_BestEU_Vorsorge.Location = new System.Drawing.Point(574, 193);
            this.neGFV_BestEU_Vorsorge.Name = "neGFV_BestEU_Vorsorge";
            this.neGFV_BestEU_Vorsorge.PromptChar = ' ';
            this.neGFV_BestEU_Vorsorge.ReadOnly = true;
            this.neGFV_BestEU_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neGFV_BestEU_Vorsorge.TabIndex = 431;
            this.neGFV_BestEU_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGFV_BestEU_Vorsorge.TabStop = false;
            // 
            // neGFV_GesetzlErwerbsminRente
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGFV_GesetzlErwerbsminRente.Appearance = appearance16;
            this.neGFV_GesetzlErwerbsminRente.AutoSize = false;
            this.neGFV_GesetzlErwerbsminRente.Location = new System.Drawing.Point(574, 114);
            this.neGFV_GesetzlErwerbsminRente.Name = "neGFV_GesetzlErwerbsminRente";
            this.neGFV_GesetzlErwerbsminRente.PromptChar = ' ';
            this.neGFV_GesetzlErwerbsminRente.ReadOnly = true;
            this.neGFV_GesetzlErwerbsminRente.Size = new System.Drawing.Size(98, 22);
            this.neGFV_GesetzlErwerbsminRente.TabIndex = 442;
            this.neGFV_GesetzlErwerbsminRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGFV_GesetzlErwerbsminRente.TabStop = false;
            // 
            // neGewuenschteArbeitskraftabsicherungGFV
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGewuenschteArbeitskraftabsicherungGFV.Appearance = appearance17;
            this.neGewuenschteArbeitskraftabsicherungGFV.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherungGFV.Location = new System.Drawing.Point(574, 87);
            this.neGewuenschteArbeitskraftabsicherungGFV.Name = "neGewuenschteArbeitskraftabsicherungGFV";
            this.neGewuenschteArbeitskraftabsicherungGFV.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherungGFV.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherungGFV.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherungGFV.TabIndex = 423;
            this.neGewuenschteArbeitskraftabsicherungGFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neGewuenschteArbeitskraftabsicherungGFV.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(574, 44);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(133, 35);
            this.label6.TabIndex = 436;
            this.label6.Text = "Verlust von Grundfähigkeiten";
            // 
            // lblNettoeinkommen
            // 
            this.lblNettoeinkommen.Location = new System.Drawing.Point(21, 85);
            this.lblNettoeinkommen.Name = "lblNettoeinkommen";
            this.lblNettoeinkommen.Size = new System.Drawing.Size(387, 22);
            this.lblNettoeinkommen.TabIndex = 434;
            this.lblNettoeinkommen.Text = "Ihre gewünschte Arbeitskraftabsicherung p.M.";
            // 
            // lblRente
            // 
            this.lblRente.Location = new System.Drawing.Point(21, 113);
            this.lblRente.Name = "lblRente";
            this.lblRente.Size = new System.Drawing.Size(387, 22);
            this.lblRente.TabIndex = 455;
            this.lblRente.Text = "abzgl. {0} gesetzliche Erwerbsminderungsrente p.M.";
            // 
            // vfBUS
            // 
            this.vfBUS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfBUS.Location = new System.Drawing.Point(421, 229);
            this.vfBUS.Name = "vfBUS";
            this.vfBUS.Size = new System.Drawing.Size(16, 16);
            this.vfBUS.TabIndex = 456;
            // 
            // vfGFV
            // 
            this.vfGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfGFV.Location = new System.Drawing.Point(552, 229);
            this.vfGFV.Name = "vfGFV";
            this.vfGFV.Size = new System.Drawing.Size(16, 16);
            this.vfGFV.TabIndex = 457;
            // 
            // vfEU
            // 
            this.vfEU.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfEU.Location = new System.Drawing.Point(683, 229);
            this.vfEU.Name = "vfEU";
            this.vfEU.Size = new System.Drawing.Size(16, 16);
            this.vfEU.TabIndex = 458;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(21, 250);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(782, 46);
            this.label1.TabIndex = 459;
            this.label1.Tag = "";
            this.label1.Text = "Neu umgesetzte Leistungen werden bei den Graden der Arbeitskraftabsicherung entsp" +
    "rechend der Vorgabe auf  Absicherungslücke / Arbeitskraftabsicherung berücksicht" +
    "igt.";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.ultraLabel1.Location = new System.Drawing.Point(21, 44);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(225, 35);
            this.ultraLabel1.TabIndex = 462;
            this.ultraLabel1.Text = "Grad des Arbeitskraftverlustes";
            // 
            // UebersichtArbeitskraftabsicherung
            // 
            this.AcceptButton = this.btnOk;
            this.CancelButton = this.btnOk;
            this.ClientSize = new System.Drawing.Size(829, 322);
            this.Controls.Add(this.ultraLabel1);
            this.Controls.Add(this.vfEU);
            this.Controls.Add(this.vfGFV);
            this.Controls.Add(this.vfBUS);
            this.Controls.Add(this.lblRente);
            this.Controls.Add(this.neBUS_BestGFV_Vorsorge);
            this.Controls.Add(this.neEU_BestGFV_Vorsorge);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.neBUS_BestBUS_Vorsorge);
            this.Controls.Add(this.neBUS_VersLuecke);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherungEU);
            this.Controls.Add(this.neEU_GesetzlErwerbsminRente);
            this.Controls.Add(this.neEU_BestBUS_Vorsorge);
            this.Controls.Add(this.neEU_VersLuecke);
            this.Controls.Add(this.neEU_BestEU_Vorsorge);
            this.Controls.Add(this.neBUS_GesetzlErwerbsminRente);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherungBUS);
            this.Controls.Add(this.label12);
            this.Controls.Add(this.neGFV_BestGFV_Vorsorge);
            this.Controls.Add(this.neBUBestGrund);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.pnlLinie);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.neGFV_VersLuecke);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.neGFV_BestBUS_Vorsorge);
            this.Controls.Add(this.neGFV_BestEU_Vorsorge);
            this.Controls.Add(this.neGFV_GesetzlErwerbsminRente);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherungGFV);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.lblNettoeinkommen);
            this.Controls.Add(this.label1);
            this.Name = "UebersichtArbeitskraftabsicherung";
            this.Text = "Übersicht zur Arbeitskraftabsicherung";
            this.Titel = "Übersicht zur Arbeitskraftabsicherung";
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblNettoeinkommen, 0);
            this.Controls.SetChildIndex(this.label6, 0);
            this.Controls.SetChildIndex(this.neGewuenschteArbeitskraftabsicherungGFV, 0);
            this.Controls.SetChildIndex(this.neGFV_GesetzlErwerbsminRente, 0);
            this.Controls.SetChildIndex(this.neGFV_BestEU_Vorsorge, 0);
            this.Controls.SetChildIndex(this.neGFV_BestBUS_Vorsorge, 0);
            this.Controls.SetChildIndex(this.label4, 0);
            this.Controls.SetChildIndex(this.label3, 0);
            this.Controls.SetChildIndex(this.neGFV_VersLuecke, 0);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.pnlLinie, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.neBUBestGrund, 0);
            this.Controls.SetChildIndex(this.neGFV_BestGFV_Vorsorge, 0);
            this.Controls.SetChildIndex(this.label12, 0);
            this.Controls.SetChildIndex(this.neGewuenschteArbeitskraftabsicherungBUS, 0);
            this.Controls.SetChildIndex(this.neBUS_GesetzlErwerbsminRente, 0);
            this.Controls.SetChildIndex(this.neEU_BestEU_Vorsorge, 0);
            this.Controls.SetChildIndex(this.neEU_VersLuecke, 0);
            this.Controls.SetChildIndex(this.neEU_BestBUS_Vorsorge, 0);
            this.Controls.SetChildIndex(this.neEU_GesetzlErwerbsminRente, 0);
            this.Controls.SetChildIndex(this.neGewuenschteArbeitskraftabsicherungEU, 0);
            this.Controls.SetChildIndex(this.neBUS_VersLuecke, 0);
            this.Controls.SetChildIndex(this.neBUS_BestBUS_Vorsorge, 0);
            this.Controls.SetChildIndex(this.label5, 0);
            this.Controls.SetChildIndex(this.neEU_BestGFV_Vorsorge, 0);
            this.Controls.SetChildIndex(this.neBUS_BestGFV_Vorsorge, 0);
            this.Controls.SetChildIndex(this.lblRente, 0);
            this.Controls.SetChildIndex(this.vfBUS, 0);
            this.Controls.SetChildIndex(this.vfGFV, 0);
            this.Controls.SetChildIndex(this.vfEU, 0);
            this.Controls.SetChildIndex(this.ultraLabel1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestGFV_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestGFV_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestBUS_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_VersLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_GesetzlErwerbsminRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestBUS_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_VersLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestEU_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_GesetzlErwerbsminRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungBUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestGFV_Vorsorge)).EndInit();
            this.pnlLinie.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_VersLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestBUS_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestEU_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_GesetzlErwerbsminRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungGFV)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
