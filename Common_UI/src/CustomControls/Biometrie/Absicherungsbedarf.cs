/*
 * A WinForms input screen for the survivors' protection need of one person, either the customer or
 * the partner as chosen by a VIPA value. setData has to run first: it resolves the person's data,
 * which every handler reads and writes. Each edit writes its value into that data and calls
 * DataUpdated. DataUpdated rebuilds the biometry outputs and, when there is a statutory pension,
 * the GRV outputs, then refills every field and the stacked chart. The services work with yearly
 * amounts, while most fields show monthly ones, so values are divided by 12 for display and
 * multiplied by 12 when stored.
 */
using System;
using ZaldeNor.Biometrie.Input;
using ZaldeNor.Biometrie.Output;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Biometrie;
using Common_Core.Model.Adapter.Biometrie.Input;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Module;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

namespace Common_UI.CustomControls.Biometrie {
    /// <summary>
    /// Eingabemaske für den Absicherungsbedarf
    /// </summary>
    public class Absicherungsbedarf : UIBasisControl {
    
        /// <summary>
        /// Person data resolved from Kunde for the current vipa. It stays null until setData finds
        /// a person, and all handlers dereference it without checking.
        /// </summary>
        private IPerson personendaten;
        /// <summary>
        /// True while DataUpdated is writing values into controls. Those writes can raise Validated
        /// or CheckedChanged, and every handler returns early while the flag is set, so refreshed
        /// values are not stored back and DataUpdated does not re-enter itself.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Selects whose data the screen shows; VIPA.P switches the group box captions to the
        /// partner wording.
        /// </summary>
        private VIPA vipa;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox gbAbsicherungsbedarf;
        private Infragistics.Win.Misc.UltraGroupBox gbAbsicherungsluecke;
        private Infragistics.Win.Misc.UltraGroupBox gbTodesfallsumme;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        public Infragistics.Win.Misc.UltraLabel lblJahresBRutto;
        public Common_UI.Components.Input.CurrencyInput neArbeitseinkommenAktuellesJahr;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel pnlVorgabedesNettogehalts;
        private System.Windows.Forms.RadioButton rdbBerechnen;
        private System.Windows.Forms.RadioButton rdbBekannt;
        public Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel pnlNettogehalt;
        public Common_UI.Components.Input.CurrencyInput neNettolohnBekannt;
        public Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private System.Windows.Forms.RadioButton rdbInEuro;
        private System.Windows.Forms.RadioButton rdbInProzent;
        public Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel panel2;
        public Common_UI.Components.Input.PercentageInput neHibliBedarfProzent;
        public Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraPanel panel4;
        public Common_UI.Components.Input.CurrencyInput neHibliBedarf;
        public Infragistics.Win.Misc.UltraLabel label5;
        public Common_UI.ButtonControls.CalcButton btnCalcLohnsteuerangaben;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private Infragistics.Win.Misc.UltraPanel panel5;
        public Common_UI.Components.Input.CurrencyInput naHibliBedarf;
        public Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraPanel pnlWitwenrente;
        public Common_UI.ButtonControls.CalcButton btnCalcWitwenrente;
        public Common_UI.Components.Input.CurrencyInput naGesetzlicheWitwenRenteProJahr;
        public Infragistics.Win.Misc.UltraLabel lblAbzueglichWitwenrente;
        private Infragistics.Win.Misc.UltraPanel pnlHalbwaisenrente;
        public Common_UI.ButtonControls.CalcButton btnCalcHalbwaisenrente;
        public Common_UI.Components.Input.CurrencyInput naBekannteGesetzlicheRentenhoeheHalbwaisenrente;
        public Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraPanel panel8;
        private Infragistics.Win.Misc.UltraPanel panel9;
        public Common_UI.Components.Input.CurrencyInput naHibliLuecke;
        public Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel3;
        private Infragistics.Win.Misc.UltraPanel panel10;
        public Infragistics.Win.Misc.UltraLabel label11;
        public Common_UI.Components.Input.IntegerInput neHibliZeitraumDeckungLuecke;
        public Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraPanel panel11;
        public Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.Misc.UltraPanel panel12;
        public Common_UI.Components.Input.CurrencyInput neHibliKredit;
        public Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraPanel panel13;
        public Common_UI.Components.Input.CurrencyInput neHibliBestehendeAbsicherung;
        public Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraPanel panel15;
        private Infragistics.Win.Misc.UltraPanel panel14;
        public Common_UI.Components.Input.CurrencyInput neHibliEmpfohleneVersicherungssumme;
        public Infragistics.Win.Misc.UltraLabel label15;
        /// <summary>
        /// Stacked column chart fed by setChart with four monthly amounts: need, widow's pension,
        /// half-orphan pension and gap.
        /// </summary>
        private Common_Base.Charting.CylinderStackColumnChart3D.CylinderStackColumnChart3DBUVersorgungAbsicherungsbedarf cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1;
        private Common_UI.Components.Input.CurrencyInput neHibliNoetigesKapitalLuecke;
        protected Common_UI.ButtonControls.InfoButton btnInfoHibliNoetigesKapital;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager3;
        protected Common_UI.ButtonControls.InfoButton infoButton1;

        /// <summary>
        /// The chart is only initialised when an application context exists; without one the
        /// constructor stops after building the layout and applying the visual style.
        /// </summary>
        public Absicherungsbedarf() {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            setVisualStyle();

            if (AppContextProvider.getApplicationContext() == null) return;

            initializeChart();
        }

        /// <summary>
        /// Entry point for the hosting frame. When Kunde.getPerson returns null, no captions,
        /// visibility or values are set.
        /// </summary>
        public void setData(VIPA vipa) {
            this.vipa = vipa;
            personendaten = Kunde.getPerson(vipa);
            if (personendaten != null) {
                customInitialization();
            }
        }

        /// <summary>
        /// Adjusts captions and panel visibility to the person, then runs the first DataUpdated.
        /// For self-employed persons and workers both net-wage rows are hidden; the net values are
        /// still computed and written into the hidden fields.
        /// </summary>
        private void customInitialization() {
            if (vipa == VIPA.P)
            {
                gbAbsicherungsbedarf.Text = "Absicherungsbedarf im Falle des Todes Ihres Partners";
                gbAbsicherungsluecke.Text = "Absicherungslücke im Falle des Todes Ihres Partners";
                gbTodesfallsumme.Text = "Empfohlene Todesfallsumme im Falle des Todes Ihres Partners";
            }

        //Selbständige & Arbeiter ohne Nettogehalt
            if (personendaten.getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIGER || personendaten.getBerufsgruppe() == Berufsgruppe.ARBEITER) {
                pnlNettogehalt.Visible = false;
                pnlVorgabedesNettogehalts.Visible = false;
            }
            // The designer text "{0} p.M." serves as the format template; the income label for the
            // occupational group replaces it.
            lblJahresBRutto.Text = string.Format(lblJahresBRutto.Text, ModulEinkommen.getTextArbeitseinkommen(personendaten.getBerufsgruppe()));

            // Shown only for a married customer; DataUpdated sets this again whenever a statutory
            // pension exists.
            pnlWitwenrente.Visible = Kunde.isVerheiratet();
            pnlHalbwaisenrente.Visible = Kunde.isHatKinder();

            DataUpdated();
        }

        private void initializeChart()
        {
            cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.setChart();
        }

        /// <summary>
        /// Refreshes all fields from the person data and the services. The early return and flag
        /// together keep this method from nesting when control changes trigger handlers.
        /// </summary>
        protected void DataUpdated() {
            if (updating)
                return;
            updating = true;

            neArbeitseinkommenAktuellesJahr.Value = ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, vipa, true);
            // The two radio buttons mirror the stored net-wage mode. The net field can only be
            // edited in the "bekannt" mode, and the calc button appears only in the "berechnen"
            // mode.
            rdbBekannt.Checked = personendaten.getEinnahmen().isVorgabeNettolohn();
            rdbBerechnen.Checked = !rdbBekannt.Checked;
            neNettolohnBekannt.ReadOnly = !rdbBekannt.Checked;
            btnCalcLohnsteuerangaben.Visible = rdbBerechnen.Checked;

            // The monthly net after wage tax is multiplied by 12 to give a yearly amount, passed
            // on, and the result is divided by 12 for display. For example, 2,000 per month goes
            // in as 24,000.
            decimal netto = ModulEinkommen.getNettoLohnNachLohnsteuer(Kunde, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
            neNettolohnBekannt.Value = ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(Kunde, vipa, netto) / 12;

            // Only one need input can be edited: the percentage in PROZENT mode, the euro amount
            // otherwise. Both are always filled from the service outputs.
            bool rdbAbsicherungsbedarfProzent = personendaten.getBiometriedaten().getHibliVorgabeAbsicherungsbedarf() == VorgabeAbsicherungsbedarf.PROZENT;
            IInputBiometrie biometrieInputs = new InputBiometrie(Kunde, vipa);
            Biometrieservice biometrieService = new Biometrieservice(biometrieInputs);
            IOutputBiometrie biometrieOutputs = biometrieService.getOutputBiometrie();
            rdbInProzent.Checked = rdbAbsicherungsbedarfProzent;
            rdbInEuro.Checked = !rdbAbsicherungsbedarfProzent;
            neHibliBedarf.ReadOnly = rdbAbsicherungsbedarfProzent;
            neHibliBedarfProzent.ReadOnly = !neHibliBedarf.ReadOnly;
            // The service returns yearly need; 30,000 a year shows as 2,500 per month. The gap
            // section repeats this value read-only.
            neHibliBedarf.Value = biometrieOutputs.getHibliBedarf() / 12;
            neHibliBedarfProzent.Value = biometrieOutputs.getHibliBedarfProzent();
            naHibliBedarf.Value = neHibliBedarf.Value;

            //gesetzliche Renten
            if (Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa)) {
                IInputGRV inputGRV = new InputGRV(Kunde, vipa);
                GRVService grvService = new GRVService(inputGRV);
                IOutputGRV grvOutputs = grvService.getOutputGRV();
                pnlWitwenrente.Visible = Kunde.isVerheiratet();
                // The widow or widower wording depends on whether the GRV output reports the large
                // widow's pension.
                lblAbzueglichWitwenrente.Text = "abzgl. " + ModulGRV.getTextWitweWitwer(personendaten, grvOutputs.isGrosseWitwenrente()) + " p.M.";
                naGesetzlicheWitwenRenteProJahr.Value = grvOutputs.getRentenhoeheWitwenrente() / 12;
                naBekannteGesetzlicheRentenhoeheHalbwaisenrente.Value = grvOutputs.getRentenhoeheHalbwaisenrente() / 12;

                setChart(biometrieOutputs, grvOutputs.getRentenhoeheWitwenrente(), grvOutputs.getRentenhoeheHalbwaisenrente());

            } else {
                lblAbzueglichWitwenrente.Text = "abzgl. " + ModulGRV.getTextWitweWitwer(personendaten, null);
                setChart(biometrieOutputs, 0, 0);
            }

            // The gap, like the need, comes yearly from the service and is shown monthly. The
            // coverage period, needed capital, credit, existing cover and recommended sum are
            // shown unconverted.
            naHibliLuecke.Value = biometrieOutputs.getHibliLuecke() / 12;

            neHibliZeitraumDeckungLuecke.Value = personendaten.getBiometriedaten().getHibliZeitraumDeckungLuecke();
            neHibliNoetigesKapitalLuecke.Value = biometrieOutputs.getHibliNoetigesKapitalLuecke();
            neHibliKredit.Value = personendaten.getBiometriedaten().getHibliKredit();
            neHibliBestehendeAbsicherung.Value = personendaten.getBiometriedaten().getHibliBestehendeAbsicherung();
            neHibliEmpfohleneVersicherungssumme.Value = biometrieOutputs.getHibliEmpfohleneVersicherungssumme();

            updating = false;
        }

        /// <summary>
        /// Takes yearly amounts and passes monthly ones to the chart. A need of zero or less hides
        /// the chart and leaves its previous data untouched.
        /// </summary>
        private void setChart(IOutputBiometrie biometrieOutputs, decimal rentenhoeheWitwenrente, decimal rentenhoeheHalbwaisenrente)
        {
            if (biometrieOutputs.getHibliBedarf() > 0) {
                cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Visible = true;
                  cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.setData(biometrieOutputs.getHibliBedarf() / 12, rentenhoeheWitwenrente / 12, rentenhoeheHalbwaisenrente / 12, biometrieOutputs.getHibliLuecke() / 12);
            } else {
                cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Visible = false;
            }
        }

        private void btnCalcLohnsteuerangaben_Click(object sender, System.EventArgs e) {
            showDetailmaskeLohnsteuerangaben();
        }


        /// <summary>
        /// Opens the wage-tax dialog modally and then refreshes whatever the dialog returns,
        /// because the dialog may have changed the data.
        /// </summary>
        private void showDetailmaskeLohnsteuerangaben() {
            ErfassungLohnsteuerdaten maske = new ErfassungLohnsteuerdaten(vipa);
            maske.ShowDialog();
            DataUpdated();
        }

        /// <summary>
        /// Every Validated handler follows one pattern: skip during a refresh, write the field into
        /// the person data, then recompute.
        /// </summary>
        private void neArbeitseinkommen_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            ModulEinkommen.setEinkommen(personendaten, neArbeitseinkommenAktuellesJahr.Value, true);
            DataUpdated();
        }

        /// <summary>
        /// Only rdbBekannt has this handler wired. The two buttons share a panel, so choosing
        /// "berechnen" also unchecks "bekannt" and lands here. In that case the wage-tax dialog
        /// opens before the refresh.
        /// </summary>
        private void rdbBekannt_CheckedChanged(object sender, System.EventArgs e) {
            if (updating)
                return;
            personendaten.getEinnahmen().setVorgabeNettolohn(rdbBekannt.Checked);    
            if (rdbBerechnen.Checked) showDetailmaskeLohnsteuerangaben();
            DataUpdated();
        }

        private void neNettogehalt_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            // The field shows a monthly value and the store takes a yearly one: 1,800 is saved as
            // 21,600.
            personendaten.getEinnahmen().setNettolohnBekannt(neNettolohnBekannt.Value * 12);
            DataUpdated();
        }

        /// <summary>
        /// Only rdbInProzent is wired, so switching to euro also arrives here through its unchecked
        /// state and stores BETRAG.
        /// </summary>
        private void rdbInProzent_CheckedChanged(object sender, System.EventArgs e) {
            if (updating)
                return;
            personendaten.getBiometriedaten().setHibliVorgabeAbsicherungsbedarf(rdbInProzent.Checked ? VorgabeAbsicherungsbedarf.PROZENT : VorgabeAbsicherungsbedarf.BETRAG);
            DataUpdated();
        }

        private void neAbsicherungsbedarfProzent_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            personendaten.getBiometriedaten().setHibliBedarfProzent((decimal)neHibliBedarfProzent.Value);
            DataUpdated();
        }

        private void neAbsicherungsbedarfEuro_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            // The monthly euro need is multiplied by 12 because the stored need is yearly.
            personendaten.getBiometriedaten().setHibliBedarf(neHibliBedarf.Value * 12);
            DataUpdated();
        }

        private void neJahre_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            // Convert.ToInt32 rounds a fractional value to the nearest integer, with halves going
            // to the even number.
            personendaten.getBiometriedaten().setHibliZeitraumDeckungLuecke(Convert.ToInt32(neHibliZeitraumDeckungLuecke.Value));
            DataUpdated();
        }

        private void neKreditSonstigeVerbindlichkeiten_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            personendaten.getBiometriedaten().setHibliKredit(neHibliKredit.Value);
            DataUpdated();
        }

        private void neBereitsBestehendeTodesfallAbsicherung_Validated(object sender, System.EventArgs e) {
            if (updating)
                return;
            personendaten.getBiometriedaten().setHibliBestehendeAbsicherung(neHibliBestehendeAbsicherung.Value);
            DataUpdated();
        }

        /// <summary>
        /// Both the widow and the half-orphan calc buttons use this handler. If no statutory
        /// pension exists, default statutory pensions are filled in first so the dialog has data.
        /// Cancelling removes them again, but only when this call added them. Any other result
        /// keeps the dialog's data, and the screen is refreshed in every case.
        /// </summary>
        private void btnCalcWitwenrente_Click(object sender, System.EventArgs e) {
            bool hatGesetzlicheAltersrente = Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa);
            if (!hatGesetzlicheAltersrente) Kunde.getVersorgungssituation().fillGesetzlicheRenten(vipa);
            ErfassungGRV maske = new ErfassungGRV(vipa, false);
            if (maske.ShowDialog(this) == System.Windows.Forms.DialogResult.Cancel) {
                if (!hatGesetzlicheAltersrente) Kunde.getVersorgungssituation().removeGesetzlicheRenten(vipa);
            }
            DataUpdated();
        }

        private void btnInfoHibliNoetigesKapital_Click(object sender, System.EventArgs e) {
            openInfoBox("InfoHibliNoetigesKapital", "Nötiges Kapital zur Deckung der Absicherungslücke", "Info Nötiges Kapital");
        }

        private void infoButton1_Click(object sender, System.EventArgs e) {
            openInfoBox("InfoHibliAbsicherungsluecke", "Absicherungslücke Ihrer Hinterbliebenen", "Absicherungslücke Ihrer Hinterbliebenen");
        }    

        /// <summary>
        /// Frees the designer's component container, which owns the three flow layout managers.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Builds three stacked group boxes for need, gap and death sum, each with rows of label
        /// plus value field. Each group's inner panel is driven by a flow layout manager with a
        /// 4-pixel vertical gap. The chart sits at the right. Here the Validated, CheckedChanged
        /// and Click events are connected to the handlers above. The fields named with "na",
        /// together with the needed-capital and recommended-sum fields, are read-only and out of
        /// the tab order.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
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
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            this.gbAbsicherungsbedarf = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.neArbeitseinkommenAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
            this.lblJahresBRutto = new Infragistics.Win.Misc.UltraLabel();
            this.pnlVorgabedesNettogehalts = new Infragistics.Win.Misc.UltraPanel();
            this.rdbBerechnen = new System.Windows.Forms.RadioButton();
            this.rdbBekannt = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlNettogehalt = new Infragistics.Win.Misc.UltraPanel();
            this.neNettolohnBekannt = new Common_UI.Components.Input.CurrencyInput();
            this.btnCalcLohnsteuerangaben = new Common_UI.ButtonControls.CalcButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbInEuro = new System.Windows.Forms.RadioButton();
            this.rdbInProzent = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.neHibliBedarfProzent = new Common_UI.Components.Input.PercentageInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.neHibliBedarf = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.gbAbsicherungsluecke = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.naHibliBedarf = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlWitwenrente = new Infragistics.Win.Misc.UltraPanel();
            this.btnCalcWitwenrente = new Common_UI.ButtonControls.CalcButton();
            this.naGesetzlicheWitwenRenteProJahr = new Common_UI.Components.Input.CurrencyInput();
            this.lblAbzueglichWitwenrente = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHalbwaisenrente = new Infragistics.Win.Misc.UltraPanel();
            this.btnCalcHalbwaisenrente = new Common_UI.ButtonControls.CalcButton();
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.panel8 = new Infragistics.Win.Misc.UltraPanel();
            this.panel9 = new Infragistics.Win.Misc.UltraPanel();
            this.naHibliLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.gbTodesfallsumme = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel3 = new Infragistics.Win.Misc.UltraPanel();
            this.panel10 = new Infragistics.Win.Misc.UltraPanel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.neHibliZeitraumDeckungLuecke = new Common_UI.Components.Input.IntegerInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.panel11 = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoHibliNoetigesKapital = new Common_UI.ButtonControls.InfoButton();
            this.neHibliNoetigesKapitalLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.panel12 = new Infragistics.Win.Misc.UltraPanel();
            this.neHibliKredit = new Common_UI.Components.Input.CurrencyInput();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.panel13 = new Infragistics.Win.Misc.UltraPanel();
            this.neHibliBestehendeAbsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.panel15 = new Infragistics.Win.Misc.UltraPanel();
            this.panel14 = new Infragistics.Win.Misc.UltraPanel();
            this.neHibliEmpfohleneVersicherungssumme = new Common_UI.Components.Input.CurrencyInput();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1 = new Common_Base.Charting.CylinderStackColumnChart3D.CylinderStackColumnChart3DBUVersorgungAbsicherungsbedarf();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            ((System.ComponentModel.ISupportInitialize)(this.gbAbsicherungsbedarf)).BeginInit();
            this.gbAbsicherungsbedarf.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitseinkommenAktuellesJahr)).BeginInit();
            this.pnlVorgabedesNettogehalts.ClientArea.SuspendLayout();
            this.pnlVorgabedesNettogehalts.SuspendLayout();
            this.pnlNettogehalt.ClientArea.SuspendLayout();
            this.pnlNettogehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettolohnBekannt)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliBedarfProzent)).BeginInit();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliBedarf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbAbsicherungsluecke)).BeginInit();
            this.gbAbsicherungsluecke.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naHibliBedarf)).BeginInit();
            this.pnlWitwenrente.ClientArea.SuspendLayout();
            this.pnlWitwenrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheWitwenRenteProJahr)).BeginInit();
            this.pnlHalbwaisenrente.ClientArea.SuspendLayout();
            this.pnlHalbwaisenrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente)).BeginInit();
            this.panel8.SuspendLayout();
            this.panel9.ClientArea.SuspendLayout();
            this.panel9.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naHibliLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbTodesfallsumme)).BeginInit();
            this.gbTodesfallsumme.SuspendLayout();
            this.flowLayoutPanel3.ClientArea.SuspendLayout();
            this.flowLayoutPanel3.SuspendLayout();
            this.panel10.ClientArea.SuspendLayout();
            this.panel10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliZeitraumDeckungLuecke)).BeginInit();
            this.panel11.ClientArea.SuspendLayout();
            this.panel11.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliNoetigesKapitalLuecke)).BeginInit();
            this.panel12.ClientArea.SuspendLayout();
            this.panel12.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliKredit)).BeginInit();
            this.panel13.ClientArea.SuspendLayout();
            this.panel13.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliBestehendeAbsicherung)).BeginInit();
            this.panel15.SuspendLayout();
            this.panel14.ClientArea.SuspendLayout();
            this.panel14.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHibliEmpfohleneVersicherungssumme)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            this.SuspendLayout();
            // 
            // gbAbsicherungsbedarf
            // 
            this.gbAbsicherungsbedarf.Controls.Add(this.flowLayoutPanel1);
            this.gbAbsicherungsbedarf.Location = new System.Drawing.Point(3, 3);
            this.gbAbsicherungsbedarf.Name = "gbAbsicherungsbedarf";
            this.gbAbsicherungsbedarf.Size = new System.Drawing.Size(462, 191);
            this.gbAbsicherungsbedarf.TabIndex = 0;
            this.gbAbsicherungsbedarf.Text = "Absicherungsbedarf im Falle Ihres Todes";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlVorgabedesNettogehalts);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettogehalt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel3);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 20);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(453, 168);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.neArbeitseinkommenAktuellesJahr);
            this.panel1.ClientArea.Controls.Add(this.lblJahresBRutto);
            this.panel1.Location = new System.Drawing.Point(4, 4);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(446, 22);
            this.panel1.TabIndex = 287;
            // 
            // neArbeitseinkommenAktuellesJahr
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neArbeitseinkommenAktuellesJahr.Appearance = appearance1;
            this.neArbeitseinkommenAktuellesJahr.AutoSize = false;
            this.neArbeitseinkommenAktuellesJahr.Dock = System.Windows.Forms.DockStyle.Right;
            this.neArbeitseinkommenAktuellesJahr.Location = new System.Drawing.Point(334, 0);
            this.neArbeitseinkommenAktuellesJahr.Name = "neArbeitseinkommenAktuellesJahr";
            this.neArbeitseinkommenAktuellesJahr.PromptChar = ' ';
            this.neArbeitseinkommenAktuellesJahr.Size = new System.Drawing.Size(112, 22);
            this.neArbeitseinkommenAktuellesJahr.TabIndex = 1;
            this.neArbeitseinkommenAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neArbeitseinkommenAktuellesJahr.Validated += new System.EventHandler(this.neArbeitseinkommen_Validated);
            // 
            // lblJahresBRutto
            // 
            this.lblJahresBRutto.Dock = System.Windows.Forms.DockStyle.Left;
            this.lblJahresBRutto.Location = new System.Drawing.Point(0, 0);
            this.lblJahresBRutto.Name = "lblJahresBRutto";
            this.lblJahresBRutto.Size = new System.Drawing.Size(285, 22);
            this.lblJahresBRutto.TabIndex = 285;
            this.lblJahresBRutto.Text = "{0} p.M.";
            // 
            // pnlVorgabedesNettogehalts
            // 
            this.pnlVorgabedesNettogehalts.ClientArea.Controls.Add(this.rdbBerechnen);
            this.pnlVorgabedesNettogehalts.ClientArea.Controls.Add(this.rdbBekannt);
            this.pnlVorgabedesNettogehalts.ClientArea.Controls.Add(this.label1);
            this.pnlVorgabedesNettogehalts.Location = new System.Drawing.Point(2, 30);
            this.pnlVorgabedesNettogehalts.Name = "pnlVorgabedesNettogehalts";
            this.pnlVorgabedesNettogehalts.Size = new System.Drawing.Size(450, 22);
            this.pnlVorgabedesNettogehalts.TabIndex = 288;
            // 
            // rdbBerechnen
            // 
            this.rdbBerechnen.Location = new System.Drawing.Point(365, 2);
            this.rdbBerechnen.Name = "rdbBerechnen";
            this.rdbBerechnen.Size = new System.Drawing.Size(86, 19);
            this.rdbBerechnen.TabIndex = 3;
            this.rdbBerechnen.TabStop = true;
            this.rdbBerechnen.Text = "berechnen";
            // 
            // rdbBekannt
            // 
            this.rdbBekannt.Checked = true;
            this.rdbBekannt.Location = new System.Drawing.Point(292, 3);
            this.rdbBekannt.Name = "rdbBekannt";
            this.rdbBekannt.Size = new System.Drawing.Size(85, 17);
            this.rdbBekannt.TabIndex = 2;
            this.rdbBekannt.TabStop = true;
            this.rdbBekannt.Text = "bekannt";
            this.rdbBekannt.CheckedChanged += new System.EventHandler(this.rdbBekannt_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Dock = System.Windows.Forms.DockStyle.Left;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(285, 22);
            this.label1.TabIndex = 285;
            this.label1.Text = "Vorgabe des Nettogehalts";
            // 
            // pnlNettogehalt
            // 
            this.pnlNettogehalt.ClientArea.Controls.Add(this.neNettolohnBekannt);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.btnCalcLohnsteuerangaben);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.label2);
            this.pnlNettogehalt.Location = new System.Drawing.Point(4, 56);
            this.pnlNettogehalt.Name = "pnlNettogehalt";
            this.pnlNettogehalt.Size = new System.Drawing.Size(446, 22);
            this.pnlNettogehalt.TabIndex = 288;
            // 
            // neNettolohnBekannt
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettolohnBekannt.Appearance = appearance2;
            this.neNettolohnBekannt.AutoSize = false;
            this.neNettolohnBekannt.Dock = System.Windows.Forms.DockStyle.Right;
            this.neNettolohnBekannt.Location = new System.Drawing.Point(334, 0);
            this.neNettolohnBekannt.Name = "neNettolohnBekannt";
            this.neNettolohnBekannt.PromptChar = ' ';
            this.neNettolohnBekannt.Size = new System.Drawing.Size(112, 22);
            this.neNettolohnBekannt.TabIndex = 4;
            this.neNettolohnBekannt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettolohnBekannt.Validated += new System.EventHandler(this.neNettogehalt_Validated);
            // 
            // btnCalcLohnsteuerangaben
            // 
            this.btnCalcLohnsteuerangaben.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.Blue;
            appearance3.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcLohnsteuerangaben.Appearance = appearance3;
            this.btnCalcLohnsteuerangaben.BackColorInternal = System.Drawing.Color.Blue;
            this.btnCalcLohnsteuerangaben.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcLohnsteuerangaben.Location = new System.Drawing.Point(307, 0);
            this.btnCalcLohnsteuerangaben.Name = "btnCalcLohnsteuerangaben";
            this.btnCalcLohnsteuerangaben.Size = new System.Drawing.Size(22, 22);
            this.btnCalcLohnsteuerangaben.TabIndex = 296;
            this.btnCalcLohnsteuerangaben.TabStop = false;
            this.btnCalcLohnsteuerangaben.Tag = "calcButton";
            this.btnCalcLohnsteuerangaben.Click += new System.EventHandler(this.btnCalcLohnsteuerangaben_Click);
            // 
            // label2
            // 
            this.label2.Dock = System.Windows.Forms.DockStyle.Left;
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(285, 22);
            this.label2.TabIndex = 285;
            this.label2.Text = "Nettogehalt p.M.";
            // 
            // panel3
            // 
            this.panel3.ClientArea.Controls.Add(this.rdbInEuro);
            this.panel3.ClientArea.Controls.Add(this.rdbInProzent);
            this.panel3.ClientArea.Controls.Add(this.label3);
            this.panel3.Location = new System.Drawing.Point(4, 82);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(446, 22);
            this.panel3.TabIndex = 289;
            // 
            // rdbInEuro
            // 
            this.rdbInEuro.AutoSize = true;
            this.rdbInEuro.Location = new System.Drawing.Point(365, 2);
            this.rdbInEuro.Name = "rdbInEuro";
            this.rdbInEuro.Size = new System.Drawing.Size(45, 19);
            this.rdbInEuro.TabIndex = 6;
            this.rdbInEuro.TabStop = true;
            this.rdbInEuro.Text = "in €";
            // 
            // rdbInProzent
            // 
            this.rdbInProzent.AutoSize = true;
            this.rdbInProzent.Checked = true;
            this.rdbInProzent.Location = new System.Drawing.Point(292, 2);
            this.rdbInProzent.Name = "rdbInProzent";
            this.rdbInProzent.Size = new System.Drawing.Size(49, 19);
            this.rdbInProzent.TabIndex = 5;
            this.rdbInProzent.TabStop = true;
            this.rdbInProzent.Text = "in %";
            this.rdbInProzent.CheckedChanged += new System.EventHandler(this.rdbInProzent_CheckedChanged);
            // 
            // label3
            // 
            this.label3.Dock = System.Windows.Forms.DockStyle.Left;
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(356, 22);
            this.label3.TabIndex = 285;
            this.label3.Text = "Vorgabe des Absicherungsbedarfs im Todesfall";
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.neHibliBedarfProzent);
            this.panel2.ClientArea.Controls.Add(this.label4);
            this.panel2.Location = new System.Drawing.Point(4, 108);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(446, 22);
            this.panel2.TabIndex = 289;
            // 
            // neHibliBedarfProzent
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliBedarfProzent.Appearance = appearance4;
            this.neHibliBedarfProzent.AutoSize = false;
            this.neHibliBedarfProzent.DataFilter = percentageDataFilter1;
            this.neHibliBedarfProzent.Dock = System.Windows.Forms.DockStyle.Right;
            this.neHibliBedarfProzent.Location = new System.Drawing.Point(334, 0);
            this.neHibliBedarfProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neHibliBedarfProzent.MaskInput = "nnn.nn\\%";
            this.neHibliBedarfProzent.MaxValue = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.neHibliBedarfProzent.Name = "neHibliBedarfProzent";
            this.neHibliBedarfProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neHibliBedarfProzent.PromptChar = ' ';
            this.neHibliBedarfProzent.Size = new System.Drawing.Size(112, 22);
            this.neHibliBedarfProzent.TabIndex = 7;
            this.neHibliBedarfProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliBedarfProzent.Validated += new System.EventHandler(this.neAbsicherungsbedarfProzent_Validated);
            // 
            // label4
            // 
            this.label4.Dock = System.Windows.Forms.DockStyle.Left;
            this.label4.Location = new System.Drawing.Point(0, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(285, 22);
            this.label4.TabIndex = 285;
            this.label4.Text = "Absicherungsbedarf in % im Todesfall";
            // 
            // panel4
            // 
            this.panel4.ClientArea.Controls.Add(this.neHibliBedarf);
            this.panel4.ClientArea.Controls.Add(this.label5);
            this.panel4.Location = new System.Drawing.Point(4, 134);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(446, 22);
            this.panel4.TabIndex = 290;
            // 
            // neHibliBedarf
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliBedarf.Appearance = appearance5;
            this.neHibliBedarf.AutoSize = false;
            this.neHibliBedarf.Dock = System.Windows.Forms.DockStyle.Right;
            this.neHibliBedarf.Location = new System.Drawing.Point(334, 0);
            this.neHibliBedarf.Name = "neHibliBedarf";
            this.neHibliBedarf.PromptChar = ' ';
            this.neHibliBedarf.Size = new System.Drawing.Size(112, 22);
            this.neHibliBedarf.TabIndex = 8;
            this.neHibliBedarf.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliBedarf.Validated += new System.EventHandler(this.neAbsicherungsbedarfEuro_Validated);
            // 
            // label5
            // 
            this.label5.Dock = System.Windows.Forms.DockStyle.Left;
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(285, 22);
            this.label5.TabIndex = 285;
            this.label5.Text = "Absicherungsbedarf in € im Todesfall p.M.";
            // 
            // gbAbsicherungsluecke
            // 
            this.gbAbsicherungsluecke.Controls.Add(this.flowLayoutPanel2);
            this.gbAbsicherungsluecke.Location = new System.Drawing.Point(3, 203);
            this.gbAbsicherungsluecke.Name = "gbAbsicherungsluecke";
            this.gbAbsicherungsluecke.Size = new System.Drawing.Size(462, 142);
            this.gbAbsicherungsluecke.TabIndex = 1;
            this.gbAbsicherungsluecke.Text = "Absicherungslücke im Falle Ihres Todes";
            // 
            // flowLayoutPanel2
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel5);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlWitwenrente);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlHalbwaisenrente);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel8);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel9);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(6, 20);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(454, 117);
            this.flowLayoutPanel2.TabIndex = 0;
            // 
            // panel5
            // 
            this.panel5.ClientArea.Controls.Add(this.naHibliBedarf);
            this.panel5.ClientArea.Controls.Add(this.label6);
            this.panel5.Location = new System.Drawing.Point(4, 4);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(446, 22);
            this.panel5.TabIndex = 288;
            // 
            // naHibliBedarf
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naHibliBedarf.Appearance = appearance6;
            this.naHibliBedarf.AutoSize = false;
            this.naHibliBedarf.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naHibliBedarf.Dock = System.Windows.Forms.DockStyle.Right;
            this.naHibliBedarf.Location = new System.Drawing.Point(334, 0);
            this.naHibliBedarf.Name = "naHibliBedarf";
            this.naHibliBedarf.PromptChar = ' ';
            this.naHibliBedarf.ReadOnly = true;
            this.naHibliBedarf.Size = new System.Drawing.Size(112, 22);
            this.naHibliBedarf.TabIndex = 286;
            this.naHibliBedarf.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naHibliBedarf.TabStop = false;
            // 
            // label6
            // 
            this.label6.Dock = System.Windows.Forms.DockStyle.Left;
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(285, 22);
            this.label6.TabIndex = 285;
            this.label6.Text = "Absicherungsbedarf Ihrer Hinterbliebenen p.M.";
            // 
            // pnlWitwenrente
            // 
            this.pnlWitwenrente.ClientArea.Controls.Add(this.btnCalcWitwenrente);
            this.pnlWitwenrente.ClientArea.Controls.Add(this.naGesetzlicheWitwenRenteProJahr);
            this.pnlWitwenrente.ClientArea.Controls.Add(this.lblAbzueglichWitwenrente);
            this.pnlWitwenrente.Location = new System.Drawing.Point(4, 30);
            this.pnlWitwenrente.Name = "pnlWitwenrente";
            this.pnlWitwenrente.Size = new System.Drawing.Size(446, 22);
            this.pnlWitwenrente.TabIndex = 289;
            // 
            // btnCalcWitwenrente
            // 
            this.btnCalcWitwenrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance7.BackColor = System.Drawing.Color.Blue;
            appearance7.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcWitwenrente.Appearance = appearance7;
            this.btnCalcWitwenrente.BackColorInternal = System.Drawing.Color.Blue;
            this.btnCalcWitwenrente.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcWitwenrente.Location = new System.Drawing.Point(307, 0);
            this.btnCalcWitwenrente.Name = "btnCalcWitwenrente";
            this.btnCalcWitwenrente.Size = new System.Drawing.Size(22, 22);
            this.btnCalcWitwenrente.TabIndex = 297;
            this.btnCalcWitwenrente.TabStop = false;
            this.btnCalcWitwenrente.Tag = "calcButton";
            this.btnCalcWitwenrente.Click += new System.EventHandler(this.btnCalcWitwenrente_Click);
            // 
            // naGesetzlicheWitwenRenteProJahr
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesetzlicheWitwenRenteProJahr.Appearance = appearance8;
            this.naGesetzlicheWitwenRenteProJahr.AutoSize = false;
            this.naGesetzlicheWitwenRenteProJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesetzlicheWitwenRenteProJahr.Dock = System.Windows.Forms.DockStyle.Right;
            this.naGesetzlicheWitwenRenteProJahr.Location = new System.Drawing.Point(334, 0);
            this.naGesetzlicheWitwenRenteProJahr.Name = "naGesetzlicheWitwenRenteProJahr";
            this.naGesetzlicheWitwenRenteProJahr.PromptChar = ' ';
            this.naGesetzlicheWitwenRenteProJahr.ReadOnly = true;
            this.naGesetzlicheWitwenRenteProJahr.Size = new System.Drawing.Size(112, 22);
            this.naGesetzlicheWitwenRenteProJahr.TabIndex = 286;
            this.naGesetzlicheWitwenRenteProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesetzlicheWitwenRenteProJahr.TabStop = false;
            // 
            // lblAbzueglichWitwenrente
            // 
            this.lblAbzueglichWitwenrente.Dock = System.Windows.Forms.DockStyle.Left;
            this.lblAbzueglichWitwenrente.Location = new System.Drawing.Point(0, 0);
            this.lblAbzueglichWitwenrente.Name = "lblAbzueglichWitwenrente";
            this.lblAbzueglichWitwenrente.Size = new System.Drawing.Size(285, 22);
            this.lblAbzueglichWitwenrente.TabIndex = 285;
            this.lblAbzueglichWitwenrente.Text = "abzgl. {0}";
            // 
            // pnlHalbwaisenrente
            // 
            this.pnlHalbwaisenrente.ClientArea.Controls.Add(this.btnCalcHalbwaisenrente);
            this.pnlHalbwaisenrente.ClientArea.Controls.Add(this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente);
            this.pnlHalbwaisenrente.ClientArea.Controls.Add(this.label8);
            this.pnlHalbwaisenrente.Location = new System.Drawing.Point(4, 56);
            this.pnlHalbwaisenrente.Name = "pnlHalbwaisenrente";
            this.pnlHalbwaisenrente.Size = new System.Drawing.Size(446, 22);
            this.pnlHalbwaisenrente.TabIndex = 289;
            // 
            // btnCalcHalbwaisenrente
            // 
            this.btnCalcHalbwaisenrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance9.BackColor = System.Drawing.Color.Blue;
            appearance9.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcHalbwaisenrente.Appearance = appearance9;
            this.btnCalcHalbwaisenrente.BackColorInternal = System.Drawing.Color.Blue;
            this.btnCalcHalbwaisenrente.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcHalbwaisenrente.Location = new System.Drawing.Point(307, 0);
            this.btnCalcHalbwaisenrente.Name = "btnCalcHalbwaisenrente";
            this.btnCalcHalbwaisenrente.Size = new System.Drawing.Size(22, 22);
            this.btnCalcHalbwaisenrente.TabIndex = 298;
            this.btnCalcHalbwaisenrente.TabStop = false;
            this.btnCalcHalbwaisenrente.Tag = "calcButton";
            this.btnCalcHalbwaisenrente.Click += new System.EventHandler(this.btnCalcWitwenrente_Click);
            // 
            // naBekannteGesetzlicheRentenhoeheHalbwaisenrente
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.Appearance = appearance10;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.AutoSize = false;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.Dock = System.Windows.Forms.DockStyle.Right;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.Location = new System.Drawing.Point(334, 0);
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.Name = "naBekannteGesetzlicheRentenhoeheHalbwaisenrente";
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.PromptChar = ' ';
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.ReadOnly = true;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.Size = new System.Drawing.Size(112, 22);
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.TabIndex = 286;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente.TabStop = false;
            // 
            // label8
            // 
            this.label8.Dock = System.Windows.Forms.DockStyle.Left;
            this.label8.Location = new System.Drawing.Point(0, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(337, 22);
            this.label8.TabIndex = 285;
            this.label8.Text = "abzgl. Halbwaisenrente p.M. (bis Ausbildungsende)";
            // 
            // panel8
            // 
            this.panel8.BackColorInternal = System.Drawing.Color.Black;
            this.panel8.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel8.Location = new System.Drawing.Point(2, 82);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(450, 1);
            this.panel8.TabIndex = 3;
            // 
            // panel9
            // 
            this.panel9.ClientArea.Controls.Add(this.infoButton1);
            this.panel9.ClientArea.Controls.Add(this.naHibliLuecke);
            this.panel9.ClientArea.Controls.Add(this.label9);
            this.panel9.Location = new System.Drawing.Point(4, 87);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(446, 22);
            this.panel9.TabIndex = 290;
            // 
            // naHibliLuecke
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naHibliLuecke.Appearance = appearance11;
            this.naHibliLuecke.AutoSize = false;
            this.naHibliLuecke.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naHibliLuecke.Dock = System.Windows.Forms.DockStyle.Right;
            this.naHibliLuecke.Location = new System.Drawing.Point(334, 0);
            this.naHibliLuecke.Name = "naHibliLuecke";
            this.naHibliLuecke.PromptChar = ' ';
            this.naHibliLuecke.ReadOnly = true;
            this.naHibliLuecke.Size = new System.Drawing.Size(112, 22);
            this.naHibliLuecke.TabIndex = 286;
            this.naHibliLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naHibliLuecke.TabStop = false;
            // 
            // label9
            // 
            this.label9.Dock = System.Windows.Forms.DockStyle.Left;
            this.label9.Location = new System.Drawing.Point(0, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(285, 22);
            this.label9.TabIndex = 285;
            this.label9.Text = "= Absicherungslücke Ihrer Hinterbliebenen p.M.";
            // 
            // gbTodesfallsumme
            // 
            this.gbTodesfallsumme.Controls.Add(this.flowLayoutPanel3);
            this.gbTodesfallsumme.Location = new System.Drawing.Point(3, 354);
            this.gbTodesfallsumme.Name = "gbTodesfallsumme";
            this.gbTodesfallsumme.Size = new System.Drawing.Size(462, 170);
            this.gbTodesfallsumme.TabIndex = 2;
            this.gbTodesfallsumme.Text = "Empfohlene Todesfallsumme im Falle Ihres Todes";
            // 
            // flowLayoutPanel3
            // 
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.panel10);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.panel11);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.panel12);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.panel13);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.panel15);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.panel14);
            this.flowLayoutPanel3.Location = new System.Drawing.Point(6, 20);
            this.flowLayoutPanel3.Name = "flowLayoutPanel3";
            this.flowLayoutPanel3.Size = new System.Drawing.Size(454, 145);
            this.flowLayoutPanel3.TabIndex = 0;
            // 
            // panel10
            // 
            this.panel10.ClientArea.Controls.Add(this.label11);
            this.panel10.ClientArea.Controls.Add(this.neHibliZeitraumDeckungLuecke);
            this.panel10.ClientArea.Controls.Add(this.label10);
            this.panel10.Location = new System.Drawing.Point(4, 4);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(446, 22);
            this.panel10.TabIndex = 289;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(390, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(53, 21);
            this.label11.TabIndex = 287;
            this.label11.Text = "Jahre";
            // 
            // neHibliZeitraumDeckungLuecke
            // 
            this.neHibliZeitraumDeckungLuecke.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliZeitraumDeckungLuecke.Appearance = appearance12;
            this.neHibliZeitraumDeckungLuecke.AutoSize = false;
            this.neHibliZeitraumDeckungLuecke.Location = new System.Drawing.Point(334, 0);
            this.neHibliZeitraumDeckungLuecke.Name = "neHibliZeitraumDeckungLuecke";
            this.neHibliZeitraumDeckungLuecke.PromptChar = ' ';
            this.neHibliZeitraumDeckungLuecke.Size = new System.Drawing.Size(50, 22);
            this.neHibliZeitraumDeckungLuecke.TabIndex = 9;
            this.neHibliZeitraumDeckungLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliZeitraumDeckungLuecke.Validated += new System.EventHandler(this.neJahre_Validated);
            // 
            // label10
            // 
            this.label10.Dock = System.Windows.Forms.DockStyle.Left;
            this.label10.Location = new System.Drawing.Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(285, 22);
            this.label10.TabIndex = 285;
            this.label10.Text = "gewünschte Deckung der Absicherungslücke für";
            // 
            // panel11
            // 
            this.panel11.ClientArea.Controls.Add(this.btnInfoHibliNoetigesKapital);
            this.panel11.ClientArea.Controls.Add(this.neHibliNoetigesKapitalLuecke);
            this.panel11.ClientArea.Controls.Add(this.label12);
            this.panel11.Location = new System.Drawing.Point(4, 30);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(446, 22);
            this.panel11.TabIndex = 291;
            // 
            // btnInfoHibliNoetigesKapital
            // 
            appearance13.BackColor = System.Drawing.Color.Red;
            appearance13.ForeColor = System.Drawing.Color.Red;
            this.btnInfoHibliNoetigesKapital.Appearance = appearance13;
            this.btnInfoHibliNoetigesKapital.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoHibliNoetigesKapital.ForeColor = System.Drawing.Color.Red;
            this.btnInfoHibliNoetigesKapital.Location = new System.Drawing.Point(307, 0);
            this.btnInfoHibliNoetigesKapital.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoHibliNoetigesKapital.Name = "btnInfoHibliNoetigesKapital";
            this.btnInfoHibliNoetigesKapital.Size = new System.Drawing.Size(22, 22);
            this.btnInfoHibliNoetigesKapital.TabIndex = 4;
            this.btnInfoHibliNoetigesKapital.TabStop = false;
            this.btnInfoHibliNoetigesKapital.Tag = "infoButton";
            this.btnInfoHibliNoetigesKapital.Click += new System.EventHandler(this.btnInfoHibliNoetigesKapital_Click);
            // 
            // neHibliNoetigesKapitalLuecke
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliNoetigesKapitalLuecke.Appearance = appearance14;
            this.neHibliNoetigesKapitalLuecke.AutoSize = false;
            this.neHibliNoetigesKapitalLuecke.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neHibliNoetigesKapitalLuecke.Dock = System.Windows.Forms.DockStyle.Right;
            this.neHibliNoetigesKapitalLuecke.Location = new System.Drawing.Point(334, 0);
            this.neHibliNoetigesKapitalLuecke.Name = "neHibliNoetigesKapitalLuecke";
            this.neHibliNoetigesKapitalLuecke.PromptChar = ' ';
            this.neHibliNoetigesKapitalLuecke.ReadOnly = true;
            this.neHibliNoetigesKapitalLuecke.Size = new System.Drawing.Size(112, 22);
            this.neHibliNoetigesKapitalLuecke.TabIndex = 286;
            this.neHibliNoetigesKapitalLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliNoetigesKapitalLuecke.TabStop = false;
            // 
            // label12
            // 
            this.label12.Dock = System.Windows.Forms.DockStyle.Left;
            this.label12.Location = new System.Drawing.Point(0, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(329, 22);
            this.label12.TabIndex = 285;
            this.label12.Text = "nötiges Kapital zur Deckung der Absicherungslücke";
            // 
            // panel12
            // 
            this.panel12.ClientArea.Controls.Add(this.neHibliKredit);
            this.panel12.ClientArea.Controls.Add(this.label13);
            this.panel12.Location = new System.Drawing.Point(4, 56);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(446, 22);
            this.panel12.TabIndex = 292;
            // 
            // neHibliKredit
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliKredit.Appearance = appearance15;
            this.neHibliKredit.AutoSize = false;
            this.neHibliKredit.Dock = System.Windows.Forms.DockStyle.Right;
            this.neHibliKredit.Location = new System.Drawing.Point(334, 0);
            this.neHibliKredit.Name = "neHibliKredit";
            this.neHibliKredit.PromptChar = ' ';
            this.neHibliKredit.Size = new System.Drawing.Size(112, 22);
            this.neHibliKredit.TabIndex = 10;
            this.neHibliKredit.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliKredit.Validated += new System.EventHandler(this.neKreditSonstigeVerbindlichkeiten_Validated);
            // 
            // label13
            // 
            this.label13.Dock = System.Windows.Forms.DockStyle.Left;
            this.label13.Location = new System.Drawing.Point(0, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(285, 22);
            this.label13.TabIndex = 285;
            this.label13.Text = "zzgl. Kredit- und sonstige Verbindlichkeiten";
            // 
            // panel13
            // 
            this.panel13.ClientArea.Controls.Add(this.neHibliBestehendeAbsicherung);
            this.panel13.ClientArea.Controls.Add(this.label14);
            this.panel13.Location = new System.Drawing.Point(4, 82);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(446, 22);
            this.panel13.TabIndex = 292;
            // 
            // neHibliBestehendeAbsicherung
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliBestehendeAbsicherung.Appearance = appearance16;
            this.neHibliBestehendeAbsicherung.AutoSize = false;
            this.neHibliBestehendeAbsicherung.Dock = System.Windows.Forms.DockStyle.Right;
            this.neHibliBestehendeAbsicherung.Location = new System.Drawing.Point(334, 0);
            this.neHibliBestehendeAbsicherung.Name = "neHibliBestehendeAbsicherung";
            this.neHibliBestehendeAbsicherung.PromptChar = ' ';
            this.neHibliBestehendeAbsicherung.Size = new System.Drawing.Size(112, 22);
            this.neHibliBestehendeAbsicherung.TabIndex = 11;
            this.neHibliBestehendeAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliBestehendeAbsicherung.Validated += new System.EventHandler(this.neBereitsBestehendeTodesfallAbsicherung_Validated);
            // 
            // label14
            // 
            this.label14.Dock = System.Windows.Forms.DockStyle.Left;
            this.label14.Location = new System.Drawing.Point(0, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(285, 22);
            this.label14.TabIndex = 285;
            this.label14.Text = "abzgl. bereits bestehende Todesfall-Absicherung";
            // 
            // panel15
            // 
            this.panel15.BackColorInternal = System.Drawing.Color.Black;
            this.panel15.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel15.Location = new System.Drawing.Point(2, 108);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(450, 1);
            this.panel15.TabIndex = 4;
            // 
            // panel14
            // 
            this.panel14.ClientArea.Controls.Add(this.neHibliEmpfohleneVersicherungssumme);
            this.panel14.ClientArea.Controls.Add(this.label15);
            this.panel14.Location = new System.Drawing.Point(4, 113);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(446, 22);
            this.panel14.TabIndex = 292;
            // 
            // neHibliEmpfohleneVersicherungssumme
            // 
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHibliEmpfohleneVersicherungssumme.Appearance = appearance17;
            this.neHibliEmpfohleneVersicherungssumme.AutoSize = false;
            this.neHibliEmpfohleneVersicherungssumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neHibliEmpfohleneVersicherungssumme.Dock = System.Windows.Forms.DockStyle.Right;
            this.neHibliEmpfohleneVersicherungssumme.Location = new System.Drawing.Point(334, 0);
            this.neHibliEmpfohleneVersicherungssumme.Name = "neHibliEmpfohleneVersicherungssumme";
            this.neHibliEmpfohleneVersicherungssumme.PromptChar = ' ';
            this.neHibliEmpfohleneVersicherungssumme.ReadOnly = true;
            this.neHibliEmpfohleneVersicherungssumme.Size = new System.Drawing.Size(112, 22);
            this.neHibliEmpfohleneVersicherungssumme.TabIndex = 286;
            this.neHibliEmpfohleneVersicherungssumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHibliEmpfohleneVersicherungssumme.TabStop = false;
            // 
            // label15
            // 
            this.label15.Dock = System.Windows.Forms.DockStyle.Left;
            this.label15.Location = new System.Drawing.Point(0, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(285, 22);
            this.label15.TabIndex = 285;
            this.label15.Text = "= empfohlene Todesfallsumme";
            // 
            // cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1
            // 
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.PE = paintElement1;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Labels.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.X2.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Labels.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Y2.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Labels.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Axis.Z2.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Location = new System.Drawing.Point(469, 28);
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Name = "cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1";
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.Size = new System.Drawing.Size(287, 437);
            this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1.TabIndex = 3;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel3.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager3.VerticalGap = 4;
            // 
            // infoButton1
            // 
            appearance18.BackColor = System.Drawing.Color.Red;
            appearance18.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance18;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(307, 0);
            this.infoButton1.Margin = new System.Windows.Forms.Padding(0);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 287;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // Absicherungsbedarf
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1);
            this.Controls.Add(this.gbTodesfallsumme);
            this.Controls.Add(this.gbAbsicherungsluecke);
            this.Controls.Add(this.gbAbsicherungsbedarf);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "Absicherungsbedarf";
            this.Size = new System.Drawing.Size(759, 542);
            ((System.ComponentModel.ISupportInitialize)(this.gbAbsicherungsbedarf)).EndInit();
            this.gbAbsicherungsbedarf.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitseinkommenAktuellesJahr)).EndInit();
            this.pnlVorgabedesNettogehalts.ClientArea.ResumeLayout(false);
            this.pnlVorgabedesNettogehalts.ResumeLayout(false);
            this.pnlNettogehalt.ClientArea.ResumeLayout(false);
            this.pnlNettogehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettolohnBekannt)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ClientArea.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliBedarfProzent)).EndInit();
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliBedarf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbAbsicherungsluecke)).EndInit();
            this.gbAbsicherungsluecke.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naHibliBedarf)).EndInit();
            this.pnlWitwenrente.ClientArea.ResumeLayout(false);
            this.pnlWitwenrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheWitwenRenteProJahr)).EndInit();
            this.pnlHalbwaisenrente.ClientArea.ResumeLayout(false);
            this.pnlHalbwaisenrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBekannteGesetzlicheRentenhoeheHalbwaisenrente)).EndInit();
            this.panel8.ResumeLayout(false);
            this.panel9.ClientArea.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naHibliLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbTodesfallsumme)).EndInit();
            this.gbTodesfallsumme.ResumeLayout(false);
            this.flowLayoutPanel3.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel3.ResumeLayout(false);
            this.panel10.ClientArea.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliZeitraumDeckungLuecke)).EndInit();
            this.panel11.ClientArea.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliNoetigesKapitalLuecke)).EndInit();
            this.panel12.ClientArea.ResumeLayout(false);
            this.panel12.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliKredit)).EndInit();
            this.panel13.ClientArea.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliBestehendeAbsicherung)).EndInit();
            this.panel15.ResumeLayout(false);
            this.panel14.ClientArea.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHibliEmpfohleneVersicherungssumme)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DbuVersorgungAbsicherungsbedarf1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
