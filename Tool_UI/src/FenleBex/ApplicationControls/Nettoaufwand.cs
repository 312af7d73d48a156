/*
 * Shows, for each selected pension product, the net monthly cost of a contribution after tax
 * savings and subsidies, with one tab per product group. A refresh starts in DataUpdated. fillGUI
 * recomputes the tax-saving output from the customer and works out one yearly saving per route
 * from that route's insurance start. It then rebuilds the retirement-age list, sets which tabs are
 * visible and fills only the selected page. The output, the scenario and the eight saving fields
 * are shared state. The print, analysis and contribution handlers read them, so these handlers
 * depend on fillGUI having run. Changing the retirement age writes it back to the customer and
 * triggers a new refresh.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Common_Base.Print;
using Common_Core.UserConfig;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using Common_UI.ApplicationFrames;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Tool_Print.FenleBex.Print;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Tool_UI.FenleBex.CustomControls.Nettoaufwand;
namespace Tool_UI.FenleBex.ApplicationControls
{
	/// <summary>
	/// Kunde, setVisualStyle, registerKeyEventHandler and checkValidation are not declared here, so
	/// they come from the UIBasis hierarchy. Kunde is the customer whose data every value on this
	/// screen is read from.
	/// </summary>
	public class Nettoaufwand : UIBasis 
    {

        /// <summary>
        /// This holds the yearly total saving picked for the Basisrente insurance start. Each of
        /// the eight gesamtErsparnis fields is filled the same way in fillGUI for its own route and
        /// then passed to that route's scenario getter. A field holds 0, the decimal default, until
        /// the first refresh that finds a Kunde.
        /// </summary>
        private decimal gesamtErsparnisBasis;
        private decimal gesamtErsparnisBAVDV;
        private decimal gesamtErsparnisBAVDZ;
        private decimal gesamtErsparnisBAVPF;
        private decimal gesamtErsparnisBAVPK;
        private decimal gesamtErsparnisBAVUK;
        private decimal gesamtErsparnisPrivat;
        private decimal gesamtErsparnisRiester;
        /// <summary>
        /// This is the result of the last tax-saving calculation. It stays null until fillGUI has
        /// run with a Kunde, and every tab page, print and dialog on this screen reads its figures
        /// from it.
        /// </summary>
        private IOutputSteuerersparnis outputSteuerersparnis;
        /// <summary>
        /// This is the customer's scenario as of the last refresh. It is cast to FenleBexSzenario
        /// so that the per-route getters are available.
        /// </summary>
        private FenleBexSzenario szenario;
        /// <summary>
        /// This is true only while fillGUI runs. It lets nested refreshes, raised by control events
        /// during filling, return at once.
        /// </summary>
        private bool updating;

        IContainer components;
        Infragistics.Win.Misc.UltraGroupBox grpVorgaben;
        Infragistics.Win.Misc.UltraLabel lblRentenBeginn;
        Infragistics.Win.Misc.UltraLabel label1;
        Infragistics.Win.Misc.UltraLabel lblGSTAnsparphase;
        /// <summary>
        /// This is a read-only percentage field whose mask allows up to three digits before the
        /// decimal point and two after it.
        /// </summary>
        PercentageInput neGSTAnsparphase;
        NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleBAV_DVPKPF;
        /// <summary>
        /// NettoAufwand, with a capital A, is the custom control from the CustomControls namespace
        /// and not this class. Each tab page holds one of these next to a
        /// NettoAufwandGrafikTabelle.
        /// </summary>
        NettoAufwand nettoAufwandBAV_DVPKPF;
        NettoAufwandGrafikTabelle nettoAufwandGrafikTabellePrivat;
        NettoAufwand nettoAufwandPrivat;
        NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleBasis;
        Common_UI.ButtonControls.PrintButton btnNettoaufwandBAVDrucken_DVPKPF;
        Common_UI.ButtonControls.PrintButton btnNettoaufwandKlassischeRenteDrucken;
        Common_UI.ButtonControls.PrintButton btnNettoaufwandRiesterDrucken;
        NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleRiester;
        NettoAufwand nettoAufwandRiester;
        Infragistics.Win.Misc.UltraLabel label2;
        Common_UI.ButtonControls.DetailButton btnDetailanalysen;
        Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        /// <summary>
        /// This is the drop-down list of whole retirement ages. Its ValueChanged event is the one
        /// wired to cbBeginnLeistungsphase_SelectedIndexChanged.
        /// </summary>
        Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeginnLeistungsphase;
        Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        Infragistics.Win.Misc.UltraLabel label3;
        protected Common_UI.ButtonControls.CalcButton btnLebenserwartung;
        public Common_UI.ButtonControls.PrintButton btnNettoaufwandBasisrenteDrucken;
        public Infragistics.Win.Misc.UltraGroupBox groupBox1;
        public NettoAufwand nettoAufwandBasis;
        /// <summary>
        /// This control has five tabs. The code finds them by their string keys, so a renamed key
        /// in the designer must also be renamed in hideTabControl and updateActiveTabPage.
        /// </summary>
        Infragistics.Win.UltraWinTabControl.UltraTabControl utabCrtlNettoAufwand;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBasis;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabBAV_DVPKPF;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabRiester;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabPrivat;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabBAV_UKDZ;
        private Common_UI.ButtonControls.PrintButton btnNettoaufwandBAVDrucken_UKDZ;
        private NettoAufwand nettoAufwandBAV_UKDZ;
        private NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleBAV_UKDZ;
        /// <summary>
		/// Initializes a new instance of the <see cref="Nettoaufwand"/> class.
		/// </summary>
		public Nettoaufwand()
		{
            // The designer setup must run first, because the styling and the key handler work on
            // the controls it creates.
            InitializeComponent();
            // Visual Styles setzen
            setVisualStyle();

            // event-Handling der Maske
            this.registerKeyEventHandler(this);

		}
        /// <summary>
        /// This refreshes every displayed value from the customer data and then runs the
        /// validation, in that order.
        /// </summary>
        public override void DataUpdated()
        {
            this.fillGUI();
            this.checkValidation();
        }
        #region fillGUI
        /// <summary>
        /// The fillGUI method.
        /// </summary>
        protected void fillGUI()
        {
            // The updating flag stops re-entry: setting cbBeginnLeistungsphase.Value below fires
            // ValueChanged, whose handler calls DataUpdated and so fillGUI again. Without this
            // guard each refresh would recurse. A missing Kunde leaves the screen as it was.
            if (updating || Kunde == null) return;

            // The flag is set before any control is written, so that events raised by those writes
            // find it set.
            updating = true;

            // The tax savings are recomputed from the current customer data on every refresh.
            // Every later value on this screen is read from this output, so it has to come first.
            IInputSteuerersparnis inputSteuerErsparnis = new InputSteuerersparnis(Kunde);
            SteuerersparnisService steuerErsparnisService = new SteuerersparnisService(inputSteuerErsparnis);
            // All later values come from this output: the yearly savings, the averaged figures
            // passed to the route getters and the data shown on the tab pages.
            outputSteuerersparnis = steuerErsparnisService.getOutputSteuerersparnis();

            // The cast throws InvalidCastException if the customer's scenario is of any other
            // type.
            szenario = (FenleBexSzenario)Kunde.getSzenario();

            // Each product gets the yearly total saving for the year its own insurance starts.
            // These values are passed into the scenario getters below and must be set before the
            // tabs are built.
            gesamtErsparnisBasis =
                    ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI());
            gesamtErsparnisPrivat =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI());
            gesamtErsparnisBAVDV =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI());
            gesamtErsparnisBAVPK =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI());
            gesamtErsparnisBAVPF =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVPensionsfonds().getVersicherungsbeginnVI());
            gesamtErsparnisBAVUK =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI());
            gesamtErsparnisBAVDZ =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI());
            gesamtErsparnisRiester =
                ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI());

            szenario.getAusgewaehltenBAVWeg_DVPKPF();
            szenario.getAusgewaehltenBAVWeg_UKDZ();
            szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());

            // With no pension product selected, only the notice is shown. The tabs, the inputs and
            // the analysis box are all hidden, so the code in the else branch is never reached.
            if (!szenario.istEinRentenProduktSelektiert())
            {
                // The notice group and the three working areas swap visibility in the two
                // branches. Each branch sets all four, so no area is left in the state of the
                // previous refresh.
                grpInfoKeinProduktAusgewaehlt.Visible = true;
                utabCrtlNettoAufwand.Visible = false;
                grpVorgaben.Visible = false;
                groupBox1.Visible = false;
                
            }
            else
            {
                grpInfoKeinProduktAusgewaehlt.Visible = false;
                utabCrtlNettoAufwand.Visible = true;
                grpVorgaben.Visible = true;
                groupBox1.Visible = true;
                // The earliest retirement age offered is the later of the programme minimum and
                // the customer's next age by year of birth. For example, a calculation year 59
                // years after the birth year gives 60, and a programme minimum of 62 then wins, so
                // the list starts at 62.
                int min = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
                // The upper end comes straight from the programme, with no adjustment for the
                // customer's age.
                int max = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
                // The list is rebuilt from scratch each time, so the range follows any change to
                // the programme limits or the calculation date. When min is greater than max the
                // list stays empty.
                cbBeginnLeistungsphase.Items.Clear();
                // Both ends are included, so a min of 62 and a max of 67 give the six entries 62,
                // 63, 64, 65, 66 and 67.
                for (int i = min; i <= max; i++)
                {
                    cbBeginnLeistungsphase.Items.Add(i);
                }
                // When the value changes, assigning it raises ValueChanged. The handler stores the
                // age and calls DataUpdated. Because updating is still true, the nested fillGUI
                // returns at once, but checkValidation still runs in that nested call.
                cbBeginnLeistungsphase.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VP);
                // The Value stays null when the stored age is not one of the list entries, for
                // example when it lies below the new minimum. The stored age is then reset to the
                // programme maximum, which is always in the list, and read back through the
                // outputs.
                if (cbBeginnLeistungsphase.Value == null)
                {
                    // The maximum is written into the customer's basic data and not only into the
                    // combo, so the stored age and the displayed one match again after this reset.
                    this.Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(this.Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                    cbBeginnLeistungsphase.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VP);
                }
                // The marginal tax rate is only displayed here, since the input is read-only. It
                // is refilled from the customer on every refresh.
                decimal gstAnsparphase = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
                // The rate is computed for today and not for the chosen retirement age, so
                // changing the age leaves this field as it is unless the rate itself changes.
                neGSTAnsparphase.Value = gstAnsparphase;

                // Tab visibility must be settled before the active page is filled, because
                // updateActiveTabPage works from whichever tab is selected at that moment.
                hideTabControl();

                // Only the selected page is filled. Pages that are hidden or not selected keep
                // whatever data they last received.
                updateActiveTabPage();
            }

            // The flag is cleared only at the end, after both the no-product path and the full
            // path have run.
            updating = false;
        }

        /// <summary>
        /// This fills only the page of the selected tab. The other pages are filled when they are
        /// selected, through SelectedTabChanged.
        /// </summary>
        protected virtual void updateActiveTabPage()
        {
            // When no tab is selected, for example because every tab is hidden, there is nothing
            // to fill.
            if (utabCrtlNettoAufwand.SelectedTab == null)
                return;

            // The tabs are tested by key in a fixed order, and the first selected one decides
            // which page is filled.
            if (utabCrtlNettoAufwand.Tabs["utabBasis"].Selected)
            {
                // If the Basisrente route is marked ignore, nothing is set and the page keeps its
                // earlier data. Normally hideTabControl has already hidden this tab in that case.
                if (!szenario.getVersorgungsWegBasisrente(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    // The left control gets the label text for the cost rows, and the right
                    // control gets its chart caption. Both receive the same product type and the
                    // same output, so they show matching figures.
                    nettoAufwandBasis.setData("abzgl. Förderung durch den\r\nBeitrag p.M. in die Basisrente", Rententyp.BASISRENTE, outputSteuerersparnis);
                    nettoAufwandGrafikTabelleBasis.setData("Steuerersparnis Basisrente", Rententyp.BASISRENTE, outputSteuerersparnis);
                    return;
                }

            }
            else if (utabCrtlNettoAufwand.Tabs["utabBAV_DVPKPF"].Selected)
            {
                // The occupational pension tab stands for three routes and is filled when at least
                // one of them is not ignored. This is the same rule hideTabControl uses to show
                // the tab.
                if (!szenario.getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() ||
                    !szenario.getVersorgungsWegBAVPensionskasse(gesamtErsparnisBAVPK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() ||
                    !szenario.getVersorgungsWegBAVPensionsfonds(gesamtErsparnisBAVPF, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    // The chosen route of this group decides which product type the controls show.
                    // The same choice is used when printing from this tab.
                    nettoAufwandBAV_DVPKPF.setData("abzgl. Förderung durch den\r\nBeitrag p.M. in die bAV *", szenario.getAusgewaehltenBAVWeg_DVPKPF(), outputSteuerersparnis);
                    // The caption names the chosen product of the group. For example, a short name
                    // "PK" gives "Produktförderung PK".
                    string text ="Produktförderung " + szenario.getAusgewaehltenVersorgungsWeg_DVPKPF().getProduktShortName();
                    nettoAufwandGrafikTabelleBAV_DVPKPF.setData(text, szenario.getAusgewaehltenBAVWeg_DVPKPF(), outputSteuerersparnis);
                    return;
                }

            }
            else if (utabCrtlNettoAufwand.Tabs["utabBAV_UKDZ"].Selected)
            {
                // The second occupational pension tab groups two other routes. It is filled when
                // either of them is not ignored, which matches hideTabControl.
                if (!szenario.getVersorgungsWegBAVDirektzusage(gesamtErsparnisBAVDZ, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() ||
                    !szenario.getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisBAVUK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    // The product type comes from the chosen route of this group and not from a
                    // fixed value, just as the print button on this tab does.
                    nettoAufwandBAV_UKDZ.setData("abzgl. Förderung durch den\r\nBeitrag p.M. in die bAV *", szenario.getAusgewaehltenBAVWeg_UKDZ(), outputSteuerersparnis);
                    string text = "Produktförderung " + szenario.getAusgewaehltenVersorgungsWeg_UKDZ().getProduktShortName();
                    nettoAufwandGrafikTabelleBAV_UKDZ.setData(text, szenario.getAusgewaehltenBAVWeg_UKDZ(), outputSteuerersparnis);
                    return;
                }

            }
            else if (utabCrtlNettoAufwand.Tabs["utabPrivat"].Selected)
            {
                // The private pension page is filled only while its route is active. Its captions
                // describe product support and not tax relief.
                if (!szenario.getVersorgungswegKlassischeRente(gesamtErsparnisPrivat, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    nettoAufwandPrivat.setData("abzgl. Produktförderung p.M.\r\ndurch den Beitrag in die private Rente", Rententyp.PRIVATE_RENTE, outputSteuerersparnis);
                    nettoAufwandGrafikTabellePrivat.setData("Produktförderung priv. Rente", Rententyp.PRIVATE_RENTE, outputSteuerersparnis);
                    return;
                }

            }
            else if (utabCrtlNettoAufwand.Tabs["utabRiester"].Selected)
            {
                // This is the last branch, so it needs no return. Here the chart control is filled
                // before the cost control, which is the reverse of the other tabs.
                if (!szenario.getVersorgungsWegRiester(gesamtErsparnisRiester, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    // The caption is fixed and does not include the product name, unlike the
                    // occupational pension tabs.
                    nettoAufwandGrafikTabelleRiester.setData("Riesterförderung", Rententyp.RIESTER, outputSteuerersparnis);
                    nettoAufwandRiester.setData("abzgl. Förderung (Zulagen/Steuerersparnis) durch den Beitrag p.M. in die Riester-Rente", Rententyp.RIESTER, outputSteuerersparnis);
                }
            }
        }
        #endregion

        #region private void hideTabControl()
        /// <summary>
        /// A tab is shown only when its product route is not marked ignore. A grouped tab is hidden
        /// only when every route in its group is ignored.
        /// </summary>
        private void hideTabControl()
        {
            // Each route getter is called with that route's own yearly saving and the same three
            // averaged figures from the output, exactly as in updateActiveTabPage, so both methods
            // judge ignore in the same way.
            utabCrtlNettoAufwand.Tabs["utabPrivat"].Visible = !szenario.getVersorgungswegKlassischeRente(gesamtErsparnisPrivat, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore();
            utabCrtlNettoAufwand.Tabs["utabBasis"].Visible = !szenario.getVersorgungsWegBasisrente(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore();
            // The first occupational pension tab is hidden only when all three of its routes are
            // ignored. With one active route out of three, it stays visible.
            if (szenario.getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() &&
                szenario.getVersorgungsWegBAVPensionskasse(gesamtErsparnisBAVPK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() &&
                szenario.getVersorgungsWegBAVPensionsfonds(gesamtErsparnisBAVPF, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                utabCrtlNettoAufwand.Tabs["utabBAV_DVPKPF"].Visible = false;
            }
            else
            {
                utabCrtlNettoAufwand.Tabs["utabBAV_DVPKPF"].Visible = true;
            }
            // The same rule applies to the second occupational pension group, made up of two
            // routes.
            if (szenario.getVersorgungsWegBAVDirektzusage(gesamtErsparnisBAVDZ, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore() &&
                szenario.getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisBAVUK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
            {
                utabCrtlNettoAufwand.Tabs["utabBAV_UKDZ"].Visible = false;
            }
            else
            {
                utabCrtlNettoAufwand.Tabs["utabBAV_UKDZ"].Visible = true;
            }

            // Visibility is set for every tab on each refresh, so a tab hidden earlier comes back
            // once its route is no longer ignored.
            utabCrtlNettoAufwand.Tabs["utabRiester"].Visible = !szenario.getVersorgungsWegRiester(gesamtErsparnisRiester, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore();
        }
        #endregion 

        #region maskeEventHandler
        /// <summary>
        /// The whole control is repainted after a resize so the charts are drawn at the new size.
        /// </summary>
        private void Nettoaufwand_SizeChanged(object sender, EventArgs e)
        {
            // Refresh invalidates the control and its children and repaints them at once, instead
            // of waiting for the next paint cycle.
            this.Refresh();
        }
        #endregion
        #region private void drucken(Rententyp)
        /// <summary>
        /// The private pension print always uses the private pension type, whatever route the
        /// scenario holds.
        /// </summary>
        private void btnNettoaufwandKlassischeRenteDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(Rententyp.PRIVATE_RENTE);
        }

        /// <summary>
        /// This tab stands for three routes, so the type to print is the route currently chosen for
        /// the group in the scenario.
        /// </summary>
        private void btnNettoaufwandBAVDrucken_DVPKPF_Click(object sender, EventArgs e)
        {
           DruckeAuswahl(szenario.getAusgewaehltenBAVWeg_DVPKPF());
        }

        /// <summary>
        /// This prints the Basisrente route with the saving from the last refresh.
        /// </summary>
        private void btnNettoaufwandBasisrenteDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(Rententyp.BASISRENTE);
        }

        /// <summary>
        /// This prints the Riester route with the saving from the last refresh.
        /// </summary>
        private void btnNettoaufwandRiesterDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(Rententyp.RIESTER);
        }

        /// <summary>
        /// This looks up the route object for the given type with its saving from the last refresh
        /// and opens a print preview of the net-cost report for it. It reads outputSteuerersparnis,
        /// so a refresh must have run first.
        /// </summary>
        private void DruckeAuswahl(Rententyp auswahl)
        {
            // This preset is the fallback: a type that matches no case below prints the Basisrente
            // route.
            VersorgungswegRente versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
            
            // Each case passes the saving that belongs to its own route, so the printed figures
            // match the ones shown on that route's tab.
            switch (auswahl)
            {
                case Rententyp.BASISRENTE:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_DIREKTVERSICHERUNG:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_PENSIONSKASSE:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBAVPensionskasse(gesamtErsparnisBAVPK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_PENSIONSFONDS:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBAVPensionsfonds(gesamtErsparnisBAVPF, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_UNTERSTÜTZUNGSKASSE:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisBAVUK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_DIREKTZUSAGE:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBAVDirektzusage(gesamtErsparnisBAVDZ, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.PRIVATE_RENTE:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungswegKlassischeRente(gesamtErsparnisPrivat, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.RIESTER:
                    versorgungsweg = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegRiester(gesamtErsparnisRiester, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
            }
            // The report is built for the chosen route, and the product name goes into both the
            // title and the file name. The print settings are copied from the user configuration
            // before the dialog opens, so that each print uses the current cover and chart colour.
            DokumentenAnsichtDOC printDocNettoaufwand = new DokumentenAnsichtDOC("Realbeitrag " + versorgungsweg.getProdukt(), new TXTextGenReportNettoaufwand(versorgungsweg), true, false);
            // PrintSettings is a shared instance. These two settings stay in effect for later
            // prints until something overwrites them.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // The document name is built as surname_first name_product_Realbeitrag_calculation
            // date.
            printDocNettoaufwand.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + versorgungsweg.getProdukt() + "_Realbeitrag_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            // The preview opens as a modal dialog owned by this control, so the screen waits until
            // it is closed.
            printDocNettoaufwand.ShowDialog(this);
        }
        #endregion

        #region private void btnDetailanalysen_Click(object sender, EventArgs e)
        /// <summary>
        /// This opens the product analysis for all pension products of the scenario, with an empty
        /// list of capital routes.
        /// </summary>
        private void btnDetailanalysen_Click(object sender, EventArgs e)
        {

            // The product list is built with the current savings values, so the analysis shows the
            // state of the last refresh.
            DetailAnalyseRentenprodukte detailanalyse = new DetailAnalyseRentenprodukte(szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), false, true,
                                                                                        "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, false);
            // Both display flags are set before ShowDialog, so the net-return and payout-phase
            // parts are left out from the first paint.
            detailanalyse.detailAnalysen1.ShowNettorendite = false;
            detailanalyse.detailAnalysen1.ShowRentenLeistungsphase = false;
            detailanalyse.ShowDialog(this);
            // The dialog is modal, so it can be disposed right after it closes.
            detailanalyse.Dispose();
        }
        #endregion

        /// <summary>
        /// Although its name says SelectedIndexChanged, the designer wires this handler to
        /// ValueChanged. It therefore also runs when fillGUI assigns Value, and in that case the
        /// nested refresh returns early.
        /// </summary>
        private void cbBeginnLeistungsphase_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The cast relies on the list holding only int values, as filled in fillGUI.
            if (cbBeginnLeistungsphase.Value == null) return;
            // The age is stored in the customer's basic data. It is later read back through
            // getGrunddatenOutputs, both for the spouse below and for the combo on the next
            // refresh.
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbBeginnLeistungsphase.Value);

            // The spouse's retirement age follows the customer's age until it has been changed on
            // its own.
            if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
            {
                // The spouse takes the customer's age as read back from the outputs and not the
                // raw combo value, so both partners see the same derived age.
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VP));
            }

            // The screen is recomputed because the retirement age feeds into the tax saving
            // figures.
            DataUpdated();
        }

        /// <summary>
        /// This first shows a dialog for choosing one pension product. If the user confirms with
        /// OK, it marks that route as changed and opens the entry dialog for its type.
        /// </summary>
        protected virtual void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            Beitragserfassung beitrag = new Beitragserfassung(szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                                                                outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
            // The chooser gets the same product list as the detail analysis, built with the saving
            // values from the last refresh.
            DialogResult result = beitrag.ShowDialog(this);
            beitrag.Dispose();
            // Any result other than OK ends here, and nothing is marked or opened.
            if (result != DialogResult.OK) return;

            // Marking the route dirty tells the rest of the application that its contribution data
            // has changed.
            beitrag.getVersorgungswegGewaehlt().setDirty(true);
            
            // Each route type opens its own entry dialog. Riester and Basisrente are checked
            // first; every other type is treated as an occupational pension route.
            if (beitrag.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
            {
                // The Riester entry dialog receives the chosen route object itself.
                ErfassungRiester erfassungRiester = new ErfassungRiester((VersorgungsWegRiester)beitrag.getVersorgungswegGewaehlt());
                erfassungRiester.ShowDialog(this);
            }
            else if (beitrag.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                // For the Basisrente the route is looked up again in the scenario by type, with
                // the current Basisrente saving, instead of using the chosen object.
                ErfassungBasisrente erfassungBasisRente = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente(((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsweg(Rententyp.BASISRENTE,
                                                      gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()),
                                                                                                                           true,
                                                                                                                           true,
                                                                                                                           true,
                                                                                                                           true,
                                                                                                                           true,
                                                                                                                           true,
                                                                                                                            "InfoKuerzungsbetrag"
                                                                                                                           );
                // The entry dialogs are modal, and this handler does not refresh the screen after
                // they close.
                erfassungBasisRente.ShowDialog(this);
            }
            else if (beitrag.getVersorgungswegGewaehlt() is VersorgungswegKlassischeRente)
            {
                // Like the Basisrente, the private pension route is looked up again by type, here
                // with the private pension saving.
                ErfassungPrivateRente erfassungPrivateRente = new ErfassungPrivateRente(((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsweg(Rententyp.PRIVATE_RENTE,
                                                      gesamtErsparnisPrivat, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()),
                                                                                                                         true,
                                                                                                                         true,
                                                                                                                         true
                                                                                                                         );
                // Only the private pension constructor call with three flags is used here.
                erfassungPrivateRente.ShowDialog(this);
            }
            else
            {
                // The route is looked up by the chosen route's own type, and getGesamtErsparnisBAV
                // picks the matching saving. For example, BAV_DIREKTZUSAGE gets
                // gesamtErsparnisBAVDZ.
                ErfassungBAV erfassungBAV = new ErfassungBAV(((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsweg(beitrag.getVersorgungswegGewaehlt().getRententyp(),
                                                     getGesamtErsparnisBAV(beitrag.getVersorgungswegGewaehlt().getRententyp()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()),
                                                                                                                  true, 
                                                                                                                  true
                                                                                                                );
                // This dialog is modal and owned by this control, like the others above.
                erfassungBAV.ShowDialog(this);
            }
        }

        /// <summary>
        /// This maps an occupational pension type to its yearly saving from the last refresh.
        /// Direktversicherung, and any type not listed, gets gesamtErsparnisBAVDV.
        /// </summary>
        private decimal getGesamtErsparnisBAV(Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.BAV_PENSIONSKASSE: return gesamtErsparnisBAVPK;
                case Rententyp.BAV_PENSIONSFONDS: return gesamtErsparnisBAVPF;
                case Rententyp.BAV_UNTERSTÜTZUNGSKASSE: return gesamtErsparnisBAVUK;
                case Rententyp.BAV_DIREKTZUSAGE: return gesamtErsparnisBAVDZ;
                default: return gesamtErsparnisBAVDV;
            }
        }

        private void btnLebenserwartung_Click(object sender, System.EventArgs e)
        {
            // This opens the life expectancy entry with its single flag set.
            ErfassungLebenserwartung erfassungLebenserwartung = new ErfassungLebenserwartung(true);

            // It is shown modally without an owner window, and its result is not read.
            erfassungLebenserwartung.ShowDialog();
        }

        /// <summary>
        /// Switching tabs fills the newly selected page, which fillGUI does not do for pages that
        /// are not selected.
        /// </summary>
        private void utabCrtlNettoAufwand_SelectedTabChanged(object sender, Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs e)
        {
            // This event also fires when fillGUI hides the selected tab and the control moves the
            // selection. The page of the new selection is then filled straight away.
            updateActiveTabPage();
        }

        private void btnNettoaufwandBAVDrucken_UKDZ_Click(object sender, EventArgs e)
        {
            // Like the other grouped tab, this prints the route currently chosen for its group of
            // two.
            DruckeAuswahl(szenario.getAusgewaehltenBAVWeg_UKDZ());
        }




        #region component designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Only managed components are released, and only when called from Dispose rather than
            // from the finalizer.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The base class is disposed in every case, whether or not components was set.
            base.Dispose(disposing);
        }

        /// <summary>
        /// This builds the layout. It creates five tabs keyed utabBasis, utabBAV_DVPKPF,
        /// uTabBAV_UKDZ, utabRiester and utabPrivat, each page holding a cost control, a
        /// chart-and-table control and a print button. The pages that are not selected start
        /// off-screen. It also wires the buttons, the combo's ValueChanged, the tab control's
        /// SelectedTabChanged and this control's SizeChanged to the handlers above.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabBasis = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettoaufwandBasisrenteDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandBasis = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwand();
            this.nettoAufwandGrafikTabelleBasis = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.uTabBAV_DVPKPF = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettoaufwandBAVDrucken_DVPKPF = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandBAV_DVPKPF = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwand();
            this.nettoAufwandGrafikTabelleBAV_DVPKPF = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.uTabBAV_UKDZ = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettoaufwandBAVDrucken_UKDZ = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandBAV_UKDZ = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwand();
            this.nettoAufwandGrafikTabelleBAV_UKDZ = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.utabRiester = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettoaufwandRiesterDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandRiester = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwand();
            this.nettoAufwandGrafikTabelleRiester = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.utabPrivat = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettoaufwandKlassischeRenteDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandPrivat = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwand();
            this.nettoAufwandGrafikTabellePrivat = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.grpVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.cbBeginnLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neGSTAnsparphase = new Common_UI.Components.Input.PercentageInput();
            this.lblGSTAnsparphase = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDetailanalysen = new Common_UI.ButtonControls.DetailButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.utabCrtlNettoAufwand = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.utabBasis.SuspendLayout();
            this.uTabBAV_DVPKPF.SuspendLayout();
            this.uTabBAV_UKDZ.SuspendLayout();
            this.utabRiester.SuspendLayout();
            this.utabPrivat.SuspendLayout();
            this.grpVorgaben.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCrtlNettoAufwand)).BeginInit();
            this.utabCrtlNettoAufwand.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabBasis
            // 
            this.utabBasis.Controls.Add(this.btnNettoaufwandBasisrenteDrucken);
            this.utabBasis.Controls.Add(this.nettoAufwandBasis);
            this.utabBasis.Controls.Add(this.nettoAufwandGrafikTabelleBasis);
            this.utabBasis.Location = new System.Drawing.Point(2, 24);
            this.utabBasis.Name = "utabBasis";
            this.utabBasis.Size = new System.Drawing.Size(748, 346);
            // 
            // btnNettoaufwandBasisrenteDrucken
            // 
            this.btnNettoaufwandBasisrenteDrucken.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandBasisrenteDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnNettoaufwandBasisrenteDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnNettoaufwandBasisrenteDrucken.Location = new System.Drawing.Point(643, 315);
            this.btnNettoaufwandBasisrenteDrucken.Name = "btnNettoaufwandBasisrenteDrucken";
            this.btnNettoaufwandBasisrenteDrucken.Size = new System.Drawing.Size(96, 25);
            this.btnNettoaufwandBasisrenteDrucken.TabIndex = 37;
            this.btnNettoaufwandBasisrenteDrucken.TabStop = false;
            this.btnNettoaufwandBasisrenteDrucken.Tag = "printButtonBig";
            this.btnNettoaufwandBasisrenteDrucken.Text = "Drucken";
            this.btnNettoaufwandBasisrenteDrucken.Click += new System.EventHandler(this.btnNettoaufwandBasisrenteDrucken_Click);
            // 
            // nettoAufwandBasis
            // 
            this.nettoAufwandBasis.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandBasis.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandBasis.Name = "nettoAufwandBasis";
            this.nettoAufwandBasis.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.BASISRENTE;
            this.nettoAufwandBasis.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandBasis.Style = null;
            this.nettoAufwandBasis.TabIndex = 4;
            this.nettoAufwandBasis.Tag = "transparent";
            // 
            // nettoAufwandGrafikTabelleBasis
            // 
            this.nettoAufwandGrafikTabelleBasis.BackColor = System.Drawing.Color.Transparent;
            this.nettoAufwandGrafikTabelleBasis.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleBasis.Name = "nettoAufwandGrafikTabelleBasis";
            this.nettoAufwandGrafikTabelleBasis.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleBasis.Style = null;
            this.nettoAufwandGrafikTabelleBasis.TabIndex = 4;
            this.nettoAufwandGrafikTabelleBasis.TabStop = false;
            this.nettoAufwandGrafikTabelleBasis.TextSteuerErparnis = "";
            // 
            // uTabBAV_DVPKPF
            // 
            this.uTabBAV_DVPKPF.Controls.Add(this.btnNettoaufwandBAVDrucken_DVPKPF);
            this.uTabBAV_DVPKPF.Controls.Add(this.nettoAufwandBAV_DVPKPF);
            this.uTabBAV_DVPKPF.Controls.Add(this.nettoAufwandGrafikTabelleBAV_DVPKPF);
            this.uTabBAV_DVPKPF.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabBAV_DVPKPF.Name = "uTabBAV_DVPKPF";
            this.uTabBAV_DVPKPF.Size = new System.Drawing.Size(748, 346);
            // 
            // btnNettoaufwandBAVDrucken_DVPKPF
            // 
            this.btnNettoaufwandBAVDrucken_DVPKPF.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandBAVDrucken_DVPKPF.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnNettoaufwandBAVDrucken_DVPKPF.ForeColor = System.Drawing.Color.Violet;
            this.btnNettoaufwandBAVDrucken_DVPKPF.Location = new System.Drawing.Point(643, 315);
            this.btnNettoaufwandBAVDrucken_DVPKPF.Name = "btnNettoaufwandBAVDrucken_DVPKPF";
            this.btnNettoaufwandBAVDrucken_DVPKPF.Size = new System.Drawing.Size(96, 25);
            this.btnNettoaufwandBAVDrucken_DVPKPF.TabIndex = 38;
            this.btnNettoaufwandBAVDrucken_DVPKPF.TabStop = false;
            this.btnNettoaufwandBAVDrucken_DVPKPF.Tag = "printButtonBig";
            this.btnNettoaufwandBAVDrucken_DVPKPF.Text = "Drucken";
            this.btnNettoaufwandBAVDrucken_DVPKPF.Click += new System.EventHandler(this.btnNettoaufwandBAVDrucken_DVPKPF_Click);
            // 
            // nettoAufwandBAV_DVPKPF
            // 
            this.nettoAufwandBAV_DVPKPF.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandBAV_DVPKPF.Name = "nettoAufwandBAV_DVPKPF";
            this.nettoAufwandBAV_DVPKPF.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.BAV_DIREKTVERSICHERUNG;
            this.nettoAufwandBAV_DVPKPF.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandBAV_DVPKPF.Style = null;
            this.nettoAufwandBAV_DVPKPF.TabIndex = 4;
            this.nettoAufwandBAV_DVPKPF.Tag = "transparent";
            // 
            // nettoAufwandGrafikTabelleBAV_DVPKPF
            // 
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Name = "nettoAufwandGrafikTabelleBAV_DVPKPF";
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Style = null;
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.TabIndex = 4;
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.TabStop = false;
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.TextSteuerErparnis = "";
            // 
            // uTabBAV_UKDZ
            // 
            this.uTabBAV_UKDZ.Controls.Add(this.btnNettoaufwandBAVDrucken_UKDZ);
            this.uTabBAV_UKDZ.Controls.Add(this.nettoAufwandBAV_UKDZ);
            this.uTabBAV_UKDZ.Controls.Add(this.nettoAufwandGrafikTabelleBAV_UKDZ);
            this.uTabBAV_UKDZ.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabBAV_UKDZ.Name = "uTabBAV_UKDZ";
            this.uTabBAV_UKDZ.Size = new System.Drawing.Size(748, 346);
            // 
            // btnNettoaufwandBAVDrucken_UKDZ
            // 
            this.btnNettoaufwandBAVDrucken_UKDZ.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandBAVDrucken_UKDZ.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnNettoaufwandBAVDrucken_UKDZ.ForeColor = System.Drawing.Color.Violet;
            this.btnNettoaufwandBAVDrucken_UKDZ.Location = new System.Drawing.Point(643, 315);
            this.btnNettoaufwandBAVDrucken_UKDZ.Name = "btnNettoaufwandBAVDrucken_UKDZ";
            this.btnNettoaufwandBAVDrucken_UKDZ.Size = new System.Drawing.Size(96, 25);
            this.btnNettoaufwandBAVDrucken_UKDZ.TabIndex = 41;
            this.btnNettoaufwandBAVDrucken_UKDZ.TabStop = false;
            this.btnNettoaufwandBAVDrucken_UKDZ.Tag = "printButtonBig";
            this.btnNettoaufwandBAVDrucken_UKDZ.Text = "Drucken";
            this.btnNettoaufwandBAVDrucken_UKDZ.Click += new System.EventHandler(this.btnNettoaufwandBAVDrucken_UKDZ_Click);
            // 
            // nettoAufwandBAV_UKDZ
            // 
            this.nettoAufwandBAV_UKDZ.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandBAV_UKDZ.Name = "nettoAufwandBAV_UKDZ";
            this.nettoAufwandBAV_UKDZ.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.BAV_DIREKTVERSICHERUNG;
            this.nettoAufwandBAV_UKDZ.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandBAV_UKDZ.Style = null;
            this.nettoAufwandBAV_UKDZ.TabIndex = 40;
            this.nettoAufwandBAV_UKDZ.Tag = "transparent";
            // 
            // nettoAufwandGrafikTabelleBAV_UKDZ
            // 
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Name = "nettoAufwandGrafikTabelleBAV_UKDZ";
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Style = null;
            this.nettoAufwandGrafikTabelleBAV_UKDZ.TabIndex = 39;
            this.nettoAufwandGrafikTabelleBAV_UKDZ.TabStop = false;
            this.nettoAufwandGrafikTabelleBAV_UKDZ.TextSteuerErparnis = "";
            // 
            // utabRiester
            // 
            this.utabRiester.Controls.Add(this.btnNettoaufwandRiesterDrucken);
            this.utabRiester.Controls.Add(this.nettoAufwandRiester);
            this.utabRiester.Controls.Add(this.nettoAufwandGrafikTabelleRiester);
            this.utabRiester.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRiester.Name = "utabRiester";
            this.utabRiester.Size = new System.Drawing.Size(748, 346);
            // 
            // btnNettoaufwandRiesterDrucken
            // 
            this.btnNettoaufwandRiesterDrucken.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandRiesterDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnNettoaufwandRiesterDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnNettoaufwandRiesterDrucken.Location = new System.Drawing.Point(643, 315);
            this.btnNettoaufwandRiesterDrucken.Name = "btnNettoaufwandRiesterDrucken";
            this.btnNettoaufwandRiesterDrucken.Size = new System.Drawing.Size(96, 25);
            this.btnNettoaufwandRiesterDrucken.TabIndex = 38;
            this.btnNettoaufwandRiesterDrucken.TabStop = false;
            this.btnNettoaufwandRiesterDrucken.Tag = "printButtonBig";
            this.btnNettoaufwandRiesterDrucken.Text = "Drucken";
            this.btnNettoaufwandRiesterDrucken.Click += new System.EventHandler(this.btnNettoaufwandRiesterDrucken_Click);
            // 
            // nettoAufwandRiester
            // 
            this.nettoAufwandRiester.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandRiester.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandRiester.Name = "nettoAufwandRiester";
            this.nettoAufwandRiester.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.BASISRENTE;
            this.nettoAufwandRiester.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandRiester.Style = null;
            this.nettoAufwandRiester.TabIndex = 5;
            this.nettoAufwandRiester.Tag = "transparent";
            // 
            // nettoAufwandGrafikTabelleRiester
            // 
            this.nettoAufwandGrafikTabelleRiester.BackColor = System.Drawing.Color.Transparent;
            this.nettoAufwandGrafikTabelleRiester.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleRiester.Name = "nettoAufwandGrafikTabelleRiester";
            this.nettoAufwandGrafikTabelleRiester.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleRiester.Style = null;
            this.nettoAufwandGrafikTabelleRiester.TabIndex = 6;
            this.nettoAufwandGrafikTabelleRiester.TabStop = false;
            this.nettoAufwandGrafikTabelleRiester.TextSteuerErparnis = "";
            // 
            // utabPrivat
            // 
            this.utabPrivat.Controls.Add(this.btnNettoaufwandKlassischeRenteDrucken);
            this.utabPrivat.Controls.Add(this.nettoAufwandPrivat);
            this.utabPrivat.Controls.Add(this.nettoAufwandGrafikTabellePrivat);
            this.utabPrivat.Location = new System.Drawing.Point(-10000, -10000);
            this.utabPrivat.Name = "utabPrivat";
            this.utabPrivat.Size = new System.Drawing.Size(748, 346);
            // 
            // btnNettoaufwandKlassischeRenteDrucken
            // 
            this.btnNettoaufwandKlassischeRenteDrucken.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandKlassischeRenteDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnNettoaufwandKlassischeRenteDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnNettoaufwandKlassischeRenteDrucken.Location = new System.Drawing.Point(643, 315);
            this.btnNettoaufwandKlassischeRenteDrucken.Name = "btnNettoaufwandKlassischeRenteDrucken";
            this.btnNettoaufwandKlassischeRenteDrucken.Size = new System.Drawing.Size(96, 25);
            this.btnNettoaufwandKlassischeRenteDrucken.TabIndex = 39;
            this.btnNettoaufwandKlassischeRenteDrucken.TabStop = false;
            this.btnNettoaufwandKlassischeRenteDrucken.Tag = "printButtonBig";
            this.btnNettoaufwandKlassischeRenteDrucken.Text = "Drucken";
            this.btnNettoaufwandKlassischeRenteDrucken.Click += new System.EventHandler(this.btnNettoaufwandKlassischeRenteDrucken_Click);
            // 
            // nettoAufwandPrivat
            // 
            this.nettoAufwandPrivat.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandPrivat.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandPrivat.Name = "nettoAufwandPrivat";
            this.nettoAufwandPrivat.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.PRIVATE_RENTE;
            this.nettoAufwandPrivat.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandPrivat.Style = null;
            this.nettoAufwandPrivat.TabIndex = 4;
            this.nettoAufwandPrivat.Tag = "transparent";
            // 
            // nettoAufwandGrafikTabellePrivat
            // 
            this.nettoAufwandGrafikTabellePrivat.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(217)))), ((int)(((byte)(209)))));
            this.nettoAufwandGrafikTabellePrivat.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabellePrivat.Name = "nettoAufwandGrafikTabellePrivat";
            this.nettoAufwandGrafikTabellePrivat.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabellePrivat.Style = null;
            this.nettoAufwandGrafikTabellePrivat.TabIndex = 5;
            this.nettoAufwandGrafikTabellePrivat.TabStop = false;
            this.nettoAufwandGrafikTabellePrivat.TextSteuerErparnis = "";
            // 
            // grpVorgaben
            // 
            this.grpVorgaben.Controls.Add(this.btnLebenserwartung);
            this.grpVorgaben.Controls.Add(this.label3);
            this.grpVorgaben.Controls.Add(this.btnBeitragsErfassung);
            this.grpVorgaben.Controls.Add(this.cbBeginnLeistungsphase);
            this.grpVorgaben.Controls.Add(this.neGSTAnsparphase);
            this.grpVorgaben.Controls.Add(this.lblGSTAnsparphase);
            this.grpVorgaben.Controls.Add(this.label1);
            this.grpVorgaben.Controls.Add(this.lblRentenBeginn);
            this.grpVorgaben.Location = new System.Drawing.Point(19, 14);
            this.grpVorgaben.Name = "grpVorgaben";
            this.grpVorgaben.Size = new System.Drawing.Size(750, 86);
            this.grpVorgaben.TabIndex = 36;
            this.grpVorgaben.TabStop = false;
            this.grpVorgaben.Text = "Berechnungsvorgaben";
            // 
            // btnLebenserwartung
            // 
            this.btnLebenserwartung.BackColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Location = new System.Drawing.Point(167, 22);
            this.btnLebenserwartung.Name = "btnLebenserwartung";
            this.btnLebenserwartung.Size = new System.Drawing.Size(22, 22);
            this.btnLebenserwartung.TabIndex = 300;
            this.btnLebenserwartung.TabStop = false;
            this.btnLebenserwartung.Tag = "calcButton";
            this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(11, 50);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(139, 25);
            this.label3.TabIndex = 299;
            this.label3.Text = "Beiträge anpassen?";
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(192, 50);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(139, 25);
            this.btnBeitragsErfassung.TabIndex = 298;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // cbBeginnLeistungsphase
            // 
            this.cbBeginnLeistungsphase.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeginnLeistungsphase.Location = new System.Drawing.Point(192, 22);
            this.cbBeginnLeistungsphase.Name = "cbBeginnLeistungsphase";
            this.cbBeginnLeistungsphase.Size = new System.Drawing.Size(85, 21);
            this.cbBeginnLeistungsphase.TabIndex = 297;
            this.cbBeginnLeistungsphase.ValueChanged += new System.EventHandler(this.cbBeginnLeistungsphase_SelectedIndexChanged);
            // 
            // neGSTAnsparphase
            // 
            this.neGSTAnsparphase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neGSTAnsparphase.Location = new System.Drawing.Point(654, 22);
            this.neGSTAnsparphase.Margin = new System.Windows.Forms.Padding(0);
            this.neGSTAnsparphase.MaskInput = "nnn.nn\\%";
            this.neGSTAnsparphase.MaxValue = 100;
            this.neGSTAnsparphase.MinValue = -2147483648;
            this.neGSTAnsparphase.Name = "neGSTAnsparphase";
            this.neGSTAnsparphase.ReadOnly = true;
            this.neGSTAnsparphase.Size = new System.Drawing.Size(86, 22);
            this.neGSTAnsparphase.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.neGSTAnsparphase.TabIndex = 7;
            this.neGSTAnsparphase.TabStop = false;
            this.neGSTAnsparphase.Value = System.Convert.ToDecimal(0);
            // 
            // lblGSTAnsparphase
            // 
            this.lblGSTAnsparphase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblGSTAnsparphase.Location = new System.Drawing.Point(425, 22);
            this.lblGSTAnsparphase.Name = "lblGSTAnsparphase";
            this.lblGSTAnsparphase.Size = new System.Drawing.Size(193, 22);
            this.lblGSTAnsparphase.TabIndex = 5;
            this.lblGSTAnsparphase.Text = "Steuersatz Ansparphase";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(283, 22);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(51, 22);
            this.label1.TabIndex = 4;
            this.label1.Text = "Jahren";
            // 
            // lblRentenBeginn
            // 
            this.lblRentenBeginn.Location = new System.Drawing.Point(11, 22);
            this.lblRentenBeginn.Name = "lblRentenBeginn";
            this.lblRentenBeginn.Size = new System.Drawing.Size(146, 22);
            this.lblRentenBeginn.TabIndex = 4;
            this.lblRentenBeginn.Text = "Rentenbeginn mit";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btnDetailanalysen);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Location = new System.Drawing.Point(19, 490);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(750, 58);
            this.groupBox1.TabIndex = 38;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Detailanalysen";
            // 
            // btnDetailanalysen
            // 
            this.btnDetailanalysen.BackColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Location = new System.Drawing.Point(592, 19);
            this.btnDetailanalysen.Name = "btnDetailanalysen";
            this.btnDetailanalysen.Size = new System.Drawing.Size(148, 25);
            this.btnDetailanalysen.TabIndex = 2;
            this.btnDetailanalysen.TabStop = false;
            this.btnDetailanalysen.Tag = "detailButtonBig";
            this.btnDetailanalysen.Text = "Produktanalysen";
            this.btnDetailanalysen.Click += new System.EventHandler(this.btnDetailanalysen_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(18, 19);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(495, 25);
            this.label2.TabIndex = 0;
            this.label2.Text = "Produktanalysen zum Beitragsverlauf über die gesamte Ansparphase";
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 15);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(750, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 53;
            this.grpInfoKeinProduktAusgewaehlt.TabStop = false;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(307, 13);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Einkommen\' kein Produkt ausgewählt.";
            // 
            // utabCrtlNettoAufwand
            // 
            this.utabCrtlNettoAufwand.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCrtlNettoAufwand.Controls.Add(this.utabBasis);
            this.utabCrtlNettoAufwand.Controls.Add(this.uTabBAV_DVPKPF);
            this.utabCrtlNettoAufwand.Controls.Add(this.utabRiester);
            this.utabCrtlNettoAufwand.Controls.Add(this.utabPrivat);
            this.utabCrtlNettoAufwand.Controls.Add(this.uTabBAV_UKDZ);
            this.utabCrtlNettoAufwand.Location = new System.Drawing.Point(18, 106);
            this.utabCrtlNettoAufwand.Name = "utabCrtlNettoAufwand";
            this.utabCrtlNettoAufwand.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabCrtlNettoAufwand.Size = new System.Drawing.Size(752, 372);
            this.utabCrtlNettoAufwand.TabIndex = 54;
            ultraTab1.Key = "utabBasis";
            ultraTab1.TabPage = this.utabBasis;
            ultraTab1.Text = "Basisrente";
            ultraTab2.Key = "utabBAV_DVPKPF";
            ultraTab2.TabPage = this.uTabBAV_DVPKPF;
            ultraTab2.Text = "Betr. Altersversorgung § 3 Nr. 63 EStG";
            ultraTab3.Key = "uTabBAV_UKDZ";
            ultraTab3.TabPage = this.uTabBAV_UKDZ;
            ultraTab3.Text = "sonstige bAV";
            ultraTab4.Key = "utabRiester";
            ultraTab4.TabPage = this.utabRiester;
            ultraTab4.Text = "Riester-Rente";
            ultraTab5.Key = "utabPrivat";
            ultraTab5.TabPage = this.utabPrivat;
            ultraTab5.Text = "private Rente";
            this.utabCrtlNettoAufwand.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5});
            this.utabCrtlNettoAufwand.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.utabCrtlNettoAufwand_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(748, 346);
            // 
            // Nettoaufwand
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.utabCrtlNettoAufwand);
            this.Controls.Add(this.grpVorgaben);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Controls.Add(this.groupBox1);
            this.Name = "Nettoaufwand";
            this.Size = new System.Drawing.Size(795, 639);
            this.SizeChanged += new System.EventHandler(this.Nettoaufwand_SizeChanged);
            this.utabBasis.ResumeLayout(false);
            this.uTabBAV_DVPKPF.ResumeLayout(false);
            this.uTabBAV_UKDZ.ResumeLayout(false);
            this.utabRiester.ResumeLayout(false);
            this.utabPrivat.ResumeLayout(false);
            this.grpVorgaben.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCrtlNettoAufwand)).EndInit();
            this.utabCrtlNettoAufwand.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

	}
}
