/*
 * Shows how the Basisrente's after-tax return compares with a savings product taxed under the
 * Abgeltungsteuer, using read-only percentage fields, a chart and descriptive labels. The
 * constructor fetches the scenario, the Basisrente route and the typed chart once. DataUpdated
 * then copies scenario values into the controls and picks the texts and visibility for the current
 * mode. The radio buttons, the suggestion combo box and the pre-tax field write user input back to
 * the scenario and call DataUpdated again. The updating flag ties these together: it is true while
 * controls are being filled, and every handler that checks it does nothing then.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Tool_Core.FPR;
using Tool_Core.FPR.Model;
using Common_UI.Components;
using Tool_Core.FPR.Model.SzenarioDaten;

namespace Tool_UI.FPR.ApplicationControls
{
	///<summary>
	/// Summary description for Renditevergleich.
	/// </summary>
	public class Renditevergleich : Common_UI.ApplicationImplementation.Base.UIBasis
	{
		///<summary>
		///Default Constructor
		///</summary>
		/// 
		public Renditevergleich(): base()
		{
			//
			// Required for Windows.Forms Class Composition Designer support
			//
			InitializeComponent();
			this.setVisualStyle();
			registerKeyEventHandler(this);

			//in designer we don't have an applicationcontext
			if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
			{
				return;
			}
			// Designer mode returns before this point, so szenario, chart and
			// versorgungswegBasisrente stay null there and updating stays true, which mutes every
			// handler.
			this.szenario = (FPRSzenario)base.Kunde.getSzenario();
			// The chart is fetched through the container's typed interface, and DataUpdated later
			// casts the same object to Control to show or hide it, so the returned object must
			// also be a Control or that cast throws.
			this.chart = this.chartingContainer1.getChart<ChartingFactory.Interfaces.InputInterfaces.IChartRenditevergleich>();

			//Basisrentenversorgung
			this.versorgungswegBasisrente = this.szenario.getVersorgungsWegBasisrente();

			//ComboBox mit EnumTextPairs füllen:
			this.cbRenditevorschlag.DataSource 
				= Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Tool_Core.FPR.Types.Enums.Renditevorschlag));
			// Cleared only after the combo box has its DataSource, so selection events raised
			// while binding do not write a suggestion back to the scenario.
			this.updating = false;
		}

		/// <summary>
		/// Receives a fresh data set from ChartDataGenerator on each DataUpdated.
		/// </summary>
		private readonly ChartingFactory.Interfaces.InputInterfaces.IChartRenditevergleich chart;
		private readonly Tool_Core.FPR.Model.SzenarioDaten.FPRSzenario szenario;
		/// <summary>
		/// Starts true so that events raised during InitializeComponent, such as both radio buttons
		/// being checked, are ignored.
		/// </summary>
		private bool updating = true;
		/// <summary>
		/// Its getNettorendite value fills naRenditeGesamt1; when that value is negative, the
		/// after-tax field shows zero and the chart is hidden.
		/// </summary>
		private readonly Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente versorgungswegBasisrente;

		public Infragistics.Win.Misc.UltraGroupBox grpBerechnungsVorgaben;
		private Common_UI.ButtonControls.InfoButton btnInfoNettorendite;
		public Common_UI.Components.Input.PercentageInput naRenditeGesamt1;
		private Infragistics.Win.Misc.UltraLabel label1;
		public Infragistics.Win.Misc.UltraGroupBox groupBox1;
		private Common_UI.Components.Charting.ChartingContainer chartingContainer1;
		public Common_UI.Components.Input.PercentageInput naRenditeGesamt2;
		private Infragistics.Win.Misc.UltraLabel lblRenditeNachSteuer;
		private Infragistics.Win.Misc.UltraLabel lblRenditeminderung;
		public Common_UI.Components.Input.PercentageInput naRenditeMinderungSteuer;
		private Infragistics.Win.Misc.UltraLabel lblIndividuelleVorgabe;
		private Common_UI.ButtonControls.InfoButton btnInfoRenditeminderung;
		public Common_UI.Components.Input.PercentageInput neRenditeVorSteuer;
		private Infragistics.Win.Misc.UltraLabel label2;
		private Tool_UI.FPR.CustomControls.Detailanalysen detailanalysen1;
		protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbRenditevorschlag;
		protected System.Windows.Forms.RadioButton rdbIndividuell;
		protected System.Windows.Forms.RadioButton rdbSparprodukt;
		private Infragistics.Win.Misc.UltraLabel lblSparprodukt;
		private Common_UI.ButtonControls.InfoButton infoRenditeVorSteuer;

		/// <summary>
		/// DataUpdated wird von der Basisklasse aufgerufen, wenn der Displayinhalt aktualisiert werden soll
		/// </summary>
		public override void DataUpdated ()
		{
			// Every control assignment below raises change events; the flag keeps those handlers
			// from writing to the scenario and calling DataUpdated again recursively.
			this.updating = true;

			// The base refresh runs with updating already true, so change events raised during it
			// are ignored by the handlers here that check the flag.
			base.DataUpdated();

			// Read once and used both for the top field and for the negative check below.
			decimal neNettorendite = this.versorgungswegBasisrente.getNettorendite();
		  this.naRenditeGesamt1.Value = neNettorendite;

			this.neRenditeVorSteuer.Value = this.szenario.getRenditeVorSteuer();
			this.naRenditeMinderungSteuer.Value = this.szenario.getRenditeMinderungSteuer();

			decimal renditeNachSteuer = this.szenario.getRenditeNachSteuer();
			// A negative net return of the basic pension shows zero as the after-tax return and
			// hides the chart. The chart is shown again once the return is no longer negative.
			((Control)this.chart).Visible = true;
			if (neNettorendite < 0)
			{
				// Example: a Nettorendite of -1.2 shows 0 in the after-tax field whatever
				// getRenditeNachSteuer returned; only the display changes, and the scenario keeps
				// its value.
				renditeNachSteuer = 0;
				((Control)this.chart).Visible = false;
			}

			this.naRenditeGesamt2.Value = renditeNachSteuer;

		  //Renditeminderung
      ZaldeNor.Steuer.Input.IInputSteuer input = new Common_Core.Model.Adapter.Steuer.InputSteuer(base.Kunde);
      // A new tax input and service are built from the customer on every refresh, and only the
      // Abgeltungsteuer rate is taken from the output.
      Common_Core.Model.Adapter.Steuer.SteuerService service 
				= new Common_Core.Model.Adapter.Steuer.SteuerService(input);
      decimal neAbgeltungsteuersatz = service.getOutput().getAbgeltungsteuersatz();
      // The "P" format multiplies by 100, so a rate of 0.25 appears as 25 percent in the current
      // culture's percent notation and fills the "{0}" of the designer text.
      this.lblRenditeminderung.Text = String.Format("abzgl. Renditeminderung durch Abgeltungsteuer ({0})", neAbgeltungsteuersatz.ToString("P"));

			
			// Berechnung means the needed pre-tax return is calculated from the pension; any other
			// value means the user picks a suggested return from the combo box.
			bool renditevorgabe = (this.szenario.getRenditevorgabe() == Tool_Core.FPR.Types.Enums.Renditevorgabe.Berechnung);
			if (renditevorgabe)
			{
				this.lblIndividuelleVorgabe.Text = "Nötige Rendite vor Steuer eines Sparproduktes";
				this.lblRenditeNachSteuer.Text = "= Rendite nach Steuer eines Sparproduktes";
			}
			else
			{
				// Only set in the suggestion mode, so the combo box keeps its last value while it
				// is hidden.
				this.cbRenditevorschlag.Value = this.szenario.getRenditevorschlag();
				// The part after "Rendite nach Steuer" is the display text of the scenario's
				// suggestion value, taken from the same enum text pairs the combo box lists.
				string renditevorschlag = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.szenario.getRenditevorschlag()).getText();
				this.lblIndividuelleVorgabe.Text = "Rendite vor Steuer";
				this.lblRenditeNachSteuer.Text = String.Format("= Rendite nach Steuer {0}", renditevorschlag);
			}

			// Both buttons are set explicitly, because the two are not guaranteed to uncheck each
			// other while updating is true.
			this.rdbSparprodukt.Checked = renditevorgabe;
			this.rdbIndividuell.Checked = !renditevorgabe;

			// The explanatory sentence is visible only in calculation mode, but its text is
			// rebuilt in both modes from the current pre-tax return.
			this.lblSparprodukt.Visible = renditevorgabe;
			// Rendite vor Steuer in Text einsetzen
			this.lblSparprodukt.Text = String.Format("Das alternative Sparprodukt müsste eine Rendite von {0} vor Steuer erwirtschaften, um die identische Rendite nach Steuer wie die Basisrente zu erreichen.", EvraRia.Util.FormatJN.ProzentWert(this.szenario.getRenditeVorSteuer()));

			// In calculation mode the pre-tax return is a result, so it is read-only; otherwise it
			// stays editable.
			this.neRenditeVorSteuer.ReadOnly = renditevorgabe;

			// The suggestion combo box and its info button appear only in suggestion mode, the
			// opposite of lblSparprodukt.
			this.cbRenditevorschlag.Visible = !renditevorgabe;
			this.infoRenditeVorSteuer.Visible = !renditevorgabe;
      //Chart
      this.chart.setData(ChartDataGenerator.generateChartDataRenditevergleich(this.szenario));

			// Runs before the flag is cleared, so anything validation changes does not trigger the
			// handlers.
			this.checkValidation();
			// Must remain the last step, otherwise the control updates above would re-enter the
			// handlers.
			this.updating = false;
		}

		/// <summary>
		/// Each info button passes a key string and two titles to the base class's openInfoBox; the
		/// three handlers differ only in these strings.
		/// </summary>
		private void btnInfoNettorendite_Click(object sender, EventArgs e)
		{
			this.openInfoBox ( "InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Rendite nach Steuer" );
		}


		private void btnInfoRenditeminderung_Click(object sender, EventArgs e)
		{
			this.openInfoBox ( "InfoFPRRenditeminderungAStAlternativSparprodukt", "Renditeminderung durch Abgeltungsteuer", "Renditeminderung durch Abgeltungsteuer" );
		}

		private void cbRenditevorgabe_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (this.updating)
			{
				return;
			}

			// Value holds the enum key, because ValueMember is "Key".
			this.szenario.setRenditevorschlag((Tool_Core.FPR.Types.Enums.Renditevorschlag)this.cbRenditevorschlag.Value);

			// The rebuild sets the combo box Value again, but updating is true by then, so this
			// handler returns early and does not loop.
			this.DataUpdated();
		}

		/// <summary>
		/// This handler does not check updating, so each validation saves the field value and
		/// rebuilds the whole screen.
		/// </summary>
		private void neRenditeVorSteuer_Validated(object sender, EventArgs e)
		{
			// The typed value is stored as the individual pre-tax return. The rebuild then shows
			// getRenditeVorSteuer, which is what the field displays afterwards.
			this.szenario.setIndividuelleRenditeVorSteuer((decimal)this.neRenditeVorSteuer.Value);

			this.DataUpdated();
		}

		/// <summary>
		/// Both radio buttons use this handler, so it runs twice per switch, once for the button
		/// being unchecked and once for the one being checked. The mode is read from
		/// rdbIndividuell, so both calls store the same value.
		/// </summary>
		private void rdbSparprodukt_CheckedChanged(object sender, EventArgs e)
		{
			if (this.updating)
			{
				return;
			}

			Tool_Core.FPR.Types.Enums.Renditevorgabe renditevorgabe 
				= Tool_Core.FPR.Types.Enums.Renditevorgabe.Berechnung;

			if (this.rdbIndividuell.Checked)
			{
				renditevorgabe = Tool_Core.FPR.Types.Enums.Renditevorgabe.Individuell;
			}

			// Whichever of the two calls comes first already stores the new mode and rebuilds the
			// screen; that rebuild sets both buttons while updating is true.
			this.szenario.setRenditevorgabe(renditevorgabe);

			this.DataUpdated();
		}

		private void infoRenditeVorSteuer_Click(object sender, EventArgs e)
		{
			this.openInfoBox ( "InfoFPRRenditenSparprodukte", "Renditen Sparprodukte", "Renditen Sparprodukte" );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.grpBerechnungsVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnInfoNettorendite = new Common_UI.ButtonControls.InfoButton();
			this.naRenditeGesamt1 = new Common_UI.Components.Input.PercentageInput();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.infoRenditeVorSteuer = new Common_UI.ButtonControls.InfoButton();
			this.lblRenditeNachSteuer = new Infragistics.Win.Misc.UltraLabel();
			this.naRenditeGesamt2 = new Common_UI.Components.Input.PercentageInput();
			this.lblSparprodukt = new Infragistics.Win.Misc.UltraLabel();
			this.rdbIndividuell = new System.Windows.Forms.RadioButton();
			this.rdbSparprodukt = new System.Windows.Forms.RadioButton();
			this.cbRenditevorschlag = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
			this.lblRenditeminderung = new Infragistics.Win.Misc.UltraLabel();
			this.naRenditeMinderungSteuer = new Common_UI.Components.Input.PercentageInput();
			this.lblIndividuelleVorgabe = new Infragistics.Win.Misc.UltraLabel();
			this.btnInfoRenditeminderung = new Common_UI.ButtonControls.InfoButton();
			this.neRenditeVorSteuer = new Common_UI.Components.Input.PercentageInput();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.detailanalysen1 = new Tool_UI.FPR.CustomControls.Detailanalysen();
			this.grpBerechnungsVorgaben.SuspendLayout();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// grpBerechnungsVorgaben
			// 
			this.grpBerechnungsVorgaben.Controls.Add(this.btnInfoNettorendite);
			this.grpBerechnungsVorgaben.Controls.Add(this.naRenditeGesamt1);
			this.grpBerechnungsVorgaben.Controls.Add(this.label1);
			this.grpBerechnungsVorgaben.Location = new System.Drawing.Point(6, 4);
			this.grpBerechnungsVorgaben.Name = "grpBerechnungsVorgaben";
			this.grpBerechnungsVorgaben.Size = new System.Drawing.Size(795, 54);
			this.grpBerechnungsVorgaben.TabIndex = 1;
			this.grpBerechnungsVorgaben.TabStop = false;
			this.grpBerechnungsVorgaben.Text = "Rendite der Basisrente";
			// 
			// btnInfoNettorendite
			// 
			this.btnInfoNettorendite.BackColor = System.Drawing.Color.Red;
			this.btnInfoNettorendite.ForeColor = System.Drawing.Color.Red;
			this.btnInfoNettorendite.Location = new System.Drawing.Point(655, 17);
			this.btnInfoNettorendite.Name = "btnInfoNettorendite";
			this.btnInfoNettorendite.Size = new System.Drawing.Size(22, 22);
			this.btnInfoNettorendite.TabIndex = 304;
			this.btnInfoNettorendite.TabStop = false;
			this.btnInfoNettorendite.Tag = "infoButton";
			this.btnInfoNettorendite.Click += new System.EventHandler(this.btnInfoNettorendite_Click);
			// 
			// naRenditeGesamt1
			// 
			this.naRenditeGesamt1.Location = new System.Drawing.Point(683, 19);
			this.naRenditeGesamt1.Margin = new System.Windows.Forms.Padding(0);
			this.naRenditeGesamt1.MaskInput = "nnn.nn\\%";
			this.naRenditeGesamt1.MaxValue = 100;
			this.naRenditeGesamt1.MinValue = int.MinValue;
			this.naRenditeGesamt1.Name = "naRenditeGesamt1";
			this.naRenditeGesamt1.ReadOnly = true;
			this.naRenditeGesamt1.Size = new System.Drawing.Size(106, 22);
			this.naRenditeGesamt1.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.naRenditeGesamt1.TabIndex = 11;
			this.naRenditeGesamt1.TabStop = false;
			this.naRenditeGesamt1.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(8, 17);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(509, 22);
			this.label1.TabIndex = 10;
			this.label1.Text = "Rendite nach Steuer über die gesamte Anspar- und Rentenphase";
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.infoRenditeVorSteuer);
			this.groupBox1.Controls.Add(this.lblRenditeNachSteuer);
			this.groupBox1.Controls.Add(this.naRenditeGesamt2);
			this.groupBox1.Controls.Add(this.lblSparprodukt);
			this.groupBox1.Controls.Add(this.rdbIndividuell);
			this.groupBox1.Controls.Add(this.rdbSparprodukt);
			this.groupBox1.Controls.Add(this.cbRenditevorschlag);
			this.groupBox1.Controls.Add(this.chartingContainer1);
			this.groupBox1.Controls.Add(this.lblRenditeminderung);
			this.groupBox1.Controls.Add(this.naRenditeMinderungSteuer);
			this.groupBox1.Controls.Add(this.lblIndividuelleVorgabe);
			this.groupBox1.Controls.Add(this.btnInfoRenditeminderung);
			this.groupBox1.Controls.Add(this.neRenditeVorSteuer);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Location = new System.Drawing.Point(6, 64);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(795, 421);
			this.groupBox1.TabIndex = 305;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Renditevergleich mit einem alternativen, abgeltungsteuerpflichtigen Sparprodukt";
			// 
			// infoRenditeVorSteuer
			// 
			this.infoRenditeVorSteuer.BackColor = System.Drawing.Color.Red;
			this.infoRenditeVorSteuer.ForeColor = System.Drawing.Color.Red;
			this.infoRenditeVorSteuer.Location = new System.Drawing.Point(655, 53);
			this.infoRenditeVorSteuer.Name = "infoRenditeVorSteuer";
			this.infoRenditeVorSteuer.Size = new System.Drawing.Size(22, 22);
			this.infoRenditeVorSteuer.TabIndex = 349;
			this.infoRenditeVorSteuer.TabStop = false;
			this.infoRenditeVorSteuer.Tag = "infoButton";
			this.infoRenditeVorSteuer.Click += new System.EventHandler(this.infoRenditeVorSteuer_Click);
			// 
			// lblRenditeNachSteuer
			// 
			this.lblRenditeNachSteuer.Location = new System.Drawing.Point(8, 110);
			this.lblRenditeNachSteuer.Name = "lblRenditeNachSteuer";
			this.lblRenditeNachSteuer.Size = new System.Drawing.Size(643, 22);
			this.lblRenditeNachSteuer.TabIndex = 308;
			this.lblRenditeNachSteuer.Text = "= Rendite nach Steuer eines Sparproduktes";
			// 
			// naRenditeGesamt2
			// 
			this.naRenditeGesamt2.Location = new System.Drawing.Point(683, 112);
			this.naRenditeGesamt2.Margin = new System.Windows.Forms.Padding(0);
			this.naRenditeGesamt2.MaskInput = "nnn.nn\\%";
			this.naRenditeGesamt2.MaxValue = 100;
			this.naRenditeGesamt2.MinValue = int.MinValue;
			this.naRenditeGesamt2.Name = "naRenditeGesamt2";
			this.naRenditeGesamt2.ReadOnly = true;
			this.naRenditeGesamt2.Size = new System.Drawing.Size(106, 22);
			this.naRenditeGesamt2.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.naRenditeGesamt2.TabIndex = 309;
			this.naRenditeGesamt2.TabStop = false;
			this.naRenditeGesamt2.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
			// 
			// lblSparprodukt
			// 
			this.lblSparprodukt.Location = new System.Drawing.Point(6, 372);
			this.lblSparprodukt.Name = "lblSparprodukt";
			this.lblSparprodukt.Size = new System.Drawing.Size(783, 44);
			this.lblSparprodukt.TabIndex = 348;
			this.lblSparprodukt.Text = "Das alternative Sparprodukt müsste eine Rendite von {0} vor Steuer erwirtschaften, um die identische Rendite nach Steuer wie die Basisrente zu erreichen.";
			// 
			// rdbIndividuell
			// 
			this.rdbIndividuell.Checked = true;
			this.rdbIndividuell.Location = new System.Drawing.Point(475, 19);
			this.rdbIndividuell.Name = "rdbIndividuell";
			this.rdbIndividuell.Size = new System.Drawing.Size(255, 22);
			this.rdbIndividuell.TabIndex = 347;
			this.rdbIndividuell.TabStop = true;
			this.rdbIndividuell.Text = "individuelle Vorgabe eines Sparproduktes";
			this.rdbIndividuell.CheckedChanged += new System.EventHandler(this.rdbSparprodukt_CheckedChanged);
			// 
			// rdbSparprodukt
			// 
			this.rdbSparprodukt.Checked = true;
			this.rdbSparprodukt.Location = new System.Drawing.Point(75, 19);
			this.rdbSparprodukt.Name = "rdbSparprodukt";
			this.rdbSparprodukt.Size = new System.Drawing.Size(381, 22);
			this.rdbSparprodukt.TabIndex = 346;
			this.rdbSparprodukt.TabStop = true;
			this.rdbSparprodukt.Text = "Berechnung nötige Rendite vor Steuer eines Sparproduktes";
			this.rdbSparprodukt.CheckedChanged += new System.EventHandler(this.rdbSparprodukt_CheckedChanged);
			// 
			// cbRenditevorschlag
			// 
			this.cbRenditevorschlag.DisplayMember = "Value";
			this.cbRenditevorschlag.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbRenditevorschlag.Location = new System.Drawing.Point(116, 52);
			this.cbRenditevorschlag.Name = "cbRenditevorschlag";
			this.cbRenditevorschlag.Size = new System.Drawing.Size(118, 21);
			this.cbRenditevorschlag.TabIndex = 311;
			this.cbRenditevorschlag.ValueMember = "Key";
			this.cbRenditevorschlag.ValueChanged += new System.EventHandler(this.cbRenditevorgabe_SelectedIndexChanged);
			// 
			// chartingContainer1
			// 
			this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
			this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.Renditevergleich;
			this.chartingContainer1.Location = new System.Drawing.Point(6, 131);
			this.chartingContainer1.Name = "chartingContainer1";
			this.chartingContainer1.Size = new System.Drawing.Size(783, 258);
			this.chartingContainer1.TabIndex = 310;
			// 
			// lblRenditeminderung
			// 
			this.lblRenditeminderung.Location = new System.Drawing.Point(6, 81);
			this.lblRenditeminderung.Name = "lblRenditeminderung";
			this.lblRenditeminderung.Size = new System.Drawing.Size(643, 22);
			this.lblRenditeminderung.TabIndex = 307;
			this.lblRenditeminderung.Text = "abzgl. Renditeminderung durch Abgeltungsteuer ({0})";
			// 
			// naRenditeMinderungSteuer
			// 
			this.naRenditeMinderungSteuer.Location = new System.Drawing.Point(683, 83);
			this.naRenditeMinderungSteuer.Margin = new System.Windows.Forms.Padding(0);
			this.naRenditeMinderungSteuer.MaskInput = "nnn.nn\\%";
			this.naRenditeMinderungSteuer.MaxValue = 100;
			this.naRenditeMinderungSteuer.MinValue = int.MinValue;
			this.naRenditeMinderungSteuer.Name = "naRenditeMinderungSteuer";
			this.naRenditeMinderungSteuer.ReadOnly = true;
			this.naRenditeMinderungSteuer.Size = new System.Drawing.Size(106, 22);
			this.naRenditeMinderungSteuer.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.naRenditeMinderungSteuer.TabIndex = 306;
			this.naRenditeMinderungSteuer.TabStop = false;
			this.naRenditeMinderungSteuer.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
			// 
			// lblIndividuelleVorgabe
			// 
			this.lblIndividuelleVorgabe.Location = new System.Drawing.Point(6, 52);
			this.lblIndividuelleVorgabe.Name = "lblIndividuelleVorgabe";
			this.lblIndividuelleVorgabe.Size = new System.Drawing.Size(643, 22);
			this.lblIndividuelleVorgabe.TabIndex = 305;
			this.lblIndividuelleVorgabe.Text = "Nötige Rendite vor Steuer eines Sparproduktes";
			// 
			// btnInfoRenditeminderung
			// 
			this.btnInfoRenditeminderung.BackColor = System.Drawing.Color.Red;
			this.btnInfoRenditeminderung.ForeColor = System.Drawing.Color.Red;
			this.btnInfoRenditeminderung.Location = new System.Drawing.Point(655, 81);
			this.btnInfoRenditeminderung.Name = "btnInfoRenditeminderung";
			this.btnInfoRenditeminderung.Size = new System.Drawing.Size(22, 22);
			this.btnInfoRenditeminderung.TabIndex = 304;
			this.btnInfoRenditeminderung.TabStop = false;
			this.btnInfoRenditeminderung.Tag = "infoButton";
			this.btnInfoRenditeminderung.Click += new System.EventHandler(this.btnInfoRenditeminderung_Click);
			// 
			// neRenditeVorSteuer
			// 
			this.neRenditeVorSteuer.Location = new System.Drawing.Point(683, 54);
			this.neRenditeVorSteuer.Margin = new System.Windows.Forms.Padding(0);
			this.neRenditeVorSteuer.MaskInput = "nnn.nn\\%";
			this.neRenditeVorSteuer.MaxValue = 100;
			this.neRenditeVorSteuer.MinValue = int.MinValue;
			this.neRenditeVorSteuer.Name = "neRenditeVorSteuer";
			this.neRenditeVorSteuer.ReadOnly = true;
			this.neRenditeVorSteuer.Size = new System.Drawing.Size(106, 22);
			this.neRenditeVorSteuer.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.neRenditeVorSteuer.TabIndex = 11;
			this.neRenditeVorSteuer.TabStop = false;
			this.neRenditeVorSteuer.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.neRenditeVorSteuer.Validated += new System.EventHandler(this.neRenditeVorSteuer_Validated);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(6, 19);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(783, 22);
			this.label2.TabIndex = 10;
			this.label2.Text = "Auswahl:";
			// 
			// detailanalysen1
			// 
			this.detailanalysen1.Location = new System.Drawing.Point(6, 491);
			this.detailanalysen1.Name = "detailanalysen1";
			this.detailanalysen1.Size = new System.Drawing.Size(795, 59);
			this.detailanalysen1.Style = null;
			this.detailanalysen1.TabIndex = 306;
			// 
			// Renditevergleich
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.detailanalysen1);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.grpBerechnungsVorgaben);
			this.Name = "Renditevergleich";
			this.Size = new System.Drawing.Size(804, 553);
			this.grpBerechnungsVorgaben.ResumeLayout(false);
			this.groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
