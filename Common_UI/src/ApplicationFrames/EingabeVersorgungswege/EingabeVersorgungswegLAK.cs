/*
 * Dialog that edits an existing pension entry of type VersorgungswegBestand directly on the model
 * object it is given. The constructor first snapshots the entry's current values, then fillGUI
 * copies the model into the controls. Each Validated or CheckedChanged handler writes one value
 * back into the model and calls fillGUI again, so the controls always show the model's current
 * state. The mUpdating flag stops handlers from writing back while fillGUI itself sets the
 * controls. When the form closes with any result other than OK, FormClosing writes the snapshot
 * back, so the caller's object ends up as it was.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege {
	/// <summary>
	/// Dialog mit dem die Einstellungen für eine bestehende Versorgung bei Landwirtschaftlichen Alterskasse bearbeitet werden können.
	/// </summary>
	public class EingabeVersorgungswegLAK : UIDetailmasken {
		/// <summary>
		/// The caller's object, edited in place: every handler writes into it at once, not only
		/// when OK is pressed.
		/// </summary>
		protected VersorgungswegBestand mVersorgungsweg;
		/// <summary>
		/// True only while fillGUI runs, so that control events raised by fillGUI's own assignments
		/// do not write into the model.
		/// </summary>
		protected bool mUpdating;

		/// <summary>
		/// Snapshot fields, set once in the constructor before any edit and read only by
		/// FormClosing to undo the changes.
		/// </summary>
		private readonly DateTimeJN ansparEndDatum_Old = new DateTimeJN();
		private readonly string mBezeichnung_Old;
		private readonly string mZusatzangaben_Old;
		private readonly decimal mBruttorenteStartJahr_old;
		private readonly decimal mRentensteigerung_old;
		private readonly VIPA? mVIPA_old;
		private readonly bool mBerechnet;

		/// <summary>
		/// Dialog mit dem die Einstellungen für eine bestehende Versorgung bei Landwirtschaftlichen Alterskasse bearbeitet werden können.
		/// </summary>
		/// <param name="versorgungsweg">Die zu bearbeitende Versorgungszusage.</param>
		/// <param name="zuordnungAenderbar">Flag, ob die Versorgung auch für den Partner angelegt werden kann.</param>
		/// <param name="k">Der Kunde dem die Versorgung zugehört.</param>
		public EingabeVersorgungswegLAK(VersorgungswegBestand versorgungsweg, bool zuordnungAenderbar, Kunde k) {
			InitializeComponent();
			registerKeyEventHandler(this);
			setVisualStyle();
			mKunde = k;
			mVersorgungsweg = versorgungsweg;
			// Lokale Referenzen speichern falls Änderungen wieder verworfen werden müssen
			mBezeichnung_Old = mVersorgungsweg.getBezeichnung();
			mZusatzangaben_Old = mVersorgungsweg.getZusatzangaben();
			ansparEndDatum_Old = mVersorgungsweg.getAnsparEndDatum();
			mBruttorenteStartJahr_old = mVersorgungsweg.getBruttorenteStartJahr();
			mVIPA_old = mVersorgungsweg.getVipa();
			mRentensteigerung_old = mVersorgungsweg.getRentensteigerung();
			mBerechnet = mVersorgungsweg.isBerechnet();

			// When the assignment may not change, both radio buttons are disabled, so the user
			// cannot change the VIPA value.
			if(!zuordnungAenderbar) {
				rbPartner.Enabled = false;
				rbInteressent.Enabled = false;
			}
			// Runs after the snapshot is taken, so the values first shown match the values that
			// Cancel restores.
			fillGUI();
		}

		public VersorgungswegBestand Versorgungsweg {
			get { return mVersorgungsweg; }
		}


		/// <summary>
		/// Überträgt die Werte aus dem Model in die GUI-Elemente des geerbten Records
		/// </summary>
		protected virtual void fillGUI() {
			if(mUpdating) {
				return;
			}
			mUpdating = true;
			// The assignment panel is shown only for married customers; for others the radio
			// buttons keep their previous state.
			pnlZuordnung.Visible = Kunde.isVerheiratet();

			if(Kunde.isVerheiratet()) {
				VIPA? vipa = mVersorgungsweg.getVipa();

				// Interessent is selected only when VIPA is exactly UNBEKANNT; null or any other
				// value selects Partner.
				if((vipa == VIPA.UNBEKANNT) && (vipa != null)) {
					rbInteressent.Checked = true;
					rbPartner.Checked = false;
				}
				else {
					rbInteressent.Checked = false;
					rbPartner.Checked = true;
				}
			}


			Bezeichnung.Text = mVersorgungsweg.getBezeichnung();
			// The model stores the end of the saving phase and the dialog shows the following year
			// as the pension start year: if saving ends in year Y, the field shows Y+1.
			neRentenStartJahr.Value = mVersorgungsweg.getAnsparEndDatum().getYear() + 1;
			// The model holds a yearly amount and the field shows a monthly one, e.g. 12000 per
			// year shows as 1000.
			neKapital.Value = mVersorgungsweg.getBruttorenteStartJahr() / 12;
			neRentenSteigerung.Value = mVersorgungsweg.getRentensteigerung();
			Zusatzangaben.Text = mVersorgungsweg.getZusatzangaben();
			mUpdating = false;
		}

		/// <summary>
		/// Handler für das Validate-Ereignis des Textfelds Bezeichnung, der die Bezeichnung ins Model überträgt.
		/// </summary>
		private void Bezeichnung_Validated(object sender, EventArgs e) {
			mVersorgungsweg.setBezeichnung(Bezeichnung.Text);
			fillGUI();
		}

		/// <summary>
		/// Handler für den Zuordnung-Button, der die Auswahl "Für Interessent" beim  Kunden übernimmt.
		/// </summary>
		private void rbInteressent_CheckedChanged(object sender, EventArgs e) {
			if(mUpdating) {
				return;
			}
			// Only rbInteressent has this handler; clicking Partner unchecks Interessent, so this
			// handler also runs with Checked false and sets PARTNER.
			if(rbInteressent.Checked) {
				mVersorgungsweg.setVipa(VIPA.UNBEKANNT);
			}
			else {
				mVersorgungsweg.setVipa(VIPA.PARTNER);
			}
			fillGUI();
		}

		/// <summary>
		/// Eventhandler, der das Rentenbeginnjahr in das Model überträgt.
		/// </summary>
		private void neRentenStartJahr_Validated(object sender, EventArgs e) {
			// Lower bound of 74 years before the calculation date: if that date lies in year Y,
			// any entry below Y−74 is raised to Y−74 before it is stored.
			DateTimeJN date = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(-74);
			if((int)neRentenStartJahr.Value < date.getYear()) {
				neRentenStartJahr.Value = date.getYear();
			}
			setRenteStartjahr((int)neRentenStartJahr.Value);
		}

		/// <summary>
		/// Setzt das Rentenbeginnjahr.
		/// </summary>
		/// <param name="value">Das Rentenbeginnjahr.</param>
		private void setRenteStartjahr(int value) {
			if(mUpdating || (mVersorgungsweg == null)) {
				return;
			}
			try {
				// Inverse of the +1 in fillGUI: start year Y is stored as January 1 of Y−1, so the
				// field shows Y again after the refresh.
				mVersorgungsweg.setAnsparEndDatum(new DateTimeJN(value - 1, 1, 1));
			}
			catch(Exception) {
				// If building the date throws, the saving end falls back to January 1 of the
				// calculation year, and the field then shows that year plus one.
				mVersorgungsweg.setAnsparEndDatum(new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 1, 1));
			}
			fillGUI();
		}


		/// <summary>
		/// Eventhandler, der die Rentensteigerung in das Model überträgt.
		/// </summary>
		private void neRentenSteigerung_Validated(object sender, EventArgs e) {
			setRentenSteigerung((decimal)neRentenSteigerung.Value);
		}

		/// <summary>
		/// Setzt die Rentensteigerung.
		/// </summary>
		/// <param name="value">Die Rentensteigerung pro Jahr.</param>
		private void setRentenSteigerung(decimal value) {
			if(mUpdating || (mVersorgungsweg == null)) {
				return;
			}
			// The percentage is passed on unchanged; the control limits input to at most 20.
			mVersorgungsweg.setRentensteigerung(value);
			fillGUI();
		}


		private void btnOk_Click(object sender, EventArgs e) {
			// DialogResult is set before Close so that FormClosing sees OK and keeps the edits.
			DialogResult = DialogResult.OK;
			this.Close();
		}

		private void btnAbbrechen_Click(object sender, EventArgs e) {
			// Any result other than OK, including closing the window directly, makes FormClosing
			// restore the snapshot.
			DialogResult = DialogResult.Cancel;
			this.Close();
		}

		/// <summary>
		/// Eventhandler, der das Rentenkapital in das Model überträgt.
		/// </summary>
		private void neKapital_Validated(object sender, EventArgs e) {
			if(mUpdating || (mVersorgungsweg == null)) {
				return;
			}
			// Converts the monthly field back to the model's yearly amount, e.g. 850 per month is
			// stored as 10200.
			mVersorgungsweg.setBruttorenteStartJahr(12 * neKapital.Value);
			fillGUI();
		}

		private void btnInfo_Click(object sender, EventArgs e) {
			// Opens the shared info box under this key with the given title texts.
			openInfoBox("InfoVersorgungssituationAlterskasse", "Landwirtschaftliche Alterskasse", "Info landwirtschaftliche Alterskassen");
		}


		/// <summary>
		/// Handler für das Validate-Ereignis des Textfelds Zusatzangaben.
		/// Die eingegebenen Zusatzangaben werden ins Model übertragen.
		/// </summary>
		private void Zusatzangaben_Validated(object sender, EventArgs e) {
			mVersorgungsweg.setZusatzangaben(Zusatzangaben.Text);
			fillGUI();
		}

		/// <summary>
		/// Der Dialog wird abgebrochen. Alle Änderungen in mVersorgungsweg sind rückgängig zu machen!
		/// </summary>
		private void EingabeVersorgungswegLAK_FormClosing(object sender, FormClosingEventArgs e) {
			// Only OK keeps the edits; every other way of closing the form restores the snapshot.
			if(this.DialogResult == DialogResult.OK) {
				return;
			}
			mVersorgungsweg.setBerechnet(mBerechnet);
			mVersorgungsweg.setZusatzangaben(mZusatzangaben_Old);
			// The remaining snapshot values are written back in one call rather than through the
			// single setters used by the handlers.
			mVersorgungsweg.setValues(mBezeichnung_Old, ansparEndDatum_Old, mVIPA_old, mBruttorenteStartJahr_old, mRentensteigerung_old);
		}

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Holds designer-created components such as the flow layout manager; Dispose releases it.
		/// </summary>
		private IContainer components = null;
		protected Infragistics.Win.Misc.UltraGroupBox groupBox1;
		protected Common_UI.Components.Input.PercentageInput neRentenSteigerung;
		protected Common_UI.Components.Input.CurrencyInput neKapital;
		protected Infragistics.Win.Misc.UltraPanel pnlZuordnung;
		protected RadioButton rbPartner;
		protected Infragistics.Win.Misc.UltraLabel lblZuordnung;
		protected RadioButton rbInteressent;
		protected Common_UI.Components.Input.IntegerInput neRentenStartJahr;
		protected Infragistics.Win.Misc.UltraLabel lblSteigerung;
		protected Infragistics.Win.Misc.UltraLabel lblRenteProJahr;
		protected Infragistics.Win.Misc.UltraLabel lblFaellig;
		protected Infragistics.Win.Misc.UltraLabel lblBezeichnung;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor Bezeichnung;
		protected Common_UI.ButtonControls.InfoButton btnInfo;
		private UltraPanel panel1;
		private UltraPanel panel4;
		private UltraPanel panel3;
		public UltraPanel flowLayoutPanel1;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor Zusatzangaben;
		protected Infragistics.Win.Misc.UltraLabel label2;
		private global::Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;


		/// <summary>
		/// Die verwendeten Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing) {
			// Managed components are disposed only on an explicit Dispose, not when called from a
			// finalizer.
			if(disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblFaellig = new Infragistics.Win.Misc.UltraLabel();
            this.neRentenStartJahr = new Common_UI.Components.Input.IntegerInput();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.lblRenteProJahr = new Infragistics.Win.Misc.UltraLabel();
            this.neKapital = new Common_UI.Components.Input.CurrencyInput();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblSteigerung = new Infragistics.Win.Misc.UltraLabel();
            this.neRentenSteigerung = new Common_UI.Components.Input.PercentageInput();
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
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenSteigerung)).BeginInit();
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
            this.lblTitel.Size = new System.Drawing.Size(155, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Landwirtschaftliche Alterskasse";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(196, 311);
            this.btnAbbrechen.TabIndex = 9;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(70, 311);
            this.btnOk.TabIndex = 8;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.flowLayoutPanel1);
            this.groupBox1.Controls.Add(this.pnlZuordnung);
            this.groupBox1.Location = new System.Drawing.Point(15, 168);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(331, 138);
            this.groupBox1.TabIndex = 4;
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel3);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 45);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(319, 88);
            this.flowLayoutPanel1.TabIndex = 6;
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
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
            this.neRentenStartJahr.AutoSize = false;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRentenStartJahr.Appearance = appearance1;
            this.neRentenStartJahr.Location = new System.Drawing.Point(203, 0);
            this.neRentenStartJahr.Name = "neRentenStartJahr";
            this.neRentenStartJahr.PromptChar = ' ';
            this.neRentenStartJahr.Size = new System.Drawing.Size(95, 22);
            this.neRentenStartJahr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neRentenStartJahr.TabIndex = 2;
            this.neRentenStartJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenStartJahr.Validated += new System.EventHandler(this.neRentenStartJahr_Validated);
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.btnInfo);
            this.panel4.ClientArea.Controls.Add(this.lblRenteProJahr);
            this.panel4.ClientArea.Controls.Add(this.neKapital);
            this.panel4.Location = new System.Drawing.Point(2, 32);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(316, 22);
            this.panel4.TabIndex = 5;
            // 
            // btnInfo
            // 
            this.btnInfo.BackColor = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(174, 0);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 19;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // lblRenteProJahr
            // 
            this.lblRenteProJahr.Location = new System.Drawing.Point(3, 0);
            this.lblRenteProJahr.Name = "lblRenteProJahr";
            this.lblRenteProJahr.Size = new System.Drawing.Size(164, 22);
            this.lblRenteProJahr.TabIndex = 3;
            this.lblRenteProJahr.Text = "Rente pro Monat:";
            // 
            // neKapital
            // 
            this.neKapital.AutoSize = false;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKapital.Appearance = appearance2;
            this.neKapital.Location = new System.Drawing.Point(203, 0);
            this.neKapital.Name = "neKapital";
            this.neKapital.PromptChar = ' ';
            this.neKapital.Size = new System.Drawing.Size(95, 22);
            this.neKapital.TabIndex = 5;
            this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.lblSteigerung);
            this.panel3.ClientArea.Controls.Add(this.neRentenSteigerung);
            this.panel3.Location = new System.Drawing.Point(2, 59);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(316, 22);
            this.panel3.TabIndex = 6;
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
            this.neRentenSteigerung.AutoSize = false;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRentenSteigerung.Appearance = appearance3;
            this.neRentenSteigerung.DataFilter = percentageDataFilter1;
            this.neRentenSteigerung.Location = new System.Drawing.Point(203, 0);
            this.neRentenSteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.neRentenSteigerung.MaskInput = "nnn.nn\\%";
            this.neRentenSteigerung.MaxValue = 20;
            this.neRentenSteigerung.Name = "neRentenSteigerung";
            this.neRentenSteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRentenSteigerung.PromptChar = ' ';
            this.neRentenSteigerung.Size = new System.Drawing.Size(95, 22);
            this.neRentenSteigerung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neRentenSteigerung.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neRentenSteigerung.TabIndex = 7;
            this.neRentenSteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenSteigerung.Validated += new System.EventHandler(this.neRentenSteigerung_Validated);
            // 
            // pnlZuordnung
            // 
            // 
            // pnlZuordnung.ClientArea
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
            // EingabeVersorgungswegLAK
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(361, 340);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.Zusatzangaben);
            this.Controls.Add(this.Bezeichnung);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.lblBezeichnung);
            this.Name = "EingabeVersorgungswegLAK";
            this.Text = "EingabeVersorgungswegRente";
            this.Titel = "Landwirtschaftliche Alterskasse";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EingabeVersorgungswegLAK_FormClosing);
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
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neRentenSteigerung)).EndInit();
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
