/*
 * Edits the yearly insurance premiums and savings rates held in a
 * HeutigeBelastungenVersicherungUndErsparnis object through a dialog that shows them per month. A
 * caller assigns the object through the property, and its setter calls fillGUI, which divides each
 * stored amount by 12 into its field. Each editable field's Validated handler multiplies the entry
 * by 12, writes it into the model and calls fillGUI again. This way the two read-only sum fields
 * always show totals read back from the model. The OK and Cancel buttons only set DialogResult and
 * close; by then the object the caller passed in has already been changed.
 */
using System;

using System.Windows.Forms;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;

using Common_Core.Model.SzenarioDaten;


namespace Tool_UI.BRINONO.ApplicationFrames {
    /// <summary>
    /// Maske zur Erfassung der heutigen Belastungen durch Versicherungen und
    /// Ersparnisbildung, die im Ruhestand wegfallen.
    /// </summary>
    public class HeutigeBelastungVersicherungErsparnis : Common_UI.ApplicationImplementation.Base.UIDetailmasken {

        /// <summary>
        /// Yearly values behind the dialog. Every Validated handler writes into this object
        /// directly, so changes take effect even if the dialog is cancelled.
        /// </summary>
        private Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.HeutigeBelastungenVersicherungUndErsparnis
            heutigeBelastungenVersicherungUndErsparnis;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpPraemienVersicherungen;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;

        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput nePraemienLebenversicherungen;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput neSachPersonenversicherungen;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.Components.Input.CurrencyInput neBAVRiester;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput nePrivateRV;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Common_UI.Components.Input.CurrencyInput neSummePraemienVersicherungen;
        private Common_UI.Components.Input.CurrencyInput neSummeErspanisbildung;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Common_UI.Components.Input.CurrencyInput neSonstigeZahlungen;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.CurrencyInput nePraemienBausparvertraege;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Common_UI.Components.Input.CurrencyInput neSparratenSpareinlagen;
        private Common_UI.Components.Input.CurrencyInput neSparratenInvestmentfonds;
        private Infragistics.Win.Misc.UltraLabel label10;
        /// <summary>
        /// Re-entry guard for fillGUI. It is true only while fillGUI writes the ten fields (eight
        /// editable, two sums), so a call that arrives during that time returns without writing
        /// anything.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// Standard-Konstruktor.
        /// </summary>
        public HeutigeBelastungVersicherungErsparnis() {
            // The controls must exist before the property setter runs, because fillGUI writes to
            // their Value properties without null checks.
            InitializeComponent();

            this.registerKeyEventHandler(this);
        }

        /// <summary>
        /// Übergabe der aktuellen Angaben.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.HeutigeBelastungenVersicherungUndErsparnis
            HeutigeBelastungenVersicherungUndErsparnis {
            get {
                return this.heutigeBelastungenVersicherungUndErsparnis;
            }
            // Assigning a value fills the fields at once, so the object must not be null. fillGUI
            // calls its getters without a check.
            set {
                this.heutigeBelastungenVersicherungUndErsparnis = value;

                // The field is stored before fillGUI runs, because fillGUI reads only this field
                // and not the value argument.
                fillGUI();
            }
        }

        /// <summary>
        /// Überträgt die jährlichen Angaben als Monatswerte in die Eingabefelder.
        /// </summary>
        public void fillGUI() {

            // Guard against a nested refresh while the fields are being written; the flag is set
            // before the first field and cleared after the last.
            if (updating) {
                return;
            }
            updating = true;
            // The model keeps yearly amounts while the fields show monthly ones, so every getter
            // is divided by 12. For example, a stored 1200 shows as 100.
            this.nePraemienLebenversicherungen.Value =
                heutigeBelastungenVersicherungUndErsparnis.getPraemienZuLebensversicherungen() / 12;
            this.neSachPersonenversicherungen.Value =
                heutigeBelastungenVersicherungUndErsparnis.getPraemienZuSachUndPersonenversicherungen() / 12;
            this.neBAVRiester.Value =
                heutigeBelastungenVersicherungUndErsparnis.getBeitraegeZurBetrieblichenAltersvorsorge() / 12;
            this.nePrivateRV.Value =
                heutigeBelastungenVersicherungUndErsparnis.getBeitraegeZuSonstigenRentenversicherungen() / 12;
            // The sum is read from the model rather than added up from the fields, so it always
            // reflects the stored values.
            this.neSummePraemienVersicherungen.Value =
                heutigeBelastungenVersicherungUndErsparnis.getSummePraemienVersicherungen() / 12;

            // Second group: the four savings rates and their sum, converted with the same
            // divide-by-12 rule as the insurance group above.
            this.neSparratenInvestmentfonds.Value =
                heutigeBelastungenVersicherungUndErsparnis.getSparrateInvestmentfonds() / 12;
            this.neSparratenSpareinlagen.Value =
                heutigeBelastungenVersicherungUndErsparnis.getSparrateSpareinlage() / 12;
            this.nePraemienBausparvertraege.Value =
                heutigeBelastungenVersicherungUndErsparnis.getPraemienBausparvertraege() / 12;
            this.neSonstigeZahlungen.Value =
                heutigeBelastungenVersicherungUndErsparnis.getSonstigeZahlungen() / 12;
            this.neSummeErspanisbildung.Value =
                heutigeBelastungenVersicherungUndErsparnis.getSummeSparratenErsparnisbildung() / 12;
            // Cleared only after the last field, including both sums, has been written.
            updating = false;
        }

        #region Eventhandling

        /// <summary>
        /// Each field is written back to the model only on Validated, after it has lost focus, and
        /// multiplied by 12 to match the yearly storage. For example, 100 entered is stored as
        /// 1200.
        /// </summary>
        private void nePraemienLebenversicherungen_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setPraemienZuLebensversicherungen(
                this.nePraemienLebenversicherungen.Value * 12);
            // Refreshes all fields so the read-only sums show the new total right after a single
            // entry changes.
            fillGUI();
        }

        /// <summary>
        /// Same pattern as the life insurance handler: the monthly entry times 12 goes into the
        /// model, then all fields refresh. Entering 25 stores 300, and the refresh shows 300 / 12 =
        /// 25 in this field again, with the insurance sum reread from the model.
        /// </summary>
        private void neSachPersonenversicherungen_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setPraemienZuSachUndPersonenversicherungen(
                this.neSachPersonenversicherungen.Value * 12);
            fillGUI();
        }

        private void neBAVRiester_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setBeitraegeZurBetrieblichenAltersvorsorge(
                this.neBAVRiester.Value * 12);
            fillGUI();
        }

        /// <summary>
        /// Last of the four insurance handlers. Its value reaches neSummePraemienVersicherungen
        /// only through the model's getSummePraemienVersicherungen, not through any addition in
        /// this class.
        /// </summary>
        private void nePrivateRV_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setBeitraegeZuSonstigenRentenversicherungen(
                this.nePrivateRV.Value * 12);
            fillGUI();
        }


        /// <summary>
        /// The savings handlers keep the same write-then-refresh order. Calling fillGUI before the
        /// setter would redisplay the old yearly value divided by 12 and overwrite the user's
        /// entry.
        /// </summary>
        private void neSparratenInvestmentfonds_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setSparrateInvestmentfonds(
                this.neSparratenInvestmentfonds.Value * 12);
            fillGUI();
        }

        private void neSparratenSpareinlagen_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setSparrateSpareinlage(
                this.neSparratenSpareinlagen.Value * 12);
            fillGUI();
        }
        private void nePraemienBausparvertraege_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setPraemienBausparvertraege(
                this.nePraemienBausparvertraege.Value * 12);
            fillGUI();
        }

        /// <summary>
        /// The two sum fields have no handler. They are ReadOnly, have TabStop off, and change only
        /// through fillGUI.
        /// </summary>
        private void neSonstigeZahlungen_Validated(object sender, EventArgs e) {
            heutigeBelastungenVersicherungUndErsparnis.setSonstigeZahlungen(
                this.neSonstigeZahlungen.Value * 12);
            fillGUI();
        }

        #endregion

        #region Control Eventhandler

        /// <summary>
        /// The Validated handlers have already updated the model, so OK only closes the dialog with
        /// DialogResult.OK.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e) {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        /// <summary>
        /// Cancel closes without restoring anything, so values confirmed earlier stay in the model
        /// object the caller passed in.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e) {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        #endregion

        private void HeutigeBelastungVersicherungErsparnis_Load(object sender, EventArgs e) {
            // Starts input in the first insurance field, not on a button or a read-only sum.
            this.ActiveControl = this.nePraemienLebenversicherungen;
        }

        #region GUI-Designer-generierter Code

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            // Owned components are released only when disposing is true, not on a finalizer pass.
            // base.Dispose runs in both cases so the inherited header and buttons are cleaned up
            // as well.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.  
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.grpPraemienVersicherungen = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSummePraemienVersicherungen = new CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.nePrivateRV = new CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neBAVRiester = new CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neSachPersonenversicherungen = new CurrencyInput();
            this.nePraemienLebenversicherungen = new CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSummeErspanisbildung = new CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neSonstigeZahlungen = new CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.nePraemienBausparvertraege = new CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neSparratenSpareinlagen = new CurrencyInput();
            this.neSparratenInvestmentfonds = new CurrencyInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            pnlHeader.SuspendLayout();
            this.grpPraemienVersicherungen.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(445, 16);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Derzeitige finanzielle Belastungen, die im Ruhestand wegfallen.";
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(769, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(421, 271);
            this.btnAbbrechen.TabIndex = 3;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(307, 271);
            this.btnOk.TabIndex = 2;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpPraemienVersicherungen
            // 
            this.grpPraemienVersicherungen.Controls.Add(this.neSummePraemienVersicherungen);
            this.grpPraemienVersicherungen.Controls.Add(this.label5);
            this.grpPraemienVersicherungen.Controls.Add(this.nePrivateRV);
            this.grpPraemienVersicherungen.Controls.Add(this.label4);
            this.grpPraemienVersicherungen.Controls.Add(this.neBAVRiester);
            this.grpPraemienVersicherungen.Controls.Add(this.label3);
            this.grpPraemienVersicherungen.Controls.Add(this.label2);
            this.grpPraemienVersicherungen.Controls.Add(this.neSachPersonenversicherungen);
            this.grpPraemienVersicherungen.Controls.Add(this.nePraemienLebenversicherungen);
            this.grpPraemienVersicherungen.Controls.Add(this.label1);
            this.grpPraemienVersicherungen.Location = new System.Drawing.Point(15, 49);
            this.grpPraemienVersicherungen.Name = "grpPraemienVersicherungen";
            this.grpPraemienVersicherungen.Size = new System.Drawing.Size(359, 210);
            this.grpPraemienVersicherungen.TabIndex = 0;
            this.grpPraemienVersicherungen.TabStop = false;
            this.grpPraemienVersicherungen.Text = "Prämien für Versicherungen (pro Monat)";
            // 
            // neSummePraemienVersicherungen
            // 
            this.neSummePraemienVersicherungen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neSummePraemienVersicherungen.Location = new System.Drawing.Point(231, 176);
            this.neSummePraemienVersicherungen.Name = "neSummePraemienVersicherungen";
            this.neSummePraemienVersicherungen.ReadOnly = true;
            this.neSummePraemienVersicherungen.Size = new System.Drawing.Size(115, 21);
            this.neSummePraemienVersicherungen.TabIndex = 9;
            this.neSummePraemienVersicherungen.TabStop = false;
            this.neSummePraemienVersicherungen.Tag = null;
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
            // nePrivateRV
            // 
            this.nePrivateRV.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.nePrivateRV.Location = new System.Drawing.Point(231, 133);
            this.nePrivateRV.Name = "nePrivateRV";
            this.nePrivateRV.Size = new System.Drawing.Size(115, 21);
            this.nePrivateRV.TabIndex = 7;
            this.nePrivateRV.Tag = null;
            this.nePrivateRV.Validated += new System.EventHandler(this.nePrivateRV_Validated);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(10, 133);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(175, 30);
            this.label4.TabIndex = 6;
            this.label4.Text = "Beiträge zu privaten/ sonstigen\r\nRentenversicherungen";
            // 
            // neBAVRiester
            // 
            this.neBAVRiester.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neBAVRiester.Location = new System.Drawing.Point(231, 97);
            this.neBAVRiester.Name = "neBAVRiester";
            this.neBAVRiester.Size = new System.Drawing.Size(115, 21);
            this.neBAVRiester.TabIndex = 5;
            this.neBAVRiester.Tag = null;
            this.neBAVRiester.Validated += new System.EventHandler(this.neBAVRiester_Validated);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(10, 97);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(212, 30);
            this.label3.TabIndex = 4;
            this.label3.Text = "Beiträge zur betrieblichen\r\nAltersversorgung/ zu Riesterverträgen";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(10, 61);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(208, 30);
            this.label2.TabIndex = 2;
            this.label2.Text = "Sach- und Personenversicherungen,\r\ndie ab Rentenalter enden";
            // 
            // neSachPersonenversicherungen
            // 
            this.neSachPersonenversicherungen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neSachPersonenversicherungen.Location = new System.Drawing.Point(231, 61);
            this.neSachPersonenversicherungen.Name = "neSachPersonenversicherungen";
            this.neSachPersonenversicherungen.Size = new System.Drawing.Size(115, 21);
            this.neSachPersonenversicherungen.TabIndex = 3;
            this.neSachPersonenversicherungen.Tag = null;
            this.neSachPersonenversicherungen.Validated += new System.EventHandler(this.neSachPersonenversicherungen_Validated);
            // 
            // nePraemienLebenversicherungen
            // 
            this.nePraemienLebenversicherungen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.nePraemienLebenversicherungen.Location = new System.Drawing.Point(231, 25);
            this.nePraemienLebenversicherungen.Name = "nePraemienLebenversicherungen";
            this.nePraemienLebenversicherungen.Size = new System.Drawing.Size(115, 21);
            this.nePraemienLebenversicherungen.TabIndex = 1;
            this.nePraemienLebenversicherungen.Tag = null;
            this.nePraemienLebenversicherungen.Validated += new System.EventHandler(this.nePraemienLebenversicherungen_Validated);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 25);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(199, 30);
            this.label1.TabIndex = 0;
            this.label1.Text = "Prämien zu Lebensversicherungen\r\n(inkl. Zusatzversicherungen)";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.neSummeErspanisbildung);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.neSonstigeZahlungen);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.nePraemienBausparvertraege);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Controls.Add(this.neSparratenSpareinlagen);
            this.groupBox1.Controls.Add(this.neSparratenInvestmentfonds);
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Location = new System.Drawing.Point(386, 49);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(368, 210);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Sparraten für Ersparnisbildung (pro Monat)";
            // 
            // neSummeErspanisbildung
            // 
            this.neSummeErspanisbildung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neSummeErspanisbildung.Location = new System.Drawing.Point(239, 176);
            this.neSummeErspanisbildung.Name = "neSummeErspanisbildung";
            this.neSummeErspanisbildung.ReadOnly = true;
            this.neSummeErspanisbildung.Size = new System.Drawing.Size(115, 21);
            this.neSummeErspanisbildung.TabIndex = 9;
            this.neSummeErspanisbildung.TabStop = false;
            this.neSummeErspanisbildung.Tag = null;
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
            // neSonstigeZahlungen
            // 
            this.neSonstigeZahlungen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neSonstigeZahlungen.Location = new System.Drawing.Point(239, 133);
            this.neSonstigeZahlungen.Name = "neSonstigeZahlungen";
            this.neSonstigeZahlungen.Size = new System.Drawing.Size(115, 21);
            this.neSonstigeZahlungen.TabIndex = 7;
            this.neSonstigeZahlungen.Tag = null;
            this.neSonstigeZahlungen.Validated += new System.EventHandler(this.neSonstigeZahlungen_Validated);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(8, 133);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(222, 30);
            this.label7.TabIndex = 6;
            this.label7.Text = "Sonstige Zahlungen, die im Ruhestand\r\nwegfallen";
            // 
            // nePraemienBausparvertraege
            // 
            this.nePraemienBausparvertraege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.nePraemienBausparvertraege.Location = new System.Drawing.Point(239, 97);
            this.nePraemienBausparvertraege.Name = "nePraemienBausparvertraege";
            this.nePraemienBausparvertraege.Size = new System.Drawing.Size(115, 21);
            this.nePraemienBausparvertraege.TabIndex = 5;
            this.nePraemienBausparvertraege.Tag = null;
            this.nePraemienBausparvertraege.Validated += new System.EventHandler(this.nePraemienBausparvertraege_Validated);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(10, 97);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(208, 30);
            this.label8.TabIndex = 4;
            this.label8.Text = "Prämien für Bausparverträge, die bis\r\nRentenbeginn auslaufen";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(10, 61);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(195, 30);
            this.label9.TabIndex = 2;
            this.label9.Text = "Sparraten für Spareinlagen, die im\r\nAlter nicht fortgeführt werden";
            // 
            // neSparratenSpareinlagen
            // 
            this.neSparratenSpareinlagen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neSparratenSpareinlagen.Location = new System.Drawing.Point(239, 61);
            this.neSparratenSpareinlagen.Name = "neSparratenSpareinlagen";
            this.neSparratenSpareinlagen.Size = new System.Drawing.Size(115, 21);
            this.neSparratenSpareinlagen.TabIndex = 3;
            this.neSparratenSpareinlagen.Tag = null;
            this.neSparratenSpareinlagen.Validated += new System.EventHandler(this.neSparratenSpareinlagen_Validated);
            // 
            // neSparratenInvestmentfonds
            // 
            this.neSparratenInvestmentfonds.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neSparratenInvestmentfonds.Location = new System.Drawing.Point(239, 25);
            this.neSparratenInvestmentfonds.Name = "neSparratenInvestmentfonds";
            this.neSparratenInvestmentfonds.Size = new System.Drawing.Size(115, 21);
            this.neSparratenInvestmentfonds.TabIndex = 1;
            this.neSparratenInvestmentfonds.Tag = null;
            this.neSparratenInvestmentfonds.Validated += new System.EventHandler(this.neSparratenInvestmentfonds_Validated);
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(10, 25);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(212, 30);
            this.label10.TabIndex = 0;
            this.label10.Text = "Sparraten für Investmentfonds, die im\r\nAlter nicht fortgeführt werden";
            // 
            // HeutigeBelastungVersicherungErsparnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(769, 304);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpPraemienVersicherungen);
            this.Name = "HeutigeBelastungVersicherungErsparnis";
            this.Text = "Heutige Belastung: Versicherung und Ersparnisbildung";
            this.Load += new System.EventHandler(this.HeutigeBelastungVersicherungErsparnis_Load);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.grpPraemienVersicherungen, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            pnlHeader.ResumeLayout(false);
            pnlHeader.PerformLayout();
            this.grpPraemienVersicherungen.ResumeLayout(false);
            this.grpPraemienVersicherungen.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
