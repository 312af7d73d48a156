/*
 * A WinForms view that extends the base recommendation control with a product-line choice, an
 * assumed growth rate, a product comparison panel and a report button. fillGUI reads the
 * customer's JalteBex scenario into the controls while the updating flag is set, so the
 * growth-rate handler ignores those writes. On the first fill it checks the length of the savings
 * phase, may show an info box, and then fills itself once more. User edits flow back into the
 * scenario: a new growth rate marks the pension pathways dirty before DataUpdated, and a new
 * product line is passed to setValues.
 */
using System;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Util;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Tool_UI.FenleBex.ApplicationControls;
using DrateMex.Common;
using EvnoTo.Model.SzenarioDaten.FenleBex;

namespace DrateMex.FenleBexCustom
{
    public class Empfehlung : Tool_UI.FenleBex.ApplicationControls.Empfehlung
    {
        /// <summary>
        /// Set by every fillGUI that gets past its guard. The combo handlers read it, so they rely
        /// on fillGUI having run for the current customer.
        /// </summary>
        private JalteBex szenarioCL;
        private ProduktvergleichSER_CL produktvergleichSER_CL1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbWertentwicklung;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label4;
        private System.Windows.Forms.BindingSource bindingProduktlinie;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktlinie;
        private Infragistics.Win.Misc.UltraLabel label5;
        private System.Windows.Forms.Label lblWertentwicklungFKP;
        private Common_UI.ButtonControls.DetailButton detailButtonGNRIllustration;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        /// <summary>
        /// True until the first complete fillGUI. It gates both the minimum-deferral check and the
        /// single recursive refill.
        /// </summary>
        private bool firstStart = true;

        public Empfehlung()
        {
            InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this);

            // Each entry is an enum-value/text pair. cbProduktlinie binds Key as value and Value
            // as display text, so its Value is the Produktlinie enum that the product-line handler
            // casts.
            foreach (var keyValuePair in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(EvnoTo.Model.Types.Enums.Produktlinie)))
                bindingProduktlinie.Add(keyValuePair);

            infoButton1.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("ReportWithChart16.png");
        }
        #region fillGUI()
        protected override void fillGUI()
        {
            base.fillGUI();

            // base.fillGUI always runs first. The early return stops re-entry while a fill is in
            // progress and skips the fill when no customer is set.
            if (isUpdating() || this.Kunde == null)
                return;

            setUpdating(true);

            // The cast throws InvalidCastException if the customer's scenario is not a JalteBex.
            this.szenarioCL = (EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex)Kunde.getSzenario();

            VersorgungswegKlassischeRenteSER versorgRenteKlassisch = null;

            if (firstStart)
            {
                // The four arguments come from the tax-savings output: the total saving at the
                // Basisrente pathway's insurance start, plus three further savings figures. The
                // same set is passed to every pathway getter in this class.
                versorgRenteKlassisch = getSzenario().getVersorgungswegKlassischeRente(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt());
                // Counts the savings phase from the pathway's insurance start to its pension start
                // year, with monthly payments and the configured setting for savings years.
                var inputZeitdaten = new Common_Core.Model.Adapter.Zeitdaten.Input.InputZeitdaten(versorgRenteKlassisch.getVersicherungsbeginnVI(), versorgRenteKlassisch.getRentenbeginnJahr(), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Common_Base_Calc.Types.Enums.Zahlungsweise.MONATLICH);
                var zeitenService = new Common_Core.Model.Adapter.Zeitdaten.ZeitdatenService(inputZeitdaten);
                int anzahlAnsparphasejahre = zeitenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

                // Both alternatives require the FLEXIBEL variant, and fewer than 10 years is
                // contained in fewer than 12. The box therefore opens whenever a FLEXIBEL pathway
                // has under 12 full years. Example: 11 years gives the box, 12 years gives none.
                if (anzahlAnsparphasejahre < 12 && versorgRenteKlassisch.getProduktVariante() == Common_Base_Calc.Types.Enums.ProduktVariante.FLEXIBEL
                    || anzahlAnsparphasejahre < 10 && versorgRenteKlassisch.getProduktVariante() == Common_Base_Calc.Types.Enums.ProduktVariante.FLEXIBEL)
                {
                    openInfoBox("InfoSchichtenFoerderRechnerMindestaufschubdauer", "Mindestaufschubdauer", "Mindestaufschubdauer");

                }
            }

            // The product-line handler does not check isUpdating. If this assignment changes the
            // value, setValues is called during the fill.
            cbProduktlinie.Value = szenarioCL.getProduktlinie();

            // The list is rebuilt on every fill. The current rate is then selected as text: 0.04M
            // formatted with "0.# %" becomes "4 %". A rate not in the list, such as 0.015M, still
            // shows as typed text because the combo is editable.
            cbWertentwicklung.Items.Clear();
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("1 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("4 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("6 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("8 %"));
            cbWertentwicklung.Value = szenarioCL.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");

            VersorgungswegKlassischeRenteSER versorgungswegKlassischeRenteFkp = getSzenario().getVersorgungswegKlassischeRente();

            // Negated, this reads: pathway not ignored, variant FKP and rate exactly 0.01. Only
            // then is the label shown. For example, FKP at 4 % hides it.
            if (!(versorgungswegKlassischeRenteFkp.isIgnore() || (versorgungswegKlassischeRenteFkp.getProduktVariante() != Common_Base_Calc.Types.Enums.ProduktVariante.FKP || szenarioCL.getWertentwicklung().getWertentwicklungAllgemein() != 0.01M)))
                lblWertentwicklungFKP.Visible = true;
            else
                lblWertentwicklungFKP.Visible = false;

            // Enabled only when the report provider reports a report for this customer.
            detailButtonGNRIllustration.Enabled = GNRIllustrationUIProvider.IsReportAvailable(this.Kunde);

            setUpdating(false);

            // firstStart is cleared before the recursive call. The second pass therefore skips the
            // deferral check and does not recurse again.
            if (firstStart)
            {
                firstStart = false;
                fillGUI();
            }

        }
        #endregion //fillGUI()

        #region UpdateDataProduktvergleich() + override
        /// <summary>
        /// Passes the current tax-savings output to the comparison panel that replaces the hidden
        /// base panel.
        /// </summary>
        protected override void UpdateDataProduktvergleich()
        {
            produktvergleichSER_CL1.setData(this.getOutputSteuerersparnis());
        }
        #endregion //UpdateDataProduktvergleich() + override

        #region btnBeitragsErfassung_Click() + override
        protected override void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            // The dialog lists the scenario's pension products, built with the same four
            // tax-savings arguments.
            var beitragsempfehlung = new Common_UI.ApplicationFrames.Beitragserfassung(getSzenario().getRentenprodukteAsList(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt()));
            DialogResult res = beitragsempfehlung.ShowDialog(this);
            beitragsempfehlung.Dispose();

            // Only an OK result leads to an entry dialog. The chosen pathway is marked dirty
            // first, then routed by its runtime type. Any type other than Riester, Basisrente or
            // klassische Rente goes to the BAV entry dialog.
            if (res == DialogResult.OK)
            {
                //Wenn der Wert nicht grade oben zugewiesen wird muss bei der Übernahme der Wert Dirty gesetzt werden
                beitragsempfehlung.getVersorgungswegGewaehlt().setDirty(true);

                if (beitragsempfehlung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegRiester)
                {
                    var erfassungRiester = new Common_UI.ApplicationFrames.ErfassungRiester((Common_Core.Model.SzenarioDaten.VersorgungsWegRiester)beitragsempfehlung.getVersorgungswegGewaehlt());
                    erfassungRiester.ShowDialog(this);
                }
                else if (beitragsempfehlung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente)
                {
                    var erfassungBasisrente = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente((Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente)beitragsempfehlung.getVersorgungswegGewaehlt(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATEN);
                    erfassungBasisrente.ShowDialog(this);
                }
                else if (beitragsempfehlung.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente)
                {
                    // The private-pension entry also gets the scenario's current product line.
                    var erfassungKlassisch = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungPrivateRente((Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente)beitragsempfehlung.getVersorgungswegGewaehlt(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATEN, szenarioCL.getProduktlinie());
                    erfassungKlassisch.ShowDialog();
                }
                else
                {
                    var erfassungBAV = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBAV(beitragsempfehlung.getVersorgungswegGewaehlt(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.BERATEN);
                    erfassungBAV.ShowDialog(this);
                }
            }

        }
        #endregion //btnBeitragsErfassung_Click() + override

        #region infoButton1_Click()
        private void infoButton1_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }
        #endregion //infoButton1_Click()

        #region cbWertentwicklung_SelectedIndexChanged()
        /// <summary>
        /// Wired to ValueChanged, so it fires both for picks from the list and for typed text.
        /// </summary>
        private void cbWertentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (isUpdating())
                return;

            // Example: "6 %" becomes 0.06. Unparsable text becomes 0.
            decimal wtNew = ConvertToDecimal(cbWertentwicklung.Value.ToString());
            // The old rate is read before it is overwritten. The new rate is always stored, but
            // the pathways are only marked dirty when it differs.
            decimal wtOld = szenarioCL.getWertentwicklung().getWertentwicklungAllgemein();
            this.szenarioCL.getWertentwicklung().setWertentwicklungAllgemein(wtNew);

            if (wtOld != wtNew)
            {
                // Each of the five pathway getters is called with the same four tax-savings
                // arguments. Every returned pathway is flagged dirty so that it is recalculated
                // with the new rate.
                this.szenarioCL.getVersorgungsWegBasisrente(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt()).setDirty(true);
                this.szenarioCL.getVersorgungswegKlassischeRente(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt()).setDirty(true);
                this.szenarioCL.getVersorgungsWegBAVDirektzusage(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt()).setDirty(true);
                this.szenarioCL.getVersorgungsWegBAVUnterstuetzungskasse(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt()).setDirty(true);
                this.szenarioCL.getVersorgungsWegBetrieblicheAltersVorsorge(getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt()).setDirty(true);
            }

            // Runs even when the rate is unchanged.
            DataUpdated();
        }
        #endregion //cbWertentwicklung_SelectedIndexChanged()

        #region ConvertToDecimal()
        /// <summary>
        /// Removes every percent sign and parses the rest with the current culture; default number
        /// parsing accepts the remaining whitespace. Example: "8 %" gives 8, divided by 100 gives
        /// 0.08. If TryParse fails, d stays 0 and the method returns 0.
        /// </summary>
        private decimal ConvertToDecimal(string s)
        {
            decimal d;
            Decimal.TryParse(s.Replace("%", string.Empty), out d);
            return d / 100;
        }
        #endregion //ConvertToDecimal()

        #region cbProduktlinie_SelectedIndexChanged()
        private void cbProduktlinie_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A cleared combo gives null and leaves the scenario unchanged. Otherwise the value is
            // cast to the Produktlinie enum supplied by the binding list.
            if (cbProduktlinie.Value != null)
                szenarioCL.setValues((EvnoTo.Model.Types.Enums.Produktlinie)cbProduktlinie.Value, getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), getOutputSteuerersparnis().getGesamtErsparnisSchnitt());
        }
        #endregion //cbProduktlinie_SelectedIndexChanged()

        private void detailButtonGNRIllustration_Click(object sender, EventArgs e)
        {
            // Opens the report for the current customer, with this control as owner.
            GNRIllustrationUIProvider.ShowReport(this.Kunde, this);
        }

        #region InitializeComponent()
        /// <summary>
        /// Designer setup. It moves several base-class controls, adds the product-line and
        /// growth-rate rows to grpVorgaben, and hides produktvergleichSER1 behind the new
        /// comparison panel. It also wires the combo and button events inside BeginInit/EndInit and
        /// layout suspension.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.produktvergleichSER_CL1 = new ProduktvergleichSER_CL();
            this.cbWertentwicklung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.bindingProduktlinie = new System.Windows.Forms.BindingSource(this.components);
            this.cbProduktlinie = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.lblWertentwicklungFKP = new System.Windows.Forms.Label();
            this.detailButtonGNRIllustration = new Common_UI.ButtonControls.DetailButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpVergleich)).BeginInit();
            this.grpVergleich.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).BeginInit();
            this.grpVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
            this.pnlChart.ClientArea.SuspendLayout();
            this.pnlChart.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeginnLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).BeginInit();
            this.grpDetailinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktlinie)).BeginInit();
            this.SuspendLayout();
            // 
            // btnGrenzsteuersatzGesamtImAlter
            // 
            this.btnGrenzsteuersatzGesamtImAlter.Location = new System.Drawing.Point(589, 77);
            // 
            // grpVergleich
            // 
            this.grpVergleich.Controls.Add(this.produktvergleichSER_CL1);
            this.grpVergleich.Location = new System.Drawing.Point(19, 107);
            this.grpVergleich.Controls.SetChildIndex(this.pnlChart, 0);
            this.grpVergleich.Controls.SetChildIndex(this.produktvergleichSER_CL1, 0);
            this.grpVergleich.Controls.SetChildIndex(this.produktvergleichSER1, 0);
            // 
            // produktvergleichSER1
            // 
            this.produktvergleichSER1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left;
            this.produktvergleichSER1.Visible = false;
            // 
            // grpVorgaben
            // 
            this.grpVorgaben.Controls.Add(this.cbProduktlinie);
            this.grpVorgaben.Controls.Add(this.label5);
            this.grpVorgaben.Controls.Add(this.cbWertentwicklung);
            this.grpVorgaben.Controls.Add(this.infoButton1);
            this.grpVorgaben.Controls.Add(this.label4);
            this.grpVorgaben.Location = new System.Drawing.Point(18, 1);
            this.grpVorgaben.Controls.SetChildIndex(this.lblRentenBeginn, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.label1, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.lblGSTAnsparphase, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.lblGSTLstgPhase, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.neGSTAnsparphase, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.neGSTLeistungsphase, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.cbBeginnLeistungsphase, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.label3, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.btnBeitragsErfassung, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.cbProduktauswahl, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.lblProduktauswahl, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.btnGrenzsteuersatzGesamtImAlter, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.btnInfoGrenzsteuersatzLeistungsphase, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.btnLebenserwartung, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.btnInfoProduktauswahl, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.calcInflation, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.label4, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.infoButton1, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.cbWertentwicklung, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.label5, 0);
            this.grpVorgaben.Controls.SetChildIndex(this.cbProduktlinie, 0);
            // 
            // cylinderColumnChart3DNettoRendite1
            // 
            this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(255, 248, 220);
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(255, 248, 220);
            this.cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(0, -6);
            this.cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(773, 225);
            // 
            // neGSTLeistungsphase
            // 
            this.neGSTLeistungsphase.Location = new System.Drawing.Point(614, 77);
            this.neGSTLeistungsphase.Size = new System.Drawing.Size(160, 22);
            // 
            // neGSTAnsparphase
            // 
            this.neGSTAnsparphase.Location = new System.Drawing.Point(636, 100);
            this.neGSTAnsparphase.Visible = false;
            // 
            // lblGSTLstgPhase
            // 
            this.lblGSTLstgPhase.Location = new System.Drawing.Point(397, 77);
            // 
            // lblGSTAnsparphase
            // 
            this.lblGSTAnsparphase.Location = new System.Drawing.Point(383, 100);
            this.lblGSTAnsparphase.Visible = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(316, 95);
            this.label1.Visible = false;
            // 
            // lblRentenBeginn
            // 
            this.lblRentenBeginn.Location = new System.Drawing.Point(13, 77);
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(214, 47);
            // 
            // cbBeginnLeistungsphase
            // 
            this.cbBeginnLeistungsphase.Location = new System.Drawing.Point(239, 77);
            this.cbBeginnLeistungsphase.Size = new System.Drawing.Size(135, 21);
            this.cbBeginnLeistungsphase.TabIndex = 3;
            // 
            // btnInfoGrenzsteuersatzLeistungsphase
            // 
            this.btnInfoGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(562, 77);
            // 
            // btnLebenserwartung
            // 
            this.btnLebenserwartung.Location = new System.Drawing.Point(214, 77);
            // 
            // lblProduktauswahl
            // 
            this.lblProduktauswahl.Location = new System.Drawing.Point(397, 47);
            // 
            // btnInfoProduktauswahl
            // 
            this.btnInfoProduktauswahl.Location = new System.Drawing.Point(562, 48);
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.Location = new System.Drawing.Point(614, 49);
            this.cbProduktauswahl.TabIndex = 5;
            // 
            // calcInflation
            // 
            this.calcInflation.Location = new System.Drawing.Point(588, 48);
            // 
            // grpDetailinformationen
            // 
            this.grpDetailinformationen.Controls.Add(this.detailButtonGNRIllustration);
            this.grpDetailinformationen.Controls.Add(this.ultraLabel1);
            this.grpDetailinformationen.Location = new System.Drawing.Point(19, 492);
            this.grpDetailinformationen.Size = new System.Drawing.Size(785, 76);
            this.grpDetailinformationen.Controls.SetChildIndex(this.label2, 0);
            this.grpDetailinformationen.Controls.SetChildIndex(this.btnDetailanalysen, 0);
            this.grpDetailinformationen.Controls.SetChildIndex(this.ultraLabel1, 0);
            this.grpDetailinformationen.Controls.SetChildIndex(this.detailButtonGNRIllustration, 0);
            // 
            // btnDetailanalysen
            // 
            this.btnDetailanalysen.Location = new System.Drawing.Point(582, 17);
            this.btnDetailanalysen.Size = new System.Drawing.Size(183, 25);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(13, 17);
            // 
            // produktvergleichSER_CL1
            // 
            this.produktvergleichSER_CL1.Controller = null;
            this.produktvergleichSER_CL1.Location = new System.Drawing.Point(10, 18);
            this.produktvergleichSER_CL1.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.produktvergleichSER_CL1.Name = "produktvergleichSER_CL1";
            this.produktvergleichSER_CL1.Size = new System.Drawing.Size(769, 153);
            this.produktvergleichSER_CL1.Style = null;
            this.produktvergleichSER_CL1.TabIndex = 101;
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbWertentwicklung.Location = new System.Drawing.Point(614, 20);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new System.Drawing.Size(160, 21);
            this.cbWertentwicklung.TabIndex = 4;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWertentwicklung_SelectedIndexChanged);
            // 
            // infoButton1
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance1;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(588, 20);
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
            this.label4.Location = new System.Drawing.Point(397, 20);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(187, 23);
            this.label4.TabIndex = 318;
            this.label4.Text = "angenommene Wertentwicklung";
            // 
            // bindingProduktlinie
            // 
            this.bindingProduktlinie.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // cbProduktlinie
            // 
            this.cbProduktlinie.DataSource = this.bindingProduktlinie;
            this.cbProduktlinie.DisplayMember = "Value";
            this.cbProduktlinie.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbProduktlinie.Location = new System.Drawing.Point(153, 20);
            this.cbProduktlinie.Name = "cbProduktlinie";
            this.cbProduktlinie.Size = new System.Drawing.Size(222, 21);
            this.cbProduktlinie.TabIndex = 1;
            this.cbProduktlinie.ValueMember = "Key";
            this.cbProduktlinie.ValueChanged += new System.EventHandler(this.cbProduktlinie_SelectedIndexChanged);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(13, 20);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(136, 23);
            this.label5.TabIndex = 322;
            this.label5.Text = "Auswahl Produktlinie";
            // 
            // lblWertentwicklungFKP
            // 
            this.lblWertentwicklungFKP.AutoSize = true;
            this.lblWertentwicklungFKP.Location = new System.Drawing.Point(32, 246);
            this.lblWertentwicklungFKP.Name = "lblWertentwicklungFKP";
            this.lblWertentwicklungFKP.Size = new System.Drawing.Size(297, 13);
            this.lblWertentwicklungFKP.TabIndex = 55;
            this.lblWertentwicklungFKP.Text = "unterstellte Wertentwicklung beim Flexiblen Kapitalplan: 2 %";
            this.lblWertentwicklungFKP.Visible = false;
            // 
            // detailButtonGNRIllustration
            // 
            appearance2.BackColor = System.Drawing.Color.Green;
            appearance2.ForeColor = System.Drawing.Color.Green;
            this.detailButtonGNRIllustration.Appearance = appearance2;
            this.detailButtonGNRIllustration.BackColorInternal = System.Drawing.Color.Green;
            this.detailButtonGNRIllustration.ForeColor = System.Drawing.Color.Green;
            this.detailButtonGNRIllustration.Location = new System.Drawing.Point(582, 46);
            this.detailButtonGNRIllustration.Name = "detailButtonGNRIllustration";
            this.detailButtonGNRIllustration.Size = new System.Drawing.Size(183, 25);
            this.detailButtonGNRIllustration.TabIndex = 9;
            this.detailButtonGNRIllustration.TabStop = false;
            this.detailButtonGNRIllustration.Tag = "detailButtonBig";
            this.detailButtonGNRIllustration.Text = "Berechnungsvorschlag";
            this.detailButtonGNRIllustration.Click += new System.EventHandler(this.detailButtonGNRIllustration_Click);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(13, 46);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(563, 25);
            this.ultraLabel1.TabIndex = 8;
            this.ultraLabel1.Text = "Unverbindlicher Berechnungsvorschlag des GENERATION basic plus mit Nettowertentwicklungen.";
            // 
            // Empfehlung
            // 
            this.Controls.Add(this.lblWertentwicklungFKP);
            this.Name = "Empfehlung";
            this.Controls.SetChildIndex(this.grpDetailinformationen, 0);
            this.Controls.SetChildIndex(this.grpVergleich, 0);
            this.Controls.SetChildIndex(this.grpVorgaben, 0);
            this.Controls.SetChildIndex(this.lblWertentwicklungFKP, 0);
            ((System.ComponentModel.ISupportInitialize)(this.grpVergleich)).EndInit();
            this.grpVergleich.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).EndInit();
            this.grpVorgaben.ResumeLayout(false);
            this.grpVorgaben.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
            this.pnlChart.ClientArea.ResumeLayout(false);
            this.pnlChart.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGSTLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeginnLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).EndInit();
            this.grpDetailinformationen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktlinie)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion //InitializeComponent()
    }
}
