/*
 * Drives the DRAMEVAN version of the evaluation and print-selection screen, built on the shared
 * base Auswertung control. The constructor builds the designer controls, swaps in the DRAMEVAN
 * table control, applies styling and key handling, and may relabel the date caption.
 * initAuswertung reads the scenario's recommended pension products and lays out the product rows
 * in one of two modes, depending on whether the tariff finder is active. It then switches off
 * options for routes that are ignored or not implemented. setPrintSettingsDetails collects the
 * chosen options from the three DRAMEVAN group boxes, and the date editor writes its value back to
 * the scenario when it validates.
 */
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using EvraRia.Util;
using Common_Print.Interfaces;
using Infragistics.Win.Misc;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using ZaldeNor.Tariffinder.Input;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Tool_Print.DRAMEVAN.Print;
using Tool_UI.DRAMEVAN.Auswertung;

namespace Tool_UI.DRAMEVAN.ApplicationControls
{
    /// <summary>
    /// The fields are created in InitializeComponent. Each product row panel holds an analysis
    /// checkbox at x=22 and, except for the bAV II row, a tariff checkbox at x=293.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        /// <summary>
        /// Owns ultraFlowLayoutManager1, which is constructed with this container, and is disposed
        /// in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseRiester;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBAV_DVPKPF;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBasisrente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVersorgungsbedarf;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktalternativen;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        private Infragistics.Win.Misc.UltraGroupBox grpAuswahl;
        /// <summary>
        /// Its client area is the container that ultraFlowLayoutManager1 arranges, with a vertical
        /// gap of 4 between rows.
        /// </summary>
        private UltraPanel flowLayoutPanel1;
        /// <summary>
        /// Holds the column captions "Analyse" and "Tarife". initAuswertung shows it only in
        /// tariff-finder mode.
        /// </summary>
        private UltraPanel pnlUeberschrift;
        private UltraPanel pnlBasisrente;
        private UltraPanel pnlBAV_DVPKPF;
        private UltraPanel pnlRiester;
        private UltraPanel pnlPrivateRente;
        private UltraPanel pnlProduktvergleich;
        private UltraLabel label5;
        private UltraLabel label4;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteTarife;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnlagewuensche;
        protected Infragistics.Win.Misc.UltraGroupBox grpUmsetzung;
        protected Infragistics.Win.Misc.UltraGroupBox grpInformation;
        protected UltraCheckEditor chkBedarfsdeckung;
        protected UltraDateTimeEditor Beratungsdatum;
        protected UltraLabel label3;
        /// <summary>
        /// This row has no tariff checkbox, so only its analysis option is ever switched by
        /// initAuswertung.
        /// </summary>
        private UltraPanel pnlBAV_UKDZ;
        private UltraCheckEditor chkProduktAnalyseBAV_UKDZ;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;


        /// <summary>
        /// InitializeComponent has to run first, because loadCustomAuswertung and setVisualStyle
        /// work on controls it creates.
        /// </summary>
        public Auswertung() : base()
        {
            this.InitializeComponent();
            this.loadCustomAuswertung();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
            // Without an application context the config lookup below is skipped, and label3 keeps
            // its designer text "Analyse vom".
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // For JN_SELECT programs the date caption reads "Beratung vom" instead.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.JN_SELECT)
            {
                this.label3.Text = "Beratung vom";
            }
        }

        protected override void initAuswertung()
        {
            // The scenario is cast to DRAMEVANSzenario. This throws if the customer holds another
            // scenario type.
            DRAMEVANSzenario drameVanSzenario = (DRAMEVANSzenario)this.Kunde.getSzenario();
            // The cast above runs before base initialisation, so a scenario of the wrong type
            // fails before any base state is set.
            base.initAuswertung();
            // A fresh TXTextGenReport is installed on every init, replacing whatever generator the
            // base set.
            base.TextGenerator = this.getTXTextGenReport();
            // Builds the document name as <Name>_<Vorname>_<Programmname>_<Berechnungsdatum as
            // short date>.
            base.DocumentName = "" + this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVWegDVPKPF();
            drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVWegUKDZ();
            // Loads the date editor from the scenario. Beratungsdatum_Validated writes edits back
            // the other way.
            this.Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime();
            // Tariff-finder mode needs both the application feature and the user's custom setting.
            // These sizes match the designer defaults: grpAuswahl spans y 6 to 220 and
            // grpUmsetzung sits 6 px lower at 226.
            if ((ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv()))
            {
                this.grpUmsetzung.Location = new Point(390, 226);
                this.grpUmsetzung.Size = new Size(374, 68);
                this.grpAuswahl.Size = new Size(374, 214);
                this.flowLayoutPanel1.Size = new Size(352, 177);
                pnlUeberschrift.Visible = true;
                // In this mode the "Analyse" column header labels the row, so the checkbox shows
                // only the product name. The 217 px width ends at x=239, clear of the tariff
                // checkbox at x=293.
                this.chkProduktAnalyseBAV_DVPKPF.Text = drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt();
                this.chkProduktAnalyseBAV_UKDZ.Text = drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt();
                this.chkProduktAnalyseBasisrente.Text = drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProdukt();
                this.chkProduktAnalyseKlassischeRente.Text = drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt();
                this.chkProduktAnalyseRiester.Text = drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().getProdukt();
                this.chkProduktAnalyseBAV_DVPKPF.Size = new Size(217, 22);
                this.chkProduktAnalyseBasisrente.Size = new Size(217, 22);
                this.chkProduktAnalyseKlassischeRente.Size = new Size(217, 22);
                this.chkProduktAnalyseRiester.Size = new Size(217, 22);
                this.chkProduktalternativen.Size = new Size(217, 22);
                this.chkInfoHinweis.Size = new Size(285, 22);
                this.chkBedarfsdeckung.Size = new Size(285, 22);
                // The date editor sits at x=235 here and at x=260 in the other mode.
                this.Beratungsdatum.Location = new Point(235, 59);
                // The BAV tariff checkbox is not shown here, because its visibility depends on the
                // route type checked below.
                this.chkBasisrenteTarife.Visible = true;
                this.chkRiesterTarife.Visible = true;
                this.chkPrivateRenteTarife.Visible = true;

                IInputTarifFinder inputTarifFinder;
                TariffinderService tariffinderService;
                IInputTarifFinder inputTarifFinder2;
                TariffinderService tariffinderService2;

                // The BAV tariff option exists only when the chosen DVPKPF route is of type BAV.
                // The finder is queried twice, with the third argument false and then true, and a
                // hit from either query counts.
                if (drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getRententyp() == Rententyp.BAV)
                {
                    inputTarifFinder = new InputTarifFinder(this.Kunde.getSzenario().getTariffinderTarife(), Rententyp.BAV, false);
                    tariffinderService = new TariffinderService(inputTarifFinder);
                    inputTarifFinder2 = new InputTarifFinder(this.Kunde.getSzenario().getTariffinderTarife(), Rententyp.BAV, true);
                    tariffinderService2 = new TariffinderService(inputTarifFinder2);
                    this.chkBAVTarife.Visible = true;
                    // Tariffs must be found and the BAV weighting must sum to exactly 1.0m. For
                    // example, weights summing to 0.9m leave the box disabled and unchecked even
                    // when tariffs exist.
                    if ((tariffinderService.getOutputTarifFinder().getTarifListe().size() > 0 || tariffinderService2.getOutputTarifFinder().getTarifListe().size() > 0) && drameVanSzenario.getTariffinderTarife().getSummeGewichtung(Rententyp.BAV) == 1.0m)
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
                    this.chkBAVTarife.Visible = false;
                }

                // The same variables are reused for each remaining product type. Basisrente is
                // queried with the combined type BasisrenteOderKlassischeRente, for both the
                // tariff lookup and the weighting sum.
                inputTarifFinder = new InputTarifFinder(this.Kunde.getSzenario().getTariffinderTarife(), Rententyp.BasisrenteOderKlassischeRente, false);
                tariffinderService = new TariffinderService(inputTarifFinder);
                if (tariffinderService.getOutputTarifFinder().getTarifListe().size() > 0 && drameVanSzenario.getTariffinderTarife().getSummeGewichtung(Rententyp.BasisrenteOderKlassischeRente) == 1.0m)
                {
                    this.chkBasisrenteTarife.Enabled = true;
                    this.chkBasisrenteTarife.Checked = true;
                }
                else
                {
                    this.chkBasisrenteTarife.Enabled = false;
                    this.chkBasisrenteTarife.Checked = false;
                }

                // Same rule for Riester: at least one tariff and a weighting sum of exactly 1.0m.
                inputTarifFinder = new InputTarifFinder(this.Kunde.getSzenario().getTariffinderTarife(), Rententyp.RIESTER, false);
                tariffinderService = new TariffinderService(inputTarifFinder);
                if (tariffinderService.getOutputTarifFinder().getTarifListe().size() > 0 && drameVanSzenario.getTariffinderTarife().getSummeGewichtung(Rententyp.RIESTER) == 1.0m)
                {
                    this.chkRiesterTarife.Enabled = true;
                    this.chkRiesterTarife.Checked = true;
                }
                else
                {
                    this.chkRiesterTarife.Enabled = false;
                    this.chkRiesterTarife.Checked = false;
                }

                // Same rule for private pensions, which feeds the tariff checkbox in the
                // private-pension row.
                inputTarifFinder = new InputTarifFinder(this.Kunde.getSzenario().getTariffinderTarife(), Rententyp.PrivateRente, false);
                tariffinderService = new TariffinderService(inputTarifFinder);
                if (tariffinderService.getOutputTarifFinder().getTarifListe().size() > 0 && drameVanSzenario.getTariffinderTarife().getSummeGewichtung(Rententyp.PrivateRente) == 1.0m)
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
                // Without the tariff finder, grpAuswahl shrinks by 27 px and grpUmsetzung moves up
                // and grows by 27 px. The bottom edge stays at 294, since 199+95 equals 226+68.
                this.grpAuswahl.Size = new Size(374, 187);
                this.flowLayoutPanel1.Size = new Size(352, 151);
                this.grpUmsetzung.Location = new Point(390, 199);
                this.grpUmsetzung.Size = new Size(374, 95);
                pnlUeberschrift.Visible = false;
                // No header row appears in this mode, so each caption carries the "Produktanalyse
                // " prefix. The wider 310 px box is possible because the tariff column is hidden.
                this.chkProduktAnalyseBAV_DVPKPF.Text = "Produktanalyse " + drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt();
                this.chkProduktAnalyseBAV_DVPKPF.Size = new Size(310, 22);
                this.chkProduktAnalyseBAV_UKDZ.Text = "Produktanalyse " + drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt();
                this.chkProduktAnalyseBAV_UKDZ.Size = new Size(310, 22);
                this.chkProduktAnalyseBasisrente.Text = "Produktanalyse " + drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProdukt();
                this.chkProduktAnalyseBasisrente.Size = new Size(310, 22);
                this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse " + drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt();
                this.chkProduktAnalyseKlassischeRente.Size = new Size(310, 22);
                this.chkProduktAnalyseRiester.Text = "Produktanalyse " + drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().getProdukt();
                this.chkProduktAnalyseRiester.Size = new Size(310, 22);
                this.chkProduktalternativen.Size = new Size(310, 22);
                this.chkInfoHinweis.Size = new Size(310, 22);
                this.chkBedarfsdeckung.Size = new Size(310, 22);
                this.Beratungsdatum.Location = new Point(260, 59);
                // The tariff boxes are unchecked as well as hidden, so no tariff option stays
                // selected in this mode.
                this.chkBasisrenteTarife.Visible = false;
                this.chkBasisrenteTarife.Checked = false;
                this.chkRiesterTarife.Visible = false;
                this.chkRiesterTarife.Checked = false;
                this.chkBAVTarife.Visible = false;
                this.chkBAVTarife.Checked = false;
                this.chkPrivateRenteTarife.Visible = false;
                this.chkPrivateRenteTarife.Checked = false;
            }
            // The checks below run after either branch and only ever turn options off. They
            // therefore override the tariff enabling above. For example, chkBAVTarife enabled
            // earlier is disabled again when the DVPKPF route has no Umsetzung.
            if (!drameVanSzenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert())
            {
                this.pnlProduktvergleich.Visible = false;
                this.chkProduktalternativen.Checked = false;
            }
            // An ignored route hides its whole row, and its analysis and tariff boxes are cleared.
            if (drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore())
            {
                this.pnlBasisrente.Visible = false;
                this.chkProduktAnalyseBasisrente.Checked = false;
                this.chkBasisrenteTarife.Checked = false;
            }
            if (drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().isIgnore())
            {
                this.pnlBAV_DVPKPF.Visible = false;
                this.chkProduktAnalyseBAV_DVPKPF.Checked = false;
                this.chkBAVTarife.Checked = false;
            }
            // The bAV II row has only the analysis box to clear.
            if (drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().isIgnore())
            {
                this.pnlBAV_UKDZ.Visible = false;
                this.chkProduktAnalyseBAV_UKDZ.Checked = false;
            }
            if (drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore())
            {
                this.pnlRiester.Visible = false;
                this.chkProduktAnalyseRiester.Checked = false;
                this.chkRiesterTarife.Checked = false;
            }
            if (drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore())
            {
                this.pnlPrivateRente.Visible = false;
                this.chkProduktAnalyseKlassischeRente.Checked = false;
                this.chkPrivateRenteTarife.Checked = false;
            }
            // A route without Umsetzung keeps its row visible, but its analysis and tariff options
            // are disabled and unchecked.
            if (!drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isUmsetzung())
            {
                this.chkProduktAnalyseBasisrente.Enabled = false;
                this.chkProduktAnalyseBasisrente.Checked = false;
                this.chkBasisrenteTarife.Enabled = false;
                this.chkBasisrenteTarife.Checked = false;
            }
            if (!drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().isUmsetzung())
            {
                this.chkProduktAnalyseBAV_DVPKPF.Enabled = false;
                this.chkProduktAnalyseBAV_DVPKPF.Checked = false;
                this.chkBAVTarife.Enabled = false;
                this.chkBAVTarife.Checked = false;
            }
            if (!drameVanSzenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().isUmsetzung())
            {
                this.chkProduktAnalyseBAV_UKDZ.Enabled = false;
                this.chkProduktAnalyseBAV_UKDZ.Checked = false;
            }
            if (!drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isUmsetzung())
            {
                this.chkProduktAnalyseRiester.Enabled = false;
                this.chkProduktAnalyseRiester.Checked = false;
                this.chkRiesterTarife.Enabled = false;
                this.chkRiesterTarife.Checked = false;
            }
            if (!drameVanSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isUmsetzung())
            {
                this.chkProduktAnalyseKlassischeRente.Enabled = false;
                this.chkProduktAnalyseKlassischeRente.Checked = false;
                this.chkPrivateRenteTarife.Enabled = false;
                this.chkPrivateRenteTarife.Checked = false;
            }
            // The coverage-after-implementation option needs at least one implemented pension
            // product. An empty list disables it.
            if (drameVanSzenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList().size() <= 0)
            {
                this.chkBedarfsdeckung.Enabled = false;
                this.chkBedarfsdeckung.Checked = false;
            }
        }

        /// <summary>
        /// The base settings are gathered first, then each DRAMEVAN group box in the order Auswahl,
        /// Umsetzung, Information.
        /// </summary>
        protected override void setPrintSettingsDetails()
        {
            base.setPrintSettingsDetails();
            base.getPrintSettingsDetailsFromGroupbox(this.grpAuswahl);
            base.getPrintSettingsDetailsFromGroupbox(this.grpUmsetzung);
            base.getPrintSettingsDetailsFromGroupbox(this.grpInformation);
        }

        /// <summary>
        /// This swaps the base table tab content for the DRAMEVAN-specific table control. It runs right
        /// after InitializeComponent, so the base control has already been added to utabTabellen
        /// and has to be removed before the replacement is docked.
        /// </summary>
        private void loadCustomAuswertung()
        {
            utabTabellen.Controls.Remove(auswertungTabellen1);
            auswertungTabellen1 = new AuswertungTabellen();
            auswertungTabellen1.Dock = DockStyle.Fill;
            utabTabellen.Controls.Add(auswertungTabellen1);
        }

        /// <summary>
        /// Returns a new instance on every call. Nothing is cached.
        /// </summary>
        private TXTextGenReport getTXTextGenReport()
        {
            return new TXTextGenReport();
        }

        /// <summary>
        /// Runs on every validation of the editor and stores the result of DateTimeJN.tryParse on
        /// the editor text in the scenario.
        /// </summary>
        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            this.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(this.Beratungsdatum.Text));
        }

        /// <summary>
        /// Disposes the owned components, including the flow layout manager, and then lets the base
        /// class release its controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// This also adjusts controls inherited from the base, such as grpInhalte, utabReport and
        /// btnDokumentAnsicht, so they are suspended and resumed along with the new ones. The
        /// product rows are 22 px panels placed 26 px apart at y 30, 56, 82, 108, 134 and 160.
        /// Every analysis checkbox starts checked, and the default geometry matches tariff-finder
        /// mode, which initAuswertung adjusts at runtime.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkVersorgungsbedarf = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAnlagewuensche = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBAV_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBedarfsdeckung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktalternativen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpUmsetzung = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpAuswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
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
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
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
            ((System.ComponentModel.ISupportInitialize)(this.chkVersorgungsbedarf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAnlagewuensche)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBedarfsdeckung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUmsetzung)).BeginInit();
            this.grpUmsetzung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAuswahl)).BeginInit();
            this.grpAuswahl.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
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
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // chkPersEinkommen
            // 
            this.chkPersEinkommen.Location = new System.Drawing.Point(22, 56);
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnDokumentAnsicht.TabIndex = 70;
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.chkVersorgungsbedarf);
            this.grpInhalte.Controls.Add(this.chkAnlagewuensche);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkAnlagewuensche, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkVersorgungsbedarf, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.TabIndex = 69;
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpAuswahl);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Controls.Add(this.grpUmsetzung);
            this.utabReport.Controls.SetChildIndex(this.grpUmsetzung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpAuswahl, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // chkVersorgungsbedarf
            // 
            this.chkVersorgungsbedarf.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersorgungsbedarf.Checked = true;
            this.chkVersorgungsbedarf.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVersorgungsbedarf.Location = new System.Drawing.Point(22, 81);
            this.chkVersorgungsbedarf.Name = "chkVersorgungsbedarf";
            this.chkVersorgungsbedarf.Size = new System.Drawing.Size(307, 19);
            this.chkVersorgungsbedarf.TabIndex = 5;
            this.chkVersorgungsbedarf.Text = "Versorgungsbedarf im Alter";
            // 
            // chkAnlagewuensche
            // 
            this.chkAnlagewuensche.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAnlagewuensche.Checked = true;
            this.chkAnlagewuensche.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkAnlagewuensche.Location = new System.Drawing.Point(22, 107);
            this.chkAnlagewuensche.Name = "chkAnlagewuensche";
            this.chkAnlagewuensche.Size = new System.Drawing.Size(307, 19);
            this.chkAnlagewuensche.TabIndex = 6;
            this.chkAnlagewuensche.Text = "Anlagewünsche";
            // 
            // chkProduktAnalyseBasisrente
            // 
            this.chkProduktAnalyseBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBasisrente.Checked = true;
            this.chkProduktAnalyseBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBasisrente.Margin = new System.Windows.Forms.Padding(22, 0, 0, 0);
            this.chkProduktAnalyseBasisrente.Name = "chkProduktAnalyseBasisrente";
            this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBasisrente.TabIndex = 7;
            this.chkProduktAnalyseBasisrente.Text = "Produktanalyse Basisrente";
            // 
            // chkProduktAnalyseBAV_DVPKPF
            // 
            this.chkProduktAnalyseBAV_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBAV_DVPKPF.Checked = true;
            this.chkProduktAnalyseBAV_DVPKPF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBAV_DVPKPF.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(22, 0, 0, 0);
            this.chkProduktAnalyseBAV_DVPKPF.Name = "chkProduktAnalyseBAV_DVPKPF";
            this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV_DVPKPF.TabIndex = 8;
            this.chkProduktAnalyseBAV_DVPKPF.Text = "Produktanalyse bAV I";
            // 
            // chkProduktAnalyseRiester
            // 
            this.chkProduktAnalyseRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseRiester.Checked = true;
            this.chkProduktAnalyseRiester.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseRiester.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseRiester.Margin = new System.Windows.Forms.Padding(22, 0, 0, 0);
            this.chkProduktAnalyseRiester.Name = "chkProduktAnalyseRiester";
            this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseRiester.TabIndex = 10;
            this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
            // 
            // chkProduktAnalyseKlassischeRente
            // 
            this.chkProduktAnalyseKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseKlassischeRente.Checked = true;
            this.chkProduktAnalyseKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseKlassischeRente.Margin = new System.Windows.Forms.Padding(22, 0, 0, 0);
            this.chkProduktAnalyseKlassischeRente.Name = "chkProduktAnalyseKlassischeRente";
            this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseKlassischeRente.TabIndex = 11;
            this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse private Rente";
            // 
            // chkBedarfsdeckung
            // 
            this.chkBedarfsdeckung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBedarfsdeckung.Checked = true;
            this.chkBedarfsdeckung.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkBedarfsdeckung.Location = new System.Drawing.Point(22, 24);
            this.chkBedarfsdeckung.Name = "chkBedarfsdeckung";
            this.chkBedarfsdeckung.Size = new System.Drawing.Size(285, 19);
            this.chkBedarfsdeckung.TabIndex = 13;
            this.chkBedarfsdeckung.Text = "Versorgungslücke nach Umsetzung";
            // 
            // chkProduktalternativen
            // 
            this.chkProduktalternativen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktalternativen.Checked = true;
            this.chkProduktalternativen.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktalternativen.Location = new System.Drawing.Point(22, 0);
            this.chkProduktalternativen.Margin = new System.Windows.Forms.Padding(22, 0, 0, 0);
            this.chkProduktalternativen.Name = "chkProduktalternativen";
            this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
            this.chkProduktalternativen.TabIndex = 6;
            this.chkProduktalternativen.Text = "Produktvergleich";
            // 
            // grpUmsetzung
            // 
            this.grpUmsetzung.Controls.Add(this.chkBedarfsdeckung);
            this.grpUmsetzung.Location = new System.Drawing.Point(390, 226);
            this.grpUmsetzung.Name = "grpUmsetzung";
            this.grpUmsetzung.Size = new System.Drawing.Size(374, 68);
            this.grpUmsetzung.TabIndex = 67;
            this.grpUmsetzung.Text = "Umsetzung von Vorsorge-Produkten";
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(390, 299);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 107);
            this.grpInformation.TabIndex = 68;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(237, 59);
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
            this.chkInfoHinweis.Size = new System.Drawing.Size(310, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // grpAuswahl
            // 
            this.grpAuswahl.Controls.Add(this.flowLayoutPanel1);
            this.grpAuswahl.Location = new System.Drawing.Point(390, 6);
            this.grpAuswahl.Name = "grpAuswahl";
            this.grpAuswahl.Size = new System.Drawing.Size(374, 214);
            this.grpAuswahl.TabIndex = 66;
            this.grpAuswahl.Text = "Auswahl an Vorsorge-Produkten";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlUeberschrift);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_DVPKPF);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_UKDZ);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPrivateRente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlProduktvergleich);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(4, 20);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(352, 186);
            this.flowLayoutPanel1.TabIndex = 17;
            // 
            // pnlUeberschrift
            // 
            // 
            // pnlUeberschrift.ClientArea
            // 
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
            this.pnlUeberschrift.Location = new System.Drawing.Point(0, 4);
            this.pnlUeberschrift.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlUeberschrift.Name = "pnlUeberschrift";
            this.pnlUeberschrift.Size = new System.Drawing.Size(352, 22);
            this.pnlUeberschrift.TabIndex = 14;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(271, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(56, 22);
            this.label5.TabIndex = 45;
            this.label5.Text = "Tarife";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(196, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(69, 22);
            this.label4.TabIndex = 44;
            this.label4.Text = "Analyse";
            // 
            // pnlBasisrente
            // 
            // 
            // pnlBasisrente.ClientArea
            // 
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkBasisrenteTarife);
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkProduktAnalyseBasisrente);
            this.pnlBasisrente.Location = new System.Drawing.Point(0, 30);
            this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBasisrente.Name = "pnlBasisrente";
            this.pnlBasisrente.Size = new System.Drawing.Size(352, 22);
            this.pnlBasisrente.TabIndex = 13;
            // 
            // chkBasisrenteTarife
            // 
            this.chkBasisrenteTarife.Location = new System.Drawing.Point(293, 0);
            this.chkBasisrenteTarife.Name = "chkBasisrenteTarife";
            this.chkBasisrenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBasisrenteTarife.TabIndex = 8;
            // 
            // pnlBAV_DVPKPF
            // 
            // 
            // pnlBAV_DVPKPF.ClientArea
            // 
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkBAVTarife);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkProduktAnalyseBAV_DVPKPF);
            this.pnlBAV_DVPKPF.Location = new System.Drawing.Point(0, 56);
            this.pnlBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBAV_DVPKPF.Name = "pnlBAV_DVPKPF";
            this.pnlBAV_DVPKPF.Size = new System.Drawing.Size(352, 22);
            this.pnlBAV_DVPKPF.TabIndex = 15;
            // 
            // chkBAVTarife
            // 
            this.chkBAVTarife.Location = new System.Drawing.Point(293, 0);
            this.chkBAVTarife.Name = "chkBAVTarife";
            this.chkBAVTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBAVTarife.TabIndex = 9;
            // 
            // pnlBAV_UKDZ
            // 
            // 
            // pnlBAV_UKDZ.ClientArea
            // 
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.chkProduktAnalyseBAV_UKDZ);
            this.pnlBAV_UKDZ.Location = new System.Drawing.Point(0, 82);
            this.pnlBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBAV_UKDZ.Name = "pnlBAV_UKDZ";
            this.pnlBAV_UKDZ.Size = new System.Drawing.Size(352, 22);
            this.pnlBAV_UKDZ.TabIndex = 16;
            // 
            // chkProduktAnalyseBAV_UKDZ
            // 
            this.chkProduktAnalyseBAV_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBAV_UKDZ.Checked = true;
            this.chkProduktAnalyseBAV_UKDZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBAV_UKDZ.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBAV_UKDZ.Margin = new System.Windows.Forms.Padding(22, 0, 0, 0);
            this.chkProduktAnalyseBAV_UKDZ.Name = "chkProduktAnalyseBAV_UKDZ";
            this.chkProduktAnalyseBAV_UKDZ.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV_UKDZ.TabIndex = 8;
            this.chkProduktAnalyseBAV_UKDZ.Text = "Produktanalyse bAV II";
            // 
            // pnlRiester
            // 
            // 
            // pnlRiester.ClientArea
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.chkRiesterTarife);
            this.pnlRiester.ClientArea.Controls.Add(this.chkProduktAnalyseRiester);
            this.pnlRiester.Location = new System.Drawing.Point(0, 108);
            this.pnlRiester.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new System.Drawing.Size(352, 22);
            this.pnlRiester.TabIndex = 15;
            // 
            // chkRiesterTarife
            // 
            this.chkRiesterTarife.Location = new System.Drawing.Point(293, 0);
            this.chkRiesterTarife.Name = "chkRiesterTarife";
            this.chkRiesterTarife.Size = new System.Drawing.Size(22, 22);
            this.chkRiesterTarife.TabIndex = 10;
            // 
            // pnlPrivateRente
            // 
            // 
            // pnlPrivateRente.ClientArea
            // 
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkPrivateRenteTarife);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkProduktAnalyseKlassischeRente);
            this.pnlPrivateRente.Location = new System.Drawing.Point(0, 134);
            this.pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlPrivateRente.Name = "pnlPrivateRente";
            this.pnlPrivateRente.Size = new System.Drawing.Size(352, 22);
            this.pnlPrivateRente.TabIndex = 15;
            // 
            // chkPrivateRenteTarife
            // 
            this.chkPrivateRenteTarife.Location = new System.Drawing.Point(293, 0);
            this.chkPrivateRenteTarife.Name = "chkPrivateRenteTarife";
            this.chkPrivateRenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkPrivateRenteTarife.TabIndex = 11;
            // 
            // pnlProduktvergleich
            // 
            // 
            // pnlProduktvergleich.ClientArea
            // 
            this.pnlProduktvergleich.ClientArea.Controls.Add(this.chkProduktalternativen);
            this.pnlProduktvergleich.Location = new System.Drawing.Point(0, 160);
            this.pnlProduktvergleich.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlProduktvergleich.Name = "pnlProduktvergleich";
            this.pnlProduktvergleich.Size = new System.Drawing.Size(352, 22);
            this.pnlProduktvergleich.TabIndex = 15;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // Auswertung
            // 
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
            ((System.ComponentModel.ISupportInitialize)(this.chkVersorgungsbedarf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAnlagewuensche)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBedarfsdeckung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUmsetzung)).EndInit();
            this.grpUmsetzung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAuswahl)).EndInit();
            this.grpAuswahl.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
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
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

    }
}
