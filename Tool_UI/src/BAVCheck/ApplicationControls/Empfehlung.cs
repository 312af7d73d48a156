/*
 * Shows the recommendation screen for a BAV scenario: two read-only tax rates, a comparison mode,
 * a table and a 3D chart of the implemented pension products, and buttons that open entry dialogs.
 * DataUpdated is the entry point. It calls fillGUI, which loads the scenario from Kunde into the
 * szenario field and shows either a hint group or the full screen, and then it calls
 * checkValidation. The updating flag and the cached szenario are shared by all methods. The button
 * handlers open modal dialogs and then rebuild the screen through DataUpdated or fillGUI, so they
 * rely on a fill having run before.
 */
using System;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Common_Base.Config;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using Common_Base.Types.Charting.Interfaces;
using Common_Base.Application;
using Common_Base.Enums;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Common_UI.ButtonControls;
using Common_UI.CustomControls.VorsorgeProdukte;

namespace Tool_UI.BAVCheck.ApplicationControls
{
	/// <summary>
	/// Summary description for Empfehlung.
	/// </summary>
	public class Empfehlung : UIBasis
	{
		#region Felder
		/// <summary>
		/// Set for the whole of a fillGUI run. The tax-rate calculator button also checks it and
		/// ignores clicks made during a refill.
		/// </summary>
		protected bool updating;
		/// <summary>
		/// Stays null until the first fillGUI. The product analysis, contribution, payout,
		/// comparison-info and combo handlers all read it directly.
		/// </summary>
		protected BAVCheckSzenario szenario;
		protected UltraGroupBox grpBerechnungsvorgaben;
		protected UltraGroupBox grpDetailanalyse;
		private UltraLabel label1;
		private UltraLabel label6;
		private UltraLabel label4;
		/// <summary>
		/// Read-only display with mask nnn.nn% and a maximum of 100, written only by
		/// setGroupBoxBerechnungsVorgaben.
		/// </summary>
		private Common_UI.Components.Input.PercentageInput neGrenzsteuersatzLeistungsphase;
		private Common_UI.Components.Input.PercentageInput neGrenzsteuersatzAnsparphase;
		protected CalcButton btnRechnerSteuersatzLeistungsphase;
		protected InfoButton btnInfoGrenzsteuersatzLeistungsphase;
		protected UltraGroupBox grpInfoKeinProduktAusgewaehlt;

		private UltraLabel lblHinweisKeinProduktAusgewaehlt;
		protected CalcButton btnRenteKapitalErfassen;
		protected InfoButton btnInfoProduktauswahl;
		/// <summary>
		/// Bound to bindingProduktauswahl. Its ValueChanged event is wired to
		/// cbProduktauswahl_SelectedIndexChanged, whatever the handler's name suggests.
		/// </summary>
		protected UltraComboEditor cbProduktauswahl;
		private UltraLabel label3;
		protected UltraGroupBox grpProduktauswahl;
		/// <summary>
		/// Receives the product list, the comparison mode and the controller from fillGUI. Dispose
		/// also disposes it explicitly.
		/// </summary>
		protected TabelleRentenleistungen tabelleRentenleistungen1;
		protected CalcButton calcInflation;
		/// <summary>
		/// Legend with red, yellow and green boxes. Its images are loaded in fillGUI, not in the
		/// designer code.
		/// </summary>
		protected UltraPanel pnlAnlageLegende;
		protected UltraLabel Label16;
		protected UltraLabel Label15;
		protected UltraLabel Label14;
		protected UltraPictureBox pcbGeeignet;
		protected UltraPictureBox pcbBedingtGeeignet;
		protected UltraPictureBox pcbUngeeignet;
		public CalcButton btnBeitragsErfassung;
		public Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite cylinderColumnChart3DNettoRendite1;
		protected DetailButton btnProduktanalyse;
		/// <summary>
		/// Holds the KeyValuePairJN&lt;Enum, string&gt; pairs that the constructor copies in. It is
		/// empty until then.
		/// </summary>
		private System.Windows.Forms.BindingSource bindingProduktauswahl;
		public UltraLabel label9;
		#endregion
		#region Konstruktor, Destruktor
		/// <summary>
		/// Konstruktor
		/// </summary>
		public Empfehlung()
			: base()
		{
			// The controls are created before the context check below, so the designer can still
			// show the layout when that check returns early.
			InitializeComponent();

      // Without an application context, for example in the designer, the constructor stops here.
      // Styles, key handlers and the combo box entries are then never set up.
      if(AppContextProvider.getApplicationContext() == null)  return;

			this.setVisualStyle();
            this.registerKeyEventHandler(this);

		  //Combobox initialisieren
      //Übergebene Liste kann nicht verändert werden
		  foreach (KeyValuePairJN<Enum, string> kvp in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
		  {
        // The list from the provider is read-only, so its pairs are copied one by one into the
        // binding source. The combo box shows Value and stores Key, which is the
        // Produktvergleichsauswahl enum.
        bindingProduktauswahl.Add(kvp);
		  }
		}

		#endregion
		#region DataUpdated

		/// <summary>
		/// Die View aktualisiert ihr Erscheinungsbild, als Grundlage der zentrale Datencontainer.
		/// </summary>
		public override void DataUpdated()
		{
			// DataUpdated can arrive after the control has been disposed. In that case nothing is
			// touched.
			if (IsDisposed)
				return;
			// fillGUI runs first so that checkValidation sees the controls already holding the new
			// values.
			fillGUI();
            checkValidation();
		}

		#endregion
		#region fill GUI
		/// <summary>
		/// Füllt die GUI
		/// </summary>
		protected virtual void fillGUI()
		{
			// The updating flag blocks re-entry: setting cbProduktauswahl.Value below raises
			// ValueChanged, whose handler calls DataUpdated and so this method again. While the
			// flag is set, that nested call returns at once instead of rebuilding the screen a
			// second time.
			if (updating || IsDisposed)
				return;

			// Reset only at the end of this method. Any DataUpdated triggered in between stops at
			// the guard above, but it still runs checkValidation.
			updating = true;

			// The event handlers read szenario, so they depend on this method having run at least
			// once.
			szenario = (BAVCheckSzenario)this.Kunde.getSzenario();

			//Wenn kein Produkt ausgewählt wurde dann die Ausgewählt grp anzeigen
			if (szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList().size() <= 0)
			{
				// In this branch only the hint group is visible. The rate fields, table and chart
				// keep whatever they showed before.
				grpInfoKeinProduktAusgewaehlt.Visible = true;
				grpBerechnungsvorgaben.Visible = false;
				grpDetailanalyse.Visible = false;
				grpProduktauswahl.Visible = false;
			}
			//Wenn Produkte  ausgewählt wurde dann die Produkte anzeigen
			else
			{
				// This assignment fires cbProduktauswahl_SelectedIndexChanged. It must stay inside
				// the updating block so the handler's DataUpdated call returns early.
				cbProduktauswahl.Value = szenario.getProduktauswahl();

				grpInfoKeinProduktAusgewaehlt.Visible = false;
				grpBerechnungsvorgaben.Visible = true;
				grpDetailanalyse.Visible = true;
				grpProduktauswahl.Visible = true;
				// The rates are recalculated from the customer on every fill, not cached.
				setGroupBoxBerechnungsVorgaben();

        // The suitability legend only makes sense once every question about investment wishes has
        // been answered. Until then the panel stays hidden.
        if (szenario.getAnlagewuensche().isAlleFragenBeantwortet())
        {
          // The images are reloaded from resources on each fill in which all questions are
          // answered.
          pcbUngeeignet.Image = ResourceHelper.getResourceImage("KastenRot.png");
          pcbBedingtGeeignet.Image = ResourceHelper.getResourceImage("KastenGelb.png");
          pcbGeeignet.Image = ResourceHelper.getResourceImage("KastenGruen.png");
          pnlAnlageLegende.Visible = true;
        }
        else
        {
          pnlAnlageLegende.Visible = false;
        }


				// TabelleRentenleistungen
				tabelleRentenleistungen1.setData(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList(), szenario.getProduktauswahl(), false, this.baseController);
        // Whether this button is shown comes from the UI settings, not from the scenario.
        btnRenteKapitalErfassen.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();

				// Runs last, on the same product list and comparison mode that the table received
				// above.
				setGroupProduktauswahl();
			}
			// If the method returns early, this line is never reached; it only runs after a full
			// fill.
			updating = false;
		}
		#endregion
		#region setGroup....

		/// <summary>
		/// Writes the savings-phase and retirement-phase marginal tax rates into the two read-only
		/// percentage fields. Called from fillGUI only when products exist.
		/// </summary>
		protected void setGroupBoxBerechnungsVorgaben()
		{
			if (IsDisposed)
				return;
			// Both rates are calculated from the customer data each time and shown read-only. The
			// retirement rate is passed null as its second argument.
			neGrenzsteuersatzAnsparphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
			neGrenzsteuersatzLeistungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(Kunde, null);
		}

    /// <summary>
    /// Rebuilds the net-return chart from the implemented pension products in the current
    /// comparison mode. It needs szenario set by fillGUI, and derived controls can override it.
    /// </summary>
    protected virtual void setGroupProduktauswahl()
    {
      if (IsDisposed)
        return;
      // The products are copied into a list of the chart's item interface, because the chart takes
      // that type and not the product list itself.
      IListJN<IChartNettoRenditeAuswahlItem> data = new ListJN<IChartNettoRenditeAuswahlItem>();
      // One chart item per product. For example, three implemented products give three columns.
      foreach (VersorgungswegRente vw in szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
      {
        data.add(vw);
      }
      cylinderColumnChart3DNettoRendite1.setData(data, false ,szenario.getProduktauswahl());
      // setData only hands over the items; the chart is drawn by setChart, so setChart must come
      // after it.
      cylinderColumnChart3DNettoRendite1.setChart();
    }
		#endregion

		#region Event Handler

		/// <summary>
		/// Opens the detail analysis modally with the pension products and an empty capital-product
		/// list, then disposes it. The screen is not refreshed afterwards.
		/// </summary>
		private void btnProduktanalyse_Click(object sender, EventArgs e)
		{
			Common_UI.ApplicationFrames.DetailAnalyseRentenprodukte DetailAnalyseRentenprodukte = new Common_UI.ApplicationFrames.DetailAnalyseRentenprodukte(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList(), new ListJN<VersorgungswegKapital>());
			DetailAnalyseRentenprodukte.ShowDialog(this);
			DetailAnalyseRentenprodukte.Dispose();
		}



		private void btnRechnerSteuersatzLeistungsphase_Click(object sender, EventArgs e)
		{
			// This does nothing while the screen is being refilled or when no customer is set.
			if (updating || this.Kunde == null)
				return;
			// Shown without an owner. Whatever the dialog changes is picked up by the fillGUI call
			// after it closes.
			Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzImAlter form = new Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzImAlter();
			form.ShowDialog();

			//da der Grensteuersatz ein gesetzt wird muss die Maske neu Aufgebaut werden das es ein neues Produktangebot ergibt
			this.fillGUI();

		}

        /// <summary>
        /// First lets the user pick a product, then opens the entry mask that matches that
        /// product's runtime type. After any mask closes it marks five products dirty and
        /// refreshes.
        /// </summary>
        protected virtual void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {

            Common_UI.ApplicationFrames.Beitragserfassung bStartFrm = new Common_UI.ApplicationFrames.Beitragserfassung(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList());
            System.Windows.Forms.DialogResult dr = bStartFrm.ShowDialog(this);
            bStartFrm.Dispose();

            // On cancel nothing is marked dirty and the screen is not refreshed.
            if (dr != System.Windows.Forms.DialogResult.OK)
                return;

            // The type checks run in order: Riester, then the five BAV types that share
            // ErfassungBAV, then Basisrente. Any other type goes to the private-pension mask.
            if (bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
            {
                Common_UI.ApplicationFrames.ErfassungRiester riesterMask = new Common_UI.ApplicationFrames.ErfassungRiester((VersorgungsWegRiester)bStartFrm.getVersorgungswegGewaehlt());
                riesterMask.ShowDialog(this);
            }
            else if (bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegBetrieblicheAltersVorsorge ||
                bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegBAVUnterstuetzungskasse ||
                bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionskasse ||
                bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionsfonds ||
                bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegBAVDirektzusage)
            {
                Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBAV bavMask = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBAV(bStartFrm.getVersorgungswegGewaehlt(), true, true);
                bavMask.ShowDialog(this);
            }
            else if (bStartFrm.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente bRenteMask = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente(bStartFrm.getVersorgungswegGewaehlt(), true, true, true, true, true, true, "InfoKuerzungsbetrag");
                bRenteMask.ShowDialog(this);
            }
            else
            {
                // Fallback for every type not matched above, for example the classic pension.
                Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungPrivateRente privRenteMask = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungPrivateRente(bStartFrm.getVersorgungswegGewaehlt(), true, true, true);
                privRenteMask.ShowDialog(this);

            }
            // Contributions are entered for one product, but all five of these products are marked
            // dirty. DataUpdated below then recalculates and shows all of them, not just the
            // edited one.
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().setDirty(true);
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().setDirty(true);
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().setDirty(true);
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().setDirty(true);
            szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().setDirty(true);
            // This refreshes the table, chart and validation after the dialogs above have changed
            // scenario data.
            this.DataUpdated();

        }

        private void btnInfoGrenzsteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoGrenzsteuersatzRentenphaseAlter", "Steuersatz Rentenphase", "Info");
        }

        /// <summary>
        /// Uses the same product picker with a changed title, then opens the default-values entry
        /// for the chosen product.
        /// </summary>
        private void btnRenteKapitalErfassen_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.Beitragserfassung bStartFrm = new Common_UI.ApplicationFrames.Beitragserfassung(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList());
            bStartFrm.lblTitel.Text = "Erfassung Ablaufleistung/Rente";
            System.Windows.Forms.DialogResult dr = bStartFrm.ShowDialog(this);
            bStartFrm.Dispose();

            // On cancel the second dialog is never opened and the screen stays as it is.
            if (dr != System.Windows.Forms.DialogResult.OK)
                return;

            Common_UI.ApplicationFrames.ErfassungVorgabewerte vForm = new Common_UI.ApplicationFrames.ErfassungVorgabewerte(bStartFrm.getVersorgungswegGewaehlt(), true, true);

            vForm.ShowDialog(this);

            // The payout values may have changed, so the screen is refreshed after the second
            // dialog.
            DataUpdated();
        }

        /// <summary>
        /// Shows one of two help texts, chosen by the comparison mode stored in the scenario.
        /// </summary>
        private void btnInfoProduktauswahl_Click(object sender, EventArgs e)
        {
            // The info text follows the current comparison mode: efficiency for Rendite, return
            // after tax for every other value.
            if (szenario.getProduktauswahl() == Produktvergleichsauswahl.Rendite)
                this.openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
            else
                this.openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
        }

        /// <summary>
        /// Stores the chosen comparison mode in the scenario and refreshes. When fillGUI itself
        /// sets the value, it writes back the mode the scenario already holds, and only
        /// checkValidation takes effect.
        /// </summary>
        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value can be null, for example while the binding source is empty. The cast to the
            // enum would then fail, so the scenario is only updated with a real selection.
            if (cbProduktauswahl.Value != null)
            {
                szenario.setProduktauswahl((Produktvergleichsauswahl)cbProduktauswahl.Value);
                DataUpdated();
            }
        }

        /// <summary>
        /// Opens the inflation entry modally without an owner. Nothing on this screen is refreshed
        /// afterwards.
        /// </summary>
        private void calcInflation_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.ErfassungInflation form = new Common_UI.ApplicationFrames.ErfassungInflation();
            form.ShowDialog();
        }
        #endregion //Event Handler


        /// <summary>
        /// Required designer variable.
        /// </summary>
        protected System.ComponentModel.IContainer components = null;

        #region Dispose
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Managed resources are released only on an explicit Dispose, not when called from a
            // finalizer.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
                // The table is disposed here explicitly, alongside the designer components
                // container.
                tabelleRentenleistungen1.Dispose();
            }
            // The base class is disposed last, after the child resources of this control.
            base.Dispose(disposing);
        }
        #endregion //Dispose
        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
          this.components = new System.ComponentModel.Container();
          Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement16 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
          this.grpBerechnungsvorgaben = new Infragistics.Win.Misc.UltraGroupBox();
          this.calcInflation = new Common_UI.ButtonControls.CalcButton();
          this.label3 = new Infragistics.Win.Misc.UltraLabel();
          this.btnInfoProduktauswahl = new Common_UI.ButtonControls.InfoButton();
          this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
          this.bindingProduktauswahl = new System.Windows.Forms.BindingSource(this.components);
          this.btnInfoGrenzsteuersatzLeistungsphase = new Common_UI.ButtonControls.InfoButton();
          this.btnRechnerSteuersatzLeistungsphase = new Common_UI.ButtonControls.CalcButton();
          this.neGrenzsteuersatzLeistungsphase = new Common_UI.Components.Input.PercentageInput();
          this.neGrenzsteuersatzAnsparphase = new Common_UI.Components.Input.PercentageInput();
          this.label6 = new Infragistics.Win.Misc.UltraLabel();
          this.label4 = new Infragistics.Win.Misc.UltraLabel();
          this.grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
          this.cylinderColumnChart3DNettoRendite1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
          this.pnlAnlageLegende = new Infragistics.Win.Misc.UltraPanel();
          this.label9 = new Infragistics.Win.Misc.UltraLabel();
          this.Label16 = new Infragistics.Win.Misc.UltraLabel();
          this.Label15 = new Infragistics.Win.Misc.UltraLabel();
          this.Label14 = new Infragistics.Win.Misc.UltraLabel();
          this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
          this.pcbBedingtGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
          this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
          this.btnRenteKapitalErfassen = new Common_UI.ButtonControls.CalcButton();
          this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
          this.tabelleRentenleistungen1 = new Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen();
          this.grpDetailanalyse = new Infragistics.Win.Misc.UltraGroupBox();
          this.btnProduktanalyse = new Common_UI.ButtonControls.DetailButton();
          this.label1 = new Infragistics.Win.Misc.UltraLabel();
          this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
          this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
          this.grpBerechnungsvorgaben.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).BeginInit();
          this.grpProduktauswahl.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
          this.pnlAnlageLegende.SuspendLayout();
          this.grpDetailanalyse.SuspendLayout();
          this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
          this.SuspendLayout();
          // 
          // grpBerechnungsvorgaben
          // 
          this.grpBerechnungsvorgaben.Controls.Add(this.calcInflation);
          this.grpBerechnungsvorgaben.Controls.Add(this.label3);
          this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoProduktauswahl);
          this.grpBerechnungsvorgaben.Controls.Add(this.cbProduktauswahl);
          this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoGrenzsteuersatzLeistungsphase);
          this.grpBerechnungsvorgaben.Controls.Add(this.btnRechnerSteuersatzLeistungsphase);
          this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzLeistungsphase);
          this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzAnsparphase);
          this.grpBerechnungsvorgaben.Controls.Add(this.label6);
          this.grpBerechnungsvorgaben.Controls.Add(this.label4);
          this.grpBerechnungsvorgaben.Location = new System.Drawing.Point(11, 6);
          this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
          this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(790, 74);
          this.grpBerechnungsvorgaben.TabIndex = 0;
          this.grpBerechnungsvorgaben.TabStop = false;
          this.grpBerechnungsvorgaben.Text = "Berechnungsvorgaben";
          // 
          // calcInflation
          // 
          this.calcInflation.BackColor = System.Drawing.Color.Blue;
          this.calcInflation.ForeColor = System.Drawing.Color.Blue;
          this.calcInflation.Location = new System.Drawing.Point(195, 44);
          this.calcInflation.Name = "calcInflation";
          this.calcInflation.Size = new System.Drawing.Size(22, 22);
          this.calcInflation.TabIndex = 310;
          this.calcInflation.TabStop = false;
          this.calcInflation.Tag = "calcButton";
          this.calcInflation.Click += new System.EventHandler(this.calcInflation_Click);
          // 
          // label3
          // 
          this.label3.Location = new System.Drawing.Point(17, 44);
          this.label3.Name = "label3";
          this.label3.Size = new System.Drawing.Size(144, 23);
          this.label3.TabIndex = 292;
          this.label3.Text = "Produktvergleich mittels";
          // 
          // btnInfoProduktauswahl
          // 
          this.btnInfoProduktauswahl.BackColor = System.Drawing.Color.Red;
          this.btnInfoProduktauswahl.ForeColor = System.Drawing.Color.Red;
          this.btnInfoProduktauswahl.Location = new System.Drawing.Point(167, 44);
          this.btnInfoProduktauswahl.Name = "btnInfoProduktauswahl";
          this.btnInfoProduktauswahl.Size = new System.Drawing.Size(22, 22);
          this.btnInfoProduktauswahl.TabIndex = 107;
          this.btnInfoProduktauswahl.TabStop = false;
          this.btnInfoProduktauswahl.Tag = "infoButton";
          this.btnInfoProduktauswahl.Click += new System.EventHandler(this.btnInfoProduktauswahl_Click);
          // 
          // cbProduktauswahl
          // 
          this.cbProduktauswahl.DataSource = this.bindingProduktauswahl;
          this.cbProduktauswahl.DisplayMember = "Value";
          this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
          this.cbProduktauswahl.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
          this.cbProduktauswahl.Location = new System.Drawing.Point(223, 44);
          this.cbProduktauswahl.Name = "cbProduktauswahl";
          this.cbProduktauswahl.Size = new System.Drawing.Size(160, 23);
          this.cbProduktauswahl.TabIndex = 106;
          this.cbProduktauswahl.ValueMember = "Key";
          this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
          // 
          // bindingProduktauswahl
          // 
          this.bindingProduktauswahl.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
          // 
          // btnInfoGrenzsteuersatzLeistungsphase
          // 
          this.btnInfoGrenzsteuersatzLeistungsphase.BackColor = System.Drawing.Color.Red;
          this.btnInfoGrenzsteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Red;
          this.btnInfoGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(635, 17);
          this.btnInfoGrenzsteuersatzLeistungsphase.Name = "btnInfoGrenzsteuersatzLeistungsphase";
          this.btnInfoGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
          this.btnInfoGrenzsteuersatzLeistungsphase.TabIndex = 289;
          this.btnInfoGrenzsteuersatzLeistungsphase.TabStop = false;
          this.btnInfoGrenzsteuersatzLeistungsphase.Tag = "infoButton";
          this.btnInfoGrenzsteuersatzLeistungsphase.Click += new System.EventHandler(this.btnInfoGrenzsteuersatzLeistungsphase_Click);
          // 
          // btnRechnerSteuersatzLeistungsphase
          // 
          this.btnRechnerSteuersatzLeistungsphase.BackColor = System.Drawing.Color.Blue;
          this.btnRechnerSteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Blue;
          this.btnRechnerSteuersatzLeistungsphase.Location = new System.Drawing.Point(655, 17);
          this.btnRechnerSteuersatzLeistungsphase.Name = "btnRechnerSteuersatzLeistungsphase";
          this.btnRechnerSteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
          this.btnRechnerSteuersatzLeistungsphase.TabIndex = 9;
          this.btnRechnerSteuersatzLeistungsphase.TabStop = false;
          this.btnRechnerSteuersatzLeistungsphase.Tag = "calcButton";
          this.btnRechnerSteuersatzLeistungsphase.Click += new System.EventHandler(this.btnRechnerSteuersatzLeistungsphase_Click);
          // 
          // neGrenzsteuersatzLeistungsphase
          // 
          this.neGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(682, 17);
          this.neGrenzsteuersatzLeistungsphase.Margin = new System.Windows.Forms.Padding(0);
          this.neGrenzsteuersatzLeistungsphase.MaskInput = "nnn.nn\\%";
          this.neGrenzsteuersatzLeistungsphase.MaxValue = 100;
          this.neGrenzsteuersatzLeistungsphase.MinValue = int.MinValue;
          this.neGrenzsteuersatzLeistungsphase.Name = "neGrenzsteuersatzLeistungsphase";
          this.neGrenzsteuersatzLeistungsphase.ReadOnly = true;
          this.neGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(79, 22);
          this.neGrenzsteuersatzLeistungsphase.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
          this.neGrenzsteuersatzLeistungsphase.TabIndex = 8;
          this.neGrenzsteuersatzLeistungsphase.TabStop = false;
          this.neGrenzsteuersatzLeistungsphase.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
          // 
          // neGrenzsteuersatzAnsparphase
          // 
          this.neGrenzsteuersatzAnsparphase.Location = new System.Drawing.Point(287, 17);
          this.neGrenzsteuersatzAnsparphase.Margin = new System.Windows.Forms.Padding(0);
          this.neGrenzsteuersatzAnsparphase.MaskInput = "nnn.nn\\%";
          this.neGrenzsteuersatzAnsparphase.MaxValue = 100;
          this.neGrenzsteuersatzAnsparphase.MinValue = int.MinValue;
          this.neGrenzsteuersatzAnsparphase.Name = "neGrenzsteuersatzAnsparphase";
          this.neGrenzsteuersatzAnsparphase.ReadOnly = true;
          this.neGrenzsteuersatzAnsparphase.Size = new System.Drawing.Size(96, 22);
          this.neGrenzsteuersatzAnsparphase.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
          this.neGrenzsteuersatzAnsparphase.TabIndex = 6;
          this.neGrenzsteuersatzAnsparphase.TabStop = false;
          this.neGrenzsteuersatzAnsparphase.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
          // 
          // label6
          // 
          this.label6.Location = new System.Drawing.Point(17, 17);
          this.label6.Name = "label6";
          this.label6.Size = new System.Drawing.Size(176, 25);
          this.label6.TabIndex = 4;
          this.label6.Text = "Steuersatz in Ansparphase";
          // 
          // label4
          // 
          this.label4.Location = new System.Drawing.Point(441, 17);
          this.label4.Name = "label4";
          this.label4.Size = new System.Drawing.Size(188, 25);
          this.label4.TabIndex = 2;
          this.label4.Text = "Steuersatz in Leistungsphase";
          // 
          // grpProduktauswahl
          // 
          this.grpProduktauswahl.Controls.Add(this.cylinderColumnChart3DNettoRendite1);
          this.grpProduktauswahl.Controls.Add(this.pnlAnlageLegende);
          this.grpProduktauswahl.Controls.Add(this.btnRenteKapitalErfassen);
          this.grpProduktauswahl.Controls.Add(this.btnBeitragsErfassung);
          this.grpProduktauswahl.Controls.Add(this.tabelleRentenleistungen1);
          this.grpProduktauswahl.Location = new System.Drawing.Point(11, 87);
          this.grpProduktauswahl.Name = "grpProduktauswahl";
          this.grpProduktauswahl.Size = new System.Drawing.Size(790, 373);
          this.grpProduktauswahl.TabIndex = 3;
          this.grpProduktauswahl.TabStop = false;
          this.grpProduktauswahl.Text = "Produktauswahl";
          // 
          // cylinderColumnChart3DNettoRendite1
          // 
          this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
          paintElement16.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
          paintElement16.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
          this.cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement16;
          this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
          this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
          this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
          this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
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
          this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
          this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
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
          this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
          this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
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
          this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
          this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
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
          this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
          this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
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
          this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
          this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalTopFacing;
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
          this.cylinderColumnChart3DNettoRendite1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
          this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
          this.cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(10, 133);
          this.cylinderColumnChart3DNettoRendite1.Name = "cylinderColumnChart3DNettoRendite1";
          this.cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(590, 234);
          this.cylinderColumnChart3DNettoRendite1.TabIndex = 111;
          // 
          // pnlAnlageLegende
          // 
          // 
          // pnlAnlageLegende.ClientArea
          // 
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.label9);
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label16);
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label15);
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label14);
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbGeeignet);
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbBedingtGeeignet);
          this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbUngeeignet);
          this.pnlAnlageLegende.Location = new System.Drawing.Point(618, 237);
          this.pnlAnlageLegende.Name = "pnlAnlageLegende";
          this.pnlAnlageLegende.Size = new System.Drawing.Size(155, 130);
          this.pnlAnlageLegende.TabIndex = 110;
          // 
          // label9
          // 
          this.label9.AutoSize = true;
          this.label9.Location = new System.Drawing.Point(3, 5);
          this.label9.Name = "label9";
          this.label9.Size = new System.Drawing.Size(127, 13);
          this.label9.TabIndex = 77;
          this.label9.Text = "Ergebnis Anlagewünsche";
          // 
          // Label16
          // 
          this.Label16.BackColor = System.Drawing.Color.Transparent;
          this.Label16.Location = new System.Drawing.Point(39, 94);
          this.Label16.Name = "Label16";
          this.Label16.Size = new System.Drawing.Size(113, 32);
          this.Label16.TabIndex = 72;
          this.Label16.Text = "empfehlenswert";
          // 
          // Label15
          // 
          this.Label15.BackColor = System.Drawing.Color.Transparent;
          this.Label15.Location = new System.Drawing.Point(39, 62);
          this.Label15.Name = "Label15";
          this.Label15.Size = new System.Drawing.Size(97, 32);
          this.Label15.TabIndex = 71;
          this.Label15.Text = "eingeschränkt empfehlenswert";
          // 
          // Label14
          // 
          this.Label14.BackColor = System.Drawing.Color.Transparent;
          this.Label14.Location = new System.Drawing.Point(39, 27);
          this.Label14.Name = "Label14";
          this.Label14.Size = new System.Drawing.Size(105, 31);
          this.Label14.TabIndex = 70;
          this.Label14.Text = "nicht empfehlenswert";
          // 
          // pcbGeeignet
          // 
          this.pcbGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
          this.pcbGeeignet.Location = new System.Drawing.Point(5, 98);
          this.pcbGeeignet.Name = "pcbGeeignet";
          this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
          this.pcbGeeignet.TabIndex = 75;
          this.pcbGeeignet.TabStop = false;
          // 
          // pcbBedingtGeeignet
          // 
          this.pcbBedingtGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
          this.pcbBedingtGeeignet.Location = new System.Drawing.Point(5, 64);
          this.pcbBedingtGeeignet.Name = "pcbBedingtGeeignet";
          this.pcbBedingtGeeignet.Size = new System.Drawing.Size(24, 24);
          this.pcbBedingtGeeignet.TabIndex = 74;
          this.pcbBedingtGeeignet.TabStop = false;
          // 
          // pcbUngeeignet
          // 
          this.pcbUngeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
          this.pcbUngeeignet.Location = new System.Drawing.Point(5, 30);
          this.pcbUngeeignet.Name = "pcbUngeeignet";
          this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
          this.pcbUngeeignet.TabIndex = 73;
          this.pcbUngeeignet.TabStop = false;
          // 
          // btnRenteKapitalErfassen
          // 
          this.btnRenteKapitalErfassen.BackColor = System.Drawing.Color.Blue;
          this.btnRenteKapitalErfassen.ForeColor = System.Drawing.Color.Blue;
          this.btnRenteKapitalErfassen.Location = new System.Drawing.Point(618, 167);
          this.btnRenteKapitalErfassen.Name = "btnRenteKapitalErfassen";
          this.btnRenteKapitalErfassen.Size = new System.Drawing.Size(155, 25);
          this.btnRenteKapitalErfassen.TabIndex = 100;
          this.btnRenteKapitalErfassen.TabStop = false;
          this.btnRenteKapitalErfassen.Tag = "calcButtonBig";
          this.btnRenteKapitalErfassen.Text = "Ablaufleistung/Rente";
          this.btnRenteKapitalErfassen.Click += new System.EventHandler(this.btnRenteKapitalErfassen_Click);
          // 
          // btnBeitragsErfassung
          // 
          this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
          this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
          this.btnBeitragsErfassung.Location = new System.Drawing.Point(618, 136);
          this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
          this.btnBeitragsErfassung.Size = new System.Drawing.Size(155, 25);
          this.btnBeitragsErfassung.TabIndex = 2;
          this.btnBeitragsErfassung.TabStop = false;
          this.btnBeitragsErfassung.Tag = "calcButtonBig";
          this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
          this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
          // 
          // tabelleRentenleistungen1
          // 
          this.tabelleRentenleistungen1.BackColor = System.Drawing.Color.White;
          this.tabelleRentenleistungen1.Location = new System.Drawing.Point(10, 20);
          this.tabelleRentenleistungen1.Name = "tabelleRentenleistungen1";
          this.tabelleRentenleistungen1.Size = new System.Drawing.Size(763, 107);
          this.tabelleRentenleistungen1.Style = null;
          this.tabelleRentenleistungen1.TabIndex = 0;
          this.tabelleRentenleistungen1.TabStop = false;
          this.tabelleRentenleistungen1.Tag = "ignore";
          // 
          // grpDetailanalyse
          // 
          this.grpDetailanalyse.Controls.Add(this.btnProduktanalyse);
          this.grpDetailanalyse.Controls.Add(this.label1);
          this.grpDetailanalyse.Location = new System.Drawing.Point(11, 465);
          this.grpDetailanalyse.Name = "grpDetailanalyse";
          this.grpDetailanalyse.Size = new System.Drawing.Size(790, 68);
          this.grpDetailanalyse.TabIndex = 3;
          this.grpDetailanalyse.TabStop = false;
          this.grpDetailanalyse.Text = "Detailanalyse";
          // 
          // btnProduktanalyse
          // 
          this.btnProduktanalyse.BackColor = System.Drawing.Color.Green;
          this.btnProduktanalyse.ForeColor = System.Drawing.Color.Green;
          this.btnProduktanalyse.Location = new System.Drawing.Point(618, 23);
          this.btnProduktanalyse.Name = "btnProduktanalyse";
          this.btnProduktanalyse.Size = new System.Drawing.Size(155, 25);
          this.btnProduktanalyse.TabIndex = 3;
          this.btnProduktanalyse.TabStop = false;
          this.btnProduktanalyse.Tag = "detailButtonBig";
          this.btnProduktanalyse.Text = "Produktanalysen";
          this.btnProduktanalyse.Click += new System.EventHandler(this.btnProduktanalyse_Click);
          // 
          // label1
          // 
          this.label1.Location = new System.Drawing.Point(17, 23);
          this.label1.Name = "label1";
          this.label1.Size = new System.Drawing.Size(552, 25);
          this.label1.TabIndex = 0;
          this.label1.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leis" +
              "tungsphase";
          // 
          // grpInfoKeinProduktAusgewaehlt
          // 
          this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
          this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(12, 6);
          this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
          this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(787, 51);
          this.grpInfoKeinProduktAusgewaehlt.TabIndex = 52;
          this.grpInfoKeinProduktAusgewaehlt.TabStop = false;
          this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
          // 
          // lblHinweisKeinProduktAusgewaehlt
          // 
          this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
          this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
          this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
          this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(321, 13);
          this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
          this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Vorauswahl\' kein Produkt ausgewählt.";
          // 
          // Empfehlung
          // 
          this.Controls.Add(this.grpBerechnungsvorgaben);
          this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
          this.Controls.Add(this.grpProduktauswahl);
          this.Controls.Add(this.grpDetailanalyse);
          this.Name = "Empfehlung";
          this.Size = new System.Drawing.Size(813, 599);
          this.grpBerechnungsvorgaben.ResumeLayout(false);
          ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).EndInit();
          this.grpProduktauswahl.ResumeLayout(false);
          ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
          this.pnlAnlageLegende.ResumeLayout(false);
          this.pnlAnlageLegende.PerformLayout();
          this.grpDetailanalyse.ResumeLayout(false);
          this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
          this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
          this.ResumeLayout(false);

        }
        #endregion
    }
}
