/*
 * Shows a yearly expense object as monthly amounts in two groups of currency fields, home and
 * work, each with a read-only sum. fillGUI divides each stored yearly value by 12 for display.
 * Each field's Validated handler multiplies the entered monthly value by 12, writes it back to the
 * object and calls fillGUI again, so the sums pick up the change. The updating flag stops fillGUI
 * from running while it is already filling the fields.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;

namespace Tool_UI.BRINONO.ApplicationFrames
{
	public class HeutigeBelastungenAllgemein : UIDetailmasken
	{
		/// <summary>
		/// Model that holds yearly amounts. It must be set, through the property, before fillGUI
		/// runs or any field is validated, because every handler dereferences it.
		/// </summary>
		private HeutigeBelastungenEigenheimUndBeruf heutigeBelastungenEigenheimUndBeruf;
		/// <summary>
		/// Set only while fillGUI is writing the fields, so a nested fillGUI call returns at once
		/// instead of refilling halfway through.
		/// </summary>
		private bool updating = false;


		public HeutigeBelastungenAllgemein()
		{
			InitializeComponent();
			registerKeyEventHandler(this);
		}


		/// <summary>
		/// Assigning a new object also refills every field, so callers need no separate fillGUI
		/// call.
		/// </summary>
		public HeutigeBelastungenEigenheimUndBeruf HeutigeBelastungenEigenheimUndBeruf {
			get { return heutigeBelastungenEigenheimUndBeruf; }
			set {
				heutigeBelastungenEigenheimUndBeruf = value;
				this.fillGUI();
			}
		}

		/// <summary>
		/// Converts each yearly figure to a monthly figure, so 6000 a year shows as 500. The sums
		/// come from the object's own totals, not from adding the displayed fields.
		/// </summary>
		public void fillGUI() {
			if (this.updating) return;
			updating = true;

			this.neZinsUndTilgungsleistungen.Value =			this.heutigeBelastungenEigenheimUndBeruf.getJaehrlicheZinsUndTilgungsleistungen() / 12;
			this.neMietKosten.Value =							this.heutigeBelastungenEigenheimUndBeruf.getMiete() / 12;
			this.neTilgungsLeistungFremdgenutzteImmoblilien.Value = this.heutigeBelastungenEigenheimUndBeruf.getFremdgenutzteImmbilien() / 12;
			this.neAufwendungenKinder.Value =					this.heutigeBelastungenEigenheimUndBeruf.getKinderUeberDemKindergeld() / 12;
			// Read-only total; it changes only when fillGUI runs after some other field is
			// validated.
			this.neSummeBelastungEigenheim.Value =				this.heutigeBelastungenEigenheimUndBeruf.getSummeHeutigeBelastungenEigenheim() / 12;

			this.neFahrtkosten.Value =							this.heutigeBelastungenEigenheimUndBeruf.getFahrtkosten() / 12;
			this.neArbeitsmittel.Value =						this.heutigeBelastungenEigenheimUndBeruf.getArbeitsmittelUndBerufskleidung() / 12;
			this.neFortbildung.Value =							this.heutigeBelastungenEigenheimUndBeruf.getFortUndWeiterbildung() / 12;
			this.neMitgliedschaftsbeitraege.Value =				this.heutigeBelastungenEigenheimUndBeruf.getMitgliedschaftsbeitraege() / 12;
			this.neSummeBelastungeBeruf.Value =					this.heutigeBelastungenEigenheimUndBeruf.getSummeHeutigeBelastungenBeruf() / 12;

			// Cleared only on this normal path; if a getter throws, the flag stays set and later
			// fillGUI calls do nothing.
			updating = false;
		}

		/// <summary>
		/// Validated handlers have already written edits into the shared object, so Cancel only
		/// reports the dialog result and does not restore earlier values.
		/// </summary>
		private void btnAbbrechen_Click(object sender, EventArgs e) {
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		/// <summary>
		/// Edits are already in the object; OK only sets the result the caller reads after Close.
		/// </summary>
		private void btnOk_Click(object sender, EventArgs e) {
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		/// <summary>
		/// Stores the monthly input as a yearly value, so entering 450 stores 5400. The refill then
		/// updates the home sum.
		/// </summary>
		private void neZinsUndTilgungsleistungen_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setJaehrlicheZinsUndTilgungsleistungen(	this.neZinsUndTilgungsleistungen.Value * 12);
			this.fillGUI();
		}

		private void neMietKosten_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setMiete(		this.neMietKosten.Value * 12);
			this.fillGUI();
		}

		private void neTilgungsLeistungFremdgenutzteImmoblilien_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setFremdgenutzteImmbilien(	this.neTilgungsLeistungFremdgenutzteImmoblilien.Value * 12);
			this.fillGUI();
		}

		private void neAufwendungenKinder_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setKinderUeberDemKindergeld(	this.neAufwendungenKinder.Value * 12);
			this.fillGUI();
		}

		private void neFahrtkosten_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setFahrtkosten(	this.neFahrtkosten.Value * 12);
			this.fillGUI();
		}

		private void neArbeitsmittel_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setArbeitsmittelUndBerufskleidung(	this.neArbeitsmittel.Value * 12);
			this.fillGUI();
		}

		private void neFortbildung_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setFortUndWeiterbildung(	this.neFortbildung.Value * 12);
			this.fillGUI();
		}

		private void neMitgliedschaftsbeitraege_Validated(object sender, EventArgs e) {
			this.heutigeBelastungenEigenheimUndBeruf.setMitgliedschaftsbeitraege(	this.neMitgliedschaftsbeitraege.Value * 12);
			this.fillGUI();
		}

		/// <summary>
		/// Starts focus on the first home field when the form opens.
		/// </summary>
		private void HeutigeBelastungenAllgemein_Load(object sender, EventArgs e) {
			this.ActiveControl = neZinsUndTilgungsleistungen;
		}

		#region Vom Windows Form Designer generierter Code
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpBelastungenEigenheim;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neAufwendungenKinder;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neTilgungsLeistungFremdgenutzteImmoblilien;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput neMietKosten;
        private Common_UI.Components.Input.CurrencyInput neZinsUndTilgungsleistungen;
        private Common_UI.Components.Input.CurrencyInput neSummeBelastungEigenheim;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraGroupBox grpBelastungenBeruf;
        private Common_UI.Components.Input.CurrencyInput neSummeBelastungeBeruf;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Common_UI.Components.Input.CurrencyInput neMitgliedschaftsbeitraege;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.CurrencyInput neFortbildung;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Common_UI.Components.Input.CurrencyInput neArbeitsmittel;
        private Common_UI.Components.Input.CurrencyInput neFahrtkosten;
        private Infragistics.Win.Misc.UltraLabel label10;
        /// <summary>
        /// Disposes the designer component container before the base form releases its own
        /// resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if ( disposing ){
                if (components != null) components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the two group boxes side by side. The sum fields are read-only and skipped by
        /// Tab, and each editable field is wired to its Validated handler.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpBelastungenEigenheim = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSummeBelastungEigenheim = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neAufwendungenKinder = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neTilgungsLeistungFremdgenutzteImmoblilien = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neMietKosten = new Common_UI.Components.Input.CurrencyInput();
            this.neZinsUndTilgungsleistungen = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBelastungenBeruf = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSummeBelastungeBeruf = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neMitgliedschaftsbeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.neFortbildung = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neArbeitsmittel = new Common_UI.Components.Input.CurrencyInput();
            this.neFahrtkosten = new Common_UI.Components.Input.CurrencyInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpBelastungenEigenheim.SuspendLayout();
            this.grpBelastungenBeruf.SuspendLayout();
            this.SuspendLayout();
            //
            // pnlHeader
            //
            this.pnlHeader.Size = new System.Drawing.Size(787, 32);
            //
            // lblTitel
            //
            this.lblTitel.Size = new System.Drawing.Size(445, 16);
            this.lblTitel.Text = "Derzeitige finanzielle Belastungen, die im Ruhestand wegfallen.";
            //
            // btnAbbrechen
            //
            this.btnAbbrechen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(407, 272);
            this.btnAbbrechen.TabIndex = 3;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            //
            // btnOk
            //
            this.btnOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(296, 272);
            this.btnOk.TabIndex = 2;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            //
            // grpBelastungenEigenheim
            //
            this.grpBelastungenEigenheim.Controls.Add(this.neSummeBelastungEigenheim);
            this.grpBelastungenEigenheim.Controls.Add(this.label5);
            this.grpBelastungenEigenheim.Controls.Add(this.neAufwendungenKinder);
            this.grpBelastungenEigenheim.Controls.Add(this.label4);
            this.grpBelastungenEigenheim.Controls.Add(this.neTilgungsLeistungFremdgenutzteImmoblilien);
            this.grpBelastungenEigenheim.Controls.Add(this.label3);
            this.grpBelastungenEigenheim.Controls.Add(this.label2);
            this.grpBelastungenEigenheim.Controls.Add(this.neMietKosten);
            this.grpBelastungenEigenheim.Controls.Add(this.neZinsUndTilgungsleistungen);
            this.grpBelastungenEigenheim.Controls.Add(this.label1);
            this.grpBelastungenEigenheim.Location = new System.Drawing.Point(11, 47);
            this.grpBelastungenEigenheim.Name = "grpBelastungenEigenheim";
            this.grpBelastungenEigenheim.Size = new System.Drawing.Size(384, 210);
            this.grpBelastungenEigenheim.TabIndex = 0;
            this.grpBelastungenEigenheim.TabStop = false;
            this.grpBelastungenEigenheim.Text = "Belastungen durch Eigenheim (pro Monat)";
            //
            // neSummeBelastungEigenheim
            //
            this.neSummeBelastungEigenheim.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neSummeBelastungEigenheim.Location = new System.Drawing.Point(246, 176);
            this.neSummeBelastungEigenheim.Name = "neSummeBelastungEigenheim";
            this.neSummeBelastungEigenheim.ReadOnly = true;
            this.neSummeBelastungEigenheim.Size = new System.Drawing.Size(124, 21);
            this.neSummeBelastungEigenheim.TabIndex = 9;
            this.neSummeBelastungEigenheim.TabStop = false;
            this.neSummeBelastungEigenheim.Tag = null;
            //
            // label5
            //
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(10, 179);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(116, 15);
            this.label5.TabIndex = 8;
            this.label5.Text = "Summe (pro Monat)";
            //
            // neAufwendungenKinder
            //
            this.neAufwendungenKinder.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neAufwendungenKinder.Location = new System.Drawing.Point(246, 134);
            this.neAufwendungenKinder.Name = "neAufwendungenKinder";
            this.neAufwendungenKinder.Size = new System.Drawing.Size(124, 21);
            this.neAufwendungenKinder.TabIndex = 7;
            this.neAufwendungenKinder.Tag = null;
            this.neAufwendungenKinder.Validated += new System.EventHandler(this.neAufwendungenKinder_Validated);
            //
            // label4
            //
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(10, 134);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(192, 30);
            this.label4.TabIndex = 6;
            this.label4.Text = "Aufwendungen für Ihre Kinder, die\r\nüber dem Kindergeld liegen";
            //
            // neTilgungsLeistungFremdgenutzteImmoblilien
            //
            this.neTilgungsLeistungFremdgenutzteImmoblilien.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neTilgungsLeistungFremdgenutzteImmoblilien.Location = new System.Drawing.Point(246, 97);
            this.neTilgungsLeistungFremdgenutzteImmoblilien.Name = "neTilgungsLeistungFremdgenutzteImmoblilien";
            this.neTilgungsLeistungFremdgenutzteImmoblilien.Size = new System.Drawing.Size(124, 21);
            this.neTilgungsLeistungFremdgenutzteImmoblilien.TabIndex = 5;
            this.neTilgungsLeistungFremdgenutzteImmoblilien.Tag = null;
            this.neTilgungsLeistungFremdgenutzteImmoblilien.Validated += new System.EventHandler(this.neTilgungsLeistungFremdgenutzteImmoblilien_Validated);
            //
            // label3
            //
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(10, 97);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(227, 30);
            this.label3.TabIndex = 4;
            this.label3.Text = "Monatliche Tilgungsleistungen für fremd\r\ngenutzte Immobilien";
            //
            // label2
            //
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(10, 60);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(197, 30);
            this.label2.TabIndex = 3;
            this.label2.Text = "Miete, sofern Sie heute in Miete, im\r\nAlter im Eigenheim wohnen";
            //
            // neMietKosten
            //
            this.neMietKosten.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neMietKosten.Location = new System.Drawing.Point(246, 60);
            this.neMietKosten.Name = "neMietKosten";
            this.neMietKosten.Size = new System.Drawing.Size(124, 21);
            this.neMietKosten.TabIndex = 2;
            this.neMietKosten.Tag = null;
            this.neMietKosten.Validated += new System.EventHandler(this.neMietKosten_Validated);
            //
            // neZinsUndTilgungsleistungen
            //
            this.neZinsUndTilgungsleistungen.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neZinsUndTilgungsleistungen.Location = new System.Drawing.Point(246, 23);
            this.neZinsUndTilgungsleistungen.Name = "neZinsUndTilgungsleistungen";
            this.neZinsUndTilgungsleistungen.Size = new System.Drawing.Size(124, 21);
            this.neZinsUndTilgungsleistungen.TabIndex = 1;
            this.neZinsUndTilgungsleistungen.Tag = null;
            this.neZinsUndTilgungsleistungen.Validated += new System.EventHandler(this.neZinsUndTilgungsleistungen_Validated);
            //
            // label1
            //
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 23);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(230, 30);
            this.label1.TabIndex = 0;
            this.label1.Text = "Monatliche Zins- und Tilgungsleistungen\r\n für Ihr Eigenheim";
            //
            // grpBelastungenBeruf
            //
            this.grpBelastungenBeruf.Controls.Add(this.neSummeBelastungeBeruf);
            this.grpBelastungenBeruf.Controls.Add(this.label6);
            this.grpBelastungenBeruf.Controls.Add(this.neMitgliedschaftsbeitraege);
            this.grpBelastungenBeruf.Controls.Add(this.label7);
            this.grpBelastungenBeruf.Controls.Add(this.neFortbildung);
            this.grpBelastungenBeruf.Controls.Add(this.label8);
            this.grpBelastungenBeruf.Controls.Add(this.label9);
            this.grpBelastungenBeruf.Controls.Add(this.neArbeitsmittel);
            this.grpBelastungenBeruf.Controls.Add(this.neFahrtkosten);
            this.grpBelastungenBeruf.Controls.Add(this.label10);
            this.grpBelastungenBeruf.Location = new System.Drawing.Point(408, 47);
            this.grpBelastungenBeruf.Name = "grpBelastungenBeruf";
            this.grpBelastungenBeruf.Size = new System.Drawing.Size(367, 210);
            this.grpBelastungenBeruf.TabIndex = 1;
            this.grpBelastungenBeruf.TabStop = false;
            this.grpBelastungenBeruf.Text = "Belastungen durch Beruf (pro Monat)";
            //
            // neSummeBelastungeBeruf
            //
            this.neSummeBelastungeBeruf.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neSummeBelastungeBeruf.Location = new System.Drawing.Point(232, 176);
            this.neSummeBelastungeBeruf.Name = "neSummeBelastungeBeruf";
            this.neSummeBelastungeBeruf.ReadOnly = true;
            this.neSummeBelastungeBeruf.Size = new System.Drawing.Size(124, 21);
            this.neSummeBelastungeBeruf.TabIndex = 9;
            this.neSummeBelastungeBeruf.TabStop = false;
            this.neSummeBelastungeBeruf.Tag = null;
            //
            // label6
            //
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(10, 179);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(116, 15);
            this.label6.TabIndex = 8;
            this.label6.Text = "Summe (pro Monat)";
            //
            // neMitgliedschaftsbeitraege
            //
            this.neMitgliedschaftsbeitraege.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neMitgliedschaftsbeitraege.Location = new System.Drawing.Point(232, 134);
            this.neMitgliedschaftsbeitraege.Name = "neMitgliedschaftsbeitraege";
            this.neMitgliedschaftsbeitraege.Size = new System.Drawing.Size(124, 21);
            this.neMitgliedschaftsbeitraege.TabIndex = 7;
            this.neMitgliedschaftsbeitraege.Tag = null;
            this.neMitgliedschaftsbeitraege.Validated += new System.EventHandler(this.neMitgliedschaftsbeitraege_Validated);
            //
            // label7
            //
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(10, 134);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(174, 30);
            this.label7.TabIndex = 6;
            this.label7.Text = "Mitgliedschaftsbeiträge, die ab\r\ndem Rentenalter enden";
            //
            // neFortbildung
            //
            this.neFortbildung.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neFortbildung.Location = new System.Drawing.Point(232, 97);
            this.neFortbildung.Name = "neFortbildung";
            this.neFortbildung.Size = new System.Drawing.Size(124, 21);
            this.neFortbildung.TabIndex = 5;
            this.neFortbildung.Tag = null;
            this.neFortbildung.Validated += new System.EventHandler(this.neFortbildung_Validated);
            //
            // label8
            //
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(10, 100);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(135, 15);
            this.label8.TabIndex = 4;
            this.label8.Text = "Fort- und Weiterbildung";
            //
            // label9
            //
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(10, 63);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(164, 15);
            this.label9.TabIndex = 3;
            this.label9.Text = "Arbeitsmittel, Berufskleidung";
            //
            // neArbeitsmittel
            //
            this.neArbeitsmittel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neArbeitsmittel.Location = new System.Drawing.Point(232, 60);
            this.neArbeitsmittel.Name = "neArbeitsmittel";
            this.neArbeitsmittel.Size = new System.Drawing.Size(124, 21);
            this.neArbeitsmittel.TabIndex = 2;
            this.neArbeitsmittel.Tag = null;
            this.neArbeitsmittel.Validated += new System.EventHandler(this.neArbeitsmittel_Validated);
            //
            // neFahrtkosten
            //
            this.neFahrtkosten.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.neFahrtkosten.Location = new System.Drawing.Point(232, 23);
            this.neFahrtkosten.Name = "neFahrtkosten";
            this.neFahrtkosten.Size = new System.Drawing.Size(124, 21);
            this.neFahrtkosten.TabIndex = 1;
            this.neFahrtkosten.Tag = null;
            this.neFahrtkosten.Validated += new System.EventHandler(this.neFahrtkosten_Validated);
            //
            // label10
            //
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(10, 26);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(155, 15);
            this.label10.TabIndex = 0;
            this.label10.Text = "Fahrtkosten, Zweitwohnsitz";
            //
            // HeutigeBelastungenAllgemein
            //
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(787, 302);
            this.Controls.Add(this.grpBelastungenEigenheim);
            this.Controls.Add(this.grpBelastungenBeruf);
            this.Name = "HeutigeBelastungenAllgemein";
            this.Text = "Heutige Belastungen: Eigenheim und Beruf";
            this.Load += new System.EventHandler(this.HeutigeBelastungenAllgemein_Load);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpBelastungenBeruf, 0);
            this.Controls.SetChildIndex(this.grpBelastungenEigenheim, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpBelastungenEigenheim.ResumeLayout(false);
            this.grpBelastungenEigenheim.PerformLayout();
            this.grpBelastungenBeruf.ResumeLayout(false);
            this.grpBelastungenBeruf.PerformLayout();
            this.ResumeLayout(false);

        }
		#endregion Vom Windows Form Designer generierter Code
    }
}
