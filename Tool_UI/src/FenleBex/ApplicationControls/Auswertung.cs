/*
 * Configures which report and print options are offered before a report is produced. The
 * constructor builds the controls, swaps in this screen's own tables view and adjusts a label.
 * initAuswertung then reads the customer's scenario and runs one tax-saving calculation plus the
 * tariff searches. From these it sets the texts, sizes, and enabled and checked states of the
 * recommendation, subsidy and information boxes. Panels of ignored routes are hidden and their
 * boxes cleared after the tariff step, so the checked state left on screen is what
 * setPrintSettingsDetails collects from the three group boxes. The consultation date lives in the
 * scenario and is written back when its editor is validated.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using EvraRia.Util;
using System;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Tool_Print.FenleBex.Print;
namespace Tool_UI.FenleBex.ApplicationControls
{
    /// <summary>
    /// The SER Pro report settings screen. It adds recommendation, subsidy and information groups
    /// to the base screen and shows only the options that fit the scenario's products, tariff
    /// search and tax saving.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        /// <summary>
        /// Owns the two flow layout managers created in InitializeComponent and is disposed in
        /// Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktalternativen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseRiester;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBAV_DVPKPF;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBasisrente;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        public Infragistics.Win.Misc.UltraGroupBox grpEmpfehlung;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRealbeitragKlassischeRente;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRealbeitragRiester;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRealbeitragBAV_DVPKPF;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRealbeitragBasisrente;
        public Infragistics.Win.Misc.UltraGroupBox grpInformation;
        public Infragistics.Win.Misc.UltraGroupBox grpFoerderung;
        public Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSteuerErsparnis;
        /// <summary>
        /// Filled from the scenario's consultation date on each init and written back to it by
        /// Beratungsdatum_Validated; its x position depends on whether the tariff finder is active.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel pnlProduktvergleich;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
        private Infragistics.Win.Misc.UltraPanel pnlBAV_DVPKPF;
        private Infragistics.Win.Misc.UltraPanel pnlRiester;
        private Infragistics.Win.Misc.UltraPanel pnlPrivateRente;
        private Infragistics.Win.Misc.UltraPanel pnlUeberschrift;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        /// <summary>
        /// The four tariff boxes sit at x=272 inside their product panels and are shown only while
        /// the tariff finder is active. Basisrente, Riester and private pension get their state in
        /// the finder branch of initAuswertung, and the bAV box gets its state in the DVPKPF block.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteTarife;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRealbeitragBAV_UKDZ;
        private Infragistics.Win.Misc.UltraPanel pnlBAV_UKDZ;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBAV_UKDZ;
        /// <summary>
        /// Lays out the product panels in flowLayoutPanel2's client area with a vertical gap of 4;
        /// the second manager does the same for the Realbeitrag boxes in flowLayoutPanel1.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;

        public Auswertung()
        {
            this.InitializeComponent();
            this.loadCustomAuswertung();
            this.setVisualStyle();
            // The label reads "Beratung vom" only in SER Pro with an application context.
            // Otherwise it keeps "Analyse vom".
            if (AppContextProvider.getApplicationContext() != null && ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Common_Base_Calc.Types.Enums.Programmkennung.PROGRAMMKENNUNG_SER_PRO)
            {
                this.label3.Text = "Beratung vom";
            }
        }

        protected override void initAuswertung()
        {
            // The cast requires the scenario to be a FenleBexSzenario; any other type throws
            // InvalidCastException here, before any control is changed.
            FenleBexSzenario szenario = (FenleBexSzenario)this.Kunde.getSzenario();
            // The base init runs before anything here reads or changes controls, so the settings
            // below override its defaults.
            base.initAuswertung();
            // The report text generator is set after the base init, so this SER Pro report
            // replaces whatever the base assigned.
            base.TextGenerator = this.getTXTextGenReport();
            if (AppContextProvider.getApplicationContext() != null)
            {
                // The document name has the form Name_Vorname_Programm_Datum. It is set only when
                // an application context exists, and otherwise keeps the base class value.
                base.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            }
            // The date editor is filled from the scenario on every init. Edits reach the scenario
            // only through the Validated handler below.
            this.Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime();
            // One tax-saving calculation serves the whole method: its output feeds every route
            // lookup below and the saving check at the end.
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.Kunde, true);
            SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
            IOutputSteuerersparnis outputSteuerersparnis = steuerersparnisService.getOutputSteuerersparnis();
            // Both conditions are needed: the application must have the tariff finder, and the
            // user must have switched it on. With the finder active, product boxes show the bare
            // product name under the "Analyse"/"Tarife" header, at width 217 so the tariff box at
            // x=272 fits beside them. Without it, the header is hidden, the labels get the
            // "Produktanalyse " prefix and boxes widen to 310.
            if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
            {
                // Every route lookup in this method takes the same four tax-saving arguments. The
                // yearly amount is taken from the total saving at the Basisrente's insurance
                // start, and this applies to every product, not only the Basisrente. Keep these
                // arguments identical across calls, or labels and visibility may describe
                // different route objects.
                this.chkProduktAnalyseBasisrente.Text = szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
                this.chkProduktAnalyseKlassischeRente.Text = szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
                // The Riester label is a fixed text here; unlike Basisrente and private pension,
                // it is not read from a route object.
                this.chkProduktAnalyseRiester.Text = "Riester-Rente";
                this.pnlUeberschrift.Visible = true;
                this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(217, 22);
                this.chkProduktAnalyseBAV_UKDZ.Size = new System.Drawing.Size(217, 22);
                this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
                this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
                this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
                this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
                // The info box is 285 wide in this branch and 310 in the other, while
                // chkProduktalternativen follows the product boxes at 217.
                this.chkInfoHinweis.Size = new System.Drawing.Size(285, 22);
                // The date editor moves to x=235 here and to x=260 when the finder is off.
                this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);
                this.chkBasisrenteTarife.Visible = true;
                this.chkRiesterTarife.Visible = true;
                this.chkPrivateRenteTarife.Visible = true;
                // The Basisrente search uses the scenario's tariff list with false as its last
                // argument; only the DVPKPF block further down also runs a search with true.
                var tarifFinderBasisrenteInput = new InputTarifFinder(szenario.getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.RENTE_BASISRENTE, false);
                var tarifFinderBasisrenteService = new TariffinderService(tarifFinderBasisrenteInput);
                // The weighting sum must equal new decimal(10, 0, 0, false, 1), which is 10 scaled
                // by one decimal place, so exactly 1.0. The tariff box is enabled and pre-checked
                // only when the search returned at least one tariff and the weights add up to 1.0;
                // a sum such as 0.9 or 1.1 leaves it disabled and unchecked.
                if (tarifFinderBasisrenteService.getOutputTarifFinder().getTarifListe().size() > 0 && szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.RENTE_BASISRENTE) == new decimal(10, 0, 0, false, 1))
                {
                    // This is set on every init, so a box the user cleared is checked again
                    // whenever the search has results and the weights sum to 1.0.
                    this.chkBasisrenteTarife.Enabled = true;
                    this.chkBasisrenteTarife.Checked = true;
                }
                else
                {
                    // Disabled and unchecked together, so the user cannot tick a tariff section
                    // without results or with weights that do not add up to 1.0.
                    this.chkBasisrenteTarife.Enabled = false;
                    this.chkBasisrenteTarife.Checked = false;
                }

                // The Riester box follows the same rule as Basisrente: at least one tariff found
                // and Riester weights summing to exactly 1.0.
                var tarifFinderRiesterInput = new InputTarifFinder(szenario.getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.RENTE_RIESTER, false);
                var tarifFinderRiesterService = new TariffinderService(tarifFinderRiesterInput);
                if (tarifFinderRiesterService.getOutputTarifFinder().getTarifListe().size() > 0 && szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.RENTE_RIESTER) == new decimal(10, 0, 0, false, 1))
                {
                    this.chkRiesterTarife.Enabled = true;
                    this.chkRiesterTarife.Checked = true;
                }
                else
                {
                    this.chkRiesterTarife.Enabled = false;
                    this.chkRiesterTarife.Checked = false;
                }

                // The private-pension box applies the same two conditions to RENTE_PRIVATE_RENTE.
                var tarifFinderKlassischeRenteInput = new InputTarifFinder(szenario.getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.RENTE_PRIVATE_RENTE, false);
                var tarifFinderKlassischeRenteService = new TariffinderService(tarifFinderKlassischeRenteInput);
                if (tarifFinderKlassischeRenteService.getOutputTarifFinder().getTarifListe().size() > 0 && szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.RENTE_PRIVATE_RENTE) == new decimal(10, 0, 0, false, 1))
                {
                    this.chkPrivateRenteTarife.Enabled = true;
                    this.chkPrivateRenteTarife.Checked = true;
                }
                else
                {
                    this.chkPrivateRenteTarife.Enabled = false;
                    this.chkPrivateRenteTarife.Checked = false;
                }

            }
            else
            {
                // With the finder off, every tariff box is hidden and unchecked, so no tariff
                // section can reach the report from an earlier state.
                this.pnlUeberschrift.Visible = false;
                this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(310, 22);
                this.chkProduktAnalyseBAV_UKDZ.Size = new System.Drawing.Size(310, 22);
                // Without the finder, the Basisrente label comes from the same route lookup as in
                // the other branch, with "Produktanalyse " in front.
                this.chkProduktAnalyseBasisrente.Text = "Produktanalyse " + szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
                this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(310, 22);
                this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse " + szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
                this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(310, 22);
                this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
                this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(310, 22);
                this.chkProduktalternativen.Size = new System.Drawing.Size(310, 22);
                this.chkInfoHinweis.Size = new System.Drawing.Size(310, 22);
                this.Beratungsdatum.Location = new System.Drawing.Point(260, 59);
                this.chkBasisrenteTarife.Visible = false;
                this.chkBasisrenteTarife.Checked = false;
                this.chkRiesterTarife.Visible = false;
                this.chkRiesterTarife.Checked = false;
                // This branch also hides and clears the bAV tariff box, which the finder branch
                // leaves to the DVPKPF block further down.
                this.chkBAVTarife.Visible = false;
                this.chkBAVTarife.Checked = false;
                this.chkPrivateRenteTarife.Visible = false;
                this.chkPrivateRenteTarife.Checked = false;
            }
            szenario.getAusgewaehltenBAVWeg_DVPKPF();
            szenario.getAusgewaehltenBAVWeg_UKDZ();
            // With no pension product selected, the product comparison is hidden and unchecked so
            // it cannot be printed.
            if (!szenario.istEinRentenProduktSelektiert())
            {
                this.pnlProduktvergleich.Visible = false;
                this.chkProduktalternativen.Checked = false;
            }
            // These ignore checks run after the tariff-finder block. If a product is ignored, they
            // clear any box that block just checked, so a hidden panel never passes a checked
            // option into the printed report. Moving these checks earlier would let the tariff
            // block re-check hidden boxes.
            if (szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                this.pnlBasisrente.Visible = false;
                this.chkProduktAnalyseBasisrente.Checked = false;
                this.chkRealbeitragBasisrente.Visible = false;
                this.chkRealbeitragBasisrente.Checked = false;
                // Only the panel is hidden; the tariff box inside it is unchecked but keeps
                // whatever Visible value the tariff block gave it.
                this.chkBasisrenteTarife.Checked = false;
            }
            // Null when no DVPKPF route is selected; the whole label block below is then skipped.
            if (szenario.getAusgewaehltenVersorgungsWeg_DVPKPF() != null)
            {
                // The selected DVPKPF route supplies the product name for both the analysis label
                // and the Realbeitrag label.
                string produkt = szenario.getAusgewaehltenVersorgungsWeg_DVPKPF().getProdukt();
                if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
                {
                    // In finder mode the label is the bare product name, matching the "Analyse"
                    // column header.
                    this.chkProduktAnalyseBAV_DVPKPF.Text = produkt;
                    if (szenario.getAusgewaehltenVersorgungsWeg_DVPKPF().getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.RENTE_BAV_DVPKPF)
                    {
                        // This tariff check runs only when the selected DVPKPF route reports the
                        // Rententyp RENTE_BAV_DVPKPF. For any other route type the bAV tariff box
                        // stays hidden.
                        var InputTarifFinder = new InputTarifFinder(szenario.getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.RENTE_BAV_DVPKPF, false);
                        var TarifFinder = new TariffinderService(InputTarifFinder);

                        // The second search differs only in its last argument, true, and feeds the
                        // either-or test below.
                        var InputTarifFinderGrund = new InputTarifFinder(szenario.getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.RENTE_BAV_DVPKPF, true);
                        var TarifFinderGrund = new TariffinderService(InputTarifFinderGrund);


                        // Shown before the results are checked, so a route with no tariffs still
                        // shows the box, but disabled and unchecked.
                        this.chkBAVTarife.Visible = true;

                        // The bAV tariff box counts as having results if either search returns
                        // something: the normal search (last argument false) or the second search
                        // built with true. The weighting sum must still be exactly 1.0.
                        if ((TarifFinder.getOutputTarifFinder().getTarifListe().size() > 0 || TarifFinderGrund.getOutputTarifFinder().getTarifListe().size() > 0) && szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.RENTE_BAV_DVPKPF) == new decimal(10, 0, 0, false, 1))
                        {
                            this.chkBAVTarife.Enabled = true;
                            this.chkBAVTarife.Checked = true;
                        }
                        else
                        {
                            this.chkBAVTarife.Enabled = false;
                            this.chkBAVTarife.Checked = false;
                        }
                    }
                    else
                    {
                        // Hidden for route types other than RENTE_BAV_DVPKPF, even while the
                        // finder is active.
                        chkBAVTarife.Visible = false;
                    }
                }
                else
                {
                    // Without the finder, the DVPKPF label gets the "Produktanalyse " prefix and
                    // no tariff box is shown.
                    this.chkProduktAnalyseBAV_DVPKPF.Text = "Produktanalyse " + produkt;
                    this.chkBAVTarife.Visible = false;
                }
                // The Basisrente and private-pension Realbeitrag labels are set only inside the
                // DVPKPF and UKDZ branches. When neither route is selected, they keep their
                // designer texts.
                this.chkRealbeitragBAV_DVPKPF.Text = "Realbeitrag " + produkt;
                // When both the DVPKPF and UKDZ routes are selected, the UKDZ block below writes
                // these two labels again with the same values.
                this.chkRealbeitragBasisrente.Text = "Realbeitrag " + szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
                this.chkRealbeitragKlassischeRente.Text = "Realbeitrag " + szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
            }
            if (szenario.getAusgewaehltenVersorgungsWeg_UKDZ() != null)
            {
                // The UKDZ route has no tariff box, so only its analysis label depends on the
                // finder setting.
                string produkt = szenario.getAusgewaehltenVersorgungsWeg_UKDZ().getProdukt();
                if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
                {
                    this.chkProduktAnalyseBAV_UKDZ.Text = produkt;
                }
                else
                {
                    this.chkProduktAnalyseBAV_UKDZ.Text = "Produktanalyse " + produkt;
                }
                // The Realbeitrag label always gets its prefix, with or without the finder.
                this.chkRealbeitragBAV_UKDZ.Text = "Realbeitrag " + produkt;
                this.chkRealbeitragBasisrente.Text = "Realbeitrag " + szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
                this.chkRealbeitragKlassischeRente.Text = "Realbeitrag " + szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt();
            }

            // The DVPKPF panel is hidden only when all three routes it covers are ignored: bAV,
            // Pensionsfonds and Pensionskasse. If any one of them is in use, the panel stays.
            if (szenario.getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() &&
                     szenario.getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() &&
                     szenario.getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                this.pnlBAV_DVPKPF.Visible = false;
                this.chkProduktAnalyseBAV_DVPKPF.Checked = false;
                this.chkRealbeitragBAV_DVPKPF.Visible = false;
                this.chkRealbeitragBAV_DVPKPF.Checked = false;
                this.chkBAVTarife.Checked = false;
            }
            // The UKDZ panel is hidden only when both Direktzusage and Unterstützungskasse are
            // ignored. This panel has no tariff box to clear.
            if (szenario.getVersorgungsWegBAVDirektzusage(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() &&
                     szenario.getVersorgungsWegBAVUnterstuetzungskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                this.pnlBAV_UKDZ.Visible = false;
                this.chkProduktAnalyseBAV_UKDZ.Checked = false;
                this.chkRealbeitragBAV_UKDZ.Visible = false;
                this.chkRealbeitragBAV_UKDZ.Checked = false;
            }
            // When the Riester route is ignored, its panel and subsidy box are hidden, and all
            // three Riester boxes are cleared, including the tariff box the finder branch may have
            // checked.
            if (szenario.getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                this.pnlRiester.Visible = false;
                this.chkProduktAnalyseRiester.Checked = false;
                this.chkRealbeitragRiester.Visible = false;
                this.chkRealbeitragRiester.Checked = false;
                this.chkRiesterTarife.Checked = false;
            }
            // The same applies to the private pension route, which also clears the private-pension
            // tariff box.
            if (szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                this.pnlPrivateRente.Visible = false;
                this.chkProduktAnalyseKlassischeRente.Checked = false;
                this.chkRealbeitragKlassischeRente.Visible = false;
                this.chkRealbeitragKlassischeRente.Checked = false;
                this.chkPrivateRenteTarife.Checked = false;
            }
            // The label is rebuilt from the calculation year and replaces the designer placeholder
            // "{0}". Like the document name above, it is set only when an application context
            // exists.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.chkSteuerErsparnis.Text = string.Format("Vorsorge-Ersparnis {0}", AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            }
            // Only the first entry of the total saving is read, so the list is expected to be
            // non-empty. A saving of zero or below disables and unchecks the option, because there
            // is nothing to print.
            decimal betrag = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert();
            if (betrag <= 0m)
            {
                // Example: a first saving entry of 0 or -150 disables and clears the box, while
                // 0.01 leaves its enabled and checked state unchanged here.
                this.chkSteuerErsparnis.Enabled = false;
                this.chkSteuerErsparnis.Checked = false;
            }
        }

        /// <summary>
        /// The three group boxes of this screen are added after the base settings. Their check
        /// boxes then become part of the print settings, and hidden, unchecked boxes add nothing.
        /// </summary>
        protected override void setPrintSettingsDetails()
        {
            // The base settings are collected first, then the three group boxes in the order
            // Empfehlung, Förderung, Information.
            base.setPrintSettingsDetails();
            base.getPrintSettingsDetailsFromGroupbox(this.grpEmpfehlung);
            base.getPrintSettingsDetailsFromGroupbox(this.grpFoerderung);
            base.getPrintSettingsDetailsFromGroupbox(this.grpInformation);
        }

        /// <summary>
        /// The base table view is removed and replaced with the SER Pro table view, filling the
        /// tab. This must run after InitializeComponent, once the tab and the base control exist.
        /// </summary>
        private void loadCustomAuswertung()
        {
            //Auswertung Tabellen erstellen und in Tab laden
            utabTabellen.Controls.Remove(auswertungTabellen1);
            // The new control replaces the inherited field, so any later use of
            // auswertungTabellen1 reaches this screen's table view instead of the base one.
            auswertungTabellen1 = new Tool_UI.FenleBex.Auswertung.AuswertungTabellen();
            auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;
            utabTabellen.Controls.Add(auswertungTabellen1);
        }
        /// <summary>
        /// This is protected so a derived screen can supply a different report generator.
        /// </summary>
        protected TXTextGenReport getTXTextGenReport()
        {
            // A new report object is created on each call; initAuswertung calls this once per init
            // and hands the result to the base TextGenerator.
            return new TXTextGenReport();
        }

        /// <summary>
        /// The typed text is written back to the scenario once the field loses focus after
        /// validation. Parsing goes through tryParse, so free text from the editor is accepted as
        /// entered.
        /// </summary>
        private void Beratungsdatum_Validated(object sender, System.EventArgs e)
        {
            // The editor's Text is parsed, not its Value, and the result of DateTimeJN.tryParse is
            // stored as it comes back.
            this.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(this.Beratungsdatum.Text));
        }

        protected override void Dispose(bool disposing)
        {
            // Only the designer container is disposed here, together with the two flow layout
            // managers it holds; the base Dispose runs in both cases.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Besides creating this screen's controls, the method edits inherited ones. It adds
        /// chkSteuerErsparnis to grpInhalte, places the three new group boxes on utabReport, moves
        /// grpDruckoptionen to y=390 and reorders utabReport's children.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkSteuerErsparnis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktalternativen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBAV_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRealbeitragBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRealbeitragBAV_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRealbeitragRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRealbeitragKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpEmpfehlung = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlUeberschrift = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
            this.chkBasisrenteTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlBAV_DVPKPF = new Infragistics.Win.Misc.UltraPanel();
            this.chkBAVTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlBAV_UKDZ = new Infragistics.Win.Misc.UltraPanel();
            this.chkProduktAnalyseBAV_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlRiester = new Infragistics.Win.Misc.UltraPanel();
            this.chkRiesterTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlPrivateRente = new Infragistics.Win.Misc.UltraPanel();
            this.chkPrivateRenteTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlProduktvergleich = new Infragistics.Win.Misc.UltraPanel();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpFoerderung = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.chkRealbeitragBAV_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
            this.grpInhalte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerErsparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragKlassischeRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).BeginInit();
            this.grpEmpfehlung.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.pnlUeberschrift.ClientArea.SuspendLayout();
            this.pnlUeberschrift.SuspendLayout();
            this.pnlBasisrente.ClientArea.SuspendLayout();
            this.pnlBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).BeginInit();
            this.pnlBAV_DVPKPF.ClientArea.SuspendLayout();
            this.pnlBAV_DVPKPF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVTarife)).BeginInit();
            this.pnlBAV_UKDZ.ClientArea.SuspendLayout();
            this.pnlBAV_UKDZ.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_UKDZ)).BeginInit();
            this.pnlRiester.ClientArea.SuspendLayout();
            this.pnlRiester.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterTarife)).BeginInit();
            this.pnlPrivateRente.ClientArea.SuspendLayout();
            this.pnlPrivateRente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteTarife)).BeginInit();
            this.pnlProduktvergleich.ClientArea.SuspendLayout();
            this.pnlProduktvergleich.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpFoerderung)).BeginInit();
            this.grpFoerderung.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.chkSteuerErsparnis);
            this.grpInhalte.Size = new System.Drawing.Size(374, 190);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkSteuerErsparnis, 0);
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.Location = new System.Drawing.Point(6, 390);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpEmpfehlung);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Controls.Add(this.grpFoerderung);
            this.utabReport.Controls.SetChildIndex(this.grpFoerderung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpEmpfehlung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // chkSteuerErsparnis
            // 
            this.chkSteuerErsparnis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSteuerErsparnis.Checked = true;
            this.chkSteuerErsparnis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkSteuerErsparnis.Location = new System.Drawing.Point(22, 81);
            this.chkSteuerErsparnis.Name = "chkSteuerErsparnis";
            this.chkSteuerErsparnis.Size = new System.Drawing.Size(307, 19);
            this.chkSteuerErsparnis.TabIndex = 17;
            this.chkSteuerErsparnis.Text = "Vorsorge-Ersparnis {0}";
            // 
            // chkProduktalternativen
            // 
            this.chkProduktalternativen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktalternativen.Checked = true;
            this.chkProduktalternativen.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktalternativen.Location = new System.Drawing.Point(0, 0);
            this.chkProduktalternativen.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktalternativen.Name = "chkProduktalternativen";
            this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
            this.chkProduktalternativen.TabIndex = 29;
            this.chkProduktalternativen.Text = "Produktvergleich";
            // 
            // chkProduktAnalyseKlassischeRente
            // 
            this.chkProduktAnalyseKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseKlassischeRente.Checked = true;
            this.chkProduktAnalyseKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(0, 0);
            this.chkProduktAnalyseKlassischeRente.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseKlassischeRente.Name = "chkProduktAnalyseKlassischeRente";
            this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseKlassischeRente.TabIndex = 28;
            this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse private Rente";
            // 
            // chkProduktAnalyseRiester
            // 
            this.chkProduktAnalyseRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseRiester.Checked = true;
            this.chkProduktAnalyseRiester.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseRiester.Location = new System.Drawing.Point(0, 0);
            this.chkProduktAnalyseRiester.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseRiester.Name = "chkProduktAnalyseRiester";
            this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseRiester.TabIndex = 27;
            this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
            // 
            // chkProduktAnalyseBAV_DVPKPF
            // 
            this.chkProduktAnalyseBAV_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBAV_DVPKPF.Checked = true;
            this.chkProduktAnalyseBAV_DVPKPF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBAV_DVPKPF.Location = new System.Drawing.Point(0, 0);
            this.chkProduktAnalyseBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseBAV_DVPKPF.Name = "chkProduktAnalyseBAV_DVPKPF";
            this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV_DVPKPF.TabIndex = 25;
            this.chkProduktAnalyseBAV_DVPKPF.Text = "Produktanalyse bAV";
            // 
            // chkProduktAnalyseBasisrente
            // 
            this.chkProduktAnalyseBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBasisrente.Checked = true;
            this.chkProduktAnalyseBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(0, 0);
            this.chkProduktAnalyseBasisrente.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseBasisrente.Name = "chkProduktAnalyseBasisrente";
            this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBasisrente.TabIndex = 24;
            this.chkProduktAnalyseBasisrente.Text = "Produktanalyse Basisrente";
            // 
            // chkRealbeitragBasisrente
            // 
            this.chkRealbeitragBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRealbeitragBasisrente.Checked = true;
            this.chkRealbeitragBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRealbeitragBasisrente.Location = new System.Drawing.Point(6, 4);
            this.chkRealbeitragBasisrente.Margin = new System.Windows.Forms.Padding(0);
            this.chkRealbeitragBasisrente.Name = "chkRealbeitragBasisrente";
            this.chkRealbeitragBasisrente.Size = new System.Drawing.Size(307, 19);
            this.chkRealbeitragBasisrente.TabIndex = 30;
            this.chkRealbeitragBasisrente.Text = "Realbeitrag zur Basisrente";
            // 
            // chkRealbeitragBAV_DVPKPF
            // 
            this.chkRealbeitragBAV_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRealbeitragBAV_DVPKPF.Checked = true;
            this.chkRealbeitragBAV_DVPKPF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRealbeitragBAV_DVPKPF.Location = new System.Drawing.Point(6, 27);
            this.chkRealbeitragBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0, 7, 0, 0);
            this.chkRealbeitragBAV_DVPKPF.Name = "chkRealbeitragBAV_DVPKPF";
            this.chkRealbeitragBAV_DVPKPF.Size = new System.Drawing.Size(307, 19);
            this.chkRealbeitragBAV_DVPKPF.TabIndex = 32;
            this.chkRealbeitragBAV_DVPKPF.Text = "Realbeitrag bAV";
            // 
            // chkRealbeitragRiester
            // 
            this.chkRealbeitragRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRealbeitragRiester.Checked = true;
            this.chkRealbeitragRiester.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRealbeitragRiester.Location = new System.Drawing.Point(6, 73);
            this.chkRealbeitragRiester.Margin = new System.Windows.Forms.Padding(0, 7, 0, 0);
            this.chkRealbeitragRiester.Name = "chkRealbeitragRiester";
            this.chkRealbeitragRiester.Size = new System.Drawing.Size(307, 19);
            this.chkRealbeitragRiester.TabIndex = 33;
            this.chkRealbeitragRiester.Text = "Realbeitrag zur Riester-Rente";
            // 
            // chkRealbeitragKlassischeRente
            // 
            this.chkRealbeitragKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRealbeitragKlassischeRente.Checked = true;
            this.chkRealbeitragKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRealbeitragKlassischeRente.Location = new System.Drawing.Point(6, 96);
            this.chkRealbeitragKlassischeRente.Margin = new System.Windows.Forms.Padding(0, 7, 0, 0);
            this.chkRealbeitragKlassischeRente.Name = "chkRealbeitragKlassischeRente";
            this.chkRealbeitragKlassischeRente.Size = new System.Drawing.Size(307, 19);
            this.chkRealbeitragKlassischeRente.TabIndex = 34;
            this.chkRealbeitragKlassischeRente.Text = "Realbeitrag zur privaten Rente";
            // 
            // grpEmpfehlung
            // 
            this.grpEmpfehlung.Controls.Add(this.flowLayoutPanel2);
            this.grpEmpfehlung.Location = new System.Drawing.Point(390, 6);
            this.grpEmpfehlung.Name = "grpEmpfehlung";
            this.grpEmpfehlung.Size = new System.Drawing.Size(374, 190);
            this.grpEmpfehlung.TabIndex = 59;
            this.grpEmpfehlung.Text = "Empfehlung";
            // 
            // flowLayoutPanel2
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlUeberschrift);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlBasisrente);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlBAV_DVPKPF);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlBAV_UKDZ);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlRiester);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlPrivateRente);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlProduktvergleich);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(22, 22);
            this.flowLayoutPanel2.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(346, 163);
            this.flowLayoutPanel2.TabIndex = 30;
            // 
            // pnlUeberschrift
            // 
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
            this.pnlUeberschrift.Location = new System.Drawing.Point(0, 4);
            this.pnlUeberschrift.Margin = new System.Windows.Forms.Padding(0);
            this.pnlUeberschrift.Name = "pnlUeberschrift";
            this.pnlUeberschrift.Size = new System.Drawing.Size(346, 22);
            this.pnlUeberschrift.TabIndex = 35;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(250, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(56, 22);
            this.label5.TabIndex = 47;
            this.label5.Text = "Tarife";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(175, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(69, 22);
            this.label4.TabIndex = 46;
            this.label4.Text = "Analyse";
            // 
            // pnlBasisrente
            // 
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkBasisrenteTarife);
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkProduktAnalyseBasisrente);
            this.pnlBasisrente.Location = new System.Drawing.Point(0, 30);
            this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBasisrente.Name = "pnlBasisrente";
            this.pnlBasisrente.Size = new System.Drawing.Size(346, 22);
            this.pnlBasisrente.TabIndex = 31;
            // 
            // chkBasisrenteTarife
            // 
            this.chkBasisrenteTarife.Location = new System.Drawing.Point(272, 0);
            this.chkBasisrenteTarife.Name = "chkBasisrenteTarife";
            this.chkBasisrenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBasisrenteTarife.TabIndex = 30;
            // 
            // pnlBAV_DVPKPF
            // 
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkBAVTarife);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkProduktAnalyseBAV_DVPKPF);
            this.pnlBAV_DVPKPF.Location = new System.Drawing.Point(0, 56);
            this.pnlBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBAV_DVPKPF.Name = "pnlBAV_DVPKPF";
            this.pnlBAV_DVPKPF.Size = new System.Drawing.Size(346, 22);
            this.pnlBAV_DVPKPF.TabIndex = 32;
            // 
            // chkBAVTarife
            // 
            this.chkBAVTarife.Location = new System.Drawing.Point(272, 0);
            this.chkBAVTarife.Name = "chkBAVTarife";
            this.chkBAVTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBAVTarife.TabIndex = 25;
            // 
            // pnlBAV_UKDZ
            // 
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.chkProduktAnalyseBAV_UKDZ);
            this.pnlBAV_UKDZ.Location = new System.Drawing.Point(0, 82);
            this.pnlBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBAV_UKDZ.Name = "pnlBAV_UKDZ";
            this.pnlBAV_UKDZ.Size = new System.Drawing.Size(346, 22);
            this.pnlBAV_UKDZ.TabIndex = 36;
            // 
            // chkProduktAnalyseBAV_UKDZ
            // 
            this.chkProduktAnalyseBAV_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBAV_UKDZ.Checked = true;
            this.chkProduktAnalyseBAV_UKDZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBAV_UKDZ.Location = new System.Drawing.Point(0, 0);
            this.chkProduktAnalyseBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseBAV_UKDZ.Name = "chkProduktAnalyseBAV_UKDZ";
            this.chkProduktAnalyseBAV_UKDZ.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV_UKDZ.TabIndex = 25;
            this.chkProduktAnalyseBAV_UKDZ.Text = "Produktanalyse bAV";
            // 
            // pnlRiester
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.chkRiesterTarife);
            this.pnlRiester.ClientArea.Controls.Add(this.chkProduktAnalyseRiester);
            this.pnlRiester.Location = new System.Drawing.Point(0, 108);
            this.pnlRiester.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new System.Drawing.Size(346, 22);
            this.pnlRiester.TabIndex = 33;
            // 
            // chkRiesterTarife
            // 
            this.chkRiesterTarife.Location = new System.Drawing.Point(272, 0);
            this.chkRiesterTarife.Name = "chkRiesterTarife";
            this.chkRiesterTarife.Size = new System.Drawing.Size(22, 22);
            this.chkRiesterTarife.TabIndex = 26;
            // 
            // pnlPrivateRente
            // 
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkPrivateRenteTarife);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkProduktAnalyseKlassischeRente);
            this.pnlPrivateRente.Location = new System.Drawing.Point(0, 134);
            this.pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0);
            this.pnlPrivateRente.Name = "pnlPrivateRente";
            this.pnlPrivateRente.Size = new System.Drawing.Size(346, 22);
            this.pnlPrivateRente.TabIndex = 34;
            // 
            // chkPrivateRenteTarife
            // 
            this.chkPrivateRenteTarife.Location = new System.Drawing.Point(272, 0);
            this.chkPrivateRenteTarife.Name = "chkPrivateRenteTarife";
            this.chkPrivateRenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkPrivateRenteTarife.TabIndex = 28;
            // 
            // pnlProduktvergleich
            // 
            this.pnlProduktvergleich.ClientArea.Controls.Add(this.chkProduktalternativen);
            this.pnlProduktvergleich.Location = new System.Drawing.Point(0, 160);
            this.pnlProduktvergleich.Margin = new System.Windows.Forms.Padding(0);
            this.pnlProduktvergleich.Name = "pnlProduktvergleich";
            this.pnlProduktvergleich.Size = new System.Drawing.Size(346, 22);
            this.pnlProduktvergleich.TabIndex = 30;
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(390, 198);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 190);
            this.grpInformation.TabIndex = 58;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 44;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(24, 59);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 43;
            this.label3.Text = "Analyse vom";
            // 
            // chkInfoHinweis
            // 
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new System.Drawing.Size(285, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // grpFoerderung
            // 
            this.grpFoerderung.Controls.Add(this.flowLayoutPanel1);
            this.grpFoerderung.Location = new System.Drawing.Point(6, 198);
            this.grpFoerderung.Name = "grpFoerderung";
            this.grpFoerderung.Size = new System.Drawing.Size(374, 190);
            this.grpFoerderung.TabIndex = 60;
            this.grpFoerderung.Text = "Förderung";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkRealbeitragBasisrente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkRealbeitragBAV_DVPKPF);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkRealbeitragBAV_UKDZ);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkRealbeitragRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkRealbeitragKlassischeRente);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(22, 29);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(320, 143);
            this.flowLayoutPanel1.TabIndex = 35;
            // 
            // chkRealbeitragBAV_UKDZ
            // 
            this.chkRealbeitragBAV_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRealbeitragBAV_UKDZ.Checked = true;
            this.chkRealbeitragBAV_UKDZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRealbeitragBAV_UKDZ.Location = new System.Drawing.Point(6, 50);
            this.chkRealbeitragBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0, 7, 0, 0);
            this.chkRealbeitragBAV_UKDZ.Name = "chkRealbeitragBAV_UKDZ";
            this.chkRealbeitragBAV_UKDZ.Size = new System.Drawing.Size(307, 19);
            this.chkRealbeitragBAV_UKDZ.TabIndex = 35;
            this.chkRealbeitragBAV_UKDZ.Text = "Realbeitrag sonstige bAV";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            // 
            // Auswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Auswertung";
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerErsparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragKlassischeRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).EndInit();
            this.grpEmpfehlung.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.pnlUeberschrift.ClientArea.ResumeLayout(false);
            this.pnlUeberschrift.ResumeLayout(false);
            this.pnlBasisrente.ClientArea.ResumeLayout(false);
            this.pnlBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).EndInit();
            this.pnlBAV_DVPKPF.ClientArea.ResumeLayout(false);
            this.pnlBAV_DVPKPF.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVTarife)).EndInit();
            this.pnlBAV_UKDZ.ClientArea.ResumeLayout(false);
            this.pnlBAV_UKDZ.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_UKDZ)).EndInit();
            this.pnlRiester.ClientArea.ResumeLayout(false);
            this.pnlRiester.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterTarife)).EndInit();
            this.pnlPrivateRente.ClientArea.ResumeLayout(false);
            this.pnlPrivateRente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteTarife)).EndInit();
            this.pnlProduktvergleich.ClientArea.ResumeLayout(false);
            this.pnlProduktvergleich.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpFoerderung)).EndInit();
            this.grpFoerderung.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRealbeitragBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
