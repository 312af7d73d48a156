/*
 * Shows and edits the private health and care insurance contributions of one person of Kunde, with
 * vipa choosing customer or partner. setData stores vipa and calls fillGUI, which reads the
 * person's Sozialversicherungsdaten, SozialversicherungsUtil and a SozialversicherungService into
 * the inputs. Each edit handler writes its value back to the model and calls fillGUI again, so the
 * display is rebuilt from the model after every edit. The updating flag stops the nested events
 * that fillGUI's own assignments raise from re-entering it. The model holds the premiums per year,
 * while most of the inputs show them per month.
 */
namespace Common_UI.CustomControls.Sozialversicherung
{
	#region using

    using Common_Base.Config;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.Adapter.Sozialversicherung;
    using Common_Core.Model.Adapter.Sozialversicherung.Input;
    using Common_Core.Util;
    using Common_UI.ApplicationFrames;
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.ButtonControls;
    using Common_UI.Components.Input;
    using Common_UI.Util;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using Infragistics.Win.Misc;
    using UltraPanel = Infragistics.Win.Misc.UltraPanel;

	#endregion

	/// <summary>
	/// Control fuer die private Beitragskalkulation
	/// </summary>
	public class Privat : UIBasisControl
	{
		#region private members

		/// <summary>
		/// Re-entry guard for fillGUI: true only while fillGUI is assigning control values, so
		/// ValueChanged or CheckedChanged handlers fired by those assignments return from their
		/// fillGUI call at once.
		/// </summary>
		private bool updating = false;
		/// <summary>
		/// Selects which person of Kunde every read and write uses; it must be set through setData
		/// before any handler runs.
		/// </summary>
		private VIPA vipa;

		private IContainer components;
		private UltraGroupBox grpBerechBeitrag;
		private UltraPanel flowLayoutPanel1;
		private UltraPanel pnlBeitragProMonat;
		private UltraLabel label1;
		private CurrencyInput neBeitragProMonat;
		private UltraPanel pnlKrankentagegeld;
		protected InfoButton btnInfoKrankentagegeld;
		private UltraLabel label2;
		private CurrencyInput neKrankentagegeld;
		private UltraPanel pnlPraemiekinder;
		protected InfoButton btnInfoKinderpraemie;
		private CurrencyInput neKinderpraemie;
		private UltraLabel label4;
		private UltraPanel pnlBeitragProJahr;
		private UltraLabel label3;
		private CurrencyInput neBeitragProJahr;
		private UltraGroupBox grpSatzOderSteigerung;
		private UltraPanel pnlSteigerungLeistungsphase;
		private UltraLabel label5;
		private RadioButton rdbSteigerungLeistungsphaseNein;
		private RadioButton rdbSteigerungLeistungsphaseJa;
		private UltraLabel lblText;
		private PercentageInput neValue;
		private UltraGroupBox grpAbzug;
		private PercentageInput nePauschalerAbschlag;
		private UltraLabel label8;
		private DetailButton detailKRV;
		private CurrencyInput neAbzugsfaehigerBeitrag;
		private RadioButton rdbVorgabe;
		private RadioButton rdbPauschal;
		private UltraFlowLayoutManager ultraFlowLayoutManager1;

		#endregion


		#region public members

		/// <summary>
		/// Initialisiert eine neue Instanz der Privat-Klasse.
		/// </summary>
		public Privat()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			this.registerKeyEventHandler( this );
			this.setVisualStyle();
		}

		/// <summary>
		/// Uebergibt die benutzte Person (Kunde/Partner)
		/// </summary>
		/// <param name="vipa">VIPA.VI-Kunde; VIPA.PA-Partner;</param>
		public void setData(VIPA vipa)
		{
			// vipa is stored before fillGUI because every model access in fillGUI goes through
			// Kunde.getPerson(vipa).
			this.vipa = vipa;
			this.fillGUI();
		}

		public override void fillGUI()
		{
			if (updating)
			{
				return;
			}

			updating = true;

			IInputSozialversicherung input = new InputSozialversicherung(Kunde, vipa);
			// The service is only read in the PAUSCHAL branch below, to compute the flat
			// deductible amount.
			SozialversicherungService sVService = new SozialversicherungService(input);

			// The monthly total comes from getBeitragKPV and is rounded half away from zero to
			// cents.
			neBeitragProMonat.Value = Math.Round(SozialversicherungsUtil.getBeitragKPV(Kunde, vipa), 2, MidpointRounding.AwayFromZero);
			// The yearly total multiplies the unrounded monthly value and rounds after that, so it
			// can differ from twelve times the shown monthly value: 123.456 gives 123.46 per month
			// but 1481.47 per year, not 1481.52.
			neBeitragProJahr.Value = Math.Round(SozialversicherungsUtil.getBeitragKPV(Kunde, vipa) * 12, 2, MidpointRounding.AwayFromZero);

			neValue.Value = Kunde.getPerson(vipa).getSozialversicherungsdaten().getSteigerungPrivateKrankenPflegeVersicherung();

			// The child premium is stored per year and shown per month, for example 1000 / 12 =
			// 83.333 shown as 83.33.
			neKinderpraemie.Value = Math.Round(Kunde.getPerson(vipa).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKinderPraemie() / 12, 2, MidpointRounding.AwayFromZero);

			neKrankentagegeld.Value = Math.Round(Kunde.getPerson(vipa).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld() / 12, 2, MidpointRounding.AwayFromZero);

			// Both radio buttons are set explicitly from the one model flag, so the pair always
			// shows opposite states.
			rdbSteigerungLeistungsphaseJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter();
			rdbSteigerungLeistungsphaseNein.Checked = !(Kunde.getPerson(vipa).getSozialversicherungsdaten().isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter());

			nePauschalerAbschlag.Value = Kunde.getPerson(vipa).getSozialversicherungsdaten().getSatzAbsetzbarerKVPVBeitrag();
			// Pauschal
			if (Kunde.getPerson(vipa).getSozialversicherungsdaten().getVorgabeKomfortleistung() == VorgabeKomfortleistung.PAUSCHAL)
			{
				rdbPauschal.Checked = true;
				rdbVorgabe.Checked = false;
				neAbzugsfaehigerBeitrag.ReadOnly = true;
				neAbzugsfaehigerBeitrag.TabStop = false;

				nePauschalerAbschlag.ReadOnly = false;
				nePauschalerAbschlag.TabStop = true;
				neAbzugsfaehigerBeitrag.Value = sVService.getOutputBasisKV().getBasistarifMitZuschuss() * 12;
			}
			// Vorgabe
			if (Kunde.getPerson(vipa).getSozialversicherungsdaten().getVorgabeKomfortleistung() == VorgabeKomfortleistung.VORGABE)
			{
				rdbPauschal.Checked = false;
				rdbVorgabe.Checked = true;
				neAbzugsfaehigerBeitrag.ReadOnly = false;
				neAbzugsfaehigerBeitrag.TabStop = true;

				nePauschalerAbschlag.ReadOnly = true;
				nePauschalerAbschlag.TabStop = false;
				neAbzugsfaehigerBeitrag.Value = Kunde.getPerson(vipa).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungAbsetzbar();
			}
			updating = false;
		}

		#endregion

		#region event members

		private void neBeitragProMonat_Validated(object sender, EventArgs e)
		{
			// The typed monthly total is stored as a yearly entered contribution; fillGUI then
			// shows the value getBeitragKPV derives from it.
			Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragKPVEingegeben(this.neBeitragProMonat.Value * 12);
			this.fillGUI();
		}

		private void neKrankentagegeld_Validated(object sender, EventArgs e)
		{
			decimal kranken = this.neKrankentagegeld.Value * 12;
			// The cap is the yearly total minus the stored yearly child premium, so sick-pay and
			// child premiums together cannot exceed the total. With 500 per month (6000 per year)
			// and 1200 for children, the cap is 4800; typing 450 per month (5400) stores 4800,
			// which shows as 400.
			decimal jahresBeitrag = SozialversicherungsUtil.getBeitragKPV(Kunde, vipa) * 12 - Kunde.getPerson(vipa).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKinderPraemie();

			if (kranken > jahresBeitrag)
			{
				Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(jahresBeitrag);
			}
			else
			{
				Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(kranken);
			}

			this.fillGUI();
		}

		private void neKinderpraemie_Validated(object sender, EventArgs e)
		{

			decimal kind = this.neKinderpraemie.Value * 12;
			// The same cap as for sick pay, with the roles swapped: the child premium is limited
			// to the yearly total minus the stored sick-pay premium.
			decimal jahresBeitrag = SozialversicherungsUtil.getBeitragKPV(Kunde, vipa) * 12 - Kunde.getPerson(vipa).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld();

			if (kind > jahresBeitrag)
			{
				Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungKinderPraemie(jahresBeitrag);
			}
			else
			{
				Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungKinderPraemie(kind);
			}

			this.fillGUI();
		}

        /// <summary>
        /// Wired to both ValueChanged and Validated, so the percentage is written on each change
        /// and again when focus leaves.
        /// </summary>
        private void nePauschalerAbschlag_ValueChanged(object sender, EventArgs e)
        {
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setSatzAbsetzbarerKVPVBeitrag((decimal)nePauschalerAbschlag.Value);
            fillGUI();
        }

		private void neAbzugsfaehigerBeitrag_Validated(object sender, EventArgs e)
		{
			Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(this.neAbzugsfaehigerBeitrag.Value);

			this.fillGUI();
		}

		private void rdbPauschal_CheckedChanged(object sender, EventArgs e)
		{
			// Only rdbPauschal has a handler. Both buttons sit in grpAbzug, so choosing rdbVorgabe
			// unchecks rdbPauschal and lands in the else branch.
			if (rdbPauschal.Checked)
			{
				Kunde.getPerson(vipa).getSozialversicherungsdaten().setVorgabeKomfortleistung(VorgabeKomfortleistung.PAUSCHAL);
			}
			else
			{
				Kunde.getPerson(vipa).getSozialversicherungsdaten().setVorgabeKomfortleistung(VorgabeKomfortleistung.VORGABE);
			}

			this.fillGUI();
		}

		/// <summary>
		/// Wired to both ValueChanged and Validated like nePauschalerAbschlag; the designer limits
		/// the yearly increase to at most 7.
		/// </summary>
		private void neValue_ValueChanged(object sender, EventArgs e)
		{
			Kunde.getPerson(vipa).getSozialversicherungsdaten().setSteigerungPrivateKrankenPflegeVersicherung((decimal)this.neValue.Value);
			this.fillGUI();
		}

		/// <summary>
		/// Selecting "nein" unchecks "ja" in the same panel, so this one handler covers both
		/// choices.
		/// </summary>
		private void rdbSteigerungLeistungsphaseJa_CheckedChanged(object sender, EventArgs e)
		{
			Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(rdbSteigerungLeistungsphaseJa.Checked);

			this.fillGUI();
		}

		private void btnInfoKrankentagegeld_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoEinkommenPraemieFuerKrankengeld", "Prämie für Krankengeld", "Info Krankengeld");
		}

		private void btnInfoKinderpraemie_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoEinkommenKinderpraemie", "Kinderprämie", "Info Kinderprämie");
		}

		private void detailKRV_Click(object sender, EventArgs e)
		{
			// Opens the detail dialog modally for the same person.
			new DetailKVPV(vipa, false).ShowDialog();
		}

		private void infoButton1_Click(object sender, EventArgs e)
		{
			ExternProzessStarter.openFile(ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "KV-PV_Im-Ruhestand.pdf");
		}

		#endregion


		#region Windows Form Designer generated code

		/// <summary>
		/// Gibt die verwendeten Ressourcen frei.
		/// </summary>
		/// <param name="disposing">true, wenn verwaltete Ressourcen freigegeben werden sollen</param>
		protected override void Dispose(bool disposing)
		{
			// components only holds designer-managed components, such as ultraFlowLayoutManager1.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Builds three group boxes: the contribution rows, the tax-deductible amount and the
		/// yearly increase. ultraFlowLayoutManager1 stacks the four contribution rows vertically
		/// with a gap of 4, and the event handlers above are attached here.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
			this.grpBerechBeitrag = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.pnlBeitragProMonat = new Infragistics.Win.Misc.UltraPanel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.neBeitragProMonat = new Common_UI.Components.Input.CurrencyInput();
			this.pnlKrankentagegeld = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoKrankentagegeld = new Common_UI.ButtonControls.InfoButton();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.neKrankentagegeld = new Common_UI.Components.Input.CurrencyInput();
			this.pnlPraemiekinder = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoKinderpraemie = new Common_UI.ButtonControls.InfoButton();
			this.neKinderpraemie = new Common_UI.Components.Input.CurrencyInput();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBeitragProJahr = new Infragistics.Win.Misc.UltraPanel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.neBeitragProJahr = new Common_UI.Components.Input.CurrencyInput();
			this.grpSatzOderSteigerung = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlSteigerungLeistungsphase = new Infragistics.Win.Misc.UltraPanel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbSteigerungLeistungsphaseNein = new System.Windows.Forms.RadioButton();
			this.rdbSteigerungLeistungsphaseJa = new System.Windows.Forms.RadioButton();
			this.lblText = new Infragistics.Win.Misc.UltraLabel();
			this.neValue = new Common_UI.Components.Input.PercentageInput();
			this.grpAbzug = new Infragistics.Win.Misc.UltraGroupBox();
			this.nePauschalerAbschlag = new Common_UI.Components.Input.PercentageInput();
			this.label8 = new Infragistics.Win.Misc.UltraLabel();
			this.detailKRV = new Common_UI.ButtonControls.DetailButton();
			this.neAbzugsfaehigerBeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.rdbVorgabe = new System.Windows.Forms.RadioButton();
			this.rdbPauschal = new System.Windows.Forms.RadioButton();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			((System.ComponentModel.ISupportInitialize)(this.grpBerechBeitrag)).BeginInit();
			this.grpBerechBeitrag.SuspendLayout();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.pnlBeitragProMonat.ClientArea.SuspendLayout();
			this.pnlBeitragProMonat.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).BeginInit();
			this.pnlKrankentagegeld.ClientArea.SuspendLayout();
			this.pnlKrankentagegeld.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKrankentagegeld)).BeginInit();
			this.pnlPraemiekinder.ClientArea.SuspendLayout();
			this.pnlPraemiekinder.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKinderpraemie)).BeginInit();
			this.pnlBeitragProJahr.ClientArea.SuspendLayout();
			this.pnlBeitragProJahr.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neBeitragProJahr)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpSatzOderSteigerung)).BeginInit();
			this.grpSatzOderSteigerung.SuspendLayout();
			this.pnlSteigerungLeistungsphase.ClientArea.SuspendLayout();
			this.pnlSteigerungLeistungsphase.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neValue)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpAbzug)).BeginInit();
			this.grpAbzug.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.nePauschalerAbschlag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbzugsfaehigerBeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			this.SuspendLayout();
			// 
			// grpBerechBeitrag
			// 
			this.grpBerechBeitrag.Controls.Add(this.flowLayoutPanel1);
			this.grpBerechBeitrag.Location = new System.Drawing.Point(0, 0);
			this.grpBerechBeitrag.Name = "grpBerechBeitrag";
			this.grpBerechBeitrag.Size = new System.Drawing.Size(449, 140);
			this.grpBerechBeitrag.TabIndex = 3;
			this.grpBerechBeitrag.Text = "Berechnung Beitrag pro Jahr";
			// 
			// flowLayoutPanel1
			// 
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProMonat);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKrankentagegeld);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPraemiekinder);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProJahr);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(5, 16);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(438, 117);
			this.flowLayoutPanel1.TabIndex = 19;
			// 
			// pnlBeitragProMonat
			// 
			this.pnlBeitragProMonat.ClientArea.Controls.Add(this.label1);
			this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neBeitragProMonat);
			this.pnlBeitragProMonat.Location = new System.Drawing.Point(0, 4);
			this.pnlBeitragProMonat.Margin = new System.Windows.Forms.Padding(0);
			this.pnlBeitragProMonat.Name = "pnlBeitragProMonat";
			this.pnlBeitragProMonat.Size = new System.Drawing.Size(438, 22);
			this.pnlBeitragProMonat.TabIndex = 0;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(0, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(282, 22);
			this.label1.TabIndex = 6;
			this.label1.Text = "Gesamtbeitrag pro Monat";
			// 
			// neBeitragProMonat
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBeitragProMonat.Appearance = appearance1;
			this.neBeitragProMonat.AutoSize = false;
			this.neBeitragProMonat.Location = new System.Drawing.Point(319, 0);
			this.neBeitragProMonat.Name = "neBeitragProMonat";
			this.neBeitragProMonat.PromptChar = ' ';
			this.neBeitragProMonat.Size = new System.Drawing.Size(112, 22);
			this.neBeitragProMonat.TabIndex = 0;
			this.neBeitragProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBeitragProMonat.Validated += new System.EventHandler(this.neBeitragProMonat_Validated);
			// 
			// pnlKrankentagegeld
			// 
			this.pnlKrankentagegeld.ClientArea.Controls.Add(this.btnInfoKrankentagegeld);
			this.pnlKrankentagegeld.ClientArea.Controls.Add(this.label2);
			this.pnlKrankentagegeld.ClientArea.Controls.Add(this.neKrankentagegeld);
			this.pnlKrankentagegeld.Location = new System.Drawing.Point(0, 30);
			this.pnlKrankentagegeld.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
			this.pnlKrankentagegeld.Name = "pnlKrankentagegeld";
			this.pnlKrankentagegeld.Size = new System.Drawing.Size(438, 22);
			this.pnlKrankentagegeld.TabIndex = 3;
			// 
			// btnInfoKrankentagegeld
			// 
			appearance2.BackColor = System.Drawing.Color.Red;
			appearance2.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKrankentagegeld.Appearance = appearance2;
			this.btnInfoKrankentagegeld.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoKrankentagegeld.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKrankentagegeld.Location = new System.Drawing.Point(290, 0);
			this.btnInfoKrankentagegeld.Name = "btnInfoKrankentagegeld";
			this.btnInfoKrankentagegeld.Size = new System.Drawing.Size(22, 22);
			this.btnInfoKrankentagegeld.TabIndex = 22;
			this.btnInfoKrankentagegeld.TabStop = false;
			this.btnInfoKrankentagegeld.Tag = "infoButton";
			this.btnInfoKrankentagegeld.Click += new System.EventHandler(this.btnInfoKrankentagegeld_Click);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(0, 0);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(282, 22);
			this.label2.TabIndex = 10;
			this.label2.Text = "davon Prämie für Krankentagegeld pro Monat";
			// 
			// neKrankentagegeld
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKrankentagegeld.Appearance = appearance3;
			this.neKrankentagegeld.AutoSize = false;
			this.neKrankentagegeld.Location = new System.Drawing.Point(319, 0);
			this.neKrankentagegeld.Name = "neKrankentagegeld";
			this.neKrankentagegeld.PromptChar = ' ';
			this.neKrankentagegeld.Size = new System.Drawing.Size(112, 22);
			this.neKrankentagegeld.TabIndex = 3;
			this.neKrankentagegeld.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neKrankentagegeld.Validated += new System.EventHandler(this.neKrankentagegeld_Validated);
			// 
			// pnlPraemiekinder
			// 
			this.pnlPraemiekinder.ClientArea.Controls.Add(this.btnInfoKinderpraemie);
			this.pnlPraemiekinder.ClientArea.Controls.Add(this.neKinderpraemie);
			this.pnlPraemiekinder.ClientArea.Controls.Add(this.label4);
			this.pnlPraemiekinder.Location = new System.Drawing.Point(0, 56);
			this.pnlPraemiekinder.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
			this.pnlPraemiekinder.Name = "pnlPraemiekinder";
			this.pnlPraemiekinder.Size = new System.Drawing.Size(438, 22);
			this.pnlPraemiekinder.TabIndex = 4;
			// 
			// btnInfoKinderpraemie
			// 
			appearance4.BackColor = System.Drawing.Color.Red;
			appearance4.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKinderpraemie.Appearance = appearance4;
			this.btnInfoKinderpraemie.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoKinderpraemie.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKinderpraemie.Location = new System.Drawing.Point(290, 0);
			this.btnInfoKinderpraemie.Name = "btnInfoKinderpraemie";
			this.btnInfoKinderpraemie.Size = new System.Drawing.Size(22, 22);
			this.btnInfoKinderpraemie.TabIndex = 22;
			this.btnInfoKinderpraemie.TabStop = false;
			this.btnInfoKinderpraemie.Tag = "infoButton";
			this.btnInfoKinderpraemie.Click += new System.EventHandler(this.btnInfoKinderpraemie_Click);
			// 
			// neKinderpraemie
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKinderpraemie.Appearance = appearance5;
			this.neKinderpraemie.AutoSize = false;
			this.neKinderpraemie.Location = new System.Drawing.Point(319, 0);
			this.neKinderpraemie.Name = "neKinderpraemie";
			this.neKinderpraemie.PromptChar = ' ';
			this.neKinderpraemie.Size = new System.Drawing.Size(112, 22);
			this.neKinderpraemie.TabIndex = 4;
			this.neKinderpraemie.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neKinderpraemie.Validated += new System.EventHandler(this.neKinderpraemie_Validated);
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(0, 0);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(282, 22);
			this.label4.TabIndex = 12;
			this.label4.Text = "davon Prämie für Kinder pro Monat";
			// 
			// pnlBeitragProJahr
			// 
			this.pnlBeitragProJahr.ClientArea.Controls.Add(this.label3);
			this.pnlBeitragProJahr.ClientArea.Controls.Add(this.neBeitragProJahr);
			this.pnlBeitragProJahr.Location = new System.Drawing.Point(0, 82);
			this.pnlBeitragProJahr.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
			this.pnlBeitragProJahr.Name = "pnlBeitragProJahr";
			this.pnlBeitragProJahr.Size = new System.Drawing.Size(438, 22);
			this.pnlBeitragProJahr.TabIndex = 6;
			// 
			// label3
			// 
			this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.label3.Location = new System.Drawing.Point(0, 0);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(282, 22);
			this.label3.TabIndex = 8;
			this.label3.Text = "Gesamtbeitrag pro Jahr";
			// 
			// neBeitragProJahr
			// 
			appearance6.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
			appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBeitragProJahr.Appearance = appearance6;
			this.neBeitragProJahr.AutoSize = false;
			this.neBeitragProJahr.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
			this.neBeitragProJahr.Location = new System.Drawing.Point(319, 0);
			this.neBeitragProJahr.Name = "neBeitragProJahr";
			this.neBeitragProJahr.PromptChar = ' ';
			this.neBeitragProJahr.ReadOnly = true;
			this.neBeitragProJahr.Size = new System.Drawing.Size(112, 22);
			this.neBeitragProJahr.TabIndex = 7;
			this.neBeitragProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBeitragProJahr.TabStop = false;
			// 
			// grpSatzOderSteigerung
			// 
			this.grpSatzOderSteigerung.Controls.Add(this.pnlSteigerungLeistungsphase);
			this.grpSatzOderSteigerung.Controls.Add(this.lblText);
			this.grpSatzOderSteigerung.Controls.Add(this.neValue);
			this.grpSatzOderSteigerung.Location = new System.Drawing.Point(0, 226);
			this.grpSatzOderSteigerung.Name = "grpSatzOderSteigerung";
			this.grpSatzOderSteigerung.Size = new System.Drawing.Size(449, 76);
			this.grpSatzOderSteigerung.TabIndex = 5;
			this.grpSatzOderSteigerung.Text = "Beitragssteigerung";
			// 
			// pnlSteigerungLeistungsphase
			// 
			this.pnlSteigerungLeistungsphase.ClientArea.Controls.Add(this.label5);
			this.pnlSteigerungLeistungsphase.ClientArea.Controls.Add(this.rdbSteigerungLeistungsphaseNein);
			this.pnlSteigerungLeistungsphase.ClientArea.Controls.Add(this.rdbSteigerungLeistungsphaseJa);
			this.pnlSteigerungLeistungsphase.Location = new System.Drawing.Point(8, 46);
			this.pnlSteigerungLeistungsphase.Margin = new System.Windows.Forms.Padding(0);
			this.pnlSteigerungLeistungsphase.Name = "pnlSteigerungLeistungsphase";
			this.pnlSteigerungLeistungsphase.Size = new System.Drawing.Size(434, 22);
			this.pnlSteigerungLeistungsphase.TabIndex = 8;
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(-2, 0);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(254, 22);
			this.label5.TabIndex = 5;
			this.label5.Text = "Beitragssteigerung auch in Rentenphase?";
			// 
			// rdbSteigerungLeistungsphaseNein
			// 
			this.rdbSteigerungLeistungsphaseNein.Location = new System.Drawing.Point(379, 0);
			this.rdbSteigerungLeistungsphaseNein.Name = "rdbSteigerungLeistungsphaseNein";
			this.rdbSteigerungLeistungsphaseNein.Size = new System.Drawing.Size(50, 22);
			this.rdbSteigerungLeistungsphaseNein.TabIndex = 7;
			this.rdbSteigerungLeistungsphaseNein.TabStop = true;
			this.rdbSteigerungLeistungsphaseNein.Text = "nein";
			// 
			// rdbSteigerungLeistungsphaseJa
			// 
			this.rdbSteigerungLeistungsphaseJa.Location = new System.Drawing.Point(319, 0);
			this.rdbSteigerungLeistungsphaseJa.Name = "rdbSteigerungLeistungsphaseJa";
			this.rdbSteigerungLeistungsphaseJa.Size = new System.Drawing.Size(50, 22);
			this.rdbSteigerungLeistungsphaseJa.TabIndex = 6;
			this.rdbSteigerungLeistungsphaseJa.TabStop = true;
			this.rdbSteigerungLeistungsphaseJa.Text = "ja";
			this.rdbSteigerungLeistungsphaseJa.CheckedChanged += new System.EventHandler(this.rdbSteigerungLeistungsphaseJa_CheckedChanged);
			// 
			// lblText
			// 
			this.lblText.Location = new System.Drawing.Point(6, 16);
			this.lblText.Name = "lblText";
			this.lblText.Size = new System.Drawing.Size(308, 22);
			this.lblText.TabIndex = 4;
			this.lblText.Text = "Steigerung des Beitrags pro Jahr";
			// 
			// neValue
			// 
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neValue.Appearance = appearance7;
			this.neValue.AutoSize = false;
			this.neValue.DataFilter = percentageDataFilter1;
			this.neValue.Location = new System.Drawing.Point(359, 16);
			this.neValue.Margin = new System.Windows.Forms.Padding(0);
			this.neValue.MaskInput = "nnn.nn\\%";
			this.neValue.MaxValue = 7;
			this.neValue.Name = "neValue";
			this.neValue.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neValue.PromptChar = ' ';
			this.neValue.Size = new System.Drawing.Size(77, 22);
			this.neValue.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
			this.neValue.SpinIncrement = new decimal(new int[] {
			1,
			0,
			0,
			65536});
			this.neValue.TabIndex = 7;
			this.neValue.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neValue.ValueChanged += new System.EventHandler(this.neValue_ValueChanged);
			this.neValue.Validated += new System.EventHandler(this.neValue_ValueChanged);
			// 
			// grpAbzug
			// 
			this.grpAbzug.Controls.Add(this.nePauschalerAbschlag);
			this.grpAbzug.Controls.Add(this.label8);
			this.grpAbzug.Controls.Add(this.detailKRV);
			this.grpAbzug.Controls.Add(this.neAbzugsfaehigerBeitrag);
			this.grpAbzug.Controls.Add(this.rdbVorgabe);
			this.grpAbzug.Controls.Add(this.rdbPauschal);
			this.grpAbzug.Location = new System.Drawing.Point(0, 144);
			this.grpAbzug.Name = "grpAbzug";
			this.grpAbzug.Size = new System.Drawing.Size(449, 79);
			this.grpAbzug.TabIndex = 4;
			this.grpAbzug.Text = "Steuerlich abzugsfähiger Beitrag pro Jahr";
			// 
			// nePauschalerAbschlag
			// 
			appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.nePauschalerAbschlag.Appearance = appearance8;
			this.nePauschalerAbschlag.AutoSize = false;
			this.nePauschalerAbschlag.DataFilter = percentageDataFilter2;
			this.nePauschalerAbschlag.Location = new System.Drawing.Point(23, 16);
			this.nePauschalerAbschlag.Margin = new System.Windows.Forms.Padding(0);
			this.nePauschalerAbschlag.MaskInput = "nnn.nn\\%";
			this.nePauschalerAbschlag.MaxValue = 100;
			this.nePauschalerAbschlag.Name = "nePauschalerAbschlag";
			this.nePauschalerAbschlag.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.nePauschalerAbschlag.PromptChar = ' ';
			this.nePauschalerAbschlag.Size = new System.Drawing.Size(67, 22);
			this.nePauschalerAbschlag.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
			this.nePauschalerAbschlag.TabIndex = 25;
			this.nePauschalerAbschlag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.nePauschalerAbschlag.ValueChanged += new System.EventHandler(this.nePauschalerAbschlag_ValueChanged);
			this.nePauschalerAbschlag.Validated += new System.EventHandler(this.nePauschalerAbschlag_ValueChanged);
			// 
			// label8
			// 
			this.label8.Location = new System.Drawing.Point(99, 16);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(140, 22);
			this.label8.TabIndex = 23;
			this.label8.Text = "des Gesamtbeitrags";
			// 
			// detailKRV
			// 
			appearance9.BackColor = System.Drawing.Color.Green;
			appearance9.ForeColor = System.Drawing.Color.Green;
			this.detailKRV.Appearance = appearance9;
			this.detailKRV.BackColorInternal = System.Drawing.Color.Green;
			this.detailKRV.ForeColor = System.Drawing.Color.Green;
			this.detailKRV.Location = new System.Drawing.Point(295, 16);
			this.detailKRV.Name = "detailKRV";
			this.detailKRV.Size = new System.Drawing.Size(22, 22);
			this.detailKRV.TabIndex = 24;
			this.detailKRV.TabStop = false;
			this.detailKRV.Tag = "detailButton";
			this.detailKRV.Click += new System.EventHandler(this.detailKRV_Click);
			// 
			// neAbzugsfaehigerBeitrag
			// 
			appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAbzugsfaehigerBeitrag.Appearance = appearance10;
			this.neAbzugsfaehigerBeitrag.AutoSize = false;
			this.neAbzugsfaehigerBeitrag.Location = new System.Drawing.Point(326, 16);
			this.neAbzugsfaehigerBeitrag.Name = "neAbzugsfaehigerBeitrag";
			this.neAbzugsfaehigerBeitrag.PromptChar = ' ';
			this.neAbzugsfaehigerBeitrag.Size = new System.Drawing.Size(112, 22);
			this.neAbzugsfaehigerBeitrag.TabIndex = 14;
			this.neAbzugsfaehigerBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAbzugsfaehigerBeitrag.TabStop = false;
			this.neAbzugsfaehigerBeitrag.Validated += new System.EventHandler(this.neAbzugsfaehigerBeitrag_Validated);
			// 
			// rdbVorgabe
			// 
			this.rdbVorgabe.Location = new System.Drawing.Point(6, 46);
			this.rdbVorgabe.Name = "rdbVorgabe";
			this.rdbVorgabe.Size = new System.Drawing.Size(397, 22);
			this.rdbVorgabe.TabIndex = 1;
			this.rdbVorgabe.Text = "individuelle Vorgabe des steuerlich abzugsfähigen Beitrags";
			// 
			// rdbPauschal
			// 
			this.rdbPauschal.Location = new System.Drawing.Point(6, 16);
			this.rdbPauschal.Name = "rdbPauschal";
			this.rdbPauschal.Size = new System.Drawing.Size(20, 22);
			this.rdbPauschal.TabIndex = 0;
			this.rdbPauschal.CheckedChanged += new System.EventHandler(this.rdbPauschal_CheckedChanged);
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
			this.ultraFlowLayoutManager1.HorizontalGap = 0;
			this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
			this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
			this.ultraFlowLayoutManager1.VerticalGap = 4;
			this.ultraFlowLayoutManager1.WrapItems = false;
			// 
			// Privat
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.grpBerechBeitrag);
			this.Controls.Add(this.grpSatzOderSteigerung);
			this.Controls.Add(this.grpAbzug);
			this.Margin = new System.Windows.Forms.Padding(0);
			this.Name = "Privat";
			this.Size = new System.Drawing.Size(455, 307);
			this.Tag = "transparent";
			((System.ComponentModel.ISupportInitialize)(this.grpBerechBeitrag)).EndInit();
			this.grpBerechBeitrag.ResumeLayout(false);
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
			this.pnlBeitragProMonat.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).EndInit();
			this.pnlKrankentagegeld.ClientArea.ResumeLayout(false);
			this.pnlKrankentagegeld.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKrankentagegeld)).EndInit();
			this.pnlPraemiekinder.ClientArea.ResumeLayout(false);
			this.pnlPraemiekinder.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKinderpraemie)).EndInit();
			this.pnlBeitragProJahr.ClientArea.ResumeLayout(false);
			this.pnlBeitragProJahr.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neBeitragProJahr)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpSatzOderSteigerung)).EndInit();
			this.grpSatzOderSteigerung.ResumeLayout(false);
			this.pnlSteigerungLeistungsphase.ClientArea.ResumeLayout(false);
			this.pnlSteigerungLeistungsphase.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neValue)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpAbzug)).EndInit();
			this.grpAbzug.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.nePauschalerAbschlag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbzugsfaehigerBeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			this.ResumeLayout(false);
		}

		#endregion
	}
}
