/*
 * Shows the Basisrente financing figures of the current scenario and writes the user's choices
 * back into it. DataUpdated pulls yearly values from the scenario's ELLEREL data and shows them
 * per month, fills the pie chart and sets which fields are editable. The radio buttons and the
 * contribution combo change the scenario and then call DataUpdated again. The edit handlers turn
 * monthly input back into yearly amounts. The detail and info buttons open modal dialogs built
 * from the same scenario.
 */
using System;
using System.Collections.Generic;
using Infragistics.Win.Misc;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Core.ELLEREL.Types;
using Common_Base.Enums;
using Common_UI;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Interfaces;
using Tool_UI.ELLEREL.ApplicationFrames.Ausfinanzierung;
using Common_Base.Application;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;

using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;


namespace Tool_UI.ELLEREL.ApplicationControls {
    using Beitragsvorgabe = Tool_Core.ELLEREL.Types.Beitragsvorgabe;
    public partial class Ausfinanzierung : UIBasis {

        /// <summary>
        /// Set on each DataUpdated run; the handlers read and change this scenario, and the combo
        /// handler does nothing while it is still null.
        /// </summary>
        private ELLERELSzenario szenario;
        /// <summary>
        /// Re-entrancy guard: while DataUpdated assigns control values, the Changed events those
        /// assignments raise call DataUpdated again, and this flag makes those nested calls return
        /// at once.
        /// </summary>
        private bool updating = false;

        public Ausfinanzierung() {
            // Must run first so the controls exist before styling, key handling and the combo
            // setup touch them.
            InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
            this.CustomInitialization();
        }

        private void CustomInitialization() {
            // The designer binds DisplayMember to "Value" and ValueMember to "Key", so the combo
            // shows the German text and its Value is the enum's int key.
            this.cbBeitragsvorgabe.Items.Clear();
            var list = new[] { 
                 new KeyValuePair<int, string>((int)Beitragsvorgabe.NoetigerSparbeitrag,"nötiger Sparbeitrag"),
                 new KeyValuePair<int, string>((int)Beitragsvorgabe.MaximalerSparbeitrag,"maximaler Sparbeitrag"),
                 new KeyValuePair<int, string>((int)Beitragsvorgabe.IndividuellerBruttobeitrag,"individueller Bruttobeitrag"),
                 new KeyValuePair<int, string>((int)Beitragsvorgabe.IndividuellerNettobeitrag,"individueller Nettobeitrag")
            };
            this.cbBeitragsvorgabe.DataSource = list;

            // The radio captions come from the enum text provider and replace the designer texts;
            // the fund-linked button is labelled from ProduktVariante.Index.
            this.rdbProduktVarianteKlassisch.Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Klassisch).getText();
            this.rdbProduktvarianteFondsgebunden.Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Index).getText();
        }

        public override void DataUpdated() {
            if (!this.updating) {
                this.updating = true;

                base.DataUpdated();
                this.szenario = (ELLERELSzenario)this.Kunde.getSzenario();

                // The scenario holds yearly amounts and the screen shows monthly ones: 2,400 a
                // year is shown as 200.
                this.neBedarfNebenkostenRentenbeginn.Value = this.szenario.getELLERELDaten().getNebenkostenRentenbeginnJahr() / 12;
                this.neNoetigerSparbeitrag.Value =  this.szenario.getELLERELDaten().getSparleistungBenoetigt() / 12;

                // Setting these raises the product-variant handler, which writes back the same
                // variant, so the scenario is unchanged.
                this.rdbProduktVarianteKlassisch.Checked =  this.szenario.getELLERELDaten().getProduktVarianteBasisrenteELLEREL() == ProduktVariante.Klassisch;
                this.rdbProduktvarianteFondsgebunden.Checked =  this.szenario.getELLERELDaten().getProduktVarianteBasisrenteELLEREL() == ProduktVariante.Index;

                // This raises the combo handler, which stores the same value; its nested
                // DataUpdated call is stopped by the updating flag.
                this.cbBeitragsvorgabe.Value = (int)this.szenario.getELLERELDaten().getBeitragsvorgabe();
                this.neBruttobeitrag.ReadOnly = true;
                // The label is reset on every run, so the limit note below is added at most once.
                this.lblBeitragsvorgabe.Text = "Beitragsvorgabe";
                switch (this.szenario.getELLERELDaten().getBeitragsvorgabe()) {
                    case Beitragsvorgabe.IndividuellerBruttobeitrag:
                        this.neBruttobeitrag.ReadOnly = false;
                        this.neBruttobeitrag.Value = this.szenario.getELLERELDaten().getSparleistungBasisrenteELLEREL() / 12;
                        break;
                    case Beitragsvorgabe.NoetigerSparbeitrag:
                        this.neBruttobeitrag.Value = this.szenario.getELLERELDaten().getSparleistungBenoetigt() / 12;
                        // The needed amount is capped at the maximum, so the note appears when the
                        // needed amount reaches or exceeds the maximum.
                        if (this.szenario.getELLERELDaten().getSparleistungBenoetigt() >= this.szenario.getELLERELDaten().getSparleistungMaximal()) {
                            this.lblBeitragsvorgabe.Text += " (nötiger Sparbeitrag ist auf maximalen Sparbeitrag begrenzt)";
                        }
                        break;
                    case Beitragsvorgabe.MaximalerSparbeitrag:
                        this.neBruttobeitrag.Value = this.szenario.getELLERELDaten().getSparleistungMaximal() / 12;
                        break;
                    // Also covers IndividuellerNettobeitrag, in which case the gross amount comes
                    // from the savings for the start year.
                    default:
                        this.neBruttobeitrag.Value = this.szenario.getELLERELDaten().getSparleistungBeginnjahr() / 12;
                        break;
                }
                this.neSteuerersparnis.Value = this.szenario.getELLERELDaten().getSteuerersparnisAktuellesJahr() / 12;
                this.neNettobeitrag.Value = this.szenario.getELLERELDaten().getNettobeitragAktuellesJahr() / 12;
                // Net contribution is editable only in the individual-net mode; gross was made
                // editable above only in the individual-gross mode.
                this.neNettobeitrag.ReadOnly = !(this.szenario.getELLERELDaten().getBeitragsvorgabe() == Beitragsvorgabe.IndividuellerNettobeitrag);


                // The chart table has two rows, tax saving and net contribution. For the current
                // year they are monthly values for the calculation year; otherwise they are
                // totals, not divided by 12.
                var table = new System.Data.DataTable();
                table.Columns.Add("Beschreibung", typeof (string));
                table.Columns.Add("Wert", typeof (decimal));
                if (this.rdbSteuerersparnisAktJahr.Checked)
                {
                    table.Rows.Add(new object[] {"Steuerersparnis", this.szenario.getELLERELDaten().getBasisrenteELLEREL().getSteuerErsparnisJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()) / 12});
                    table.Rows.Add(new object[] {"Nettobeitrag", ListHelper.getJahresWertBetragDatum(this.szenario.getELLERELDaten().getBasisrenteELLEREL().getNettobeitragAlleJahre(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()) / 12});
                }
                else
                {
                    table.Rows.Add(new object[] {"Steuerersparnis", this.szenario.getELLERELDaten().getBasisrenteELLEREL().getSteuerErsparnisSumme(VIPA.Vorsorge)});
                    table.Rows.Add(new object[] {"Nettobeitrag", this.szenario.getELLERELDaten().getBasisrenteELLEREL().getNettoBeitraege()});                    
                }

                this.pieChart3DAusfinanzierung.setData(table);
                this.pieChart3DAusfinanzierung.setChart();


                this.neSummeSteuerersparnis.Value = this.szenario.getELLERELDaten().getSteuerersparnisGesamt();

                this.neRentenauszahlungRentenbeginn.Value = this.szenario.getELLERELDaten().getBasisrenteBruttorente() / 12;
                // P2 shows the factor as a percentage with two decimals, so 1 becomes 100.00 % in
                // the current culture's format.
                this.lblAusfinanzierungsfaktorNK.Text = string.Format("Rente pro Monat zu Rentenbeginn (Ausfinanzierung der Nebenkosten zu {0})", this.szenario.getELLERELDaten().getAusfinanzierungsfaktorNk().ToString("P2"));

                // The delayed-start option shows only if the pension starts at least two calendar
                // years after the calculation year: a gap of 2 shows it, a gap of 1 hides it.
                this.lblVerzoegerterBeginnAusfinanzierung.Visible = this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(default(VIPA)).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() >= 2;
                this.btnVerzoegerteAusfinanzierung.Visible = this.lblVerzoegerterBeginnAusfinanzierung.Visible;

                // Runs while the updating flag is still set, so any value changes it makes cannot
                // start another refresh.
                this.checkValidation();
                this.updating = false;

            }
        }
            
        private void btnVerzoegerteAusfinanzierung_Click(object sender, EventArgs e) {
            InfoVerzoegerteAusfinanzierung infoVA = new InfoVerzoegerteAusfinanzierung(this.szenario);
            infoVA.ShowDialog();
        }

        private void rdbProduktVariante_CheckedChanged(object sender, EventArgs e) {
            if (rdbProduktVarianteKlassisch.Checked) {
                // A variant change updates only the scenario. The figures on screen stay as they
                // are until the next DataUpdated call.
                szenario.getELLERELDaten().setProduktVarianteBasisrenteELLEREL(ProduktVariante.Klassisch);
            } else {
                szenario.getELLERELDaten().setProduktVarianteBasisrenteELLEREL(ProduktVariante.Index);
            }
        }

        private void btnDetailHoechstbeitragBasisversorgung_Click(object sender, EventArgs e) {
            var infHH = new InfoBasisrenteHoechstBeitragELLEREL(this.szenario.getELLERELDaten().getBasisrenteELLEREL(), "InfoKuerzungsbetrag", true);
            infHH.ShowDialog();
        }

        /// <summary>
        /// Each radio switch raises CheckedChanged on both buttons, so the screen refreshes for
        /// each and the chart switches between monthly and total values.
        /// </summary>
        private void rdbSteuerersparnisJahr_CheckedChanged(object sender, EventArgs e) {
            this.DataUpdated();
        }

        private void rdbSteuerersparnisRentenbeginn_CheckedChanged(object sender, EventArgs e) {
            this.DataUpdated();
        }

        private void cbBeitragsvorgabe_SelectedIndexChanged(object sender, EventArgs e) {
            if (this.szenario != null)
            {
                // The combo Value is the int key of the selected pair, cast back to the enum.
                this.szenario.getELLERELDaten().setBeitragsvorgabe((Beitragsvorgabe)this.cbBeitragsvorgabe.Value);
                this.DataUpdated();
            }
        }

        private void neBruttobeitrag_Validated(object sender, EventArgs e) {
            // Writes back only when the field is editable, which is only in individual-gross mode;
            // the monthly input ×12 is stored as the yearly amount.
            if (!this.neBruttobeitrag.ReadOnly)
                this.szenario.getELLERELDaten().setSparleistungBasisrenteELLEREL(this.neBruttobeitrag.Value * 12);
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e) {
            // Stores the monthly net input ×12 as the yearly net contribution.
            this.szenario.getELLERELDaten().setNettobeitragAktuellesJahr(this.neNettobeitrag.Value * 12);  
        }

        private void detailButtonProduktanalysen_Click(object sender, EventArgs e)
        {
            // The product analysis takes lists, so the single Basisrente is wrapped in one and no
            // capital products are passed.
            var basisrentenELLEREL = new ListJN<VersorgungswegRente>();
            basisrentenELLEREL.Add(this.szenario.getELLERELDaten().getBasisrenteELLEREL());
            var detailAnalyse = new DetailAnalyseRentenprodukte(basisrentenELLEREL, new ListJN<VersorgungswegKapital>());
            // Hides the payout-phase, net-return and efficiency views before the dialog opens.
            detailAnalyse.detailAnalysen1.ShowRentenLeistungsphase = false;
            detailAnalyse.detailAnalysen1.ShowNettorendite = false;
            detailAnalyse.detailAnalysen1.ShowWirkungsgrad = false;
            detailAnalyse.ShowDialog(this);
            // A form shown with ShowDialog is not disposed when it closes, so it is released here.
            detailAnalyse.Dispose();
        }

        /// <summary>
        /// The contributions, tax savings and subsidy of the Basisrente year by year up to the
        /// pension start, behind the tax saving shown on this screen.
        /// </summary>
        private void detailButtonBeitraegeAnsparphase_Click(object sender, EventArgs e)
        {
            new InfoBeitraegeAnsparphase().ShowDialog(this);
        }

        private void btnInfoAusfinanzierung_Click(object sender, EventArgs e)
        {
            // Opens the info box keyed "InfoAusfinanzierung", with "Ausfinanzierung" passed as
            // both remaining arguments.
            this.openInfoBox("InfoAusfinanzierung", "Ausfinanzierung", "Ausfinanzierung");
        }

    }
}
