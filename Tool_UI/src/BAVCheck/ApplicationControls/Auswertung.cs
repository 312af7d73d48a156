/*
 * Builds the report settings page for this tool, which has a product selection box with one row
 * per pension route. Each row has an analysis checkbox, and the BAV, Basisrente, Riester and
 * private pension rows also have a tariff checkbox. The constructor creates the designer controls,
 * puts a tool-specific table control in place of the base one, and adjusts the date label to the
 * program. initAuswertung then reads the scenario, tariff finder results and licence settings to
 * set each row's text, size, visibility, enabled and checked state. setPrintSettingsDetails adds
 * the two extra group boxes to the print settings. The consultation date flows back to the
 * scenario through the editor's Validated event.
 */
using System;
using System.Windows.Forms;


using Common_UI.ApplicationControls;

using Common_Core.Util;
using Common_Base.Config;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Tariffinder.Input;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.UserConfig;
using Common_Print.Interfaces;
using Tool_Print.BAVCheck.Print;
using Tool_UI.BAVCheck.Auswertung;
using Common_Base.Application;
using System.Drawing;




namespace Tool_UI.BAVCheck.ApplicationControls
{
    /// <summary>
    /// Report settings page for this tool. It swaps in its own table control and its own report
    /// generator, and it limits the product and tariff checkboxes to the pension routes the
    /// scenario actually pursues.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        /// <summary>
        /// Created in InitializeComponent as the owner of ultraFlowLayoutManager1, so disposing it
        /// also disposes the layout manager.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalysePF;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalysePK;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBAV;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseRiester;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBasisrente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseDZ;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseUK;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktalternativen;
        private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        /// <summary>
        /// Public, like chkAnlagewuensche and chkBAVVorgaben. Its width depends on the tariff mode:
        /// 285 with tariffs, 315 without.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        private Infragistics.Win.Misc.UltraGroupBox grpEmpfehlung;
        /// <summary>
        /// The client area of this panel is laid out by ultraFlowLayoutManager1 with a vertical gap
        /// of 4. Rows stack in the order they were added: header, DV, PK, PF, UK, DZ, Basisrente,
        /// Riester, private pension, comparison.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        /// <summary>
        /// Shows the scenario's consultation date. initAuswertung moves it to x 235 with tariffs
        /// and to x 265 without.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel pnlProduktvergleich;
        /// <summary>
        /// Each row panel is 371 by 22 with its analysis checkbox at x 22. The DV, Basisrente,
        /// Riester and PrivateRente panels also hold a 22-pixel tariff checkbox at x 293.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlDV;
        private Infragistics.Win.Misc.UltraPanel pnlPK;
        private Infragistics.Win.Misc.UltraPanel pnlPF;
        private Infragistics.Win.Misc.UltraPanel pnlUK;
        private Infragistics.Win.Misc.UltraPanel pnlDZ;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
        private Infragistics.Win.Misc.UltraPanel pnlRiester;
        private Infragistics.Win.Misc.UltraPanel pnlPrivateRente;
        /// <summary>
        /// Header row holding the "Analyse" label at x 196 and the "Tarife" label at x 271. It is
        /// shown only when the tariff column is active.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlUeberschrift;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteTarife;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnlagewuensche;
        /// <summary>
        /// Added to the inherited grpInhalte group box. initAuswertung disables and unchecks it
        /// when no product is implemented.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVVorgaben;
        /// <summary>
        /// Stacks the row panels. A hidden panel takes no space, so the rows below it move up.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        public Auswertung()
            : base()
        {
            // The controls added here are placed into inherited containers such as grpInhalte and
            // utabReport, so those containers must already exist when this runs.
            InitializeComponent();
            // Must run after InitializeComponent, because it replaces the table control the base
            // class put on utabTabellen. initAuswertung later casts auswertungTabellen1 to
            // AuswertungTabellen, and that cast relies on this replacement having happened.
            loadCustomAuswertung();
            setVisualStyle();

            // register own event handler
            registerKeyEventHandler(this);

            // Without an application context there are no settings to read, for example when the
            // control is built outside a running application. In that case the default label text
            // is kept.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // Only this program ID changes the label. Every other ID keeps the designer text
            // "Analyse vom".
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.FZ)
            {
                this.label3.Text = "Beratung vom";
            }
        }

        /// <summary>
        /// Builds the report options from the current case. The steps run in a fixed order: first
        /// the tariff checkboxes are enabled and checked by tariff availability, then the ignore
        /// and implementation checks switch them off again. Moving those checks above the tariff
        /// block would let a tariff box be re-enabled for a route that is not pursued.
        /// </summary>
        protected override void initAuswertung()
        {
            // The cast assumes the case holds a BAVCheckSzenario. Any other scenario type throws
            // here, before the base initialisation runs.
            BAVCheckSzenario szenario = (BAVCheckSzenario)this.Kunde.getSzenario();
            // The base initialisation runs before the fields below are set. Because of that,
            // TextGenerator and DocumentName end up with this class's values.
            base.initAuswertung();

            // A fresh report generator is assigned on every call of initAuswertung.
            TextGenerator = getTXTextGenReport();
            // Example of the result: "Name_Vorname_Schichtenfinder_" followed by the short
            // calculation date. It uses the calculation date from the application context, not the
            // consultation date.
            DocumentName = this.Kunde.getInteressent().getName() + "_"
                          + this.Kunde.getInteressent().getVorname()
                          + "_Schichtenfinder_"
                          + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            // Shows the consultation date stored on the case. Edits go back to the case in
            // Beratungsdatum_Validated.
            this.Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime();

            // The tariff column only appears when the licence includes the tariff finder and the
            // user has switched it on. Otherwise the else branch hides every tariff checkbox.
            if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder()
                && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
            {
                // In this layout the checkbox text is just the product name, because the "Analyse"
                // column header in pnlUeberschrift already labels the row.
                chkProduktAnalyseBAV.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().getProdukt();
                // Each row shows the name of the product recommended for its route, e.g. the
                // Pensionskasse row takes getVersorgungsWegBAVPensionskasse().getProdukt().
                chkProduktAnalysePK.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().getProdukt();
                chkProduktAnalysePF.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().getProdukt();
                chkProduktAnalyseDZ.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().getProdukt();
                chkProduktAnalyseUK.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().getProdukt();
                chkProduktAnalyseBasisrente.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().getProdukt();
                chkProduktAnalyseKlassischeRente.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().getProdukt();

                // Unlike the other rows, the Riester text is fixed and not taken from the
                // recommended product.
                chkProduktAnalyseRiester.Text = "Riester-Rente";

                // The header is made visible again on every call. The else branch hides it, so
                // switching the tariff setting takes effect the next time this runs.
                this.pnlUeberschrift.Visible = true;

                // The width of 217 keeps the text clear of the header labels at x 196 and 271 and
                // of the tariff checkboxes at x 293.
                chkProduktAnalyseBAV.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalysePK.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalysePF.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalyseDZ.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalyseUK.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
                chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
                chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
                // The information checkbox has no tariff column next to it, so it gets more room
                // than the product rows (285 against 217).
                chkInfoHinweis.Size = new System.Drawing.Size(285, 22);

                this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);

                // In tariff mode these three tariff boxes are always shown. Only the BAV tariff
                // box depends on the pension type of the selected DV/PK/PF route.
                chkBasisrenteTarife.Visible = true;
                chkRiesterTarife.Visible = true;
                chkPrivateRenteTarife.Visible = true;

                // BAV-Tarife m. Förderung
                if (szenario.getEmpfehlungBAVProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.BETRIEBLICHE_ALTERSVORSORGE)
                {
                    // The BAV box is shown only when the selected route's pension type is
                    // BETRIEBLICHE_ALTERSVORSORGE.
                    chkBAVTarife.Visible = true;

                    // The tariff list is queried twice, without and with the employer-subsidy
                    // flag. The option is available if either query returns at least one tariff.
                    IInputTarifFinder input = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.BETRIEBLICHE_ALTERSVORSORGE, false);
                    TariffinderService service = new TariffinderService(input);

                    IInputTarifFinder inputZuschuss = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.BETRIEBLICHE_ALTERSVORSORGE, true);
                    // Both services exist before the condition below reads their output, so the
                    // tariff finder runs for both variants even when the first list is not empty.
                    TariffinderService serviceZuschuss = new TariffinderService(inputZuschuss);

                    // Tariffs are printable only if a list exists and the weightings add up to
                    // exactly 1.0m. The decimal comparison has no tolerance: 0.6 + 0.4 passes,
                    // while 0.6 + 0.3 disables and unchecks the box.
                    if ((service.getOutputTarifFinder().getTarifListe().size() <= 0
                            && serviceZuschuss.getOutputTarifFinder().getTarifListe().size() <= 0)
                            || szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.BETRIEBLICHE_ALTERSVORSORGE) != 1.0m)
                    {
                        // Disabled and unchecked together, so the user cannot turn on a BAV tariff
                        // printout when no valid tariff set exists.
                        chkBAVTarife.Enabled = false;
                        chkBAVTarife.Checked = false;
                    }
                    else
                    {
                        // Checked is forced to true, so each run of initAuswertung overwrites a
                        // user's earlier unchecking of this box.
                        chkBAVTarife.Enabled = true;
                        chkBAVTarife.Checked = true;
                    }
                }
                else
                {
                    // Only the visibility changes here. The box keeps its current checked state
                    // unless the ignore or implementation checks below clear it.
                    chkBAVTarife.Visible = false;
                }

                // Basisrenten-Tarife
                IInputTarifFinder inputBasisR = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.BASISRENTE, false);
                // Basisrente is queried only without the subsidy flag, so a single empty list is
                // enough to disable the box.
                TariffinderService serviceBasisR = new TariffinderService(inputBasisR);

                // This is the same rule as for BAV, e.g. weightings of 0.5 and 0.5 pass, while a
                // single weighting of 0.9 disables and unchecks the box.
                if (serviceBasisR.getOutputTarifFinder().getTarifListe().size() <= 0
                    || szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.BASISRENTE) != 1.0m)
                {
                    chkBasisrenteTarife.Enabled = false;
                    chkBasisrenteTarife.Checked = false;
                }
                else
                {
                    chkBasisrenteTarife.Enabled = true;
                    chkBasisrenteTarife.Checked = true;
                }

                // Riester-Tarife
                inputBasisR = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.RIESTER, false);
                // inputBasisR and serviceBasisR are reused for Riester. The new service replaces
                // the Basisrente one before its output is read, so the Basisrente result no longer
                // matters.
                serviceBasisR = new TariffinderService(inputBasisR);

                // Riester tariffs need a non-empty list and weightings summing to exactly 1.0m.
                if (serviceBasisR.getOutputTarifFinder().getTarifListe().size() <= 0
                    || szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.RIESTER) != 1.0m)
                {
                    chkRiesterTarife.Enabled = false;
                    chkRiesterTarife.Checked = false;
                }
                else
                {
                    chkRiesterTarife.Enabled = true;
                    chkRiesterTarife.Checked = true;
                }

                // Klass. PrivateRente-Tarife
                inputBasisR = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.PRIVATE_RENTENVERSICHERUNG, false);
                // The same variables are reused a second time, now for the private pension query.
                serviceBasisR = new TariffinderService(inputBasisR);

                // The private pension box follows the same availability rule as the other tariff
                // boxes.
                if (serviceBasisR.getOutputTarifFinder().getTarifListe().size() <= 0
                    || szenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.PRIVATE_RENTENVERSICHERUNG) != 1.0m)
                {
                    chkPrivateRenteTarife.Enabled = false;
                    chkPrivateRenteTarife.Checked = false;
                }
                else
                {
                    chkPrivateRenteTarife.Enabled = true;
                    chkPrivateRenteTarife.Checked = true;
                }
            }
            else
            {
                // Without the tariff finder the header row is hidden. The texts get a
                // "Produktanalyse" prefix and the wider size of 315, because the tariff column is
                // gone.
                this.pnlUeberschrift.Visible = false;
                // Example: a recommended product "X" shows as "Produktanalyse X".
                chkProduktAnalyseBAV.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().getProdukt();
                chkProduktAnalyseBAV.Size = new System.Drawing.Size(315, 22);
                chkProduktAnalysePK.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().getProdukt();
                chkProduktAnalysePK.Size = new System.Drawing.Size(315, 22);
                chkProduktAnalysePF.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().getProdukt();
                chkProduktAnalysePF.Size = new System.Drawing.Size(315, 22);
                chkProduktAnalyseDZ.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().getProdukt();
                chkProduktAnalyseDZ.Size = new System.Drawing.Size(315, 22);
                chkProduktAnalyseUK.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().getProdukt();
                chkProduktAnalyseUK.Size = new System.Drawing.Size(315, 22);
                chkProduktAnalyseBasisrente.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().getProdukt();
                chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(315, 22);
                chkProduktAnalyseKlassischeRente.Text = "Produktanalyse " + szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().getProdukt();
                chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(315, 22);
                // Riester keeps a fixed product name in this mode too.
                chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
                chkProduktAnalyseRiester.Size = new System.Drawing.Size(315, 22);
                chkProduktalternativen.Size = new System.Drawing.Size(315, 22);
                chkInfoHinweis.Size = new System.Drawing.Size(315, 22);

                // The date editor moves 30 pixels to the right of its tariff-mode position, to
                // line up with the wider checkbox texts.
                this.Beratungsdatum.Location = new System.Drawing.Point(265, 59);

                // The tariff checkboxes are also unchecked here, not only hidden, so they cannot
                // feed the print settings while invisible.
                chkBasisrenteTarife.Visible = false;
                chkBasisrenteTarife.Checked = false;
                chkRiesterTarife.Visible = false;
                chkRiesterTarife.Checked = false;
                chkBAVTarife.Visible = false;
                chkBAVTarife.Checked = false;
                chkPrivateRenteTarife.Visible = false;
                chkPrivateRenteTarife.Checked = false;
            }

            // An ignored route drops out of the list entirely: its panel is hidden and its boxes
            // are unchecked. The flow layout closes the gap left by the hidden panel.
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().isIgnore())
            {
                // Hiding the whole panel hides both checkboxes of the row. Unchecking them as well
                // means no hidden box is still checked.
                pnlBasisrente.Visible = false;
                chkProduktAnalyseBasisrente.Checked = false;
                chkBasisrenteTarife.Checked = false;

            }
            // pnlDV holds the row for the BAV route and its tariff checkbox.
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore())
            {
                // The tariff box here is cleared whether or not the tariff block above made it
                // visible.
                pnlDV.Visible = false;
                chkProduktAnalyseBAV.Checked = false;
                chkBAVTarife.Checked = false;
            }
            // PK, PF, DZ and UK rows have no tariff checkbox, so only the analysis box is cleared.
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().isIgnore())
            {
                pnlPK.Visible = false;
                chkProduktAnalysePK.Checked = false;
            }
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore())
            {
                pnlPF.Visible = false;
                chkProduktAnalysePF.Checked = false;
            }
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().isIgnore())
            {
                pnlDZ.Visible = false;
                chkProduktAnalyseDZ.Checked = false;
            }
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore())
            {
                pnlUK.Visible = false;
                chkProduktAnalyseUK.Checked = false;
            }
            // The Riester ignore flag comes from getVersorgungsWegRiester, even though the Riester
            // row text itself is fixed.
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegRiester().isIgnore())
            {
                // The Riester row is hidden and both of its boxes are cleared.
                pnlRiester.Visible = false;
                chkProduktAnalyseRiester.Checked = false;
                chkRiesterTarife.Checked = false;
            }
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().isIgnore())
            {
                // The private pension row is hidden and both of its boxes are cleared.
                pnlPrivateRente.Visible = false;
                chkProduktAnalyseKlassischeRente.Checked = false;
                chkPrivateRenteTarife.Checked = false;
            }

            // A route that is shown but not implemented stays visible, with its boxes disabled and
            // unchecked. This runs after the tariff block so that it overrides the enabling done
            // there.
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().isUmsetzung())
            {
                // Example: Basisrente is not ignored and has valid tariffs, so the tariff block
                // enabled and checked chkBasisrenteTarife. Because the route is not implemented,
                // both boxes end up disabled and unchecked, and the row stays visible.
                chkProduktAnalyseBasisrente.Enabled = false;
                chkProduktAnalyseBasisrente.Checked = false;
                chkBasisrenteTarife.Enabled = false;
                chkBasisrenteTarife.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isUmsetzung())
            {
                // The analysis and tariff boxes of the DV row are disabled together, which
                // overrides the BAV tariff result above.
                chkProduktAnalyseBAV.Enabled = false;
                chkProduktAnalyseBAV.Checked = false;
                chkBAVTarife.Enabled = false;
                chkBAVTarife.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().isUmsetzung())
            {
                // The PK, PF, DZ and UK rows have only an analysis box to disable.
                chkProduktAnalysePK.Enabled = false;
                chkProduktAnalysePK.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().isUmsetzung())
            {
                chkProduktAnalysePF.Enabled = false;
                chkProduktAnalysePF.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().isUmsetzung())
            {
                chkProduktAnalyseDZ.Enabled = false;
                chkProduktAnalyseDZ.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isUmsetzung())
            {
                chkProduktAnalyseUK.Enabled = false;
                chkProduktAnalyseUK.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungsWegRiester().isUmsetzung())
            {
                // The Riester row loses both of its boxes, including a tariff box that was just
                // enabled.
                chkProduktAnalyseRiester.Enabled = false;
                chkProduktAnalyseRiester.Checked = false;
                chkRiesterTarife.Enabled = false;
                chkRiesterTarife.Checked = false;
            }
            if (!szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().isUmsetzung())
            {
                // The private pension row loses both of its boxes as well.
                chkProduktAnalyseKlassischeRente.Enabled = false;
                chkProduktAnalyseKlassischeRente.Checked = false;
                chkPrivateRenteTarife.Enabled = false;
                chkPrivateRenteTarife.Checked = false;
            }

            // With no implemented product there is nothing to preselect or compare, so both
            // options are disabled and unchecked.
            if (szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList().size() <= 0)
            {
                // An empty implemented-products list disables the preselection, which sits in the
                // inherited contents group box, together with the product comparison row.
                chkBAVVorgaben.Enabled = false;
                chkBAVVorgaben.Checked = false;
                chkProduktalternativen.Enabled = false;
                chkProduktalternativen.Checked = false;
            }

            ((AuswertungTabellen)auswertungTabellen1).AnalyseBAVWegeVisible = IsBAVFoerderfaehig();
        }

        /// <summary>
        /// The partner counts only for married customers. In that case BAV eligibility of either
        /// person is enough to show the BAV route analysis.
        /// </summary>
        private bool IsBAVFoerderfaehig()
        {
            // Example: customer not eligible, partner eligible. Unmarried gives false, because the
            // partner is never asked; married gives true.
            if (!Kunde.isVerheiratet())
            {
                return Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.KUNDE);
            }
            // The customer is checked first, so the partner is queried only when the customer is
            // not eligible.
            return Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.KUNDE) || Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PARTNER);
        }

        /// <summary>
        /// The base settings are collected first, then the checkboxes of the two extra group boxes
        /// are added to them.
        /// </summary>
        protected override void setPrintSettingsDetails()
        {
            // The base settings are collected first, so the entries from the two extra group boxes
            // come after them.
            base.setPrintSettingsDetails();
            getPrintSettingsDetailsFromGroupbox(grpEmpfehlung);
            getPrintSettingsDetailsFromGroupbox(grpInformation);
        }

        /// <summary>
        /// Called once from the constructor, after InitializeComponent.
        /// </summary>
        private void loadCustomAuswertung()
        {
            // The base table control is removed and replaced by the BAVCheck variant, filling the
            // tab.
            this.utabTabellen.Controls.Remove(this.auswertungTabellen1);
            // The field is reassigned only after the old control has left the tab. Otherwise the
            // field would no longer point to the base control and it could not be removed.
            this.auswertungTabellen1 = new Tool_UI.BAVCheck.Auswertung.AuswertungTabellen();
            // Docking to fill lets the new control take the whole tab page, whatever size the
            // designer gave the old one.
            this.auswertungTabellen1.Dock = DockStyle.Fill;

            this.utabTabellen.Controls.Add(this.auswertungTabellen1);
        }

        /// <summary>
        /// Returns a new generator on each call, so no generator is shared between runs of
        /// initAuswertung.
        /// </summary>
        private Tool_Print.BAVCheck.Print.TXTextGenReport getTXTextGenReport()
        {
            return new Tool_Print.BAVCheck.Print.TXTextGenReport();
        }

        /// <summary>
        /// The date is written back only on validation, using the parsed text of the editor, so the
        /// case gets whatever tryParse returns for that text.
        /// </summary>
        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            // Kunde.getSzenario() is called fresh here, so the date goes to whichever scenario the
            // case holds at validation time.
            Kunde.getSzenario().setBeratungsDatum(EvraRia.Util.DateTimeJN.tryParse(Beratungsdatum.Text));
        }

        /// <summary>
        /// Releasing components also releases the flow layout manager it owns.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the extra checkboxes and panels and puts them into the inherited grpInhalte and
        /// utabReport containers. All analysis checkboxes start checked. The field setup in
        /// loadCustomAuswertung and initAuswertung depends on this having run.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkAnlagewuensche = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalysePF = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalysePK = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBAV = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBasisrente = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseDZ = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseUK = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseKlassischeRente = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseRiester = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktalternativen = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVVorgaben = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInformation = new global::Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new global::Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new global::Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpEmpfehlung = new global::Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new global::Infragistics.Win.Misc.UltraPanel();
            this.pnlUeberschrift = new global::Infragistics.Win.Misc.UltraPanel();
            this.label5 = new global::Infragistics.Win.Misc.UltraLabel();
            this.label4 = new global::Infragistics.Win.Misc.UltraLabel();
            this.pnlDV = new global::Infragistics.Win.Misc.UltraPanel();
            this.chkBAVTarife = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlPK = new global::Infragistics.Win.Misc.UltraPanel();
            this.pnlPF = new global::Infragistics.Win.Misc.UltraPanel();
            this.pnlUK = new global::Infragistics.Win.Misc.UltraPanel();
            this.pnlDZ = new global::Infragistics.Win.Misc.UltraPanel();
            this.pnlBasisrente = new global::Infragistics.Win.Misc.UltraPanel();
            this.chkBasisrenteTarife = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlRiester = new global::Infragistics.Win.Misc.UltraPanel();
            this.chkRiesterTarife = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlPrivateRente = new global::Infragistics.Win.Misc.UltraPanel();
            this.chkPrivateRenteTarife = new global::Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlProduktvergleich = new global::Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new global::Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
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
            ((System.ComponentModel.ISupportInitialize)(this.chkAnlagewuensche)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalysePF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalysePK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseUK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVVorgaben)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).BeginInit();
            this.grpEmpfehlung.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlUeberschrift.ClientArea.SuspendLayout();
            this.pnlUeberschrift.SuspendLayout();
            this.pnlDV.ClientArea.SuspendLayout();
            this.pnlDV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVTarife)).BeginInit();
            this.pnlPK.ClientArea.SuspendLayout();
            this.pnlPK.SuspendLayout();
            this.pnlPF.ClientArea.SuspendLayout();
            this.pnlPF.SuspendLayout();
            this.pnlUK.ClientArea.SuspendLayout();
            this.pnlUK.SuspendLayout();
            this.pnlDZ.ClientArea.SuspendLayout();
            this.pnlDZ.SuspendLayout();
            this.pnlBasisrente.ClientArea.SuspendLayout();
            this.pnlBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).BeginInit();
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
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.chkBAVVorgaben);
            this.grpInhalte.Controls.Add(this.chkAnlagewuensche);
            this.grpInhalte.Controls.SetChildIndex(this.chkAnlagewuensche, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkBAVVorgaben, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(385, 336);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpEmpfehlung);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpEmpfehlung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // chkAnlagewuensche
            // 
            this.chkAnlagewuensche.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAnlagewuensche.Checked = true;
            this.chkAnlagewuensche.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkAnlagewuensche.Location = new System.Drawing.Point(22, 81);
            this.chkAnlagewuensche.Name = "chkAnlagewuensche";
            this.chkAnlagewuensche.Size = new System.Drawing.Size(307, 19);
            this.chkAnlagewuensche.TabIndex = 37;
            this.chkAnlagewuensche.Text = "Anlagewünsche";
            // 
            // chkProduktAnalysePF
            // 
            this.chkProduktAnalysePF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalysePF.Checked = true;
            this.chkProduktAnalysePF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalysePF.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalysePF.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalysePF.Name = "chkProduktAnalysePF";
            this.chkProduktAnalysePF.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalysePF.TabIndex = 45;
            this.chkProduktAnalysePF.Text = "Produktanalyse Pensionsfonds";
            // 
            // chkProduktAnalysePK
            // 
            this.chkProduktAnalysePK.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalysePK.Checked = true;
            this.chkProduktAnalysePK.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalysePK.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalysePK.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalysePK.Name = "chkProduktAnalysePK";
            this.chkProduktAnalysePK.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalysePK.TabIndex = 44;
            this.chkProduktAnalysePK.Text = "Produktanalyse Pensionskasse";
            // 
            // chkProduktAnalyseBAV
            // 
            this.chkProduktAnalyseBAV.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBAV.Checked = true;
            this.chkProduktAnalyseBAV.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBAV.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBAV.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseBAV.Name = "chkProduktAnalyseBAV";
            this.chkProduktAnalyseBAV.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV.TabIndex = 42;
            this.chkProduktAnalyseBAV.Text = "Produktanalyse Direktversicherung";
            // 
            // chkProduktAnalyseBasisrente
            // 
            this.chkProduktAnalyseBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBasisrente.Checked = true;
            this.chkProduktAnalyseBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBasisrente.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseBasisrente.Name = "chkProduktAnalyseBasisrente";
            this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBasisrente.TabIndex = 48;
            this.chkProduktAnalyseBasisrente.Text = "Produktanalyse Basisrente";
            // 
            // chkProduktAnalyseDZ
            // 
            this.chkProduktAnalyseDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseDZ.Checked = true;
            this.chkProduktAnalyseDZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseDZ.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseDZ.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseDZ.Name = "chkProduktAnalyseDZ";
            this.chkProduktAnalyseDZ.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseDZ.TabIndex = 47;
            this.chkProduktAnalyseDZ.Text = "Produktanalyse Direktzusage";
            // 
            // chkProduktAnalyseUK
            // 
            this.chkProduktAnalyseUK.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseUK.Checked = true;
            this.chkProduktAnalyseUK.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseUK.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseUK.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseUK.Name = "chkProduktAnalyseUK";
            this.chkProduktAnalyseUK.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseUK.TabIndex = 46;
            this.chkProduktAnalyseUK.Text = "Produktanalyse Unterstützungskasse";
            // 
            // chkProduktAnalyseKlassischeRente
            // 
            this.chkProduktAnalyseKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseKlassischeRente.Checked = true;
            this.chkProduktAnalyseKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseKlassischeRente.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseKlassischeRente.Name = "chkProduktAnalyseKlassischeRente";
            this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseKlassischeRente.TabIndex = 50;
            this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse private Rente";
            // 
            // chkProduktAnalyseRiester
            // 
            this.chkProduktAnalyseRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseRiester.Checked = true;
            this.chkProduktAnalyseRiester.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseRiester.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseRiester.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseRiester.Name = "chkProduktAnalyseRiester";
            this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseRiester.TabIndex = 49;
            this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
            // 
            // chkProduktalternativen
            // 
            this.chkProduktalternativen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktalternativen.Checked = true;
            this.chkProduktalternativen.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktalternativen.Location = new System.Drawing.Point(22, 0);
            this.chkProduktalternativen.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktalternativen.Name = "chkProduktalternativen";
            this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
            this.chkProduktalternativen.TabIndex = 51;
            this.chkProduktalternativen.Text = "Produktvergleich";
            // 
            // chkBAVVorgaben
            // 
            this.chkBAVVorgaben.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVVorgaben.Checked = true;
            this.chkBAVVorgaben.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkBAVVorgaben.Location = new System.Drawing.Point(22, 107);
            this.chkBAVVorgaben.Name = "chkBAVVorgaben";
            this.chkBAVVorgaben.Size = new System.Drawing.Size(307, 19);
            this.chkBAVVorgaben.TabIndex = 54;
            this.chkBAVVorgaben.Text = "Vorauswahl";
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(390, 299);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 107);
            this.grpInformation.TabIndex = 64;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(234, 58);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 42;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(22, 58);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 41;
            this.label3.Text = "Analyse vom";
            // 
            // chkInfoHinweis
            // 
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new System.Drawing.Size(307, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // grpEmpfehlung
            // 
            this.grpEmpfehlung.Controls.Add(this.flowLayoutPanel1);
            this.grpEmpfehlung.Location = new System.Drawing.Point(390, 6);
            this.grpEmpfehlung.Name = "grpEmpfehlung";
            this.grpEmpfehlung.Size = new System.Drawing.Size(374, 287);
            this.grpEmpfehlung.TabIndex = 65;
            this.grpEmpfehlung.Text = "Auswahl an Vorsorge-Produkten";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlUeberschrift);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlDV);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPK);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPF);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlUK);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlDZ);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPrivateRente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlProduktvergleich);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 21);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(374, 261);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // pnlUeberschrift
            // 
            // 
            // pnlUeberschrift.ClientArea
            // 
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
            this.pnlUeberschrift.Location = new System.Drawing.Point(2, 4);
            this.pnlUeberschrift.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlUeberschrift.Name = "pnlUeberschrift";
            this.pnlUeberschrift.Size = new System.Drawing.Size(371, 22);
            this.pnlUeberschrift.TabIndex = 61;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(271, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(56, 22);
            this.label5.TabIndex = 47;
            this.label5.Text = "Tarife";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(196, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(69, 22);
            this.label4.TabIndex = 46;
            this.label4.Text = "Analyse";
            // 
            // pnlDV
            // 
            // 
            // pnlDV.ClientArea
            // 
            this.pnlDV.ClientArea.Controls.Add(this.chkBAVTarife);
            this.pnlDV.ClientArea.Controls.Add(this.chkProduktAnalyseBAV);
            this.pnlDV.Location = new System.Drawing.Point(2, 30);
            this.pnlDV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlDV.Name = "pnlDV";
            this.pnlDV.Size = new System.Drawing.Size(371, 22);
            this.pnlDV.TabIndex = 54;
            // 
            // chkBAVTarife
            // 
            this.chkBAVTarife.Location = new System.Drawing.Point(293, 0);
            this.chkBAVTarife.Name = "chkBAVTarife";
            this.chkBAVTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBAVTarife.TabIndex = 43;
            // 
            // pnlPK
            // 
            // 
            // pnlPK.ClientArea
            // 
            this.pnlPK.ClientArea.Controls.Add(this.chkProduktAnalysePK);
            this.pnlPK.Location = new System.Drawing.Point(2, 56);
            this.pnlPK.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlPK.Name = "pnlPK";
            this.pnlPK.Size = new System.Drawing.Size(371, 22);
            this.pnlPK.TabIndex = 53;
            // 
            // pnlPF
            // 
            // 
            // pnlPF.ClientArea
            // 
            this.pnlPF.ClientArea.Controls.Add(this.chkProduktAnalysePF);
            this.pnlPF.Location = new System.Drawing.Point(2, 82);
            this.pnlPF.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlPF.Name = "pnlPF";
            this.pnlPF.Size = new System.Drawing.Size(371, 22);
            this.pnlPF.TabIndex = 55;
            // 
            // pnlUK
            // 
            // 
            // pnlUK.ClientArea
            // 
            this.pnlUK.ClientArea.Controls.Add(this.chkProduktAnalyseUK);
            this.pnlUK.Location = new System.Drawing.Point(2, 108);
            this.pnlUK.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlUK.Name = "pnlUK";
            this.pnlUK.Size = new System.Drawing.Size(371, 22);
            this.pnlUK.TabIndex = 56;
            // 
            // pnlDZ
            // 
            // 
            // pnlDZ.ClientArea
            // 
            this.pnlDZ.ClientArea.Controls.Add(this.chkProduktAnalyseDZ);
            this.pnlDZ.Location = new System.Drawing.Point(2, 134);
            this.pnlDZ.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlDZ.Name = "pnlDZ";
            this.pnlDZ.Size = new System.Drawing.Size(371, 22);
            this.pnlDZ.TabIndex = 57;
            // 
            // pnlBasisrente
            // 
            // 
            // pnlBasisrente.ClientArea
            // 
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkBasisrenteTarife);
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkProduktAnalyseBasisrente);
            this.pnlBasisrente.Location = new System.Drawing.Point(2, 160);
            this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBasisrente.Name = "pnlBasisrente";
            this.pnlBasisrente.Size = new System.Drawing.Size(371, 22);
            this.pnlBasisrente.TabIndex = 58;
            // 
            // chkBasisrenteTarife
            // 
            this.chkBasisrenteTarife.Location = new System.Drawing.Point(293, 0);
            this.chkBasisrenteTarife.Name = "chkBasisrenteTarife";
            this.chkBasisrenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBasisrenteTarife.TabIndex = 49;
            // 
            // pnlRiester
            // 
            // 
            // pnlRiester.ClientArea
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.chkRiesterTarife);
            this.pnlRiester.ClientArea.Controls.Add(this.chkProduktAnalyseRiester);
            this.pnlRiester.Location = new System.Drawing.Point(2, 186);
            this.pnlRiester.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new System.Drawing.Size(371, 22);
            this.pnlRiester.TabIndex = 59;
            // 
            // chkRiesterTarife
            // 
            this.chkRiesterTarife.Location = new System.Drawing.Point(293, 0);
            this.chkRiesterTarife.Name = "chkRiesterTarife";
            this.chkRiesterTarife.Size = new System.Drawing.Size(22, 22);
            this.chkRiesterTarife.TabIndex = 50;
            // 
            // pnlPrivateRente
            // 
            // 
            // pnlPrivateRente.ClientArea
            // 
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkPrivateRenteTarife);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkProduktAnalyseKlassischeRente);
            this.pnlPrivateRente.Location = new System.Drawing.Point(2, 212);
            this.pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlPrivateRente.Name = "pnlPrivateRente";
            this.pnlPrivateRente.Size = new System.Drawing.Size(371, 22);
            this.pnlPrivateRente.TabIndex = 60;
            // 
            // chkPrivateRenteTarife
            // 
            this.chkPrivateRenteTarife.Location = new System.Drawing.Point(293, 0);
            this.chkPrivateRenteTarife.Name = "chkPrivateRenteTarife";
            this.chkPrivateRenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkPrivateRenteTarife.TabIndex = 51;
            // 
            // pnlProduktvergleich
            // 
            // 
            // pnlProduktvergleich.ClientArea
            // 
            this.pnlProduktvergleich.ClientArea.Controls.Add(this.chkProduktalternativen);
            this.pnlProduktvergleich.Location = new System.Drawing.Point(2, 238);
            this.pnlProduktvergleich.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlProduktvergleich.Name = "pnlProduktvergleich";
            this.pnlProduktvergleich.Size = new System.Drawing.Size(371, 22);
            this.pnlProduktvergleich.TabIndex = 52;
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
            ((System.ComponentModel.ISupportInitialize)(this.chkAnlagewuensche)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalysePF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalysePK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseUK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVVorgaben)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).EndInit();
            this.grpEmpfehlung.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlUeberschrift.ClientArea.ResumeLayout(false);
            this.pnlUeberschrift.ResumeLayout(false);
            this.pnlDV.ClientArea.ResumeLayout(false);
            this.pnlDV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVTarife)).EndInit();
            this.pnlPK.ClientArea.ResumeLayout(false);
            this.pnlPK.ResumeLayout(false);
            this.pnlPF.ClientArea.ResumeLayout(false);
            this.pnlPF.ResumeLayout(false);
            this.pnlUK.ClientArea.ResumeLayout(false);
            this.pnlUK.ResumeLayout(false);
            this.pnlDZ.ClientArea.ResumeLayout(false);
            this.pnlDZ.ResumeLayout(false);
            this.pnlBasisrente.ClientArea.ResumeLayout(false);
            this.pnlBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).EndInit();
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
