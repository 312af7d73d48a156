/*
 * Adapts the shared bAV recommendation screen to the CL scenario, reading it both as the shared
 * scenario type and as BrabeTo for the growth rate, recommendation and product line. fillGUI feeds
 * the implemented pension products into two tabbed result tables and the 3D net-return chart, or
 * shows a placeholder group when there are none. Input comes from the growth-rate combo box, which
 * writes the model, marks products dirty and calls DataUpdated. It also comes from the
 * contribution button, which runs an entry dialog between SuspendUpdate and ResumeUpdate(true).
 * firstStart limits the warning boxes to the first fill of each instance.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using DrateMex.Common;
using Common_UI.Interfaces;
using Common_UI.ButtonControls;
using Common_UI.ApplicationFrames;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Common_UI;
using Common_Core.Util;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Common_Base.Application;
using Tool_UI.BAVCheck.ApplicationControls;
using DrateMex.CustomControls;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace DrateMex.BAVCheckCustom
{
    /// <summary>
    /// Recommendation screen for the CL scenario. The shared `updating` flag blocks refreshes while
    /// data or the combo box is being changed.
    /// </summary>
    public class Empfehlung : Tool_UI.BAVCheck.ApplicationControls.Empfehlung, IUpdateableControl
    {
        /// <summary>
        /// The same object as the inherited szenario, held as BrabeTo for the CL-only getters. It
        /// is assigned in fillGUI and stays null until a fill first gets past the guard.
        /// </summary>
        private EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo szenarioCL;
        /// <summary>
        /// Choices for the assumed general growth rate. Its items are rebuilt in fillGUI, and its
        /// value changes go to cbWertentwicklung_SelectedIndexChanged.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbWertentwicklung;

        /// <summary>
        /// Opens the growth-rate info box; its image is set in the constructor only when an
        /// application context exists.
        /// </summary>
        private InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label2;

        /// <summary>
        /// Stays true through fills that take the empty-product branch and is cleared only after
        /// the first fill that reaches the warnings. A screen that starts empty therefore still
        /// warns once products appear.
        /// </summary>
        private bool firstStart = true;

        #region Konstruktoren
        public Empfehlung()
            : base()
        {
            InitializeComponent();
            // Without an application context, as in the designer, the control stays bare: no
            // styling, key handlers or resource images.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) return;

            this.setVisualStyle();

            this.registerKeyEventHandler(this);
            infoButton1.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");

        }
        #endregion

        #region IUpdateableControl Members

        /// <summary>
        /// Calls do not nest: the flag is a plain bool, so one ResumeUpdate ends the suspension
        /// however many SuspendUpdate calls came before.
        /// </summary>
        public void SuspendUpdate()
        {
            updating = true;
        }

        /// <summary>
        /// Clears the flag before calling DataUpdated, so that fillGUI's guard, which returns while
        /// `updating` is true, does not block the refresh.
        /// </summary>
        public void ResumeUpdate(bool doUpdate)
        {
            updating = false;
            // A resume on a disposed control must not refresh, because fillGUI would touch
            // released controls.
            if (doUpdate && !IsDisposed)
                DataUpdated();
        }

        #endregion

        protected override void fillGUI()
        {
            // Guards against re-entry: DataUpdated or control events raised while filling must not
            // start a second fill. Every exit path resets `updating`, including the early return
            // for an empty product list.
            if (updating || IsDisposed)
                return;
            updating = true;

            // Both casts take the same scenario object. If it is not of both types, a cast throws
            // InvalidCastException before any control is changed.
            szenario = (Tool_Core.BAVCheck.Model.SzenarioDaten.BAVCheckSzenario)Kunde.getSzenario();
            szenarioCL = (BrabeTo)Kunde.getSzenario();

            // With no products put into effect, only the "no product selected" box is shown and
            // the rest of the screen stays unfilled.
            if (szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList().size() <= 0)
            {
                grpInfoKeinProduktAusgewaehlt.Visible = true;
                grpBerechnungsvorgaben.Visible = false;
                grpDetailanalyse.Visible = false;
                grpProduktauswahl.Visible = false;
                updating = false;
                return;
            }

            cbProduktauswahl.Value = szenario.getProduktauswahl();
            // The savings period and questionnaire warnings appear only on the first fill of this
            // control instance, not on every refresh.
            if (firstStart)
            {
                var vw = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge();

                // Whole savings years are derived from the bAV path's insurance start and pension
                // start year, an application setting and monthly payment.
                var inputZeitdaten = new Common_Core.Model.Adapter.Zeitdaten.Input.InputZeitdaten(vw.getVersicherungsbeginnVI(),
                                                                                    vw.getRentenbeginnJahr(),
                                                                                    Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                                                                                    Common_Base_Calc.Types.Enums.Zahlungsweise.MONATLICH);

                var zeitdatenService = new Common_Core.Model.Adapter.Zeitdaten.ZeitdatenService(inputZeitdaten);
                var ansparjahre = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();
                // Minimum savings period in whole years: 12 for every variant except KTV, which
                // needs 10. For example, 11 years warns for a non-KTV product but not for KTV.
                if ((ansparjahre < 12 && vw.getProduktVariante() != Common_Base_Calc.Types.Enums.ProduktVariante.KTV)
                || ((ansparjahre < 10 && vw.getProduktVariante() == Common_Base_Calc.Types.Enums.ProduktVariante.KTV)))
                {
                    openInfoBox("InfobAVBeratungMindestaufschubdauer", "Mindestaufschubdauer", "Mindestaufschubdauer");
                }

                // Checked independently of the savings-period warning, so both boxes can open on
                // the same first fill.
                if (!szenarioCL.getProduktempfehlung().isAlleFragenBeantwortet())
                    openInfoBox("InfoAuswahlUnvollstaendigeProduktempfehlung", "Produktempfehlung unvollständig", "Produktempfehlung unvollständig");

                firstStart = false;
            }

            var klRente = szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente();
            // The label is shown only if the classic pension is in use, is of variant FKP, and the
            // general growth rate is exactly 1 % (0.01).
            lblWertentwicklungFKP.Visible = !klRente.isIgnore() && (klRente.getProduktVariante() == Common_Base_Calc.Types.Enums.ProduktVariante.FKP 
                && szenarioCL.getWertentwicklung().getWertentwicklungAllgemein() == 0.01M);
            // Undoes the empty-product layout, since an earlier fill may have hidden these groups.
            grpInfoKeinProduktAusgewaehlt.Visible = false;
            grpBerechnungsvorgaben.Visible = true;
            grpDetailanalyse.Visible = true;
            grpProduktauswahl.Visible = true;

            setGroupBoxBerechnungsVorgaben();

            // The four items are rebuilt on every fill before Value is set, each built from its
            // text alone, such as "6 %".
            cbWertentwicklung.Items.Clear();
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("1 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("4 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("6 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("8 %"));
            // The "0.# %" format multiplies by 100, so 0.04 becomes "4 %" and matches an item
            // text. The value is set while `updating` is true, so the ValueChanged handler returns
            // without writing back to the model.
            cbWertentwicklung.Value = szenarioCL.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");


            // The red, yellow and green legend images are loaded only when all recommendation
            // questions are answered. Otherwise the panel is hidden and its images are left as
            // they were.
            if (szenarioCL.getProduktempfehlung().isAlleFragenBeantwortet())
            {
                pcbUngeeignet.Image = ResourceHelper.getResourceImage("KastenRot.png");
                pcbBedingtGeeignet.Image = ResourceHelper.getResourceImage("KastenGelb.png");
                pcbGeeignet.Image = ResourceHelper.getResourceImage("KastenGruen.png");
                pnlAnlageLegende.Visible = true;
            }
            else
                pnlAnlageLegende.Visible = false;

            // Both tables get the same product list, selection, advisor mode, false flag,
            // controller and product line, so the overview and analysis tabs show the same
            // products.
            belmeRel1.setData(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList(), szenario.getProduktauswahl(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATER, false, baseController, ((BrabeTo)Kunde.getSzenario()).getProduktlinie());
            belmeRelDetail1.SetData(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList(), szenario.getProduktauswahl(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATER, false, baseController, ((BrabeTo)Kunde.getSzenario()).getProduktlinie());


            // Re-read from the UI settings on every fill, so a changed setting takes effect at the
            // next refresh.
            btnRenteKapitalErfassen.Visible = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();

            // Runs last, while `updating` is still true, so the chart is rebuilt on every fill
            // that finds products.
            setGroupProduktauswahl();

            updating = false;
        }

        /// <summary>
        /// As an override, any call from the base class also lands here, so it has its own disposal
        /// check and does not consult `updating`.
        /// </summary>
        protected override void setGroupProduktauswahl()
        {
            if (IsDisposed)
                return;

            IListJN<Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem> listeItems = new ListJN<Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem>();
            // Each product is added to the chart list as itself through the chart item interface.
            // setEignung therefore writes the suitability into the product object.
            foreach (Common_Core.Model.SzenarioDaten.VersorgungswegRente rente in szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
            {
                Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem item = rente;
                // Suitability is looked up by the product's pension type, so two products of the
                // same type get the same value.
                item.setEignung(szenarioCL.getProduktempfehlung().getEignung(rente.getRententyp()));
                listeItems.add(item);
            }

            // Items are passed in product-list order together with the current selection, and
            // setChart then draws them.
            cylinderColumnChart3DNettoRendite1.setData(listeItems, false, szenario.getProduktauswahl());
            cylinderColumnChart3DNettoRendite1.setChart();
        }

        /// <summary>
        /// Entry runs in two stages: a selection dialog picks the pension path, then the dialog for
        /// that path's type edits it. If the first stage is not confirmed with OK, the scenario and
        /// `updating` stay untouched.
        /// </summary>
        protected override void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.Beitragserfassung frmBeitragserfassung = new Common_UI.ApplicationFrames.Beitragserfassung(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList());

            DialogResult result = frmBeitragserfassung.ShowDialog(this);
            // Only the selected pension path is read after Dispose. Nothing else from the
            // selection dialog is used.
            frmBeitragserfassung.Dispose();
            if (result != DialogResult.OK)
            {
                return;
            }

            // Entry dialogs change the scenario. Updates are suspended until all dialogs are
            // closed, and ResumeUpdate(true) then refreshes once.
            SuspendUpdate();

            // Riester
            if (frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegRiester)
            {
                Common_UI.ApplicationFrames.ErfassungRiester frm = new Common_UI.ApplicationFrames.ErfassungRiester((Common_Core.Model.SzenarioDaten.VersorgungsWegRiester)frmBeitragserfassung.getVersorgungswegGewaehlt());
                frm.ShowDialog(this);
            }
            // bAV
            else if (frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBetrieblicheAltersVorsorge
                      || frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVUnterstuetzungskasse
                      || frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVPensionskasse
                      || frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVPensionsfonds
                      || frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVDirektzusage)
            {
                // Five bAV path types share one entry dialog, opened in advisor mode.
                DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBAV frm = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBAV(frmBeitragserfassung.getVersorgungswegGewaehlt(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATER);
                frm.ShowDialog(this);
            }
            // Basisrente
            else if (frmBeitragserfassung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente)
            {
                DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente frm = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente(frmBeitragserfassung.getVersorgungswegGewaehlt(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATER);
                frm.ShowDialog(this);
            }
            // Private Rente
            else
            {
                // Any path type not matched above goes to the private pension dialog, the only one
                // that also receives the product line.
                DrateMex.ApplicationFrames.Beitragserfassung.ErfassungPrivateRente frm = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungPrivateRente(frmBeitragserfassung.getVersorgungswegGewaehlt(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATER, ((BrabeTo)Kunde.getSzenario()).getProduktlinie());
                frm.ShowDialog(this);
            }

            // Runs after every entry dialog whatever its result, clearing `updating` and
            // refreshing once.
            ResumeUpdate(true);

        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }

        /// <summary>
        /// Wired to the combo's ValueChanged event in InitializeComponent, so it also runs when
        /// fillGUI sets Value.
        /// </summary>
        private void cbWertentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Skips changes made by fillGUI itself, so that filling the list and selecting the
            // current rate do not count as user input.
            if (updating)
                return;

            decimal tempZinssatz;
            // The selected text, such as "8 %", becomes 0.08 through ConvertToDecimal.
            decimal wert = ConvertToDecimal(cbWertentwicklung.Value.ToString());
            
            // The old rate is kept so the products are marked for recalculation only when the rate
            // actually changed. Picking the same entry again marks nothing.
            tempZinssatz = szenarioCL.getWertentwicklung().getWertentwicklungAllgemein();
            
            // Setzung im eigentlichen Model
            szenarioCL.getWertentwicklung().setWertentwicklungAllgemein(wert);

            // falls aktuell geändertes Versorgungsprodukt Verursacher einer Neuberechnung ist, dirty setzen
            if (tempZinssatz != wert)
            {
                szenarioCL.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().setDirty(true);
                szenarioCL.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().setDirty(true);
                szenarioCL.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().setDirty(true);
                szenarioCL.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().setDirty(true);
                szenarioCL.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().setDirty(true);
            }

            // Runs even when the rate is unchanged, so the screen is always refreshed after a
            // selection.
            DataUpdated();
        }
        /// <summary>
        /// Strips every "%" and parses the rest in the current culture, then divides by 100. For
        /// example, "4 %" becomes "4 ", which parses to 4 and yields 0.04. Unparseable text leaves
        /// TryParse's result at 0, so the method returns 0 instead of throwing.
        /// </summary>
        private decimal ConvertToDecimal(string s)
        {
            decimal result;
            decimal.TryParse(s.Replace("%", string.Empty), out result);
            return result / 100;
        }

        /// <summary>
        /// Releases the designer components, then the two result tables, then lets the base class
        /// dispose the rest. With disposing false, only the base call runs.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            Console.WriteLine("2");
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            if (disposing)
            {
                // The two result tables are released explicitly on top of the designer components.
                this.belmeRel1.Dispose();
                this.belmeRelDetail1.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Opens the GNR illustration report for the current customer, passing this control along.
        /// </summary>
        private void detailButtonGNRIllustration_Click(object sender, System.EventArgs e)
        {
            GNRIllustrationUIProvider.ShowReport(Kunde, this);
        }
        #region Vom Windows.Forms-Designer generierter Code

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        /// <summary>
        /// Result table on the overview tab. It is filled in fillGUI and disposed explicitly in
        /// Dispose.
        /// </summary>
        private CustomControls.BelmeRel belmeRel1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        /// <summary>
        /// Detail table on the product-analysis tab, filled with the same data as belmeRel1.
        /// </summary>
        private CustomControls.BelmeRelDetail belmeRelDetail1;
        /// <summary>
        /// Hidden by default in InitializeComponent; fillGUI sets its visibility on each fill that
        /// finds products.
        /// </summary>
        private System.Windows.Forms.Label lblWertentwicklungFKP;

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.View3DAppearance view3DAppearance1 = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.belmeRel1 = new DrateMex.CustomControls.BelmeRel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.belmeRelDetail1 = new DrateMex.CustomControls.BelmeRelDetail();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.cbWertentwicklung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.lblWertentwicklungFKP = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsvorgaben)).BeginInit();
            this.grpBerechnungsvorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailanalyse)).BeginInit();
            this.grpDetailanalyse.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpProduktauswahl)).BeginInit();
            this.grpProduktauswahl.SuspendLayout();
            this.pnlAnlageLegende.ClientArea.SuspendLayout();
            this.pnlAnlageLegende.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpBerechnungsvorgaben
            // 
            this.grpBerechnungsvorgaben.Controls.Add(this.cbWertentwicklung);
            this.grpBerechnungsvorgaben.Controls.Add(this.infoButton1);
            this.grpBerechnungsvorgaben.Controls.Add(this.label2);
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(794, 74);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.label2, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.infoButton1, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.cbWertentwicklung, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.btnRechnerSteuersatzLeistungsphase, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.btnInfoGrenzsteuersatzLeistungsphase, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.cbProduktauswahl, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.btnInfoProduktauswahl, 0);
            this.grpBerechnungsvorgaben.Controls.SetChildIndex(this.calcInflation, 0);
            // 
            // grpDetailanalyse
            // 
            this.grpDetailanalyse.Location = new System.Drawing.Point(11, 502);
            this.grpDetailanalyse.Size = new System.Drawing.Size(794, 57);
            // 
            // btnRenteKapitalErfassen
            // 
            this.btnRenteKapitalErfassen.Location = new System.Drawing.Point(631, 205);
            // 
            // grpProduktauswahl
            // 
            this.grpProduktauswahl.Controls.Add(this.lblWertentwicklungFKP);
            this.grpProduktauswahl.Controls.Add(this.ultraTabControl1);
            this.grpProduktauswahl.Size = new System.Drawing.Size(794, 409);
            this.grpProduktauswahl.Controls.SetChildIndex(this.btnBeitragsErfassung, 0);
            this.grpProduktauswahl.Controls.SetChildIndex(this.pnlAnlageLegende, 0);
            this.grpProduktauswahl.Controls.SetChildIndex(this.cylinderColumnChart3DNettoRendite1, 0);
            this.grpProduktauswahl.Controls.SetChildIndex(this.btnRenteKapitalErfassen, 0);
            this.grpProduktauswahl.Controls.SetChildIndex(this.tabelleRentenleistungen1, 0);
            this.grpProduktauswahl.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.grpProduktauswahl.Controls.SetChildIndex(this.lblWertentwicklungFKP, 0);
            // 
            // tabelleRentenleistungen1
            // 
            this.tabelleRentenleistungen1.Visible = false;
            // 
            // pnlAnlageLegende
            // 
            this.pnlAnlageLegende.Location = new System.Drawing.Point(612, 237);
            this.pnlAnlageLegende.Size = new System.Drawing.Size(173, 130);
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(631, 174);
            // 
            // cylinderColumnChart3DNettoRendite1
            // 
            this.cylinderColumnChart3DNettoRendite1.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.CylinderBar3D;
            this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Font = new System.Drawing.Font("Arial", 8.75F);
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.WrapText = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.WrapText = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Font = new System.Drawing.Font("Arial", 8.75F);
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Arial", 8.75F);
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.WrapText = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.WrapText = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Font = new System.Drawing.Font("Arial", 8.75F);
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.OrientationAngle = 340;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.WrapText = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.WrapText = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Border.Thickness = 0;
            this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.LinearAscending;
            this.cylinderColumnChart3DNettoRendite1.ColorModel.Skin.ApplyRowWise = false;
            this.cylinderColumnChart3DNettoRendite1.Data.ZeroAligned = true;
            this.cylinderColumnChart3DNettoRendite1.Legend.BackgroundColor = System.Drawing.Color.Transparent;
            this.cylinderColumnChart3DNettoRendite1.Legend.BorderColor = System.Drawing.Color.Transparent;
            this.cylinderColumnChart3DNettoRendite1.Legend.DataAssociation = Infragistics.UltraChart.Shared.Styles.ChartTypeData.SeriesBased;
            this.cylinderColumnChart3DNettoRendite1.Legend.Font = new System.Drawing.Font("Arial", 8.75F);
            this.cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(10, 162);
            this.cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(590, 241);
            this.cylinderColumnChart3DNettoRendite1.Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";
            this.cylinderColumnChart3DNettoRendite1.Tooltips.HighlightDataPoint = false;
            this.cylinderColumnChart3DNettoRendite1.Tooltips.Overflow = Infragistics.UltraChart.Shared.Styles.TooltipOverflow.Whole;
            view3DAppearance1.Perspective = 0F;
            view3DAppearance1.Scale = 60F;
            view3DAppearance1.XRotation = 120F;
            view3DAppearance1.YRotation = 90F;
            this.cylinderColumnChart3DNettoRendite1.Transform3D = view3DAppearance1;
            // 
            // btnProduktanalyse
            // 
            this.btnProduktanalyse.Location = new System.Drawing.Point(612, 23);
            this.btnProduktanalyse.Size = new System.Drawing.Size(174, 25);
            // 
            // label9
            // 
            this.label9.Size = new System.Drawing.Size(150, 14);
            this.label9.Text = "Ergebnis Produktempfehlung";
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.belmeRel1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(773, 116);
            // 
            // belmeRel1
            // 
            this.belmeRel1.BackColor = System.Drawing.Color.White;
            this.belmeRel1.Location = new System.Drawing.Point(2, 4);
            this.belmeRel1.Name = "belmeRel1";
            this.belmeRel1.Size = new System.Drawing.Size(768, 110);
            this.belmeRel1.Style = null;
            this.belmeRel1.TabIndex = 0;
            this.belmeRel1.Tag = "ignore";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.belmeRelDetail1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(773, 116);
            // 
            // belmeRelDetail1
            // 
            this.belmeRelDetail1.BackColor = System.Drawing.Color.White;
            this.belmeRelDetail1.Location = new System.Drawing.Point(2, 4);
            this.belmeRelDetail1.Name = "belmeRelDetail1";
            this.belmeRelDetail1.Size = new System.Drawing.Size(768, 110);
            this.belmeRelDetail1.Style = null;
            this.belmeRelDetail1.TabIndex = 0;
            this.belmeRelDetail1.Tag = "ignore";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(441, 44);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(210, 23);
            this.label2.TabIndex = 312;
            this.label2.Text = "angenommene Wertentwicklung";
            // 
            // infoButton1
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance2;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(655, 44);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 311;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbWertentwicklung.Location = new System.Drawing.Point(682, 44);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new System.Drawing.Size(79, 21);
            this.cbWertentwicklung.TabIndex = 313;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWertentwicklung_SelectedIndexChanged);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(9, 19);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(777, 142);
            this.ultraTabControl1.TabIndex = 114;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Überblick";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Produktanalysen, Volatium, Infos";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(773, 116);
            // 
            // lblWertentwicklungFKP
            // 
            this.lblWertentwicklungFKP.AutoSize = true;
            this.lblWertentwicklungFKP.Location = new System.Drawing.Point(14, 164);
            this.lblWertentwicklungFKP.Name = "lblWertentwicklungFKP";
            this.lblWertentwicklungFKP.Size = new System.Drawing.Size(297, 13);
            this.lblWertentwicklungFKP.TabIndex = 115;
            this.lblWertentwicklungFKP.Text = "unterstellte Wertentwicklung beim Flexiblen Kapitalplan: 2 %";
            this.lblWertentwicklungFKP.Visible = false;
            // 
            // Empfehlung
            // 
            this.Name = "Empfehlung";
            ((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsvorgaben)).EndInit();
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            this.grpBerechnungsvorgaben.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailanalyse)).EndInit();
            this.grpDetailanalyse.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpProduktauswahl)).EndInit();
            this.grpProduktauswahl.ResumeLayout(false);
            this.grpProduktauswahl.PerformLayout();
            this.pnlAnlageLegende.ClientArea.ResumeLayout(false);
            this.pnlAnlageLegende.ClientArea.PerformLayout();
            this.pnlAnlageLegende.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
