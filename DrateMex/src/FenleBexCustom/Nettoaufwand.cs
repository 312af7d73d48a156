/*
 * Shows, for each chosen pension product of a client's scenario, the monthly contribution less
 * subsidies and tax savings, one tab per product kind. DataUpdated runs fillGUI, which computes
 * the tax savings and stores per-path savings in fields. It then switches between a notice and the
 * full screen, fills the combos under the updating flag, sets tab visibility and draws the
 * selected tab. Combo handlers write user choices back to the client or scenario and then call
 * DataUpdated again. The print, analysis and contribution-entry buttons reuse the savings fields
 * and outputSteuerersparnis from the last fill, so they rely on fillGUI having run first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using ZaldeNor.Steuerersparnis.Output;
using Tool_Print.FenleBex.Print;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Infragistics.Win;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Base.Print;
using Common_Core.Util;
using ZaldeNor.Steuerersparnis.Input;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Basisklassen;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Tool_UI.FenleBex.CustomControls.Nettoaufwand;
using Tool_UI.FenleBex.CustomControls;
using DrateMex.ApplicationFrames;
using Common_Core.Model;
using Infragistics.Win.UltraWinGrid;

namespace DrateMex.FenleBexCustom
{
    public class Nettoaufwand : UIBasis
    {
        /// <summary>
        /// Savings of the calendar year in which the basic pension insurance starts. This field and
        /// the four below are set only in fillGUI. Every other method passes them to the scenario
        /// getter of the matching path, so they always hold the values of the last fill.
        /// </summary>
        private decimal gesamtErsparnisBasis;
        private decimal gesamtErsparnisBAVDV;
        private decimal gesamtErsparnisBAVDZ;
        private decimal gesamtErsparnisBAVUK;
        private decimal gesamtErsparnisPrivat;

        /// <summary>
        /// Tax-savings result shared by all methods. fillGUI and updateActiveTabPage both replace
        /// it, so the print, analysis and entry buttons use whichever of the two ran last.
        /// </summary>
        private IOutputSteuerersparnis outputSteuerersparnis;
        /// <summary>
        /// Client scenario, cast to JalteBex in fillGUI. It stays null until the first fill gets
        /// past its guard.
        /// </summary>
        JalteBex szenario;

        /// <summary>
        /// True while fillGUI is setting control values. The age and growth-rate handlers return
        /// early while it is set.
        /// </summary>
        private bool updating;
        private IContainer components;
        private UltraGroupBox grpVorgaben;
        private UltraLabel lblRentenBeginn;
        private UltraLabel label1;
        private NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleBAV_DVPKPF;
        private NettoAufwandGrafikTabelle nettoAufwandGrafikTabellePrivat;
        private NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleBasis;
        private Common_UI.ButtonControls.PrintButton btnNettoaufwandBAVDrucken_DVPKPF;
        private Common_UI.ButtonControls.PrintButton btnNettoaufwandKlassischeRenteDrucken;
        private Common_UI.ButtonControls.PrintButton btnNettoaufwandRiesterDrucken;
        private NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleRiester; 
        private NettoAufwand nettoAufwandRiester;
        private UltraLabel label2;
        private DetailButton btnDetailanalysen;
        private UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private UltraComboEditor cbBeginnLeistungsphase;
        private CalcButton btnBeitragsErfassung;
        private UltraLabel label3;
        protected CalcButton btnLebenserwartung;
        public PrintButton btnNettoaufwandBasisrenteDrucken;
        public UltraGroupBox groupBox1;
        /// <summary>
        /// Limits building the age list to the first fill. It is cleared at the end of every fill
        /// that gets past the guard.
        /// </summary>
        private bool firstStart = true;
        private NettoAufwandCL nettoAufwandBasis;
        private NettoAufwandCL nettoAufwandBAV_DVPKPF;
        private NettoAufwandCL nettoAufwandPrivat;
        private UltraComboEditor cbWertentwicklung;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private UltraLabel label4;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl utabControlNettoAufwand;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBasis;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBAV_DVPKPF;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabRiester;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabPrivat;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBAV_UKDZ;
        private NettoAufwandCL nettoAufwandBAV_UKDZ;
        private Common_UI.ButtonControls.PrintButton btnNettoaufwandBAVDrucken_UKDZ;
        private NettoAufwandGrafikTabelle nettoAufwandGrafikTabelleBAV_UKDZ;
        private System.Windows.Forms.BindingSource bindingProduktlinie;
        private UltraComboEditor cbProduktlinie;
        private UltraLabel label5;

        public Nettoaufwand()
        {
            // InitializeComponent must run first, because the binding source and the info button
            // used below are created there.
            this.InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this);

            // The product-line combo is bound to key/value pairs of the enum. Its Value is
            // therefore the enum member, which is cast back in the change handler.
            foreach (var pair in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(EvnoTo.Model.Types.Enums.Produktlinie)))
            bindingProduktlinie.Add(pair);

            // The info button gets a report-with-chart icon, loaded from the application resources
            // by file name.
            infoButton1.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("ReportWithChart16.png");
        }

        /// <summary>
        /// Every external data change refreshes the screen first and validates afterwards.
        /// </summary>
        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }


        /// <summary>
        /// Rebuilds the screen from the client. It computes the tax savings, stores the per-path
        /// savings, and chooses between the notice and the full screen. Then it fills the combos,
        /// sets tab visibility and finally draws the selected tab. Within this class it is called
        /// only from DataUpdated.
        /// </summary>
        protected void fillGUI()
        {
            // A fill that is already running, or a screen without a client, leaves the controls as
            // they are.
            if (updating || Kunde == null)
            {
                return;
            }

            // Setting combo values below raises their ValueChanged handlers. Those handlers check
            // this flag and return, so filling the screen does not write back into the scenario or
            // call DataUpdated again. The flag is only reset at the end of this method.
            updating = true;

            // The savings are recomputed from the client on every fill rather than kept, so
            // changes written by the handlers below show up on the next refresh.
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(Kunde);
            SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
            outputSteuerersparnis = steuerersparnisService.getOutputSteuerersparnis();
            // The cast requires the scenario to be a JalteBex. Any other scenario type throws
            // InvalidCastException here.
            szenario = (JalteBex)Kunde.getSzenario();

            // These are the total savings for the calendar year in which each product's insurance
            // starts. They are passed on to every per-product getter below, so they must be set
            // before any tab or dialog uses them.
            gesamtErsparnisBasis = outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI());
            gesamtErsparnisPrivat = outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI());
            gesamtErsparnisBAVDV = outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI());
            gesamtErsparnisBAVUK = outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(szenario.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI());
            gesamtErsparnisBAVDZ = outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(szenario.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI());
            var gesamtErsparnisBAVWeg_DVPKPF = szenario.getAusgewaehltenBAVWeg_DVPKPF();
            var gesamtErsparnisBAVWeg_UKDZ = szenario.getAusgewaehltenBAVWeg_UKDZ();

            // All pension paths are requested with the basic-pension year savings as the first
            // argument, whatever each path's own start year. This list drives both the product
            // check and tab visibility below.
            IListJN<VersorgungswegRente> allVersorgungswegRentes = szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                                                              outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());


            #region ob mindestens ein Produkt gewählt ist

            // This checks whether at least one product is not marked as ignored. If none is, only
            // the notice group is shown, and the settings, tabs and analysis group stay hidden.
            var hinzugefuegt = false;
            // The loop stops at the first path that is not ignored. An empty list leaves
            // hinzugefuegt false, so only the notice is shown.
            foreach (var versorgungswegRente in allVersorgungswegRentes)
            {
                if (versorgungswegRente.isIgnore()) continue;

                hinzugefuegt = true;
                break;
            }

            // When no product is chosen, the combos and tabs are not refreshed. They keep whatever
            // values they had from an earlier fill.
            if (!hinzugefuegt)
            {
                grpInfoKeinProduktAusgewaehlt.Visible = true;
                utabControlNettoAufwand.Visible = false;
                grpVorgaben.Visible = false;
                groupBox1.Visible = false;
            }
            else
            {
                grpInfoKeinProduktAusgewaehlt.Visible = false;
                utabControlNettoAufwand.Visible = true;
                grpVorgaben.Visible = true;
                groupBox1.Visible = true;

                #endregion

                // The age list is built only on the first fill, because its range depends on the
                // client and the calculation date rather than on later edits. The current age is
                // still set on every fill.
                if (firstStart)
                {
                    // The earliest retirement age offered is the later of the program minimum and
                    // next year's age. For example, if the calculation year minus the birth year
                    // is 45, the list starts at 46, even when the program minimum is lower. If
                    // that start is above the program maximum, the list stays empty.
                    int mindesRentenbeginn = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),
                        Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
                    int maximalerRentenbeginn = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
                    cbBeginnLeistungsphase.Items.Clear();
                    // Both bounds are inclusive. For example, a minimum of 62 and a maximum of 67
                    // give six entries, 62 to 67.
                    for (int i = mindesRentenbeginn; i <= maximalerRentenbeginn; i++)
                    {
                        cbBeginnLeistungsphase.Items.Add(i);
                    }
                }
                // This assignment is guarded by the updating flag, so the change handler returns
                // at once instead of writing the age back.
                cbBeginnLeistungsphase.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Person);

                // The product-line handler ignores the updating flag. If this value differs from
                // the current one, the scenario values are rewritten at once, using the savings
                // fields refreshed above.
                cbProduktlinie.Value = szenario.getProduktlinie();

                #region Wertentwicklung

                // The four rates are cleared and re-added on every fill, so the list holds exactly
                // these items whatever it held before.
                cbWertentwicklung.Items.Clear();
                cbWertentwicklung.Items.Add(new ValueListItem("1 %"));
                cbWertentwicklung.Items.Add(new ValueListItem("4 %"));
                cbWertentwicklung.Items.Add(new ValueListItem("6 %"));
                cbWertentwicklung.Items.Add(new ValueListItem("8 %"));

                // The stored value is a fraction, and the "%" format multiplies it by 100. For
                // example, 0.04 is shown as "4 %", which matches the item text added above. Stored
                // values other than 1, 4, 6 or 8 percent match no list item.
                cbWertentwicklung.Value = szenario.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");

                #endregion

                // Tab visibility is set from the same path list before the selected tab is drawn.
                hideTabControl(allVersorgungswegRentes);
                updateActiveTabPage();
            }
            // The flag is reset only after the active tab has been drawn, so events raised while
            // drawing still see it set.
            updating = false;

            firstStart = false;
        }

        /// <summary>
        /// Only the selected tab is recalculated, and this happens again on every tab change. The
        /// tax savings are computed fresh here, so a tab shows the client's current data even if it
        /// was selected after an edit.
        /// </summary>
        protected virtual void updateActiveTabPage()
        {
            // No tab is selected when every tab is hidden. In that case there is nothing to draw.
            if (utabControlNettoAufwand.SelectedTab == null)
                return;

            #region outputSteuerersparnis
            
            // Only the savings result is refreshed here. The per-path savings fields keep the
            // values of the last fill.
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(Kunde);
            SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
            outputSteuerersparnis = steuerersparnisService.getOutputSteuerersparnis(); 
            
            #endregion

            // A product marked as ignored keeps whatever its controls showed before. They are not
            // cleared.
            if (utabControlNettoAufwand.Tabs["utabBasis"].Selected)
            {
                // Each branch fetches its path with that path's own year savings and three figures
                // from the fresh result. The two controls of the tab are filled only if that path
                // is not ignored.
                if (!szenario.getVersorgungsWegBasisrente(
                                                gesamtErsparnisBasis,
                                                outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    nettoAufwandBasis.setData("abzgl. Förderung durch den\r\nBeitrag p.M. in die Basisrente",
                                Rententyp.Basisrente,
                                outputSteuerersparnis);

                    // The chart table receives the same savings result as the figure control on
                    // its left.
                    nettoAufwandGrafikTabelleBasis.setData("Steuerersparnis Basisrente",
                                Rententyp.Basisrente,
                                outputSteuerersparnis);
                }
            }
            else if (utabControlNettoAufwand.Tabs["utabBAV_DVPKPF"].Selected)
            {
                if (!szenario.getVersorgungsWegBetrieblicheAltersVorsorge(
                                           gesamtErsparnisBAVDV,
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                           outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                { 
                // The pension type comes from the path the scenario reports as selected for this
                // tab, not from the BAV_DV type set in the designer.
                nettoAufwandBAV_DVPKPF.setData("abzgl. Förderung durch den\r\nBeitrag p.M. in die bAV *",
                                    szenario.getAusgewaehltenBAVWeg_DVPKPF(),
                                    outputSteuerersparnis);

                // The heading is "Produktförderung " followed by the short name of the scenario's
                // selected product.
                string ueberschriftBAV = "Produktförderung " +  szenario.getAusgewaehltenVersorgungsWeg_DVPKPF().getProduktShortName();
                nettoAufwandGrafikTabelleBAV_DVPKPF.setData(ueberschriftBAV,
                                    szenario.getAusgewaehltenBAVWeg_DVPKPF(),
                                    outputSteuerersparnis);
}
            }
            else if (utabControlNettoAufwand.Tabs["utabBAV_UKDZ"].Selected)
            {
                // The direct-commitment and support-fund paths share one tab. The tab is filled if
                // either of them is not ignored, and the data comes from whichever path the
                // scenario reports as selected.
                if (!szenario.getVersorgungsWegBAVDirektzusage(
                                           gesamtErsparnisBAVDZ,
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                           outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                   || !szenario.getVersorgungsWegBAVUnterstuetzungskasse(
                       gesamtErsparnisBAVUK,
                       outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                       outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                       outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    nettoAufwandBAV_UKDZ.setData("abzgl. Förderung durch den\r\nBeitrag p.M. in die bAV *",
                                    szenario.getAusgewaehltenBAVWeg_UKDZ(),
                                    outputSteuerersparnis);

                    string ueberschriftBAV = "Produktförderung " + szenario.getAusgewaehltenVersorgungsWeg_UKDZ().getProduktShortName();
                    nettoAufwandGrafikTabelleBAV_UKDZ.setData(ueberschriftBAV,
                                        szenario.getAusgewaehltenBAVWeg_UKDZ(),
                                        outputSteuerersparnis);
                }
            }
            else if (utabControlNettoAufwand.Tabs["utabPrivat"].Selected)
            {
                if (!szenario.getVersorgungswegKlassischeRente(
                                        gesamtErsparnisPrivat,
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                        outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                {
                    nettoAufwandPrivat.setData("abzgl. Produktförderung p.M.\r\ndurch den Beitrag in die private Rente", Rententyp.PrivateRente, outputSteuerersparnis);

                    nettoAufwandGrafikTabellePrivat.setData("Produktförderung priv. Rente", Rententyp.PrivateRente, outputSteuerersparnis);
                }
            }
            else if (utabControlNettoAufwand.Tabs["utabRiester"].Selected)
            {
                // Unlike the other four branches, the Riester path is fetched without savings
                // arguments.
                if (!szenario.getVersorgungsWegRiester().isIgnore())
                {
                    nettoAufwandRiester.setData("abzgl. Förderung (Zulagen/Steuerersparnis) durch den Beitrag p.M. in die Riester-Rente", Rententyp.Riesterrente, outputSteuerersparnis);

                    nettoAufwandGrafikTabelleRiester.setData("Riesterförderung", Rententyp.Riesterrente, outputSteuerersparnis);
                }
            }

        }

        /// <summary>
        /// Each tab is shown only if at least one product of its type is not ignored. The three BAV
        /// kinds DV, PK and PF share one tab, and the kinds UK and DZ share another.
        /// </summary>
        private void hideTabControl(IListJN<VersorgungswegRente> versorgungswegRentes)
        {
            // Every flag starts true, so a type with no entry, or only ignored entries, keeps its
            // tab hidden.
            var hiden_Privat = true;
            var hiden_Basis = true;
            var hiden_bAV_DVPKPF = true;
            var hiden_bAV_UKDZ = true;
            var hiden_Riester = true;

            // For example, with an ignored BAV_PK path and a BAV_DV path that is not ignored, the
            // PK entry leaves the flag set and moves on. The DV entry clears the flag, and the
            // shared tab is shown. The order of the two entries does not change the result.
            foreach (var versorgungswegRente in versorgungswegRentes)
            {
                if (versorgungswegRente.getRententyp() == Rententyp.PrivateRente)
                {
                    if (!versorgungswegRente.isIgnore())
                                    hiden_Privat = false;
                    else continue;
                }
                else if (versorgungswegRente.getRententyp() == Rententyp.Basisrente)
                {
                    if (!versorgungswegRente.isIgnore())
                                    hiden_Basis = false;
                    else continue;
                }
                else if (hiden_bAV_DVPKPF && (versorgungswegRente.getRententyp() == Rententyp.BAV_DV || versorgungswegRente.getRententyp() == Rententyp.BAV_PK || 
                                                versorgungswegRente.getRententyp() == Rententyp.BAV_PF))
                {
                    if (!versorgungswegRente.isIgnore())
                        hiden_bAV_DVPKPF = false;
                        else continue;
                }
                else if (hiden_bAV_UKDZ && (versorgungswegRente.getRententyp() == Rententyp.BAV_UK || versorgungswegRente.getRententyp() == Rententyp.BAV_DZ))
                {
                    if (!versorgungswegRente.isIgnore())
                        hiden_bAV_UKDZ = false;
                    else continue;
                }
                else if (versorgungswegRente.getRententyp() == Rententyp.Riesterrente)
                {
                    // Riester is the last check, so no continue is needed after an ignored entry.
                    if (!versorgungswegRente.isIgnore())
                    hiden_Riester = false;
                }
            }

            // Tab visibility is set from scratch on every fill. A tab hidden earlier reappears as
            // soon as a product of its type is chosen again.
            utabControlNettoAufwand.Tabs["utabPrivat"].Visible = !hiden_Privat;
            utabControlNettoAufwand.Tabs["utabBasis"].Visible = !hiden_Basis;
            utabControlNettoAufwand.Tabs["utabBAV_DVPKPF"].Visible = !hiden_bAV_DVPKPF;
            utabControlNettoAufwand.Tabs["utabBAV_UKDZ"].Visible = !hiden_bAV_UKDZ;
            utabControlNettoAufwand.Tabs["utabRiester"].Visible = !hiden_Riester;
        }

        /// <summary>
        /// The whole control is redrawn on resize so that the charts repaint at the new size.
        /// </summary>
        private void Nettoaufwand_SizeChanged(object sender, EventArgs e)
        {
            Refresh();
        }

        #region Drucken


        /// <summary>
        /// The private, basic and Riester buttons print a fixed type. The two BAV buttons pass the
        /// type the scenario reports as selected for their tab.
        /// </summary>
        private void btnNettoaufwandKlassischeRenteDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(Rententyp.PrivateRente);
        }

        private void btnNettoaufwandBAVDrucken_DVPKPF_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(szenario.getAusgewaehltenBAVWeg_DVPKPF());
        }

        private void btnNettoaufwandBasisrenteDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(Rententyp.Basisrente);
        }

        private void btnNettoaufwandRiesterDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(Rententyp.Riesterrente);
        }

        /// <summary>
        /// The report is built for the product path of the given pension type, using the savings
        /// figures from the last fill. Print settings are taken from the user's custom settings
        /// before the dialog opens, so that the report uses the current cover page and chart
        /// colour.
        /// </summary>
        private void DruckeAuswahl(Rententyp auswahl)
        {
            // The basic pension path is the starting value. It is what gets printed when the
            // default branch finds no entry of the requested type.
            VersorgungswegRente auswahlRenteProdukt = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisBasis,
                                            outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                            outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                            outputSteuerersparnis.getGesamtErsparnisSchnitt());
            // Basic, BAV_DV, BAV_UK, BAV_DZ and private types are fetched directly, each with its
            // own year savings. Any other type, for example BAV_PK, BAV_PF or Riesterrente, goes
            // to the list search in the default branch.
            switch (auswahl)
            {
                case Rententyp.Basisrente:
                    auswahlRenteProdukt = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisBasis,
                                            outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                            outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                            outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_DV:
                    auswahlRenteProdukt = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV,
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_UK:
                    auswahlRenteProdukt = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisBAVUK,
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.BAV_DZ:
                    auswahlRenteProdukt = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsWegBAVDirektzusage(gesamtErsparnisBAVDZ,
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                case Rententyp.PrivateRente:
                    auswahlRenteProdukt = ((FenleBexSzenario)Kunde.getSzenario()).getVersorgungswegKlassischeRente(gesamtErsparnisPrivat,
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    break;
                default:
                    // The search picks the first list entry whose type equals the request. For
                    // example, a BAV_PF request against a list holding one BAV_PF path returns
                    // that path, and the break ends the loop at once.
                    foreach (var versorgungswegRente in szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()))
                    {
                        if (versorgungswegRente.getRententyp() == auswahl)
                        {
                            auswahlRenteProdukt = versorgungswegRente;
                            break;
                        }
                    }
                    break;
            }

            // The title is "Realbeitrag " followed by the product name, and the report generator
            // is built for the chosen path.
            DokumentenAnsichtDOC dokumenAnsicht = new DokumentenAnsichtDOC(
                "Realbeitrag " + auswahlRenteProdukt.getProdukt(),
                new TXTextGenReportNettoaufwand(auswahlRenteProdukt), true, false);
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // The file name is built from the client's surname, first name, product name and
            // insurance start date, separated by underscores.
            dokumenAnsicht.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + auswahlRenteProdukt.getProdukt() + "_Realbeitrag_" + auswahlRenteProdukt.getVersicherungsbeginnVI().toShortDateString();
            dokumenAnsicht.ShowDialog(this);
        }
        #endregion

        #region PopUp

        /// <summary>
        /// The analysis dialog is modal, and it is disposed right after it closes.
        /// </summary>
        private void btnDetailanalysen_Click(object sender, EventArgs e)
        {
            // The dialog gets every pension path of the scenario, built with the basic-pension
            // year savings, together with an empty capital list, so it receives no capital paths.
            DetailAnalyseRentenprodukte detailanalyseRentenprodukte = new DetailAnalyseRentenprodukte(
                szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                 outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()),
                                                false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, false);
            // Net yield and payout-phase views are switched off for this screen.
            detailanalyseRentenprodukte.detailAnalysen1.ShowNettorendite = false;
            detailanalyseRentenprodukte.detailAnalysen1.ShowRentenLeistungsphase = false;
            detailanalyseRentenprodukte.ShowDialog(this);
            // A form shown with ShowDialog is not disposed when it closes, so it is disposed
            // explicitly once the call returns.
            detailanalyseRentenprodukte.Dispose();
        }
        #endregion
        #region TabChanges

        private void cbBeginnLeistungsphase_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Values set by fillGUI must not be written back as if the user had chosen them.
            if (updating)
            {
                return;
            }
            // The stored age is read first, so that picking the same age does not rewrite the
            // client data.
            int rentenbeginnAlt = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Person);
            // The age is written to the client only when it differs from the stored one.
            // DataUpdated runs in both cases.
            if (rentenbeginnAlt != (int)cbBeginnLeistungsphase.Value)
            {
                // Value holds the boxed int added to the list in fillGUI, so the cast unboxes it
                // directly.
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbBeginnLeistungsphase.Value);
            }
            // DataUpdated reruns fillGUI, which sets this combo back while the updating flag is
            // set, so this handler is not entered again.
            DataUpdated();
        }

        /// <summary>
        /// The contribution dialog is first used to pick a product path. That path is marked dirty
        /// so that it is recalculated, and then the entry dialog for its type is opened. Any path
        /// that is not Riester, Basisrente or classic private pension is treated as BAV.
        /// </summary>
        protected virtual void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            // The selection dialog offers every pension path of the scenario, built with the
            // basic-pension year savings.
            Beitragserfassung beitragserfassung = new Beitragserfassung(szenario.getRentenprodukteAsList(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                                    outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
            DialogResult dialog = beitragserfassung.ShowDialog(this);
            beitragserfassung.Dispose();
            // If the selection dialog is cancelled, nothing is marked and no entry dialog opens.
            if (dialog != DialogResult.OK)
            {
                return;
            }
            // The path is marked dirty before its entry dialog opens, whether or not that entry
            // dialog is later confirmed.
            beitragserfassung.getVersorgungswegGewaehlt().setDirty(true);

            if (beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
            {
                // The cast to VersorgungsWegRiesterSER throws InvalidCastException if the chosen
                // Riester path is of another class.
                ErfassungRiester erfassungRiester = new ErfassungRiester(
                                    (VersorgungsWegRiesterSER)beitragserfassung.getVersorgungswegGewaehlt());
                erfassungRiester.ShowDialog(this);
            }
            else if (beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                ErfassungBasisrente erfassungBasisrente = new ErfassungBasisrente(beitragserfassung.getVersorgungswegGewaehlt(), eBeratungsauswahl.Beratung);
                erfassungBasisrente.ShowDialog(this);
            }
            else if (beitragserfassung.getVersorgungswegGewaehlt() is VersorgungswegKlassischeRente)
            {
                // The private pension entry dialog also receives the scenario's product line.
                // Unlike the other entry dialogs, it opens without an owner window.
                ErfassungPrivateRente erfassungKlassischeRente = new ErfassungPrivateRente(beitragserfassung.getVersorgungswegGewaehlt(), eBeratungsauswahl.Beratung, szenario.getProduktlinie());
                erfassungKlassischeRente.ShowDialog();
            }
            else
            {
                ErfassungBAV erfassungBAV = new ErfassungBAV(beitragserfassung.getVersorgungswegGewaehlt(), eBeratungsauswahl.Beratung);
                erfassungBAV.ShowDialog(this);
            }

        }

        private void btnLebenserwartung_Click(object sender, EventArgs e)
        {
            ErfassungLebenserwartung erfassungLebenserwartung = new ErfassungLebenserwartung(true);
            erfassungLebenserwartung.ShowDialog();
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }

        private void cbWertentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Filling the list and setting its value in fillGUI would otherwise be read as a user
            // choice.
            if (updating)
                return;

            // The selected text is turned into a fraction. For example, "6 %" gives 0.06.
            decimal wert2 = ConvertToDecimal(cbWertentwicklung.Value.ToString());    
            // The old rate is read before the new one is stored, because the comparison below
            // needs both values.
            decimal wert1 = szenario.getWertentwicklung().getWertentwicklungAllgemein();
            szenario.getWertentwicklung().setWertentwicklungAllgemein(wert2);

            // All five product paths are marked dirty, so that each one is recalculated with the
            // new growth rate. The rate itself is stored before this comparison, even when it is
            // unchanged.
            if (wert1 != wert2)
            {
                // The Riester path is not among the paths marked dirty here.
                szenario.getVersorgungsWegBasisrente(
                                                gesamtErsparnisBasis,
                                                outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                outputSteuerersparnis.getGesamtErsparnisSchnitt()).setDirty(true);
                szenario.getVersorgungswegKlassischeRente(
                                        gesamtErsparnisPrivat,
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                        outputSteuerersparnis.getGesamtErsparnisSchnitt()).setDirty(true);
                szenario.getVersorgungsWegBAVDirektzusage(
                                           gesamtErsparnisBAVDZ,
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                           outputSteuerersparnis.getGesamtErsparnisSchnitt()).setDirty(true);
                szenario.getVersorgungsWegBAVUnterstuetzungskasse(
                                           gesamtErsparnisBAVUK,
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                           outputSteuerersparnis.getGesamtErsparnisSchnitt()).setDirty(true);
                szenario.getVersorgungsWegBetrieblicheAltersVorsorge(
                                           gesamtErsparnisBAVDV,
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                           outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                           outputSteuerersparnis.getGesamtErsparnisSchnitt()).setDirty(true);
            }
            // DataUpdated refills the combo while the updating flag is set, so this handler is not
            // entered again.
            DataUpdated();
        }

        /// <summary>
        /// Strips the percent sign and divides by 100. For example, "8 %" becomes "8 ", parses as 8
        /// and returns 0.08. Text that does not parse leaves the value at 0, which returns 0.
        /// Parsing follows the current culture.
        /// </summary>
        private decimal ConvertToDecimal(string s)
        {
            decimal enscheider;

            decimal.TryParse(s.Replace("%", string.Empty), out enscheider);
            return enscheider / 100;
        }

        private void utabControlNettoAufwand_SelectedTabChanged(object sender, Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs e)
        {
            // A tab change redraws only the newly selected tab. The combos and tab visibility stay
            // as they are.
            updateActiveTabPage();
        }
        #endregion

        private void btnNettoaufwandBAVDrucken_UKDZ_Click(object sender, EventArgs e)
        {
            // If the reported type is BAV_UK or BAV_DZ, DruckeAuswahl fetches the path through its
            // own case. Any other type goes to the list search.
            DruckeAuswahl(szenario.getAusgewaehltenBAVWeg_UKDZ());
        }

        /// <summary>
        /// Changing the product line rebuilds the scenario's values with the savings from the last
        /// fill. Unlike the other combos, this handler does not check the updating flag, so it also
        /// runs when fillGUI sets the value.
        /// </summary>
        private void cbProduktlinie_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null value occurs while the combo has no selection. It is ignored.
            if (cbProduktlinie.Value != null)
            {
                // The combo's ValueMember is "Key" on the bound enum pairs, so Value holds the
                // enum member and the cast back to Produktlinie succeeds.
                szenario.setValues((EvnoTo.Model.Types.Enums.Produktlinie)cbProduktlinie.Value,
                gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
            }
        }

        #region Component Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // The designer container, which also owns the product-line binding source, is disposed
            // only when disposing is true.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabBasis = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.nettoAufwandBasis = new DrateMex.FenleBexCustom.NettoAufwandCL();
            this.btnNettoaufwandBasisrenteDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandGrafikTabelleBasis = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.utabBAV_DVPKPF = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.nettoAufwandBAV_DVPKPF = new DrateMex.FenleBexCustom.NettoAufwandCL();
            this.btnNettoaufwandBAVDrucken_DVPKPF = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandGrafikTabelleBAV_DVPKPF = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.utabBAV_UKDZ = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.nettoAufwandBAV_UKDZ = new DrateMex.FenleBexCustom.NettoAufwandCL();
            this.btnNettoaufwandBAVDrucken_UKDZ = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandGrafikTabelleBAV_UKDZ = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.utabRiester = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettoaufwandRiesterDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandRiester = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwand();
            this.nettoAufwandGrafikTabelleRiester = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.utabPrivat = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.nettoAufwandPrivat = new DrateMex.FenleBexCustom.NettoAufwandCL();
            this.btnNettoaufwandKlassischeRenteDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoAufwandGrafikTabellePrivat = new Tool_UI.FenleBex.CustomControls.Nettoaufwand.NettoAufwandGrafikTabelle();
            this.grpVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbProduktlinie = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktlinie = new System.Windows.Forms.BindingSource(this.components);
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.cbWertentwicklung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.cbBeginnLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDetailanalysen = new Common_UI.ButtonControls.DetailButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.utabControlNettoAufwand = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.utabBasis.SuspendLayout();
            this.utabBAV_DVPKPF.SuspendLayout();
            this.utabBAV_UKDZ.SuspendLayout();
            this.utabRiester.SuspendLayout();
            this.utabPrivat.SuspendLayout();
            this.grpVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabControlNettoAufwand)).BeginInit();
            this.utabControlNettoAufwand.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabBasis
            // 
            this.utabBasis.Controls.Add(this.nettoAufwandBasis);
            this.utabBasis.Controls.Add(this.btnNettoaufwandBasisrenteDrucken);
            this.utabBasis.Controls.Add(this.nettoAufwandGrafikTabelleBasis);
            this.utabBasis.Location = new System.Drawing.Point(1, 23);
            this.utabBasis.Name = "utabBasis";
            this.utabBasis.Size = new System.Drawing.Size(748, 346);
            // 
            // nettoAufwandBasis
            // 
            this.nettoAufwandBasis.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandBasis.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandBasis.Name = "nettoAufwandBasis";
            this.nettoAufwandBasis.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.Basisrente;
            this.nettoAufwandBasis.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandBasis.TabIndex = 38;
            this.nettoAufwandBasis.TabStop = false;
            this.nettoAufwandBasis.Tag = "transparent";
            // 
            // btnNettoaufwandBasisrenteDrucken
            // 
            this.btnNettoaufwandBasisrenteDrucken.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandBasisrenteDrucken.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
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
            // nettoAufwandGrafikTabelleBasis
            // 
            this.nettoAufwandGrafikTabelleBasis.BackColor = System.Drawing.Color.Transparent;
            this.nettoAufwandGrafikTabelleBasis.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleBasis.Name = "nettoAufwandGrafikTabelleBasis";
            this.nettoAufwandGrafikTabelleBasis.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleBasis.TabIndex = 4;
            this.nettoAufwandGrafikTabelleBasis.TabStop = false;
            this.nettoAufwandGrafikTabelleBasis.TextSteuerErparnis = "";
            // 
            // utabBAV_DVPKPF
            // 
            this.utabBAV_DVPKPF.Controls.Add(this.nettoAufwandBAV_DVPKPF);
            this.utabBAV_DVPKPF.Controls.Add(this.btnNettoaufwandBAVDrucken_DVPKPF);
            this.utabBAV_DVPKPF.Controls.Add(this.nettoAufwandGrafikTabelleBAV_DVPKPF);
            this.utabBAV_DVPKPF.Location = new System.Drawing.Point(-10000, -10000);
            this.utabBAV_DVPKPF.Name = "utabBAV_DVPKPF";
            this.utabBAV_DVPKPF.Size = new System.Drawing.Size(748, 346);
            // 
            // nettoAufwandBAV_DVPKPF
            // 
            this.nettoAufwandBAV_DVPKPF.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandBAV_DVPKPF.Name = "nettoAufwandBAV_DVPKPF";
            this.nettoAufwandBAV_DVPKPF.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.BAV_DV;
            this.nettoAufwandBAV_DVPKPF.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandBAV_DVPKPF.TabIndex = 39;
            this.nettoAufwandBAV_DVPKPF.TabStop = false;
            this.nettoAufwandBAV_DVPKPF.Tag = "transparent";
            // 
            // btnNettoaufwandBAVDrucken_DVPKPF
            // 
            this.btnNettoaufwandBAVDrucken_DVPKPF.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandBAVDrucken_DVPKPF.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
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
            // nettoAufwandGrafikTabelleBAV_DVPKPF
            // 
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Name = "nettoAufwandGrafikTabelleBAV_DVPKPF";
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.TabIndex = 4;
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.TabStop = false;
            this.nettoAufwandGrafikTabelleBAV_DVPKPF.TextSteuerErparnis = "";
            // 
            // utabBAV_UKDZ
            // 
            this.utabBAV_UKDZ.Controls.Add(this.nettoAufwandBAV_UKDZ);
            this.utabBAV_UKDZ.Controls.Add(this.btnNettoaufwandBAVDrucken_UKDZ);
            this.utabBAV_UKDZ.Controls.Add(this.nettoAufwandGrafikTabelleBAV_UKDZ);
            this.utabBAV_UKDZ.Location = new System.Drawing.Point(-10000, -10000);
            this.utabBAV_UKDZ.Name = "utabBAV_UKDZ";
            this.utabBAV_UKDZ.Size = new System.Drawing.Size(748, 346);
            // 
            // nettoAufwandBAV_UKDZ
            // 
            this.nettoAufwandBAV_UKDZ.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandBAV_UKDZ.Name = "nettoAufwandBAV_UKDZ";
            this.nettoAufwandBAV_UKDZ.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.BAV_UK;
            this.nettoAufwandBAV_UKDZ.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandBAV_UKDZ.TabIndex = 42;
            this.nettoAufwandBAV_UKDZ.TabStop = false;
            this.nettoAufwandBAV_UKDZ.Tag = "transparent";
            // 
            // btnNettoaufwandBAVDrucken_UKDZ
            // 
            this.btnNettoaufwandBAVDrucken_UKDZ.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandBAVDrucken_UKDZ.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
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
            // nettoAufwandGrafikTabelleBAV_UKDZ
            // 
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Name = "nettoAufwandGrafikTabelleBAV_UKDZ";
            this.nettoAufwandGrafikTabelleBAV_UKDZ.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleBAV_UKDZ.TabIndex = 40;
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
            this.btnNettoaufwandRiesterDrucken.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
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
            this.nettoAufwandRiester.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.Basisrente;
            this.nettoAufwandRiester.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandRiester.TabIndex = 5;
            this.nettoAufwandRiester.TabStop = false;
            this.nettoAufwandRiester.Tag = "transparent";
            // 
            // nettoAufwandGrafikTabelleRiester
            // 
            this.nettoAufwandGrafikTabelleRiester.BackColor = System.Drawing.Color.Transparent;
            this.nettoAufwandGrafikTabelleRiester.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabelleRiester.Name = "nettoAufwandGrafikTabelleRiester";
            this.nettoAufwandGrafikTabelleRiester.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabelleRiester.TabIndex = 6;
            this.nettoAufwandGrafikTabelleRiester.TabStop = false;
            this.nettoAufwandGrafikTabelleRiester.TextSteuerErparnis = "";
            // 
            // utabPrivat
            // 
            this.utabPrivat.Controls.Add(this.nettoAufwandPrivat);
            this.utabPrivat.Controls.Add(this.btnNettoaufwandKlassischeRenteDrucken);
            this.utabPrivat.Controls.Add(this.nettoAufwandGrafikTabellePrivat);
            this.utabPrivat.Location = new System.Drawing.Point(-10000, -10000);
            this.utabPrivat.Name = "utabPrivat";
            this.utabPrivat.Size = new System.Drawing.Size(748, 346);
            // 
            // nettoAufwandPrivat
            // 
            this.nettoAufwandPrivat.Location = new System.Drawing.Point(10, 14);
            this.nettoAufwandPrivat.Margin = new System.Windows.Forms.Padding(0);
            this.nettoAufwandPrivat.Name = "nettoAufwandPrivat";
            this.nettoAufwandPrivat.Rententyp = Common_Base_Calc.Types.Enums.Rententyp.PrivateRente;
            this.nettoAufwandPrivat.Size = new System.Drawing.Size(386, 326);
            this.nettoAufwandPrivat.TabIndex = 40;
            this.nettoAufwandPrivat.TabStop = false;
            this.nettoAufwandPrivat.Tag = "transparent";
            // 
            // btnNettoaufwandKlassischeRenteDrucken
            // 
            this.btnNettoaufwandKlassischeRenteDrucken.BackColor = System.Drawing.Color.White;
            this.btnNettoaufwandKlassischeRenteDrucken.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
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
            // nettoAufwandGrafikTabellePrivat
            // 
            this.nettoAufwandGrafikTabellePrivat.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(217)))), ((int)(((byte)(209)))));
            this.nettoAufwandGrafikTabellePrivat.Location = new System.Drawing.Point(393, 0);
            this.nettoAufwandGrafikTabellePrivat.Name = "nettoAufwandGrafikTabellePrivat";
            this.nettoAufwandGrafikTabellePrivat.Size = new System.Drawing.Size(346, 304);
            this.nettoAufwandGrafikTabellePrivat.TabIndex = 5;
            this.nettoAufwandGrafikTabellePrivat.TabStop = false;
            this.nettoAufwandGrafikTabellePrivat.TextSteuerErparnis = "";
            // 
            // grpVorgaben
            // 
            this.grpVorgaben.Controls.Add(this.cbProduktlinie);
            this.grpVorgaben.Controls.Add(this.label5);
            this.grpVorgaben.Controls.Add(this.cbWertentwicklung);
            this.grpVorgaben.Controls.Add(this.infoButton1);
            this.grpVorgaben.Controls.Add(this.label4);
            this.grpVorgaben.Controls.Add(this.btnLebenserwartung);
            this.grpVorgaben.Controls.Add(this.label3);
            this.grpVorgaben.Controls.Add(this.btnBeitragsErfassung);
            this.grpVorgaben.Controls.Add(this.cbBeginnLeistungsphase);
            this.grpVorgaben.Controls.Add(this.label1);
            this.grpVorgaben.Controls.Add(this.lblRentenBeginn);
            this.grpVorgaben.Location = new System.Drawing.Point(19, 14);
            this.grpVorgaben.Name = "grpVorgaben";
            this.grpVorgaben.Size = new System.Drawing.Size(750, 86);
            this.grpVorgaben.TabIndex = 36;
            this.grpVorgaben.TabStop = false;
            this.grpVorgaben.Text = "Berechnungsvorgaben";
            // 
            // cbProduktlinie
            // 
            this.cbProduktlinie.DataSource = this.bindingProduktlinie;
            this.cbProduktlinie.DisplayMember = "Value";
            this.cbProduktlinie.DropDownStyle = (Infragistics.Win.DropDownStyle)1;
            this.cbProduktlinie.Location = new System.Drawing.Point(151, 22);
            this.cbProduktlinie.Name = "cbProduktlinie";
            this.cbProduktlinie.Size = new System.Drawing.Size(222, 21);
            this.cbProduktlinie.TabIndex = 1;
            this.cbProduktlinie.ValueMember = "Key";
            this.cbProduktlinie.ValueChanged += new System.EventHandler(this.cbProduktlinie_SelectedIndexChanged);
            // 
            // bindingProduktlinie
            // 
            this.bindingProduktlinie.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(11, 22);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(136, 23);
            this.label5.TabIndex = 320;
            this.label5.Text = "Auswahl Produktlinie";
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = (Infragistics.Win.DropDownStyle)1;
            this.cbWertentwicklung.Location = new System.Drawing.Point(654, 22);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new System.Drawing.Size(86, 21);
            this.cbWertentwicklung.TabIndex = 3;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWertentwicklung_SelectedIndexChanged);
            // 
            // infoButton1
            // 
            this.infoButton1.BackColor = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(627, 22);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 317;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(425, 22);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(187, 23);
            this.label4.TabIndex = 318;
            this.label4.Text = "angenommene Wertentwicklung";
            // 
            // btnLebenserwartung
            // 
            this.btnLebenserwartung.BackColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Location = new System.Drawing.Point(167, 50);
            this.btnLebenserwartung.Name = "btnLebenserwartung";
            this.btnLebenserwartung.Size = new System.Drawing.Size(22, 22);
            this.btnLebenserwartung.TabIndex = 300;
            this.btnLebenserwartung.TabStop = false;
            this.btnLebenserwartung.Tag = "calcButton";
            this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(425, 50);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(139, 25);
            this.label3.TabIndex = 299;
            this.label3.Text = "Beiträge anpassen?";
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(601, 50);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(139, 25);
            this.btnBeitragsErfassung.TabIndex = 4;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // cbBeginnLeistungsphase
            // 
            this.cbBeginnLeistungsphase.DropDownStyle = (Infragistics.Win.DropDownStyle)1;
            this.cbBeginnLeistungsphase.Location = new System.Drawing.Point(192, 50);
            this.cbBeginnLeistungsphase.Name = "cbBeginnLeistungsphase";
            this.cbBeginnLeistungsphase.Size = new System.Drawing.Size(85, 21);
            this.cbBeginnLeistungsphase.TabIndex = 2;
            this.cbBeginnLeistungsphase.ValueChanged += new System.EventHandler(this.cbBeginnLeistungsphase_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(283, 50);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(51, 22);
            this.label1.TabIndex = 4;
            this.label1.Text = "Jahren";
            // 
            // lblRentenBeginn
            // 
            this.lblRentenBeginn.Location = new System.Drawing.Point(11, 50);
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
            // utabControlNettoAufwand
            // 
            this.utabControlNettoAufwand.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabControlNettoAufwand.Controls.Add(this.utabBasis);
            this.utabControlNettoAufwand.Controls.Add(this.utabBAV_DVPKPF);
            this.utabControlNettoAufwand.Controls.Add(this.utabRiester);
            this.utabControlNettoAufwand.Controls.Add(this.utabPrivat);
            this.utabControlNettoAufwand.Controls.Add(this.utabBAV_UKDZ);
            this.utabControlNettoAufwand.Location = new System.Drawing.Point(18, 106);
            this.utabControlNettoAufwand.Name = "utabControlNettoAufwand";
            this.utabControlNettoAufwand.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabControlNettoAufwand.Size = new System.Drawing.Size(752, 372);
            this.utabControlNettoAufwand.TabIndex = 54;
            ultraTab1.Key = "utabBasis";
            ultraTab1.TabPage = this.utabBasis;
            ultraTab1.Text = "Basisrente";
            ultraTab2.Key = "utabBAV_DVPKPF";
            ultraTab2.TabPage = this.utabBAV_DVPKPF;
            ultraTab2.Text = "Betr. Altersversorgung § 3 Nr. 63 EStG";
            ultraTab3.Key = "uTabBAV_UKDZ";
            ultraTab3.TabPage = this.utabBAV_UKDZ;
            ultraTab3.Text = "sonstige BAV";
            ultraTab4.Key = "utabRiester";
            ultraTab4.TabPage = this.utabRiester;
            ultraTab4.Text = "Riester-Rente";
            ultraTab5.Key = "utabPrivat";
            ultraTab5.TabPage = this.utabPrivat;
            ultraTab5.Text = "private Rente";
            this.utabControlNettoAufwand.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5});
            this.utabControlNettoAufwand.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.utabControlNettoAufwand_SelectedTabChanged);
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
            this.Controls.Add(this.utabControlNettoAufwand);
            this.Controls.Add(this.grpVorgaben);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Controls.Add(this.groupBox1);
            this.Name = "Nettoaufwand";
            this.Size = new System.Drawing.Size(795, 944);
            this.SizeChanged += new System.EventHandler(this.Nettoaufwand_SizeChanged);
            this.utabBasis.ResumeLayout(false);
            this.utabBAV_DVPKPF.ResumeLayout(false);
            this.utabBAV_UKDZ.ResumeLayout(false);
            this.utabRiester.ResumeLayout(false);
            this.utabPrivat.ResumeLayout(false);
            this.grpVorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabControlNettoAufwand)).EndInit();
            this.utabControlNettoAufwand.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
