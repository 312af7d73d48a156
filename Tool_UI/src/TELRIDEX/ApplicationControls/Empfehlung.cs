/*
 * Switches the screen between a Riester analysis view and an ineligibility notice, depending on
 * whether the client or a married spouse qualifies for Riester subsidies. On each refresh,
 * DataUpdated picks the view. When the analysis is shown, it loads the scenario and its Riester
 * route, fills the inflation input and the tariff finder controls, and passes the scenario's
 * pension products to the embedded analysis control. Editing the inflation rate or closing the
 * benefit adjustment dialog writes into the scenario and calls DataUpdated again. The _updating
 * flag keeps that cycle from recursing. The other buttons open modal dialogs built from the
 * Riester route cached by the last refresh.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Components;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls.DetailAnalyseRentenprodukte;
using Tool_Core.Riester.Model.SzenarioDaten;
using Infragistics.Win;
using ZaldeNor.Tariffinder.Input;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.UserConfig;
using Infragistics.Win.Misc;
using Common_UI;
using Common_UI.ApplicationFrames.Zusatzinformationen;
using Infragistics.Win.UltraWinEditors;

namespace Tool_UI.TELRIDEX.ApplicationControls
{
    /// <summary>
    /// Recommendation screen for Riester savings. It shows either the calculation inputs and
    /// analyses or an ineligibility notice.
    /// </summary>
    public class Empfehlung : UIBasis
    {
        /// <summary>
        /// True only while DataUpdated runs. It is read by DataUpdated and by the inflation
        /// handler, so value changes the screen makes itself are not saved back.
        /// </summary>
        private bool _updating = false;
        private VersorgungsWegRiester versorgungsWegRiester;
        /// <summary>
        /// Read by setGroupBoxBerechnungsVorgaben and setInflationProJahr. It stays null until
        /// DataUpdated has taken the eligible path once.
        /// </summary>
        private RiesterSzenario szenario;
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraGroupBox grpBerechnungsVorgaben;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.CustomControls.DetailAnalyseRentenprodukte.DetailAnalysen detailAnalysen1;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private CalcButton btnBerechnungGewuenschterJahresBeitrag;
        private CalcButton btnRentenAnpassen;
        internal PercentageInput neInflationsrate;
        private Infragistics.Win.Misc.UltraLabel lblInflation;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblTariffinder;
        private TariffinderButton btnTariffinder;
        private InfoButton btnDetailInfoInflation;

        public Empfehlung()
        {
            // Must run before customInitialization, which moves buttons of the analysis control
            // created here.
            InitializeComponent();

            // Without an application context, for example in the designer, only the designer
            // layout is built. Data-dependent setup is skipped.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            customInitialization();
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        /// <summary>
        /// Moves the analysis control's print buttons to one shared point and fits the KVPV info
        /// button beside them. The positions are fixed pixel values, and AutoScaleMode is None, so
        /// they are not rescaled.
        /// </summary>
        private void customInitialization()
        {
            // All five print buttons get the same position (668, 370).
            detailAnalysen1.btnAngespartesKapitalDrucken.Location = new Point(668, 370);
            detailAnalysen1.btnBeitraegeAnsparphaseDrucken.Location = new Point(668, 370);
            detailAnalysen1.btnRentenLeistungsphaseDrucken.Location = new Point(668, 370);
            // The KVPV info button is placed relative to the print button's new position. Keep
            // this after the print buttons are moved, or it lines up with their old location.
            Point LocationDetailKVPV = detailAnalysen1.btnRentenLeistungsphaseDrucken.Location;
            // Example: with a width of 22, X = 668 - 22 - 5 = 641, leaving a 5 px gap to the left
            // of the print button.
            LocationDetailKVPV.X = LocationDetailKVPV.X - detailAnalysen1.btnDetailInfoKVPV.Width - 5;
            detailAnalysen1.btnDetailInfoKVPV.Location = LocationDetailKVPV;
            detailAnalysen1.btnNettorenditeDrucken.Location = new Point(668, 370);
            detailAnalysen1.btnWirkungsgradDrucken.Location = new Point(668, 370);
        }

        /// <summary>
        /// Rebuilds the screen from the client's current data. Both branches end in
        /// checkValidation, and only then is the flag cleared, so edits triggered during the
        /// refresh are ignored.
        /// </summary>
        public override void DataUpdated()
        {
            // DataUpdated sets neInflationsrate.Value, which raises ValueChanged and calls
            // setInflationProJahr, which calls DataUpdated again. This flag breaks that loop, and
            // the inflation handler checks it too.
            if (_updating) return;
            _updating = true;

            // The analysis is shown if the client or the spouse qualifies. Only when neither does
            // is the notice shown instead.
            if (!Kunde.getInteressent().isFoerderfaehig() && !IsEhegatteFoerderfaehig())
            {
                // The settings group and the notice group share the location (18, 14), so only one
                // of them may be visible at a time.
                grpBerechnungsVorgaben.Visible = false;
                detailAnalysen1.Visible = false;
                grpHinweis.Visible = true;
                // For a married client, both people were found ineligible, so the notice names
                // both.
                if (Kunde.isVerheiratet())
                    lblHinweis.Text = "Sie und Ihr Partner gehören nicht zum riesterförderfähigen Personenkreis." +
                                      " Eine Analyse ist somit nicht möglich.";
                else
                    lblHinweis.Text = "Sie gehören nicht zum riesterförderfähigen Personenkreis." +
                                      " Eine Analyse ist somit nicht möglich.";
            }
            else
            {
                // The cast assumes the scenario is a RiesterSzenario. szenario and
                // versorgungsWegRiester are assigned only on this eligible path, while the group
                // that holds the buttons using them is hidden on the other path.
                szenario = (RiesterSzenario) Kunde.getSzenario();
                versorgungsWegRiester = szenario.getVersorgungsWegRiester();
                setGroupBoxBerechnungsVorgaben();

                // The analysis control gets the product list again on every refresh, so changes
                // from the dialogs or the inflation rate show up.
                detailAnalysen1.RentenProdukte = szenario.getRentenprodukteAsList();
                grpBerechnungsVorgaben.Visible = true;
                detailAnalysen1.Visible = true;
                grpHinweis.Visible = false;
            }

            // Runs on both the eligible and the ineligible path.
            checkValidation();
            _updating = false;
        }

        /// <summary>
        /// Returns true only for a married client whose spouse qualifies. An unmarried client
        /// always gives false.
        /// </summary>
        private bool IsEhegatteFoerderfaehig()
        {
            // A spouse is only looked at when the client is married, so getEhegatte is never
            // called for an unmarried client.
            if (!Kunde.isVerheiratet()) return false;

            return Kunde.getEhegatte().isFoerderfaehig();
        }

        /// <summary>
        /// Fills the settings group from the scenario. Its callers must set _updating first,
        /// because assigning the inflation value raises ValueChanged.
        /// </summary>
        private void setGroupBoxBerechnungsVorgaben()
        {
            // This assignment fires ValueChanged, and the handler ignores it because _updating is
            // true at this point.
            neInflationsrate.Value = szenario.getRentenbedarf().getInflation();

          
                // The button shows only if the application has the tariff finder. It is enabled
                // only if the user settings activate it.
                if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder())
            {
                btnTariffinder.Visible = true;
                lblTariffinder.Visible = true;
                if (Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
                {
                    this.btnTariffinder.Enabled = true;
                }
                else
                {
                    this.btnTariffinder.Enabled = false;
                }

            }
            else
            {
                btnTariffinder.Visible = false;
                lblTariffinder.Visible = false;

            }
              

        }

        /// <summary>
        /// Opens the contribution entry dialog for the cached Riester route. Unlike
        /// btnRentenAnpassen_Click, it passes no owner and does not refresh the screen afterwards.
        /// </summary>
        private void btnBerechnungGewuenschterJahresBeitrag_Click(object sender, System.EventArgs e)
        {
            var vorgabe = new ErfassungRiester(versorgungsWegRiester);
            vorgabe.ShowDialog();
        }

        private void btnRentenAnpassen_Click(object sender, System.EventArgs e)
        {
            // Opens the target benefit dialog modally with this control as owner, so DataUpdated
            // below runs only after it closes.
            var vorgabe = new ErfassungVorgabewerte(versorgungsWegRiester, true, true);
            vorgabe.ShowDialog(this);

            // Reloads after the dialog closes so adjusted target benefits appear in the analyses.
            DataUpdated();
        }

        /// <summary>
        /// Wired to both ValueChanged and Validated, so one user edit can reach setInflationProJahr
        /// more than once.
        /// </summary>
        private void neInflationsrate_Validated(object sender, System.EventArgs e)
        {
            // ValueChanged and Validated both route here, so programmatic assignments from
            // DataUpdated would save the value again. The _updating check skips those.
            if(!_updating)
                setInflationProJahr((decimal)neInflationsrate.Value);
        }

        /// <summary>
        /// Stores the given rate in the scenario's pension need, then refreshes. Out-of-range
        /// values are clamped, and the user sees a notice first.
        /// </summary>
        private void setInflationProJahr(decimal value)
        {
            // The value is a fraction, so 0.07 means 7 %. Values outside 0 to 0.07 are clamped to
            // the nearest bound after a notice, for example 0.09 is stored as 0.07 and -0.01 as 0.
            if (value < new decimal(0))
            {
                // The notice is modal, so the corrected value is stored only after the user
                // dismisses it.
                new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis").ShowDialog();
                szenario.getRentenbedarf().setInflation(new decimal(0));
            }
            else if (value > 0.07m)
            {
                new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis").ShowDialog();
                szenario.getRentenbedarf().setInflation(0.07m);
            }
            else
                szenario.getRentenbedarf().setInflation(value);

            // Refreshing writes the clamped value back into the input, so the field never keeps
            // showing the rejected entry.
            DataUpdated();
        }


        /// <summary>
        /// Asks the tariff finder service whether the scenario has any rated tariffs. If so, it
        /// opens the rating dialog; otherwise it shows a notice.
        /// </summary>
        private void btnTariffinder_Click(object sender, EventArgs e)
        {
            // Takes the tariffs from Kunde.getSzenario() directly rather than from the cached
            // szenario field.
            IInputTarifFinder inputTarifFinder = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.RENTE_RIESTER, false);
            TariffinderService service = new TariffinderService(inputTarifFinder);

            // The rating dialog opens only when at least one tariff exists. Otherwise the adviser
            // gets a notice naming the chosen product.
            if (service.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
            {
                // The rating dialog receives the base controller, not the tariff finder input
                // built above.
                new TariffinderRating(Rententyp.RENTE_RIESTER, this.baseController).ShowDialog();
            }
            else
            {
                // The product name comes from the Riester route cached by the last eligible
                // refresh.
                string MessageBoxText = string.Format("Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.",
                     versorgungsWegRiester.getProdukt());
                new CustomMessageBox(MessageBoxText, "Tariffinder").ShowDialog();
            }
        }

        private void btnDetailInfoInflation_Click(object sender, EventArgs e)
        {
            // Opens the explanatory inflation dialog modally. It changes nothing on this screen.
            new DetailInfoInflation().ShowDialog();

        }


        /// <summary>
        /// Disposes the designer component container only on an explicit dispose, then lets the
        /// base class release the controls.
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
        /// Builds the designer layout. Child controls are added to their groups, the inflation
        /// input gets a percent mask and a PercentageDataFilter, and both of its change events are
        /// wired to one handler. The notice group starts hidden, so the settings group shows until
        /// DataUpdated decides.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            grpBerechnungsVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            btnDetailInfoInflation = new Common_UI.ButtonControls.InfoButton();
            btnTariffinder = new Common_UI.ButtonControls.TariffinderButton();
            lblTariffinder = new Infragistics.Win.Misc.UltraLabel();
            label1 = new Infragistics.Win.Misc.UltraLabel();
            neInflationsrate = new Common_UI.Components.Input.PercentageInput();
            lblInflation = new Infragistics.Win.Misc.UltraLabel();
            btnRentenAnpassen = new Common_UI.ButtonControls.CalcButton();
            btnBerechnungGewuenschterJahresBeitrag = new Common_UI.ButtonControls.CalcButton();
            label3 = new Infragistics.Win.Misc.UltraLabel();
            detailAnalysen1 = new Common_UI.CustomControls.DetailAnalyseRentenprodukte.DetailAnalysen();
            grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            grpBerechnungsVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(neInflationsrate)).BeginInit();
            grpHinweis.SuspendLayout();
            SuspendLayout();
            // 
            // grpBerechnungsVorgaben
            // 
            grpBerechnungsVorgaben.Controls.Add(btnDetailInfoInflation);
            grpBerechnungsVorgaben.Controls.Add(btnTariffinder);
            grpBerechnungsVorgaben.Controls.Add(lblTariffinder);
            grpBerechnungsVorgaben.Controls.Add(label1);
            grpBerechnungsVorgaben.Controls.Add(neInflationsrate);
            grpBerechnungsVorgaben.Controls.Add(lblInflation);
            grpBerechnungsVorgaben.Controls.Add(btnRentenAnpassen);
            grpBerechnungsVorgaben.Controls.Add(btnBerechnungGewuenschterJahresBeitrag);
            grpBerechnungsVorgaben.Controls.Add(label3);
            grpBerechnungsVorgaben.Location = new System.Drawing.Point(18, 14);
            grpBerechnungsVorgaben.Margin = new System.Windows.Forms.Padding(15, 20, 15, 20);
            grpBerechnungsVorgaben.Name = "grpBerechnungsVorgaben";
            grpBerechnungsVorgaben.Size = new System.Drawing.Size(784, 79);
            grpBerechnungsVorgaben.TabIndex = 36;
            grpBerechnungsVorgaben.TabStop = false;
            grpBerechnungsVorgaben.Text = "Berechnungsvorgaben";
            // 
            // btnDetailInfoInflation
            // 
            btnDetailInfoInflation.BackColor = Color.Orange;
            btnDetailInfoInflation.ForeColor = Color.Orange;
            btnDetailInfoInflation.Location = new System.Drawing.Point(670, 16);
            btnDetailInfoInflation.Name = "btnDetailInfoInflation";
            btnDetailInfoInflation.Size = new System.Drawing.Size(22, 22);
            btnDetailInfoInflation.TabIndex = 309;
            btnDetailInfoInflation.TabStop = false;
            btnDetailInfoInflation.Tag = "infoButton";
            btnDetailInfoInflation.Click += new System.EventHandler(btnDetailInfoInflation_Click);
            // 
            // btnTariffinder
            // 
            btnTariffinder.BackColor = System.Drawing.Color.Yellow;
            btnTariffinder.ForeColor = System.Drawing.Color.Yellow;
            btnTariffinder.Location = new System.Drawing.Point(640, 44);
            btnTariffinder.Name = "btnTariffinder";
            btnTariffinder.Size = new System.Drawing.Size(136, 25);
            btnTariffinder.TabIndex = 308;
            btnTariffinder.TabStop = false;
            btnTariffinder.Tag = "tariffinderButtonBig";
            btnTariffinder.Text = "Tariffinder";
            btnTariffinder.Click += new System.EventHandler(btnTariffinder_Click);
            // 
            // lblTariffinder
            // 
            lblTariffinder.Location = new System.Drawing.Point(405, 44);
            lblTariffinder.Name = "lblTariffinder";
            lblTariffinder.Size = new System.Drawing.Size(197, 25);
            lblTariffinder.TabIndex = 306;
            lblTariffinder.Text = "Tariffinder";
            // 
            // label1
            // 
            label1.Location = new System.Drawing.Point(9, 44);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(197, 25);
            label1.TabIndex = 304;
            label1.Text = "Ablaufleistung/ Rente anpassen?";
            // 
            // neInflationsrate
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            neInflationsrate.Appearance = appearance1;
            neInflationsrate.AutoSize = false;
            neInflationsrate.DataFilter = percentageDataFilter1;
            neInflationsrate.Location = new System.Drawing.Point(697, 17);
            neInflationsrate.MaskInput = "nnn.nn\\%";
            neInflationsrate.Name = "neInflationsrate";
            neInflationsrate.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            neInflationsrate.PromptChar = ' ';
            neInflationsrate.Size = new System.Drawing.Size(75, 22);
            neInflationsrate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            neInflationsrate.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            neInflationsrate.TabIndex = 310;
            neInflationsrate.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neInflationsrate.ValueChanged += new System.EventHandler(neInflationsrate_Validated);
            neInflationsrate.Validated += new System.EventHandler(neInflationsrate_Validated);
            // 
            // lblInflation
            // 
            lblInflation.Location = new System.Drawing.Point(405, 17);
            lblInflation.Name = "lblInflation";
            lblInflation.Size = new System.Drawing.Size(119, 22);
            lblInflation.TabIndex = 303;
            lblInflation.Text = "Inflation";
            // 
            // btnRentenAnpassen
            // 
            btnRentenAnpassen.BackColor = System.Drawing.Color.Blue;
            btnRentenAnpassen.ForeColor = System.Drawing.Color.Blue;
            btnRentenAnpassen.Location = new System.Drawing.Point(215, 44);
            btnRentenAnpassen.Name = "btnRentenAnpassen";
            btnRentenAnpassen.Size = new System.Drawing.Size(165, 25);
            btnRentenAnpassen.TabIndex = 301;
            btnRentenAnpassen.TabStop = false;
            btnRentenAnpassen.Tag = "calcButtonBig";
            btnRentenAnpassen.Text = "Ablaufleistung/Rente";
            btnRentenAnpassen.Click += new System.EventHandler(btnRentenAnpassen_Click);
            // 
            // btnBerechnungGewuenschterJahresBeitrag
            // 
            btnBerechnungGewuenschterJahresBeitrag.BackColor = System.Drawing.Color.Blue;
            btnBerechnungGewuenschterJahresBeitrag.ForeColor = System.Drawing.Color.Blue;
            btnBerechnungGewuenschterJahresBeitrag.Location = new System.Drawing.Point(215, 17);
            btnBerechnungGewuenschterJahresBeitrag.Name = "btnBerechnungGewuenschterJahresBeitrag";
            btnBerechnungGewuenschterJahresBeitrag.Size = new System.Drawing.Size(165, 25);
            btnBerechnungGewuenschterJahresBeitrag.TabIndex = 300;
            btnBerechnungGewuenschterJahresBeitrag.TabStop = false;
            btnBerechnungGewuenschterJahresBeitrag.Tag = "calcButtonBig";
            btnBerechnungGewuenschterJahresBeitrag.Text = "Beitragsvorgabe";
            btnBerechnungGewuenschterJahresBeitrag.Click += new System.EventHandler(btnBerechnungGewuenschterJahresBeitrag_Click);
            // 
            // label3
            // 
            label3.Location = new System.Drawing.Point(9, 17);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(159, 25);
            label3.TabIndex = 12;
            label3.Text = "Beiträge anpassen?";
            // 
            // detailAnalysen1
            // 
            detailAnalysen1.BackColor = System.Drawing.SystemColors.Control;
            detailAnalysen1.ForeColor = System.Drawing.SystemColors.ControlText;
            detailAnalysen1.Location = new System.Drawing.Point(8, 98);
            detailAnalysen1.Name = "detailAnalysen1";
            detailAnalysen1.Padding = new System.Windows.Forms.Padding(10);
            detailAnalysen1.Size = new System.Drawing.Size(802, 446);
            detailAnalysen1.Style = null;
            detailAnalysen1.TabIndex = 0;
            // 
            // grpHinweis
            // 
            grpHinweis.Controls.Add(lblHinweis);
            grpHinweis.Location = new System.Drawing.Point(18, 14);
            grpHinweis.Margin = new System.Windows.Forms.Padding(15, 20, 15, 20);
            grpHinweis.Name = "grpHinweis";
            grpHinweis.Size = new System.Drawing.Size(784, 72);
            grpHinweis.TabIndex = 37;
            grpHinweis.TabStop = false;
            grpHinweis.Text = "Hinweis";
            grpHinweis.Visible = false;
            // 
            // lblHinweis
            // 
            lblHinweis.AutoSize = true;
            lblHinweis.Location = new System.Drawing.Point(7, 24);
            lblHinweis.Name = "lblHinweis";
            lblHinweis.Size = new System.Drawing.Size(35, 13);
            lblHinweis.TabIndex = 0;
            lblHinweis.Text = "label2";
            // 
            // Empfehlung
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(grpBerechnungsVorgaben);
            Controls.Add(grpHinweis);
            Controls.Add(detailAnalysen1);
            Name = "Empfehlung";
            Size = new System.Drawing.Size(818, 639);
            grpBerechnungsVorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neInflationsrate)).EndInit();
            grpHinweis.ResumeLayout(false);
            grpHinweis.PerformLayout();
            ResumeLayout(false);

        }
    }
}
