/*
 * Edits one VersorgungswegBestand in place through a WinForms detail dialog. The full constructor
 * saves a copy of the model's current values in readonly fields and then calls fillGUI, which
 * loads model values into the inputs and sets labels, panel visibility and read-only state by
 * VersorgungswegType. Each Validated handler writes one input back into the model, converting
 * monthly inputs to yearly amounts, and then calls fillGUI again. The updating flag blocks
 * handlers from running while fillGUI sets control values. On closing with any result other than
 * OK, the saved values are written back, so the edits are undone.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Base.Enums;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.Windows.Forms;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
	/// <summary>
	/// Uses lblTitel, pnlHeader, btnOk, btnAbbrechen, mKunde and Kunde from UIDetailmasken; only
	/// lblTitel's text and the button handlers are set here.
	/// </summary>
	public class EingabeVersorgungswegRente : UIDetailmasken
	{
		/// <summary>
		/// These _Old/_old fields hold the model values from construction time;
		/// EingabeVersorgungswegRente_FormClosing writes them back when the dialog is not confirmed
		/// with OK.
		/// </summary>
		private readonly String bezeichnung_Old;
		private readonly String zusatzangaben_Old;
		private readonly DateTimeJN ansparEndDatum_Old = new DateTimeJN();
		private readonly decimal bruttorenteStartJahr_old;
		private readonly decimal rentensteigerung_old;
		private readonly decimal beitrag_old;
		private readonly decimal beitragBAVAG_old;
		private readonly VIPA? vipa_old;
		
		private readonly bool showRechnerButton;
		/// <summary>
		/// Saved isBerechnet flag, used only for the restore on cancel; disableGUI reads the live
		/// flag from the model instead.
		/// </summary>
		private readonly bool berechnet;
		/// <summary>
		/// Both flags default to true, so the parameterless constructor shows the Zuordnung panel
		/// and leaves Bezeichnung editable.
		/// </summary>
		private readonly bool showZuordnung = true;
		private readonly bool editBezeichnung = true;
		private readonly decimal steuerpflichtigerAnteil_old;
		private readonly decimal riesterZulage_old;

		private readonly VersorgungswegBestand versorgungsweg;
		
		/// <summary>
		/// Set while fillGUI runs. Assigning control values inside fillGUI can raise
		/// CheckedChanged, and the handlers return early while this flag is true, so fillGUI does
		/// not run again recursively.
		/// </summary>
		private bool updating;

		private System.ComponentModel.IContainer components;
		protected Infragistics.Win.Misc.UltraGroupBox groupBox1;
		protected Common_UI.Components.Input.PercentageInput neRentenSteigerung;
		protected Common_UI.Components.Input.CurrencyInput neKapital;
		protected Common_UI.ButtonControls.CalcButton btnRechner;
		protected Infragistics.Win.Misc.UltraPanel pnlZuordnung;
		protected System.Windows.Forms.RadioButton rbPartner;
		protected Infragistics.Win.Misc.UltraLabel lblZuordnung;
		protected System.Windows.Forms.RadioButton rbInteressent;
		protected Common_UI.Components.Input.IntegerInput neRentenStartJahr;
		protected Infragistics.Win.Misc.UltraLabel lblSteigerung;
		protected Infragistics.Win.Misc.UltraLabel lblRenteProJahr;
		protected Infragistics.Win.Misc.UltraLabel lblFaellig;
		protected Infragistics.Win.Misc.UltraLabel lblBezeichnung;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor Bezeichnung;
		protected Common_UI.Components.Input.PercentageInput neSteuerpflichtigerAnteil;
		protected Infragistics.Win.Misc.UltraLabel lblSteuerpflichtigerAnteil;
        protected Common_UI.Components.Input.CurrencyInput neBeitragProMonat;
        protected Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragMonat;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraPanel panel5;
        public Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor Zusatzangaben;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.Misc.UltraLabel label3;
        protected Common_UI.Components.Input.CurrencyInput neZulage;
        private Infragistics.Win.Misc.UltraPanel pnlZulage;
        private Infragistics.Win.Misc.UltraPanel pnlBAV_AG;
        protected Infragistics.Win.Misc.UltraLabel label4;
        protected Common_UI.Components.Input.CurrencyInput neBeitragBAV_AG;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

		/// <summary>
		/// Leaves versorgungsweg null and does not call fillGUI, so the inputs keep their designer
		/// defaults.
		/// </summary>
		public EingabeVersorgungswegRente() {
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

            registerKeyEventHandler(this);
			setVisualStyle();
		}

        /// <summary>
        /// Uses editBezeichnung = true and showRechnerButton = true.
        /// </summary>
        public EingabeVersorgungswegRente(VersorgungswegBestand versorgungsweg, bool showZuordnung, Kunde k) : this(versorgungsweg,showZuordnung, true, true, k){}

        public EingabeVersorgungswegRente(VersorgungswegBestand versorgungsweg, bool showZuordnung, bool editBezeichnung, Kunde k) : this(versorgungsweg,
            showZuordnung, editBezeichnung, true,k){}

        /// <summary>
        /// InitializeComponent must run first because every later step touches the controls. The
        /// saved values are read before fillGUI so they reflect the model as passed in.
        /// </summary>
        public EingabeVersorgungswegRente(VersorgungswegBestand versorgungsweg, bool showZuordnung, bool editBezeichnung, bool showRechnerButton, Kunde k)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            registerKeyEventHandler(this);
            setVisualStyle();
            
            this.mKunde = k;

			this.showRechnerButton = showRechnerButton;
			// Hides the button straight away; disableGUI checks the flag again on every fillGUI,
			// because its type switch can make the button visible again.
			if(!showRechnerButton) btnRechner.Visible = false;
			this.versorgungsweg = versorgungsweg;

            this.editBezeichnung = editBezeichnung;

			bezeichnung_Old = this.versorgungsweg.getBezeichnung();
			zusatzangaben_Old = this.versorgungsweg.getZusatzangaben();
			ansparEndDatum_Old = this.versorgungsweg.getAnsparEndDatum();
			bruttorenteStartJahr_old = this.versorgungsweg.getBruttorenteStartJahr();
			vipa_old = this.versorgungsweg.getVipa();
			rentensteigerung_old = this.versorgungsweg.getRentensteigerung();
			beitrag_old = this.versorgungsweg.getSparleistung();
            beitragBAVAG_old = this.versorgungsweg.getSparleistung_BAVAG();
			riesterZulage_old = this.versorgungsweg.getRiesterZulage();
			
			berechnet = this.versorgungsweg.isBerechnet();

			steuerpflichtigerAnteil_old = this.versorgungsweg.getSteuerpflichtigerAnteil();

            this.showZuordnung = showZuordnung;

            //setze Rentenstartjahr Mindestwert
            this.neRentenStartJahr.MinValue = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(-74).getYear();

            fillGUI(); 
		}

		public VersorgungswegBestand Versorgungsweg
		{
			get{return versorgungsweg;}
			}

		/// <summary>
		/// Copies model values into the controls; every handler calls it after changing the model.
		/// It returns at once if a fill is already running.
		/// </summary>
		protected virtual void fillGUI()
		{
			if (updating) return;
			updating = true;

			setBezeichnungenAnhandVersorgungsweg(versorgungsweg.getVersorgungswegType());
            
            // The Zuordnung panel shows only when the caller allows it and the customer is
            // married.
            if (showZuordnung) pnlZuordnung.Visible = Kunde.isVerheiratet();
            else pnlZuordnung.Visible = false;

            if (versorgungsweg.getVersorgungswegType() == VersorgungswegType.RIESTER_RENTE)
            {
                pnlZulage.Visible = true;
            }
            else
            {
                pnlZulage.Visible = false;
            }

			// For unmarried customers the radio buttons keep whatever state they had. Any VIPA
			// value other than Interessent, including null, selects Partner.
			if ( Kunde.isVerheiratet())
			{
				if (versorgungsweg.getVipa() == VIPA.Interessent)
				{
					rbInteressent.Checked = true;
					rbPartner.Checked = false;
				}
				else
				{
					rbInteressent.Checked = false;
					rbPartner.Checked = true;
				}
			}

			// Runs before the values are assigned; it sets ReadOnly and visibility only, so the
			// order does not change the values shown.
			disableGUI();

            this.Bezeichnung.Text = versorgungsweg.getBezeichnung();
            Bezeichnung.Enabled = editBezeichnung;
            
            // The model stores the end of the saving phase, and the dialog shows the following
            // year as the start year: an end date in year N shows N + 1. setRenteStartjahr
            // reverses this.
            neRentenStartJahr.Value = versorgungsweg.getAnsparEndDatum().addYears(1).getYear();

			// The model holds yearly amounts and the inputs show monthly ones, e.g. a yearly 24000
			// is shown as 2000.
			neKapital.Value = versorgungsweg.getBruttorenteStartJahr()/12;
			neRentenSteigerung.Value = versorgungsweg.getRentensteigerung();
			neBeitragProMonat.Value = versorgungsweg.getSparleistung()/12;
            neBeitragBAV_AG.Value = versorgungsweg.getSparleistung_BAVAG() / 12;
            // The Zulage is shown unchanged because its field is labelled per year.
            neZulage.Value = versorgungsweg.getRiesterZulage();

            Zusatzangaben.Text = versorgungsweg.getZusatzangaben();
            
            // These five types have no monthly contribution row; every other type shows it.
            switch (versorgungsweg.getVersorgungswegType())
            {
                case VersorgungswegType.BETRIEBLICHE_ALTERSRENTE:
                case VersorgungswegType.DIREKTZUSAGE:
                case VersorgungswegType.SOFORTRENTE:
                case VersorgungswegType.GETRENNTE_WOHNUNGSHALTUNG:
                case VersorgungswegType.SELBST:
                    pnlBeitragMonat.Visible = false;
                    break;
                default:
                    pnlBeitragMonat.Visible = true;
                    break;
            }

            updating = false;
		}

		/// <summary>
		/// Sets the title and the row captions for the type. The steuerpflichtiger Anteil row is
		/// shown only for DIREKTZUSAGE.
		/// </summary>
		private void setBezeichnungenAnhandVersorgungsweg(VersorgungswegType type)
		{
			// The title text comes from the enum's text pair, not from the model's Bezeichnung.
			lblTitel.Text = EnumTextPairProvider.getEnumTextPair(type).getText();
			
			switch ( type )
			{
				case	VersorgungswegType.BETRIEBLICHE_ALTERSRENTE : 
					lblFaellig.Text = "Pensionsbeginnjahr:"; 
					lblRenteProJahr.Text = "Pension pro Monat:"; 
					lblSteigerung.Text = "Steigerung pro Jahr:";
					lblSteuerpflichtigerAnteil.Visible = false;
					neSteuerpflichtigerAnteil.Visible = false;
					break;
				
                case    VersorgungswegType.GETRENNTE_WOHNUNGSHALTUNG: 
					lblFaellig.Text = "ab Jahr:"; 
					lblRenteProJahr.Text = "Miete pro Monat:"; 
					lblSteigerung.Text = "Steigerung pro Jahr:";
					lblSteuerpflichtigerAnteil.Visible = false;
					neSteuerpflichtigerAnteil.Visible = false;
					break;
				default :
                    lblFaellig.Text = "Rentenbeginnjahr:"; 
                    lblRenteProJahr.Text = "Rente pro Monat:";
					lblSteigerung.Text = "Steigerung pro Jahr:";

					if (type == VersorgungswegType.DIREKTZUSAGE)
					{
						lblSteuerpflichtigerAnteil.Visible = true;
						neSteuerpflichtigerAnteil.Visible = true;

						// The Anteil value is loaded only here, so for other types the hidden
						// input keeps its previous value.
						neSteuerpflichtigerAnteil.Value = versorgungsweg.getSteuerpflichtigerAnteil();
					}
					else
					{
						lblSteuerpflichtigerAnteil.Visible = false;
						neSteuerpflichtigerAnteil.Visible = false;
					}
					break;
			}
		}

        /// <summary>
        /// Makes the year, pension, increase and both contribution inputs read-only once the model
        /// is marked as calculated. Anteil, Zulage and the text fields stay editable.
        /// </summary>
        private void disableGUI()
        {
            neRentenStartJahr.ReadOnly = versorgungsweg.isBerechnet();
            neKapital.ReadOnly = versorgungsweg.isBerechnet();
            neRentenSteigerung.ReadOnly = versorgungsweg.isBerechnet();
            neBeitragProMonat.ReadOnly = versorgungsweg.isBerechnet();
            neBeitragBAV_AG.ReadOnly = versorgungsweg.isBerechnet();

            switch (versorgungsweg.getVersorgungswegType())
            {
                case VersorgungswegType.PRIVATE_RENTE:
                case VersorgungswegType.DIREKTVERSICHERUNG:
                case VersorgungswegType.PENSIONSKASSE:
                case VersorgungswegType.BASISRENTE:
                case VersorgungswegType.PENSIONSFOND:
                case VersorgungswegType.UNTERSTÜTZUNGSKASSE:
                case VersorgungswegType.INVESTMENT:
                case VersorgungswegType.ENTGELTUMWANDLUNG:
                case VersorgungswegType.SOFORTRENTE:
                    btnRechner.Visible = true;
                    break;
                default:
                    btnRechner.Visible = false;
                    break;
            }

			// The caller's setting overrides the type switch above, so showRechnerButton = false
			// always hides the button.
			if (!showRechnerButton) btnRechner.Visible = false;

            // For these six types a second row for the employer share appears, and the first row
            // is relabelled as the employee share.
            switch (versorgungsweg.getVersorgungswegType())
            {
                case VersorgungswegType.DIREKTVERSICHERUNG:
                case VersorgungswegType.PENSIONSKASSE:
                case VersorgungswegType.PENSIONSFOND:
                case VersorgungswegType.UNTERSTÜTZUNGSKASSE:
                case VersorgungswegType.INVESTMENT:
                case VersorgungswegType.ENTGELTUMWANDLUNG:
                    pnlBAV_AG.Visible = true;
                    label1.Text = "AN-Beitrag pro Monat";
                    break;
                default:
                    pnlBAV_AG.Visible = false;
                    label1.Text = "Beitrag pro Monat";
                    break;
            }
        }

		#region EventHandling

		/// <summary>
		/// Saves the text field into the model. Unlike the numeric handlers, it has no updating or
		/// null check.
		/// </summary>
		private void Bezeichnung_Validated(object sender, System.EventArgs e)
		{
			versorgungsweg.setBezeichnung(Bezeichnung.Text);
			fillGUI();
		}

		/// <summary>
		/// Only rbInteressent has a handler. Its CheckedChanged also fires when it is unchecked
		/// because Partner was chosen, so the else branch records Partner.
		/// </summary>
		private void rbInteressent_CheckedChanged(object sender, System.EventArgs e)
		{
			if (updating) return;

			if (rbInteressent.Checked)
				versorgungsweg.setVipa(VIPA.Interessent);
			else
				versorgungsweg.setVipa(VIPA.Partner);
			fillGUI();
		}
		
		private void neRentenStartJahr_Validated(object sender, System.EventArgs e)
		{
			setRenteStartjahr((int)neRentenStartJahr.Value);
		}

		/// <summary>
		/// Stores the saving-phase end as 1 January of the year before the start year: a start year
		/// N becomes 1 Jan (N − 1).
		/// </summary>
		private void setRenteStartjahr(int value)
		{
			if(updating) return;
			if (versorgungsweg == null) return;
			try
            {
                versorgungsweg.setAnsparEndDatum(new DateTimeJN(value - 1, 1, 1));                
            }
			catch
			{
                // If building the date throws, the end date falls back to 1 January of the
                // calculation date's year.
                versorgungsweg.setAnsparEndDatum(new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 1, 1));                
            }
			fillGUI();
		}

		private void neRentenSteigerung_Validated(object sender, System.EventArgs e)
		{
			setRentenSteigerung((decimal)neRentenSteigerung.Value);
		}

		private void setRentenSteigerung(decimal value)
		{
			if(updating) return;
			if (versorgungsweg == null) return;
			versorgungsweg.setRentensteigerung(value);
			fillGUI();
		}

		private void btnRechner_Click(object sender, System.EventArgs e)
		{
			// The calculator dialog works directly on the same model object; on any result other
			// than OK this handler returns without calling fillGUI.
			Rentenberechnung rentenrechner = new Rentenberechnung(versorgungsweg);
			rentenrechner.ShowDialog();
			if(rentenrechner.DialogResult != DialogResult.OK) return;
			
			//Weil nichts geändert wird, wird dirty nicht automatisch gesetzt
			versorgungsweg.setDirty(true);

            fillGUI();
		}

		private void btnOk_Click(object sender, System.EventArgs e)
		{
			// DialogResult must be set before Close, because FormClosing uses it to decide whether
			// to keep or roll back the edits.
			this.DialogResult = DialogResult.OK;
			this.Close(); 
		}

		private void btnAbbrechen_Click(object sender, System.EventArgs e)
		{
			// Any result other than OK makes FormClosing restore the saved values; closing the
			// window any other way does the same.
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		#endregion

		private void neKapital_Validated(object sender, System.EventArgs e)
		{
			if(updating) return;
			if (versorgungsweg == null) return;
			// Monthly input to yearly model value: 1500 per month is stored as 18000.
			versorgungsweg.setBruttorenteStartJahr(12*neKapital.Value);
			fillGUI();
		}

		private void neSteuerpflichtigerAnteil_Validated(object sender, System.EventArgs e)
		{
			setSteuerpflichtigerAnteil((Decimal)neSteuerpflichtigerAnteil.Value);
		}

		void setSteuerpflichtigerAnteil(Decimal value)
		{
			if(updating) return;
			if (versorgungsweg == null) return;
			versorgungsweg.setSteuerpflichtigerAnteil(value);
			fillGUI();
		}

		private void neBeitragProMonat_Validated(object sender, System.EventArgs e)
		{
			if(updating) return;
			if (versorgungsweg == null) return;
			// Stored as a yearly amount (×12), and the model is also marked dirty explicitly.
			versorgungsweg.setSparleistung(neBeitragProMonat.Value*12);
			versorgungsweg.setDirty(true);
			fillGUI();
		}

		private void Zusatzangaben_Validated(object sender, System.EventArgs e)
		{
            versorgungsweg.setZusatzangaben(Zusatzangaben.Text);
			fillGUI();
		}
		/// <summary>
		/// Restores every saved field unless the dialog ended with OK. Bezeichnung, end date, VIPA,
		/// pension and increase are written back together through setValues.
		/// </summary>
		private void EingabeVersorgungswegRente_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			if (DialogResult == DialogResult.OK) return;
            versorgungsweg.setSparleistung(beitrag_old);
            versorgungsweg.setSparleistung_BAVAG(beitragBAVAG_old);
			versorgungsweg.setBerechnet(berechnet);
			versorgungsweg.setSteuerpflichtigerAnteil(steuerpflichtigerAnteil_old);
			versorgungsweg.setZusatzangaben(zusatzangaben_Old);
			versorgungsweg.setValues(bezeichnung_Old, ansparEndDatum_Old, vipa_old, bruttorenteStartJahr_old, rentensteigerung_old);
			versorgungsweg.setRiesterZulage(riesterZulage_old);
		}

		private void neZulage_Validated(object sender, System.EventArgs e)
		{
			if (updating) return;
            if (versorgungsweg == null) return;
			// Stored as entered, because the Zulage is a yearly amount in both the input and the
			// model.
			versorgungsweg.setRiesterZulage(neZulage.Value);
			versorgungsweg.setDirty(true);
			fillGUI();
		}

        private void neBeitragBAV_AG_Validated(object sender, EventArgs e)
        {
            if (updating) return;
            if (versorgungsweg == null) return;
            // Yearly employer contribution: 100 per month is stored as 1200.
            versorgungsweg.setSparleistung_BAVAG(neBeitragBAV_AG.Value * 12);
            versorgungsweg.setDirty(true);
            fillGUI();
        }

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		/// <summary>
		/// Limits set here: Bezeichnung takes at most 27 characters, the increase at most 20 % and
		/// the taxable share at most 100 %. The seven row panels sit in flowLayoutPanel1, which
		/// ultraFlowLayoutManager1 lays out.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.lblFaellig = new Infragistics.Win.Misc.UltraLabel();
			this.neRentenStartJahr = new Common_UI.Components.Input.IntegerInput();
			this.pnlBeitragMonat = new Infragistics.Win.Misc.UltraPanel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.neBeitragProMonat = new Common_UI.Components.Input.CurrencyInput();
			this.pnlBAV_AG = new Infragistics.Win.Misc.UltraPanel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.neBeitragBAV_AG = new Common_UI.Components.Input.CurrencyInput();
			this.panel4 = new Infragistics.Win.Misc.UltraPanel();
			this.lblRenteProJahr = new Infragistics.Win.Misc.UltraLabel();
			this.btnRechner = new Common_UI.ButtonControls.CalcButton();
			this.neKapital = new Common_UI.Components.Input.CurrencyInput();
			this.panel3 = new Infragistics.Win.Misc.UltraPanel();
			this.lblSteigerung = new Infragistics.Win.Misc.UltraLabel();
			this.neRentenSteigerung = new Common_UI.Components.Input.PercentageInput();
			this.panel5 = new Infragistics.Win.Misc.UltraPanel();
			this.neSteuerpflichtigerAnteil = new Common_UI.Components.Input.PercentageInput();
			this.lblSteuerpflichtigerAnteil = new Infragistics.Win.Misc.UltraLabel();
			this.pnlZulage = new Infragistics.Win.Misc.UltraPanel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.neZulage = new Common_UI.Components.Input.CurrencyInput();
			this.pnlZuordnung = new Infragistics.Win.Misc.UltraPanel();
			this.rbPartner = new System.Windows.Forms.RadioButton();
			this.lblZuordnung = new Infragistics.Win.Misc.UltraLabel();
			this.rbInteressent = new System.Windows.Forms.RadioButton();
			this.lblBezeichnung = new Infragistics.Win.Misc.UltraLabel();
			this.Bezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.Zusatzangaben = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentenStartJahr)).BeginInit();
			this.pnlBeitragMonat.ClientArea.SuspendLayout();
			this.pnlBeitragMonat.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).BeginInit();
			this.pnlBAV_AG.ClientArea.SuspendLayout();
			this.pnlBAV_AG.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neBeitragBAV_AG)).BeginInit();
			this.panel4.ClientArea.SuspendLayout();
			this.panel4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
			this.panel3.ClientArea.SuspendLayout();
			this.panel3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentenSteigerung)).BeginInit();
			this.panel5.ClientArea.SuspendLayout();
			this.panel5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigerAnteil)).BeginInit();
			this.pnlZulage.ClientArea.SuspendLayout();
			this.pnlZulage.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neZulage)).BeginInit();
			this.pnlZuordnung.ClientArea.SuspendLayout();
			this.pnlZuordnung.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.Bezeichnung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.Zusatzangaben)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(361, 32);
			this.pnlHeader.TabIndex = 0;
			// 
			// lblTitel
			// 
			this.lblTitel.TabIndex = 0;
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnAbbrechen.Location = new System.Drawing.Point(196, 425);
			this.btnAbbrechen.TabIndex = 9;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
			this.btnOk.Location = new System.Drawing.Point(70, 425);
			this.btnOk.TabIndex = 8;
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.flowLayoutPanel1);
			this.groupBox1.Controls.Add(this.pnlZuordnung);
			this.groupBox1.Location = new System.Drawing.Point(15, 168);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(331, 251);
			this.groupBox1.TabIndex = 4;
			// 
			// flowLayoutPanel1
			// 
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragMonat);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_AG);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel3);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel5);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlZulage);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 45);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(319, 200);
			this.flowLayoutPanel1.TabIndex = 6;
			// 
			// panel1
			// 
			this.panel1.ClientArea.Controls.Add(this.lblFaellig);
			this.panel1.ClientArea.Controls.Add(this.neRentenStartJahr);
			this.panel1.Location = new System.Drawing.Point(2, 5);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(316, 22);
			this.panel1.TabIndex = 3;
			// 
			// lblFaellig
			// 
			this.lblFaellig.Location = new System.Drawing.Point(3, 0);
			this.lblFaellig.Name = "lblFaellig";
			this.lblFaellig.Size = new System.Drawing.Size(164, 22);
			this.lblFaellig.TabIndex = 1;
			this.lblFaellig.Text = "Rentenbeginnjahr :";
			// 
			// neRentenStartJahr
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neRentenStartJahr.Appearance = appearance1;
			this.neRentenStartJahr.AutoSize = false;
			this.neRentenStartJahr.Location = new System.Drawing.Point(203, 0);
			this.neRentenStartJahr.Name = "neRentenStartJahr";
			this.neRentenStartJahr.PromptChar = ' ';
			this.neRentenStartJahr.Size = new System.Drawing.Size(95, 22);
			this.neRentenStartJahr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
			this.neRentenStartJahr.TabIndex = 2;
			this.neRentenStartJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRentenStartJahr.Validated += new System.EventHandler(this.neRentenStartJahr_Validated);
			// 
			// pnlBeitragMonat
			// 
			this.pnlBeitragMonat.ClientArea.Controls.Add(this.label1);
			this.pnlBeitragMonat.ClientArea.Controls.Add(this.neBeitragProMonat);
			this.pnlBeitragMonat.Location = new System.Drawing.Point(2, 32);
			this.pnlBeitragMonat.Name = "pnlBeitragMonat";
			this.pnlBeitragMonat.Size = new System.Drawing.Size(316, 22);
			this.pnlBeitragMonat.TabIndex = 4;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(3, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(164, 22);
			this.label1.TabIndex = 10;
			this.label1.Text = "Beitrag pro Monat:";
			// 
			// neBeitragProMonat
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neBeitragProMonat.Appearance = appearance2;
			this.neBeitragProMonat.AutoSize = false;
			this.neBeitragProMonat.Location = new System.Drawing.Point(203, 0);
			this.neBeitragProMonat.Name = "neBeitragProMonat";
			this.neBeitragProMonat.PromptChar = ' ';
			this.neBeitragProMonat.Size = new System.Drawing.Size(95, 22);
			this.neBeitragProMonat.TabIndex = 3;
			this.neBeitragProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBeitragProMonat.Validated += new System.EventHandler(this.neBeitragProMonat_Validated);
			// 
			// pnlBAV_AG
			// 
			this.pnlBAV_AG.ClientArea.Controls.Add(this.label4);
			this.pnlBAV_AG.ClientArea.Controls.Add(this.neBeitragBAV_AG);
			this.pnlBAV_AG.Location = new System.Drawing.Point(2, 59);
			this.pnlBAV_AG.Name = "pnlBAV_AG";
			this.pnlBAV_AG.Size = new System.Drawing.Size(316, 22);
			this.pnlBAV_AG.TabIndex = 5;
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(3, 0);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(164, 22);
			this.label4.TabIndex = 10;
			this.label4.Text = "AG-Beitrag pro Monat:";
			// 
			// neBeitragBAV_AG
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neBeitragBAV_AG.Appearance = appearance3;
			this.neBeitragBAV_AG.AutoSize = false;
			this.neBeitragBAV_AG.Location = new System.Drawing.Point(203, 0);
			this.neBeitragBAV_AG.Name = "neBeitragBAV_AG";
			this.neBeitragBAV_AG.PromptChar = ' ';
			this.neBeitragBAV_AG.Size = new System.Drawing.Size(95, 22);
			this.neBeitragBAV_AG.TabIndex = 6;
			this.neBeitragBAV_AG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBeitragBAV_AG.Validated += new System.EventHandler(this.neBeitragBAV_AG_Validated);
			// 
			// panel4
			// 
			this.panel4.ClientArea.Controls.Add(this.lblRenteProJahr);
			this.panel4.ClientArea.Controls.Add(this.btnRechner);
			this.panel4.ClientArea.Controls.Add(this.neKapital);
			this.panel4.Location = new System.Drawing.Point(2, 86);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(316, 22);
			this.panel4.TabIndex = 6;
			// 
			// lblRenteProJahr
			// 
			this.lblRenteProJahr.Location = new System.Drawing.Point(3, 0);
			this.lblRenteProJahr.Name = "lblRenteProJahr";
			this.lblRenteProJahr.Size = new System.Drawing.Size(164, 22);
			this.lblRenteProJahr.TabIndex = 3;
			this.lblRenteProJahr.Text = "Rente pro Monat:";
			// 
			// btnRechner
			// 
			this.btnRechner.BackColor = System.Drawing.Color.Blue;
			this.btnRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnRechner.Location = new System.Drawing.Point(173, 0);
			this.btnRechner.Name = "btnRechner";
			this.btnRechner.Size = new System.Drawing.Size(22, 22);
			this.btnRechner.TabIndex = 4;
			this.btnRechner.TabStop = false;
			this.btnRechner.Tag = "calcButton";
			this.btnRechner.Click += new System.EventHandler(this.btnRechner_Click);
			// 
			// neKapital
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neKapital.Appearance = appearance4;
			this.neKapital.AutoSize = false;
			this.neKapital.Location = new System.Drawing.Point(203, 0);
			this.neKapital.Name = "neKapital";
			this.neKapital.PromptChar = ' ';
			this.neKapital.Size = new System.Drawing.Size(95, 22);
			this.neKapital.TabIndex = 6;
			this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
			// 
			// panel3
			// 
			this.panel3.ClientArea.Controls.Add(this.lblSteigerung);
			this.panel3.ClientArea.Controls.Add(this.neRentenSteigerung);
			this.panel3.Location = new System.Drawing.Point(2, 113);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(316, 22);
			this.panel3.TabIndex = 7;
			// 
			// lblSteigerung
			// 
			this.lblSteigerung.Location = new System.Drawing.Point(3, 0);
			this.lblSteigerung.Name = "lblSteigerung";
			this.lblSteigerung.Size = new System.Drawing.Size(118, 22);
			this.lblSteigerung.TabIndex = 6;
			this.lblSteigerung.Text = "Steigerung pro Jahr:";
			// 
			// neRentenSteigerung
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neRentenSteigerung.Appearance = appearance5;
			this.neRentenSteigerung.AutoSize = false;
			this.neRentenSteigerung.DataFilter = percentageDataFilter1;
			this.neRentenSteigerung.Location = new System.Drawing.Point(203, 0);
			this.neRentenSteigerung.Margin = new System.Windows.Forms.Padding(0);
			this.neRentenSteigerung.MaskInput = "nnn.nn\\%";
			this.neRentenSteigerung.MaxValue = 20;
			this.neRentenSteigerung.Name = "neRentenSteigerung";
			this.neRentenSteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRentenSteigerung.PromptChar = ' ';
			this.neRentenSteigerung.Size = new System.Drawing.Size(95, 22);
			this.neRentenSteigerung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
			this.neRentenSteigerung.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
			this.neRentenSteigerung.TabIndex = 7;
			this.neRentenSteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRentenSteigerung.Validated += new System.EventHandler(this.neRentenSteigerung_Validated);
			// 
			// panel5
			// 
			this.panel5.ClientArea.Controls.Add(this.neSteuerpflichtigerAnteil);
			this.panel5.ClientArea.Controls.Add(this.lblSteuerpflichtigerAnteil);
			this.panel5.Location = new System.Drawing.Point(2, 140);
			this.panel5.Name = "panel5";
			this.panel5.Size = new System.Drawing.Size(316, 22);
			this.panel5.TabIndex = 8;
			// 
			// neSteuerpflichtigerAnteil
			// 
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neSteuerpflichtigerAnteil.Appearance = appearance6;
			this.neSteuerpflichtigerAnteil.AutoSize = false;
			this.neSteuerpflichtigerAnteil.DataFilter = percentageDataFilter2;
			this.neSteuerpflichtigerAnteil.Location = new System.Drawing.Point(203, 0);
			this.neSteuerpflichtigerAnteil.Margin = new System.Windows.Forms.Padding(0);
			this.neSteuerpflichtigerAnteil.MaskInput = "nnn.nn\\%";
			this.neSteuerpflichtigerAnteil.MaxValue = 100;
			this.neSteuerpflichtigerAnteil.Name = "neSteuerpflichtigerAnteil";
			this.neSteuerpflichtigerAnteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neSteuerpflichtigerAnteil.PromptChar = ' ';
			this.neSteuerpflichtigerAnteil.Size = new System.Drawing.Size(95, 22);
			this.neSteuerpflichtigerAnteil.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
			this.neSteuerpflichtigerAnteil.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
			this.neSteuerpflichtigerAnteil.TabIndex = 9;
			this.neSteuerpflichtigerAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neSteuerpflichtigerAnteil.Validated += new System.EventHandler(this.neSteuerpflichtigerAnteil_Validated);
			// 
			// lblSteuerpflichtigerAnteil
			// 
			this.lblSteuerpflichtigerAnteil.Location = new System.Drawing.Point(3, 0);
			this.lblSteuerpflichtigerAnteil.Name = "lblSteuerpflichtigerAnteil";
			this.lblSteuerpflichtigerAnteil.Size = new System.Drawing.Size(132, 22);
			this.lblSteuerpflichtigerAnteil.TabIndex = 8;
			this.lblSteuerpflichtigerAnteil.Text = "Steuerpflichtiger Anteil:";
			// 
			// pnlZulage
			// 
			this.pnlZulage.ClientArea.Controls.Add(this.label3);
			this.pnlZulage.ClientArea.Controls.Add(this.neZulage);
			this.pnlZulage.Location = new System.Drawing.Point(2, 167);
			this.pnlZulage.Name = "pnlZulage";
			this.pnlZulage.Size = new System.Drawing.Size(316, 22);
			this.pnlZulage.TabIndex = 9;
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(3, 0);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(164, 22);
			this.label3.TabIndex = 10;
			this.label3.Text = "Zulage pro Jahr:";
			// 
			// neZulage
			// 
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neZulage.Appearance = appearance7;
			this.neZulage.AutoSize = false;
			this.neZulage.Location = new System.Drawing.Point(203, 0);
			this.neZulage.Name = "neZulage";
			this.neZulage.PromptChar = ' ';
			this.neZulage.Size = new System.Drawing.Size(95, 22);
			this.neZulage.TabIndex = 3;
			this.neZulage.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neZulage.Validated += new System.EventHandler(this.neZulage_Validated);
			// 
			// pnlZuordnung
			// 
			this.pnlZuordnung.ClientArea.Controls.Add(this.rbPartner);
			this.pnlZuordnung.ClientArea.Controls.Add(this.lblZuordnung);
			this.pnlZuordnung.ClientArea.Controls.Add(this.rbInteressent);
			this.pnlZuordnung.Location = new System.Drawing.Point(6, 19);
			this.pnlZuordnung.Name = "pnlZuordnung";
			this.pnlZuordnung.Size = new System.Drawing.Size(319, 23);
			this.pnlZuordnung.TabIndex = 0;
			// 
			// rbPartner
			// 
			this.rbPartner.AutoSize = true;
			this.rbPartner.Location = new System.Drawing.Point(205, 1);
			this.rbPartner.Name = "rbPartner";
			this.rbPartner.Size = new System.Drawing.Size(59, 17);
			this.rbPartner.TabIndex = 2;
			this.rbPartner.TabStop = true;
			this.rbPartner.Text = "Partner";
			// 
			// lblZuordnung
			// 
			this.lblZuordnung.AutoSize = true;
			this.lblZuordnung.Location = new System.Drawing.Point(12, 4);
			this.lblZuordnung.Name = "lblZuordnung";
			this.lblZuordnung.Size = new System.Drawing.Size(62, 13);
			this.lblZuordnung.TabIndex = 0;
			this.lblZuordnung.Text = "Zuordnung:";
			// 
			// rbInteressent
			// 
			this.rbInteressent.AutoSize = true;
			this.rbInteressent.Location = new System.Drawing.Point(117, 1);
			this.rbInteressent.Name = "rbInteressent";
			this.rbInteressent.Size = new System.Drawing.Size(77, 17);
			this.rbInteressent.TabIndex = 1;
			this.rbInteressent.TabStop = true;
			this.rbInteressent.Text = "Interessent";
			this.rbInteressent.CheckedChanged += new System.EventHandler(this.rbInteressent_CheckedChanged);
			// 
			// lblBezeichnung
			// 
			this.lblBezeichnung.AutoSize = true;
			this.lblBezeichnung.Location = new System.Drawing.Point(12, 35);
			this.lblBezeichnung.Name = "lblBezeichnung";
			this.lblBezeichnung.Size = new System.Drawing.Size(72, 13);
			this.lblBezeichnung.TabIndex = 1;
			this.lblBezeichnung.Text = "Bezeichnung:";
			// 
			// Bezeichnung
			// 
			this.Bezeichnung.Location = new System.Drawing.Point(15, 52);
			this.Bezeichnung.MaxLength = 27;
			this.Bezeichnung.Name = "Bezeichnung";
			this.Bezeichnung.Size = new System.Drawing.Size(331, 21);
			this.Bezeichnung.TabIndex = 2;
			this.Bezeichnung.Validated += new System.EventHandler(this.Bezeichnung_Validated);
			// 
			// Zusatzangaben
			// 
			this.Zusatzangaben.Location = new System.Drawing.Point(15, 96);
			this.Zusatzangaben.Multiline = true;
			this.Zusatzangaben.Name = "Zusatzangaben";
			this.Zusatzangaben.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.Zusatzangaben.Size = new System.Drawing.Size(331, 63);
			this.Zusatzangaben.TabIndex = 3;
			this.Zusatzangaben.Validated += new System.EventHandler(this.Zusatzangaben_Validated);
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(12, 78);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(84, 13);
			this.label2.TabIndex = 11;
			this.label2.Text = "Zusatzangaben:";
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			// 
			// EingabeVersorgungswegRente
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(361, 454);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.Zusatzangaben);
			this.Controls.Add(this.Bezeichnung);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.lblBezeichnung);
			this.Name = "EingabeVersorgungswegRente";
			this.Text = "EingabeVersorgungswegRente";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EingabeVersorgungswegRente_FormClosing);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.lblBezeichnung, 0);
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.Bezeichnung, 0);
			this.Controls.SetChildIndex(this.Zusatzangaben, 0);
			this.Controls.SetChildIndex(this.label2, 0);
			this.pnlHeader.ClientArea.ResumeLayout(false);
			this.pnlHeader.ClientArea.PerformLayout();
			this.pnlHeader.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neRentenStartJahr)).EndInit();
			this.pnlBeitragMonat.ClientArea.ResumeLayout(false);
			this.pnlBeitragMonat.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).EndInit();
			this.pnlBAV_AG.ClientArea.ResumeLayout(false);
			this.pnlBAV_AG.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neBeitragBAV_AG)).EndInit();
			this.panel4.ClientArea.ResumeLayout(false);
			this.panel4.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
			this.panel3.ClientArea.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neRentenSteigerung)).EndInit();
			this.panel5.ClientArea.ResumeLayout(false);
			this.panel5.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigerAnteil)).EndInit();
			this.pnlZulage.ClientArea.ResumeLayout(false);
			this.pnlZulage.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neZulage)).EndInit();
			this.pnlZuordnung.ClientArea.ResumeLayout(false);
			this.pnlZuordnung.ClientArea.PerformLayout();
			this.pnlZuordnung.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.Bezeichnung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.Zusatzangaben)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion
	}
}
