/*
 * Shows the old-age income gap for the current customer's scenario and lets the adviser change the
 * saving-rate growth and the product variant. Every refresh runs through fillGUI. It builds a
 * calculation input from the scenario, draws the chart, fills the capital and saving-rate fields,
 * sets the radio buttons and rebuilds the table. Input handlers first write the changed value into
 * the cached scenario and then call fillGUI, so after each change the screen is redrawn from the
 * scenario. The updating flag, the faktor multiplier and the row list are shared between the
 * handlers, the table and the print report.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Util;
using Common_Base.Config;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Core.UserConfig;
using Common_Base.Print;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Output;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base.Charting;
using Steema.TeeChart;
using Common_UI.ApplicationFrames;
using Common_Core.Model;
using Common_UI.Components.Grids;
using Common_Core.Model.SzenarioDaten;
using Common_Print.TextGenerators;
using Tool_Core.BRINONO.Model.SzenarioDaten;
using EvraRia;

namespace Tool_UI.BRINONO.ApplicationControls
{
    /// <summary>
    /// Screen showing the old-age income gap as a chart and as a table. It also shows the capital
    /// needed at retirement and the monthly saving required. Savings growth and product type are
    /// written into the scenario, and the screen is then recomputed from it.
    /// </summary>
    public class Versorgungsluecke : UIBasis
    {                                  
		/// <summary>
		/// Assigned in fillGUI and then written by the growth and product-variant handlers. It
		/// stays null until the first fillGUI call.
		/// </summary>
		private BRINONOSzenario szenario;
        /// <summary>
        /// True only while fillGUI runs. It blocks nested fillGUI calls and the scenario write-back
        /// in toggleFondsGebunden.
        /// </summary>
        private Boolean updating = false;
        private System.ComponentModel.IContainer components;
        protected Common_UI.ButtonControls.InfoButton btnInfoNoetigesKapital;
        private Infragistics.Win.Misc.UltraGroupBox grpDeckung;
        private Infragistics.Win.Misc.UltraLabel lblnoetigeSparrate;
        private Infragistics.Win.Misc.UltraLabel lblKapitalbedarf;
        private Infragistics.Win.Misc.UltraGroupBox grpAnpassung;
        private Infragistics.Win.Misc.UltraLabel lblDynamik;
        private Common_UI.Components.Input.CurrencyInput neNoetigeSparrate;
        private Common_UI.Components.Input.CurrencyInput neKapitalbedarf;
        private Common_UI.Components.Input.PercentageInput neDynamisierung;
        private Infragistics.Win.Misc.UltraButton btnTabellen;
        private System.Windows.Forms.RadioButton rbfondsgebunden;
        private System.Windows.Forms.RadioButton rbklassisch;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Steema.TeeChart.TChart chartVersorgungsluecke;
        protected Common_UI.ButtonControls.CalcButton btnGrenzsteuersatzImAlter;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private System.Windows.Forms.RadioButton radioJahr;
        private System.Windows.Forms.RadioButton radioMonat;
        public Common_UI.ButtonControls.PrintButton btnDrucken;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Common_UI.Components.Grids.MainGrid flexTabelle;
        /// <summary>
        /// Multiplier passed to the scenario's table builder: 12 gives monthly rows and 1 gives
        /// yearly rows. It starts at 12, which matches radioMonat being checked in
        /// InitializeComponent.
        /// </summary>
        private int faktor = 12;
        /// <summary>
        /// Rows from the last table fill. fillTabelle clears or replaces it, and btnDrucken_Click
        /// passes this same list to the report, so the report matches the last filled table.
        /// </summary>
        private IListJN<VersorgungsLueckeImAlter> listVersorgungsLueckeImAlter = new ListJN<VersorgungsLueckeImAlter>();

        public Versorgungsluecke()
        {
            InitializeComponent();

            setVisualStyle();
            registerKeyEventHandler(this);
            // The captions come from the enum text provider and replace the fixed texts set in
            // InitializeComponent.
            rbfondsgebunden.Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.FONDSGEBUNDEN).getText();
            rbklassisch.Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.KLASSISCH).getText();

        
        }

		public override void DataUpdated()
		{
            // Any data change reported through the base class leads to a full recompute of the
            // screen.
            fillGUI();
		}


        public void fillGUI()
        {
			// Guard against re-entry. Setting the radio buttons below raises CheckedChanged, and
			// toggleFondsGebunden skips its write-back while updating is true. Without this flag,
			// filling the screen would write the values it just read back into the scenario.
			if (updating)
			{
                return;
			}
            updating = true;

			// The scenario is cached here because the event handlers write into it. A handler that
			// runs before the first fillGUI would find it null.
			szenario =  (BRINONOSzenario) Kunde.getSzenario();

            // The input combines the customer, the old-age pension type and the scenario's growth
            // and product variant. The service built from it supplies the chart data and is passed
            // again to the saving-rate calculation below.
            IInputVersorgungsluecke input = new InputVersorgungsluecke(this.Kunde, Rententyp.ALTER, szenario.getVersorgungsluecke().getDynamisierung(), szenario.getVersorgungsluecke().getProduktVariante());
            VersorgungslueckeService versorgungslueckeService = new VersorgungslueckeService(input);
            IOutputVersorgungsluecke outputVersorgungslueck = versorgungslueckeService.getOutputVersorgungsluecke();


            // The chart tab is hidden only when there is no gap, no coverage and no oversupply. If
            // any one of the three exists, the tab is shown.
            if (!outputVersorgungslueck.isHatAltersversorgungsLuecke() && !outputVersorgungslueck.isHatAltersDeckungBestehendeVersorgung() && !outputVersorgungslueck.isHatAltersUeberversorgungBestehendeVersorgung())
            {
                // The key "uTabLuecke" must match the Key given to ultraTab1 in
                // InitializeComponent, because the tab is looked up by that string.
                this.ultraTabControl1.Tabs["uTabLuecke"].Visible = false;
            }
            else
            {
                this.ultraTabControl1.Tabs["uTabLuecke"].Visible = true;
                // The chart object is replaced on every fill. The three flags tell the factory
                // which of the gap, coverage and oversupply series exist. The legend alignment is
                // set afterwards because it belongs to the new chart.
                chartVersorgungsluecke.Chart = Common_Base.Charting.ChartUtil.ChartFactory.createVersorgungslueckeChart(outputVersorgungslueck.getAltersversorgungsLuecke(), outputVersorgungslueck.getAltersDeckungBestehendeVersorgung(), outputVersorgungslueck.getAltersUeberversorgungBestehendeVersorgung(), true, outputVersorgungslueck.isHatAltersversorgungsLuecke(), outputVersorgungslueck.isHatAltersDeckungBestehendeVersorgung(), outputVersorgungslueck.isHatAltersUeberversorgungBestehendeVersorgung());
                chartVersorgungsluecke.Chart.Legend.Alignment = LegendAlignments.Bottom;
                chartVersorgungsluecke.Refresh();
            }

            // The saving-rate calculator class comes from the application definition, so the
            // concrete type depends on configuration.
            NoetigeSparrateUtil noetigeSparrateUtil = (NoetigeSparrateUtil)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getNoetigeSparrateUtil());

            // The same service instance is passed here, so the saving rate is derived from the
            // same output that the chart shows.
            decimal noetigeSparrate = noetigeSparrateUtil.getNoetigeSparrate(Rententyp.ALTER,
                this.Kunde,
                szenario.getVersorgungsluecke().getDynamisierung(),
                szenario.getVersorgungsluecke().getProduktVariante(),
                versorgungslueckeService);

            // The calculator returns a yearly amount, and the field shows a monthly one. For
            // example, 2400 per year becomes 200 per month before rounding.
            neNoetigeSparrate.Value = MathUtilsJN.roundDefault(noetigeSparrate / 12);
            // Only the key of the returned pair is shown as the capital requirement.
            neKapitalbedarf.Value = noetigeSparrateUtil.getNoetigerKapitalbedarfAltersversorgungsLuecke(Rententyp.ALTER, this.Kunde, szenario.getVersorgungsluecke().getDynamisierung(), szenario.getVersorgungsluecke().getProduktVariante(), versorgungslueckeService).getKey();
            // Writing the stored value back shows the result of validation. For example, after
            // 0.25 was entered, the field shows 0.2.
            neDynamisierung.Value = szenario.getVersorgungsluecke().getDynamisierung();

            ProduktVariante produktVariante = szenario.getVersorgungsluecke().getProduktVariante();
            // Setting Checked raises rbklassisch_CheckedChanged. Because updating is true, that
            // handler neither writes into the scenario nor refills the screen. A variant other
            // than these two leaves both buttons unchecked.
            rbfondsgebunden.Checked = produktVariante == ProduktVariante.FONDSGEBUNDEN;
            rbklassisch.Checked = produktVariante == ProduktVariante.KLASSISCH;

            // The table is filled after the chart and fields. The printed report later uses the
            // list built here.
            fillTabelle(outputVersorgungslueck.getAltersversorgungsLuecke());
            // The validation check runs last, after all fields hold their new values.
            checkValidation();
			updating = false;
        }


        /// <summary> 
        /// Validiert den Control. 
        /// </summary>
        /// <returns>Das Validierungsergebnis.</returns>
        public override ValidationErgebnis validateControl()
        {
            // Returns an empty result every time, so this screen adds no validation rules of its
            // own.
            return new ValidationErgebnis();
        }


        /// <summary>
        /// Runs after the growth field has lost focus and passed validation. It stores the clamped
        /// value and then redraws the screen.
        /// </summary>
        private void neDynamisierung_Validated(object sender, System.EventArgs e)
        {
            decimal dynamik = (decimal)neDynamisierung.Value;

            // Negative growth is silently stored as 0. Values above 20% trigger a message and are
            // stored as 0.2. For example, 0.25 entered becomes 0.2. The fillGUI call afterwards
            // writes the stored value back into the field, so the field shows the clamped number.
            if (dynamik < 0)
            {
                szenario.getVersorgungsluecke().setDynamisierung(0);
            }
            else if (dynamik > 0.2m)
            {
                new CustomMessageBox("Die Dynamisierung der Sparrate darf 20% nicht übersteigen.", "Hinweis").ShowDialog();
                szenario.getVersorgungsluecke().setDynamisierung(0.2m);
            }
            else
            {
                szenario.getVersorgungsluecke().setDynamisierung(dynamik);
            }

            fillGUI();
        }

        /// <summary>
        /// The parameter is only checked for emptiness. The rows themselves come from the
        /// scenario's tables, built with the current faktor.
        /// </summary>
        private void fillTabelle(IListJN<BetragDatum> altersversorgungsLuecke)
        {
            listVersorgungsLueckeImAlter.clear();

            // Rows are built only when both a pension need and a gap exist. Otherwise the list
            // stays cleared, so the report receives an empty list.
            if (Kunde.getSzenario().getRentenbedarf().getRentenbedarfLeistungsPhase().size() > 0 && altersversorgungsLuecke.size() > 0)
            {
                // The order of these five columns must match the order of the values in each row
                // array built in the loop below. "C2" is the currency format with two decimals.
                IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
                columns.add(new GridColumnDescription("Jahr", typeof(int), 44, string.Empty, true, null, false));
                columns.add(new GridColumnDescription("Rentenbedarf", typeof(decimal), 92, "C2", true, null, false));
                columns.add(new GridColumnDescription("Deckung mit bestehender Nettoversorgung", typeof(decimal), 243, "C2", true, null, false));
                columns.add(new GridColumnDescription("bestehende Nettoüberversorgung", typeof(decimal), 263, "C2", true, null, false));
                columns.add(new GridColumnDescription("Versorgungslücke", typeof(decimal), 114, "C2", true, null, false));

                IListJN<object[]> data = new ListJN<object[]>();

                // faktor is 12 for monthly rows and 1 for yearly rows, following the radio choice.
                listVersorgungsLueckeImAlter = Kunde.getSzenario().getTabellen().getTabelleVersorgungsLueckeImAlter(faktor);

                // Each entry becomes one grid row: year, pension need, coverage, oversupply and
                // gap.
                foreach (VersorgungsLueckeImAlter v in listVersorgungsLueckeImAlter)
                {
                    data.add(
                        new object[] {v.getJahr (),
                        v.getRentenbedarf(),
						v.getAltersDeckungBestehendeVersorgung(),
						v.getAltersUeberversorgungBestehendeVersorgung(),
                        v.getAltersVersorgungsluecke() }
                        );
                }

                flexTabelle.setData(columns, data);

            }
            else
            {
                // Clearing the data source empties the grid, so no rows from an earlier fill stay
                // visible.
                flexTabelle.DataSource = null;
            }
        }

        /// <summary>
        /// Only the "klassisch" button is wired. Because the two buttons form one group, switching
        /// to "fondsgebunden" unchecks it and still raises this event.
        /// </summary>
        private void rbklassisch_CheckedChanged(object sender, System.EventArgs e)
        {
            // After a user change, the new variant is written first and the screen is then
            // refilled. During fillGUI both calls do nothing because of the updating flag.
            toggleFondsGebunden();
            fillGUI();
        }


        /// <summary>
        /// Product variant and investment form are always set as a pair: KLASSISCH with KLASSISCH,
        /// FONDSGEBUNDEN with FONDS.
        /// </summary>
        private void toggleFondsGebunden()
        {
			// While fillGUI sets the buttons, nothing is written, so the scenario is not changed
			// by its own display.
			if (!updating)
			{
                // Exactly one checked button decides the variant. Any other combination of states
                // falls through to the classic default.
                if (rbklassisch.Checked && !rbfondsgebunden.Checked) //klassisch
                {
                    szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.KLASSISCH);
                    szenario.getVersorgungsluecke().setAnlageform(Anlageform.KLASSISCH);
					
                }
                else if (!rbklassisch.Checked && rbfondsgebunden.Checked) //fondsgebunden
                {
                    szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.FONDSGEBUNDEN);
                    szenario.getVersorgungsluecke().setAnlageform(Anlageform.FONDS);
                }
                else
                {
                    // If neither button or both buttons are checked, the default is the classic
                    // variant.
                    szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.KLASSISCH);
                    szenario.getVersorgungsluecke().setAnlageform(Anlageform.KLASSISCH);
                }
			}
        }

        private void Versorgungsluecke_Load(object sender, System.EventArgs e)
        {
            // The growth field receives the focus first when the screen loads.
            this.ActiveControl = neDynamisierung;
        }

        private void btnInfoNoetigesKapital_Click(object sender, System.EventArgs e)
        {
           // The key, title and caption are passed to the base class, which opens the info text.
           openInfoBox("InfoDeckungLuecke", "Deckung der Lücke", "Info Versorgungslücke");
        }

        private void btnGrenzsteuersatzImAlter_Click(object sender, EventArgs e)
        {
            // The dialog is modal. The screen is recomputed after it closes because the values
            // entered there can change the results.
            ErfassungGrenzsteuersatzImAlter erfassungGrenzsteuersatzIMAlter = new ErfassungGrenzsteuersatzImAlter();
            // This screen is passed as the owner of the dialog.
            erfassungGrenzsteuersatzIMAlter.ShowDialog(this);
            fillGUI();
        }

		/// <summary>
		/// Only radioMonat is wired. Choosing "pro Jahr" unchecks it, and that change raises this
		/// handler too.
		/// </summary>
		private void radioMonat_CheckedChanged(object sender, EventArgs e)
		{
            // The handler also fires when radioMonat loses its check, so the else branch covers
            // the yearly case.
            if (radioMonat.Checked)
            {
                faktor = 12;
            }
            else
            {
                faktor = 1;
            }
            // The refill rebuilds the table with the new multiplier. The chart and the fields are
            // recomputed as well. The monthly saving-rate field stays monthly because it always
            // divides by 12, whatever faktor is.
            fillGUI();
		}

        private void btnDrucken_Click(object sender, EventArgs e)
        {
            AuswertungDataObjekt auswertungDataObject = new AuswertungDataObjekt();
            // The report looks up its content by this name.
            auswertungDataObject.Name = "VERSORGUNGSLUECKE_ALTER";

            // The report takes the current faktor and the list from the last fill. Both must match
            // the table the adviser sees.
            DokumentenAnsichtDOC documentViewer = new DokumentenAnsichtDOC("Versorgungslücke im Alter", new TXTextGenReportVersorgungssituation(auswertungDataObject, faktor, listVersorgungsLueckeImAlter), true, false);
            // The cover page variant and the chart colour from the user's custom settings are
            // copied into the shared print settings after the viewer is built and before it is
            // shown.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // The document name is built from surname, first name, a fixed title and the
            // calculation date, joined with underscores.
            documentViewer.DocumentName = this.Kunde.getInteressent().getName() +
                "_" + this.Kunde.getInteressent().getVorname() +
                "_Versorgungslücke im Alter_" +
                AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            // The viewer is modal, with this screen as its owner.
            documentViewer.ShowDialog(this);
        }

        protected override void Dispose(bool disposing)
        {
            // Components created by the designer container are disposed only on an explicit
            // Dispose call, not on finalization.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The Validated handler is detached on dispose so this control no longer reacts to the
            // input.
            if (disposing)
            {
                this.neDynamisierung.Validated -= new System.EventHandler(this.neDynamisierung_Validated);
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout. The chart page is keyed "uTabLuecke". The table page holds the print
        /// button, the month/year radios and the grid. The two group boxes hold the result fields
        /// and the adjustment inputs. It also connects the event handlers used above. The initial
        /// Checked states of radioMonat and rbklassisch must agree with faktor starting at 12 and
        /// with the classic default in toggleFondsGebunden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chartVersorgungsluecke = new Steema.TeeChart.TChart();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.radioJahr = new System.Windows.Forms.RadioButton();
            this.radioMonat = new System.Windows.Forms.RadioButton();
            this.grpDeckung = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnGrenzsteuersatzImAlter = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoNoetigesKapital = new Common_UI.ButtonControls.InfoButton();
            this.neKapitalbedarf = new Common_UI.Components.Input.CurrencyInput();
            this.neNoetigeSparrate = new Common_UI.Components.Input.CurrencyInput();
            this.lblnoetigeSparrate = new Infragistics.Win.Misc.UltraLabel();
            this.lblKapitalbedarf = new Infragistics.Win.Misc.UltraLabel();
            this.grpAnpassung = new Infragistics.Win.Misc.UltraGroupBox();
            this.rbfondsgebunden = new System.Windows.Forms.RadioButton();
            this.rbklassisch = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neDynamisierung = new Common_UI.Components.Input.PercentageInput();
            this.lblDynamik = new Infragistics.Win.Misc.UltraLabel();
            this.btnTabellen = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.flexTabelle = new Common_UI.Components.Grids.MainGrid();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.grpDeckung.SuspendLayout();
            this.grpAnpassung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.flexTabelle)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.chartVersorgungsluecke);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(788, 427);
            // 
            // chartVersorgungsluecke
            // 
            this.chartVersorgungsluecke.Aspect.ElevationFloat = 345D;
            this.chartVersorgungsluecke.Aspect.RotationFloat = 345D;
            this.chartVersorgungsluecke.Axes.Bottom.Automatic = true;
            this.chartVersorgungsluecke.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Depth.Automatic = true;
            this.chartVersorgungsluecke.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Depth.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.DepthTop.Automatic = true;
            this.chartVersorgungsluecke.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Left.Automatic = true;
            this.chartVersorgungsluecke.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Left.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Right.Automatic = true;
            this.chartVersorgungsluecke.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Right.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Top.Automatic = true;
            this.chartVersorgungsluecke.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Top.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.BackColor = System.Drawing.Color.Transparent;
            this.chartVersorgungsluecke.Header.Lines = new string[] {
        "TeeChart"};
            this.chartVersorgungsluecke.Legend.Shadow.Visible = true;
            this.chartVersorgungsluecke.Legend.Title.Font.Bold = true;
            this.chartVersorgungsluecke.Legend.Title.Pen.Visible = false;
            this.chartVersorgungsluecke.Location = new System.Drawing.Point(5, 11);
            this.chartVersorgungsluecke.Name = "chartVersorgungsluecke";
            this.chartVersorgungsluecke.Panel.Brush.Color = System.Drawing.Color.FromArgb(0, 255, 255, 255);
            this.chartVersorgungsluecke.Size = new System.Drawing.Size(765, 407);
            this.chartVersorgungsluecke.TabIndex = 0;
            this.chartVersorgungsluecke.TabStop = false;
            this.chartVersorgungsluecke.Walls.Back.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Bottom.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Left.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Right.AutoHide = false;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.flexTabelle);
            this.ultraTabPageControl2.Controls.Add(this.btnDrucken);
            this.ultraTabPageControl2.Controls.Add(this.panel1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(788, 427);
            // 
            // btnDrucken
            // 
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(686, 0);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(95, 25);
            this.btnDrucken.TabIndex = 38;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.radioJahr);
            this.panel1.ClientArea.Controls.Add(this.radioMonat);
            this.panel1.Location = new System.Drawing.Point(3, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(170, 25);
            this.panel1.TabIndex = 5;
            // 
            // radioJahr
            // 
            this.radioJahr.AutoSize = true;
            this.radioJahr.Location = new System.Drawing.Point(97, 3);
            this.radioJahr.Name = "radioJahr";
            this.radioJahr.Size = new System.Drawing.Size(63, 17);
            this.radioJahr.TabIndex = 1;
            this.radioJahr.Text = "pro Jahr";
            // 
            // radioMonat
            // 
            this.radioMonat.AutoSize = true;
            this.radioMonat.Checked = true;
            this.radioMonat.Location = new System.Drawing.Point(12, 3);
            this.radioMonat.Name = "radioMonat";
            this.radioMonat.Size = new System.Drawing.Size(73, 17);
            this.radioMonat.TabIndex = 0;
            this.radioMonat.TabStop = true;
            this.radioMonat.Text = "pro Monat";
            this.radioMonat.CheckedChanged += new System.EventHandler(this.radioMonat_CheckedChanged);
            // 
            // grpDeckung
            // 
            this.grpDeckung.Controls.Add(this.btnGrenzsteuersatzImAlter);
            this.grpDeckung.Controls.Add(this.btnInfoNoetigesKapital);
            this.grpDeckung.Controls.Add(this.neKapitalbedarf);
            this.grpDeckung.Controls.Add(this.neNoetigeSparrate);
            this.grpDeckung.Controls.Add(this.lblnoetigeSparrate);
            this.grpDeckung.Controls.Add(this.lblKapitalbedarf);
            this.grpDeckung.Location = new System.Drawing.Point(18, 14);
            this.grpDeckung.Name = "grpDeckung";
            this.grpDeckung.Size = new System.Drawing.Size(408, 80);
            this.grpDeckung.TabIndex = 0;
            this.grpDeckung.TabStop = false;
            this.grpDeckung.Text = "Deckung der Lücke mit privater Rentenversicherung";
            // 
            // btnGrenzsteuersatzImAlter
            // 
            this.btnGrenzsteuersatzImAlter.BackColor = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzImAlter.ForeColor = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzImAlter.Location = new System.Drawing.Point(226, 19);
            this.btnGrenzsteuersatzImAlter.Name = "btnGrenzsteuersatzImAlter";
            this.btnGrenzsteuersatzImAlter.Size = new System.Drawing.Size(22, 22);
            this.btnGrenzsteuersatzImAlter.TabIndex = 285;
            this.btnGrenzsteuersatzImAlter.TabStop = false;
            this.btnGrenzsteuersatzImAlter.Tag = "calcButton";
            this.btnGrenzsteuersatzImAlter.Click += new System.EventHandler(this.btnGrenzsteuersatzImAlter_Click);
            // 
            // btnInfoNoetigesKapital
            // 
            this.btnInfoNoetigesKapital.BackColor = System.Drawing.Color.Red;
            this.btnInfoNoetigesKapital.ForeColor = System.Drawing.Color.Red;
            this.btnInfoNoetigesKapital.Location = new System.Drawing.Point(249, 19);
            this.btnInfoNoetigesKapital.Name = "btnInfoNoetigesKapital";
            this.btnInfoNoetigesKapital.Size = new System.Drawing.Size(22, 22);
            this.btnInfoNoetigesKapital.TabIndex = 284;
            this.btnInfoNoetigesKapital.TabStop = false;
            this.btnInfoNoetigesKapital.Tag = "infoButton";
            this.btnInfoNoetigesKapital.Click += new System.EventHandler(this.btnInfoNoetigesKapital_Click);
            // 
            // neKapitalbedarf
            // 
            this.neKapitalbedarf.Location = new System.Drawing.Point(274, 19);
            this.neKapitalbedarf.Name = "neKapitalbedarf";
            this.neKapitalbedarf.ReadOnly = true;
            this.neKapitalbedarf.Size = new System.Drawing.Size(115, 22);
            this.neKapitalbedarf.TabIndex = 4;
            this.neKapitalbedarf.TabStop = false;
            this.neKapitalbedarf.Tag = null;
            // 
            // neNoetigeSparrate
            // 
            this.neNoetigeSparrate.Location = new System.Drawing.Point(275, 48);
            this.neNoetigeSparrate.Name = "neNoetigeSparrate";
            this.neNoetigeSparrate.ReadOnly = true;
            this.neNoetigeSparrate.Size = new System.Drawing.Size(115, 22);
            this.neNoetigeSparrate.TabIndex = 5;
            this.neNoetigeSparrate.TabStop = false;
            this.neNoetigeSparrate.Tag = null;
            // 
            // lblnoetigeSparrate
            // 
            this.lblnoetigeSparrate.Location = new System.Drawing.Point(6, 48);
            this.lblnoetigeSparrate.Name = "lblnoetigeSparrate";
            this.lblnoetigeSparrate.Size = new System.Drawing.Size(157, 22);
            this.lblnoetigeSparrate.TabIndex = 2;
            this.lblnoetigeSparrate.Text = "nötige monatliche Sparrate";
            // 
            // lblKapitalbedarf
            // 
            this.lblKapitalbedarf.Location = new System.Drawing.Point(6, 19);
            this.lblKapitalbedarf.Name = "lblKapitalbedarf";
            this.lblKapitalbedarf.Size = new System.Drawing.Size(219, 22);
            this.lblKapitalbedarf.TabIndex = 1;
            this.lblKapitalbedarf.Text = "nötiger Kapitalbedarf zu Rentenbeginn";
            // 
            // grpAnpassung
            // 
            this.grpAnpassung.Controls.Add(this.rbfondsgebunden);
            this.grpAnpassung.Controls.Add(this.rbklassisch);
            this.grpAnpassung.Controls.Add(this.label1);
            this.grpAnpassung.Controls.Add(this.neDynamisierung);
            this.grpAnpassung.Controls.Add(this.lblDynamik);
            this.grpAnpassung.Location = new System.Drawing.Point(432, 14);
            this.grpAnpassung.Name = "grpAnpassung";
            this.grpAnpassung.Size = new System.Drawing.Size(376, 80);
            this.grpAnpassung.TabIndex = 1;
            this.grpAnpassung.TabStop = false;
            this.grpAnpassung.Text = "Zu hohe nötige Sparrate?";
            // 
            // rbfondsgebunden
            // 
            this.rbfondsgebunden.AutoSize = true;
            this.rbfondsgebunden.Location = new System.Drawing.Point(258, 50);
            this.rbfondsgebunden.Name = "rbfondsgebunden";
            this.rbfondsgebunden.Size = new System.Drawing.Size(99, 17);
            this.rbfondsgebunden.TabIndex = 4;
            this.rbfondsgebunden.TabStop = true;
            this.rbfondsgebunden.Text = "fondsgebunden";
            // 
            // rbklassisch
            // 
            this.rbklassisch.AutoSize = true;
            this.rbklassisch.Checked = true;
            this.rbklassisch.Location = new System.Drawing.Point(174, 50);
            this.rbklassisch.Name = "rbklassisch";
            this.rbklassisch.Size = new System.Drawing.Size(68, 17);
            this.rbklassisch.TabIndex = 3;
            this.rbklassisch.TabStop = true;
            this.rbklassisch.Text = "klassisch";
            this.rbklassisch.CheckedChanged += new System.EventHandler(this.rbklassisch_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 50);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(92, 19);
            this.label1.TabIndex = 7;
            this.label1.Text = "Produktvariante";
            // 
            // neDynamisierung
            // 
            this.neDynamisierung.Location = new System.Drawing.Point(174, 19);
            this.neDynamisierung.Name = "neDynamisierung";
            this.neDynamisierung.Size = new System.Drawing.Size(99, 22);
            this.neDynamisierung.TabIndex = 2;
            this.neDynamisierung.Tag = null;
            this.neDynamisierung.Validated += new System.EventHandler(this.neDynamisierung_Validated);
            // 
            // lblDynamik
            // 
            this.lblDynamik.Location = new System.Drawing.Point(6, 19);
            this.lblDynamik.Name = "lblDynamik";
            this.lblDynamik.Size = new System.Drawing.Size(162, 22);
            this.lblDynamik.TabIndex = 3;
            this.lblDynamik.Text = "Dynamisierung der Sparrate";
            // 
            // btnTabellen
            // 
            this.btnTabellen.BackColor = System.Drawing.SystemColors.Window;
            this.btnTabellen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnTabellen.Location = new System.Drawing.Point(110, 0);
            this.btnTabellen.Name = "btnTabellen";
            this.btnTabellen.Size = new System.Drawing.Size(104, 34);
            this.btnTabellen.TabIndex = 30;
            this.btnTabellen.Text = "Tabellen";
            this.btnTabellen.Visible = false;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(16, 97);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(792, 453);
            this.ultraTabControl1.TabIndex = 6;
            ultraTab1.Key = "uTabLuecke";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Versorgungslücke pro Monat";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Tabelle";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(788, 427);
            // 
            // flexTabelle
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flexTabelle.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.flexTabelle.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flexTabelle.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexTabelle.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexTabelle.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.flexTabelle.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexTabelle.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexTabelle.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.flexTabelle.DisplayLayout.MaxColScrollRegions = 1;
            this.flexTabelle.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexTabelle.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexTabelle.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.flexTabelle.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.flexTabelle.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.flexTabelle.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.flexTabelle.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.flexTabelle.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.flexTabelle.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flexTabelle.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.flexTabelle.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.flexTabelle.DisplayLayout.Override.CellAppearance = appearance11;
            this.flexTabelle.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flexTabelle.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.flexTabelle.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.flexTabelle.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.flexTabelle.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flexTabelle.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flexTabelle.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.flexTabelle.DisplayLayout.Override.RowAppearance = appearance16;
            this.flexTabelle.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flexTabelle.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexTabelle.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexTabelle.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flexTabelle.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.flexTabelle.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flexTabelle.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flexTabelle.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.flexTabelle.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.flexTabelle.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.flexTabelle.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.flexTabelle.Location = new System.Drawing.Point(3, 26);
            this.flexTabelle.Name = "flexTabelle";
            this.flexTabelle.ShowContextMenuExportToExcel = false;
            this.flexTabelle.ShowContextMenuExportToPdf = false;
            this.flexTabelle.Size = new System.Drawing.Size(781, 392);
            this.flexTabelle.TabIndex = 39;
            this.flexTabelle.Text = "mainGrid1";
            this.flexTabelle.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.flexTabelle.UseOwnExport = false;
            // 
            // Versorgungsluecke
            // 
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.grpAnpassung);
            this.Controls.Add(this.grpDeckung);
            this.Name = "Versorgungsluecke";
            this.Size = new System.Drawing.Size(818, 611);
            this.Load += new System.EventHandler(this.Versorgungsluecke_Load);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.grpDeckung.ResumeLayout(false);
            this.grpAnpassung.ResumeLayout(false);
            this.grpAnpassung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.flexTabelle)).EndInit();
            this.ResumeLayout(false);

        }
	}
}
