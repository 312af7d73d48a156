/*
 * Shows how the saved capital of one pension pathway splits into net contributions, tax savings,
 * other subsidies and employer subsidy, as read-only amounts and a chart. Assigning Versorgungsweg
 * stores the pathway and calls fillGUI, which fills the fields, shows or hides rows by Rententyp
 * and rebuilds the chart. For FORSCHUNGSZULAGE when Kunde.isVerheiratet() is true, three radio
 * buttons switch between VI, PA and total figures. The selection lives in ShowVIPA of the nearest
 * DetailAnalysen ancestor: fillGUI first reads it back through getVIPASetting, and each radio
 * change writes it through setVIPASetting before refilling.
 */
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.Windows.Forms;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Enums;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class AngesparteFoerderung : UIBasisControl
    {
        /// <summary>
        /// InitializeComponent has to run first so the controls exist when setVisualStyle runs.
        /// </summary>
        public AngesparteFoerderung()
        {
            this.InitializeComponent();
            this.setVisualStyle();
        }

        /// <summary>
        /// Der Versorgungsweg, den dieses Element betrifft.
        /// </summary>
        private VersorgungswegRente mVersorgungsweg;

        /// <summary>
        /// Wird von den Designereditoren verwendet
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public VersorgungswegRente Versorgungsweg
        {
            get
            {
                return this.mVersorgungsweg;
            }
            set
            {
                this.mVersorgungsweg = value;
                // A null pathway is stored but skips fillGUI, so the fields keep whatever the
                // previous pathway put there.
                if (null != value)
                {
                    this.fillGUI();
                }
            }
        }



        public override void fillGUI()
        {
            //Designer-Kompatibilität
            if (this.DesignMode) return;
            // Runs before the null check, so the radio buttons follow the shared ShowVIPA even
            // without a pathway. A changed Checked raises CheckedChanged, whose handlers re-enter
            // fillGUI.
            this.getVIPASetting();
            IListJN<string> listOfLabels = new ListJN<string>();
            bool stackedBarChart = false;

            // Without a pathway the method stops here and leaves fields and chart unchanged.
            if (null == this.mVersorgungsweg) return;

            // Totals are written first as defaults; only the married FORSCHUNGSZULAGE branch
            // overwrites them with VI or PA figures.
            this.neAngespartesKapital.Value = this.mVersorgungsweg.getSparleistungGesamt();
            this.neNettoBeitraege.Value = this.mVersorgungsweg.getNettoBeitraege();
            this.neSteuerErsparnis.Value = this.mVersorgungsweg.getSteuerErsparnis();


            // Employer row, radio panel and the other-subsidy bar start hidden or at defaults on
            // every call; only the matching Rententyp branches turn them back on.
            neArbeitgeberfoerderung.Visible = false;
            lblArbeitgeberfoerderung.Visible = false;
            decimal sonstigeBalken = this.mVersorgungsweg.getSonstigeFoerderung();
            pnlInteressentEhepartner.Visible = false;

            // Total subsidy quote from the overall provision; the VI and PA branches replace it,
            // while the total branch keeps this value.
            this.neGesamtFoerderquote.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen().getGesamtFoerderquote();



            // These percentage shares, not the currency amounts, are what the chart draws.
            decimal nettoBalken = this.mVersorgungsweg.getNettoBeitraegeProzent();
            decimal steuerBalken = this.mVersorgungsweg.getSteuerErsparnisProzent();



            // lblFoerderung and neSonstigeFoerderung are not reset before this switch, so the
            // default case keeps their visibility and text from the previous call.
            switch (this.mVersorgungsweg.getRententyp())
            {
                case Rententyp.BAV_DIREKTZUSAGE:
                    this.lblFoerderung.Visible = false;
                    this.neSonstigeFoerderung.Visible = false;
                    break;
                case Rententyp.PRIVATE_RENTE:
                    this.lblFoerderung.Visible = false;
                    this.neSonstigeFoerderung.Visible = false;
                    break;
                case Rententyp.RENTENVERSICHERUNG:
                case Rententyp.RIESTERRENTE_DIREKTVERSICHERUNG:
                case Rententyp.RIESTERRENTE_FONDSGEBUNDEN:
                case Rententyp.RIESTERRENTE_INVESTMENTFONDS:
                case Rententyp.RIESTERRENTE_FONDSGEBUNDEN_PLUS:
                    this.lblFoerderung.Visible = true;
                    this.neSonstigeFoerderung.Visible = true;
                    // The text set here is reused as the third chart label further down.
                    this.lblFoerderung.Text = "Sozialversicherungsersparnis";
                    stackedBarChart = true;
                    this.lblArbeitgeberfoerderung.Visible = true;
                    this.neArbeitgeberfoerderung.Visible = true;
                    this.neSonstigeFoerderung.Value = this.mVersorgungsweg.getSummeSozialVersicherungsersparnis();
                    this.neArbeitgeberfoerderung.Value = this.mVersorgungsweg.getSummeArbeitgeberFoerderung();
                    // This group shows social insurance savings in the other-subsidy row and is
                    // the only one that switches to the stacked bar chart.
                    sonstigeBalken = this.mVersorgungsweg.getSozialVersicherungsersparnisProzent();
                    break;
                case Rententyp.FORSCHUNGSZULAGE:
                    this.lblFoerderung.Visible = true;
                    this.neSonstigeFoerderung.Visible = true;
                    this.lblFoerderung.Text = "Zulagen";
                    // Radio buttons pick whose figures appear: Interessent uses the VI getters,
                    // Partner the PA getters, anything else the totals.
                    if (Kunde.isVerheiratet())
                    {
                        if (this.rdbInteressent.Checked)
                        {
                            this.neAngespartesKapital.Value = this.mVersorgungsweg.getAngespartesKapitalVI();
                            this.neNettoBeitraege.Value = this.mVersorgungsweg.getNettoBeitraegeVI();
                            this.neSteuerErsparnis.Value = this.mVersorgungsweg.getSteuerErsparnisVI();
                            this.neSonstigeFoerderung.Value = this.mVersorgungsweg.getSummeSonstigeFoerderungVI();
                            nettoBalken = this.mVersorgungsweg.getNettoBeitraegeProzentVI();
                            steuerBalken = this.mVersorgungsweg.getSteuerErsparnisProzentVI();
                            sonstigeBalken = this.mVersorgungsweg.getSonstigeFoerderungVI();
                            this.neGesamtFoerderquote.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphasesummen().getGesamtFoerderquote();
                        }
                        else if (this.rdbEhepartner.Checked)
                        {
                            this.neAngespartesKapital.Value = this.mVersorgungsweg.getAngespartesKapitalPA();
                            this.neNettoBeitraege.Value = this.mVersorgungsweg.getNettoBeitraegePA();
                            this.neSteuerErsparnis.Value = this.mVersorgungsweg.getSteuerErsparnisPA();
                            this.neSonstigeFoerderung.Value = this.mVersorgungsweg.getSummeSonstigeFoerderungPA();
                            nettoBalken = this.mVersorgungsweg.getNettoBeitraegeProzentPA();
                            steuerBalken = this.mVersorgungsweg.getSteuerErsparnisProzentPA();
                            sonstigeBalken = this.mVersorgungsweg.getSonstigeFoerderungPA();
                            this.neGesamtFoerderquote.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getAnsparphasesummen().getGesamtFoerderquote();
                        }
                        else
                        {
                            // Same getters as the defaults, except the other-subsidy field uses
                            // getSummeSonstigeFoerderung.
                            this.neAngespartesKapital.Value = this.mVersorgungsweg.getSparleistungGesamt();
                            this.neNettoBeitraege.Value = this.mVersorgungsweg.getNettoBeitraege();
                            this.neSteuerErsparnis.Value = this.mVersorgungsweg.getSteuerErsparnis();
                            this.neSonstigeFoerderung.Value = this.mVersorgungsweg.getSummeSonstigeFoerderung();
                            nettoBalken = this.mVersorgungsweg.getNettoBeitraegeProzent();
                            steuerBalken = this.mVersorgungsweg.getSteuerErsparnisProzent();
                            sonstigeBalken = this.mVersorgungsweg.getSonstigeFoerderung();
                        }

                        // The panel is shown only in this married case; for every other path it
                        // stays hidden from the reset above.
                        this.pnlInteressentEhepartner.Visible = true;
                    }
                    else
                    {
                        // Unmarried customers always see the totals, whatever the hidden radio
                        // buttons hold.
                        this.neSonstigeFoerderung.Value = this.mVersorgungsweg.getSummeSonstigeFoerderung();
                    }
                    break;
                case Rententyp.FONDSGEBUNDENE_RENTENVERSICHERUNG:
                case Rententyp.KAPITALORIENTIERTE_RENTENVERSICHERUNG:
                case Rententyp.RIESTER_RENTEN_BASISRENTE_KAPITALORIENTIERT:
                case Rententyp.RIESTER_RENTEN_BASISRENTE_RENTENORIENTIERT:
                    this.lblFoerderung.Visible = false;
                    this.neSonstigeFoerderung.Visible = false;
                    break;
                default:
                    break;
            }

            // Four labels in fixed order: net, tax, the current lblFoerderung text and the
            // employer label, which is added even when its row is hidden.
            listOfLabels.add("Nettobeiträge");
            listOfLabels.add("Steuerersparnis");
            listOfLabels.add(this.lblFoerderung.Text);
            listOfLabels.add(this.lblArbeitgeberfoerderung.Text);
            // DesignMode is always false at this point because the method returns earlier in
            // design mode. The chart object is replaced on every call.
            this.analyseChart.Chart = ChartFactory.createPieChartAngesparteFoerderung(
                    nettoBalken,
                    steuerBalken,
                    sonstigeBalken,
                    listOfLabels,
                    this.DesignMode,
                    this.mVersorgungsweg.getArbeitgeberFoerderungProzent(),
                    stackedBarChart);

            // Repaints at once so the new chart shows without waiting for another invalidation.
            this.analyseChart.Refresh();
        }

        /// <summary>
        /// CheckedChanged fires for both the button being unchecked and the one being checked, so
        /// one click runs setVIPASetting and fillGUI twice.
        /// </summary>
        private void rdbInteressent_CheckedChanged(object sender, EventArgs e)
        {
            this.setVIPASetting();
            this.fillGUI();
        }

        private void rdbEhepartner_CheckedChanged(object sender, EventArgs e)
        {
            this.setVIPASetting();
            this.fillGUI();
        }
        /// <summary>
        /// Walks up the Parent chain and writes to the first DetailAnalysen found. Without such an
        /// ancestor nothing is stored and the choice is lost on the next read. Interessent maps to
        /// INTERESSE, Partner to PARTNER, Gesamt to NONE.
        /// </summary>
        private void setVIPASetting()
        {
            for (Control detailAnalysen = this.Parent; detailAnalysen != null; detailAnalysen = detailAnalysen.Parent)
            {
                if (detailAnalysen is DetailAnalysen)
                {
                    if (this.rdbInteressent.Checked)
                        ((DetailAnalysen)detailAnalysen).ShowVIPA = VIPA.INTERESSE;
                    else if (this.rdbEhepartner.Checked)
                        ((DetailAnalysen)detailAnalysen).ShowVIPA = VIPA.PARTNER;
                    else
                        ((DetailAnalysen)detailAnalysen).ShowVIPA = VIPA.NONE;
                    // Stops at the nearest DetailAnalysen so outer ones are left untouched.
                    return;
                }
            }
        }
        /// <summary>
        /// Reverse of setVIPASetting on the same nearest ancestor: INTERESSE checks Interessent,
        /// PARTNER checks Partner, and every other value checks Gesamt. With no ancestor the
        /// buttons keep their state, initially Interessent.
        /// </summary>
        private void getVIPASetting()
        {
            for (Control detailAnalysen = this.Parent; detailAnalysen != null; detailAnalysen = detailAnalysen.Parent)
            {
                if (detailAnalysen is DetailAnalysen)
                {
                    if (((DetailAnalysen)detailAnalysen).ShowVIPA == VIPA.INTERESSE)
                        this.rdbInteressent.Checked = true;
                    else if (((DetailAnalysen)detailAnalysen).ShowVIPA == VIPA.PARTNER)
                        this.rdbEhepartner.Checked = true;
                    else
                        this.rdbGesamt.Checked = true;
                    return;
                }
            }
        }

        /// <summary>
        /// Same sequence as the other two handlers: store the new choice, then refill with it.
        /// </summary>
        private void rdbGesamt_CheckedChanged(object sender, EventArgs e)
        {
            this.setVIPASetting();
            this.fillGUI();
        }

    }
}
