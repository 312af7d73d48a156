/*
 * Lets the user edit the employer subsidy settings of one bAV route in a modal mask, writing each
 * change straight into that route's BAVDaten. The constructor finds the BAVDaten through the
 * customer's scenario, keeps six earlier values, fills the subsidy-type list and calls fillGUI.
 * Each change handler sets one value on bavDaten and then calls fillGUI, which reads every control
 * back from bavDaten and redoes the panel layout. OnFormClosing writes the six kept values back
 * when the dialog ends with Cancel, so OK keeps the edits and Cancel rolls them back.
 */
namespace Tool_UI.BAVGR2.ApplicationFrames {
    using CoreEnums = Common_Base_Calc.Types.Enums;
    using Tool_Core.BAVGR2.Model.SzenarioDaten;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using System.ComponentModel;
    using Common_Base.Enums;
    using Common_UI.ButtonControls;
    using EvraRia.Collection;
    using Common_UI.ApplicationImplementation.Base;
    using Common_Core.Model.Kundendaten;
    using System;
    using Common_UI.Components.Input;
    using Infragistics.Win.UltraWinEditors;
    using System.Drawing;
    using System.Windows.Forms;
    /// <summary>
    /// Erfassungsmaske für den Arbeitgeber-Zuschuss einer bAV
    /// </summary>
    public class ErfassungAGZuschuss : UIDetailmasken {
        /// <summary>
        /// The six readonly old fields are set once in the constructor and read only in
        /// OnFormClosing, so later edits can never overwrite them.
        /// </summary>
        private readonly decimal oldFixerArbeitgeberZuschussVorgabe;
        private readonly decimal oldFixerArbeitgeberZuschussVorgabeProzent;
        private readonly bool oldBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
        private readonly bool oldWeitergabe;
        private readonly CoreEnums.ProzentAGZuschussArt oldProzentAGZuschussArt;
        private readonly CoreEnums.VLUmwidmung oldVLUmwidmung;
        /// <summary>
        /// Every change handler writes into this object, and fillGUI reads all controls from it.
        /// </summary>
        private readonly Tool_Core.BAVGR2.Model.SzenarioDaten.BAVDaten bavDaten;
        /// <summary>
        /// fillGUI reads this together with bAVWeg to decide whether the conversion panel is shown.
        /// </summary>
        private readonly Common_Base_Calc.Types.Enums.BAVGR2Variante variante;
        /// <summary>
        /// The constructor uses the same route number to select bavDaten through getBAVDaten.
        /// </summary>
        private readonly int bAVWeg;
        /// <summary>
        /// Konstruktor merkt sich die bisherigen Werte der bAV-Daten, befüllt die Auswahlliste
        /// der Zuschussarten und befüllt die Maske.
        /// </summary>
        public ErfassungAGZuschuss(CoreEnums.VIPA vipa, Kunde kunde, int bAVWeg) {
            // InitializeComponent must come first, because it creates the controls and the binding
            // source and wires the handlers that the later steps set off.
            InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();
            // The scenario is cast to BAVGRSzenario2 without a check, so this dialog only opens
            // for customers whose scenario is of that type.
            BAVGRSzenario2 szenario = (BAVGRSzenario2) kunde.getSzenario();
            // This object supplies both the route data and the Variante, both selected for the
            // given vipa.
            var bav = szenario.getPersonBAVGR(vipa);
            bavDaten = bav.getBAVDaten(bAVWeg);
            variante = bav.getBAVGR2Variante();
            // Kept for fillGUI, which compares it with 2 on every refresh.
            this.bAVWeg = bAVWeg;
            // The previous values are captured before the choice list is filled and before fillGUI
            // runs. Both steps set control values, which can raise the change handlers, and those
            // handlers write straight into bavDaten.
            oldFixerArbeitgeberZuschussVorgabe = bavDaten.getFixerArbeitgeberZuschuss();
            oldFixerArbeitgeberZuschussVorgabeProzent = bavDaten.getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            oldBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag = bavDaten.isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
            oldWeitergabe = bavDaten.isWeitergabeAGSVErsparnis();
            oldProzentAGZuschussArt = bavDaten.getProzentAGZuschussArt();
            oldVLUmwidmung = bavDaten.getVLUmwidmung();
            // The choice list is filled here in code, not by the designer, so the combo box is
            // empty until this loop has run.
            foreach (KeyValuePairJN<Enum, string> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(CoreEnums.ProzentAGZuschussArt))) {
                // The combo box uses Key as its value and Value as its display text, so
                // cbZuordnungAGZuschuss.Value holds the enum member itself.
                this.bindingArtZuschuss.Add(item);
            }
            // By this point bindingArtZuschuss holds the enum items, so the combo box can match
            // the stored ProzentAGZuschussArt.
            this.fillGUI();
        }

        /// <summary>
        /// Befüllt alle GUI-Felder
        /// </summary>
        protected virtual void fillGUI() {
            // Handlers call this method after every edit. Setting a control to the value it
            // already shows writes the same value back, so the mask always mirrors bavDaten.
            cbZuordnungAGZuschuss.Value = bavDaten.getProzentAGZuschussArt();
            // The two number fields write back only on Validated, so setting their Value here does
            // not call back into bavDaten.
            neFixerArbeitgeberZuschussVorgabe.Value = bavDaten.getFixerArbeitgeberZuschuss();
            neFixerArbeitgeberZuschussVorgabeProzent.Value = bavDaten.getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            // If the stored flag differs from the box, the CheckedChanged handler stores that same
            // flag and calls fillGUI once more before this call goes on.
            chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Checked = bavDaten.isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
            chkWeitergabe.Checked = bavDaten.isWeitergabeAGSVErsparnis();
            // The two radio buttons are set in pairs, so exactly one stays checked. Any value
            // other than VLUMWIDMUNG counts as "without conversion".
            if (CoreEnums.VLUmwidmung.VLUMWIDMUNG.Equals(bavDaten.getVLUmwidmung())) {
                // Checking rdbVLUmwidmung unchecks its sibling in the same panel, which raises
                // rdbVLUmwindmungOhne_CheckedChanged, and that handler stores VLUMWIDMUNG. The
                // explicit false on the next line then changes nothing.
                this.rdbVLUmwidmung.Checked = true;
                this.rdbVLUmwindmungOhne.Checked = false;
            } else {
                this.rdbVLUmwidmung.Checked = false;
                this.rdbVLUmwindmungOhne.Checked = true;
            }

            // Visibility is reset first, because this method runs again after every edit and would
            // otherwise keep the panel hidden.
            this.pnlUmwandlungsform.Visible = true;
            // For bAV route 2 in Variante2 the conversion choice is hidden. The social-insurance
            // panel moves up into its slot at y=138. Otherwise it sits one row lower at y=172,
            // below the 28-pixel panel plus a 6-pixel gap.
            if (this.bAVWeg == 2 && CoreEnums.BAVGR2Variante.Variante2.Equals(this.variante)) {
                this.pnlUmwandlungsform.Visible = false;
                // 138 is the y position the designer gives pnlUmwandlungsform, so the savings
                // panel takes exactly the place of the hidden panel.
                this.pnlSozialversicherungsersparnis.Location = new System.Drawing.Point(7, 138);
            } else {
                // Both branches set Location, so each refresh gives the same layout whatever
                // earlier calls did.
                this.pnlSozialversicherungsersparnis.Location = new System.Drawing.Point(7, 172);
            }
        }

        /// <summary>
        /// Welche Aktion ausgeführt wird, wenn auf den Button 'OK' geklickt wurde.
        /// </summary>
        private void btnOk_Click(object sender, System.EventArgs e) {
            // DialogResult is set before Close so that OnFormClosing sees OK and keeps the edits.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Welche Aktion ausgeführt wird, wenn auf den Button 'Abbrechen' geklickt wurde.
        /// </summary>
        private void btnAbbrechen_Click(object sender, System.EventArgs e) {
            // OnFormClosing tests for this Cancel value to restore the kept values.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Schließt das Formular
        /// Setzt Werte auf den Ursprungszustand, wenn die Maske mit 'Abbrechen' verlassen wird
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e) {
            // Every handler writes into bavDaten at once, so cancelling must undo all six values
            // here. Any close with DialogResult Cancel reverts them, not only the Cancel button.
            if (DialogResult.Cancel.Equals(DialogResult)) {
                // This list must match the fields captured in the constructor. A value edited by
                // the mask but missing here would survive a cancel.
                bavDaten.setProzentualerArbeitgeberZuschussEntgeltumwandlung(this.oldFixerArbeitgeberZuschussVorgabeProzent);
                bavDaten.setProzentAGZuschussArt(this.oldProzentAGZuschussArt);
                bavDaten.setFixerArbeitgeberZuschuss(oldFixerArbeitgeberZuschussVorgabe);
                bavDaten.setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(oldBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag);
                bavDaten.setWeitergabeAGSVErsparnis(this.oldWeitergabe);
                bavDaten.setVLUmwidmung(this.oldVLUmwidmung);
            }
            // The base call runs after the restore, so FormClosing listeners already see the
            // reverted values.
            base.OnFormClosing(e);
        }

        /// Wenn Eingabe in Feld beendet wurde, Wert in bavdaten schreiben und Maske neu befüllen
        private void neFixerArbeitgeberZuschussVorgabeProzent_Validated(object sender, EventArgs e) {
            // The field caps input at 100 through MaxValue, so the stored percentage stays between
            // 0 and 100.
            bavDaten.setProzentualerArbeitgeberZuschussEntgeltumwandlung((decimal)neFixerArbeitgeberZuschussVorgabeProzent.Value);
            // Refreshing at once shows the value exactly as bavDaten now holds it.
            this.fillGUI();
        }

        /// Wenn Eingabe in Feld beendet wurde, Wert in bavdaten schreiben und Maske neu befüllen
        private void cbZuordnungAGZuschuss_SelectedIndexChanged(object sender, EventArgs e) {
            // This handler is wired to ValueChanged, not SelectedIndexChanged. It therefore fires
            // for every value change, including the assignment in fillGUI.
            if (cbZuordnungAGZuschuss.Value is CoreEnums.ProzentAGZuschussArt) {
                // The type check skips anything that is not an enum member, such as null or text
                // typed into the editable DropDown box, and bavDaten then stays unchanged.
                bavDaten.setProzentAGZuschussArt(((CoreEnums.ProzentAGZuschussArt)cbZuordnungAGZuschuss.Value));
                this.fillGUI();
            }
        }

        /// Wenn Eingabe in Feld beendet wurde, Wert in bavdaten schreiben und Maske neu befüllen
        private void neFixerArbeitgeberZuschuss_Validated(object sender, EventArgs e) {
            // Like the percentage field, this value is written only on Validated, when focus
            // leaves the field, not on every keystroke.
            bavDaten.setFixerArbeitgeberZuschuss(neFixerArbeitgeberZuschussVorgabe.Value);
            this.fillGUI();
        }

        /// <summary>
        /// Feld 'Begrenzungen der Zuschüsse in %VL auf MaxSVBeitrag' wird zu bavDaten gepeichert
        /// </summary>
        private void chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_CheckedChanged(object sender, EventArgs e) {
            // This handler fires on every change of Checked, including the one fillGUI makes, but
            // then it only stores the value bavDaten already holds.
            bavDaten.setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Feld 'Sozialversicherungsersparnis des Arbeitgebers' wird zu bavDaten gepeichert
        /// </summary>
        private void chkWeitergabe_CheckedChanged(object sender, EventArgs e) {
            // Like the limit box, this handler stores the box state and refreshes the mask.
            bavDaten.setWeitergabeAGSVErsparnis(chkWeitergabe.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Infotext wird hinterlegt
        /// </summary>
        private void infoButton1_Click(object sender, System.EventArgs e) {
            openInfoBox("InfoBAVGRAGZuschussProzentVL", "Arbeitgeber-Zuschuss in % der Entgeltumwandlung", "Arbeitgeber-Zuschuss in % der Entgeltumwandlung");
        }

        /// <summary>
        /// Infotext wird hinterlegt
        /// </summary>
        private void infoButton2_Click(object sender, System.EventArgs e) {
            openInfoBox("InfoBAVGRAGZuschussSozialversicherungsersparnis", "Sozialversicherungsersparnis des Arbeitgebers", "Sozialversicherungsersparnis des Arbeitgebers");
        }

        /// <summary>
        /// Infotext wird hinterlegt
        /// </summary>
        private void infoButton3_Click(object sender, System.EventArgs e) {
            // Unlike the other two info buttons, this one passes null as its last argument.
            openInfoBox("InfoBAVGRVarianteUmwandlungVLinBAV", "Umwandlungsform eines VL-Arbeitgeberbeitrags", null);
        }

        /// <summary>
        /// Feld wird zu bavDaten gespeichert
        /// </summary>
        private void rdbVLUmwindmungOhne_CheckedChanged(object sender, System.EventArgs e) {
            // Only this radio button has a handler. Checking the other one unchecks this one and
            // still raises this event, so a single handler covers both choices.
            if (this.rdbVLUmwindmungOhne.Checked) {
                // Example: clicking 'bAV-Arbeitgeber-Zuschuss' checks this button and stores
                // OHNEUMWIDMUNG. Clicking 'VL-Entgeltumwandlung' unchecks it and stores
                // VLUMWIDMUNG.
                bavDaten.setVLUmwidmung(CoreEnums.VLUmwidmung.OHNEUMWIDMUNG);
            } else {
                bavDaten.setVLUmwidmung(CoreEnums.VLUmwidmung.VLUMWIDMUNG);
            }
            this.fillGUI();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // The container holds bindingArtZuschuss, which InitializeComponent creates with
            // this.components, so disposing the container releases the binding source too.
            if( disposing && ( components != null ) )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }


        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.chkWeitergabe = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.neFixerArbeitgeberZuschussVorgabeProzent = new Common_UI.Components.Input.PercentageInput();
            this.lblProzentualerAGZuschuss = new Infragistics.Win.Misc.UltraLabel();
            this.neFixerArbeitgeberZuschussVorgabe = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbZuordnungAGZuschuss = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingArtZuschuss = new System.Windows.Forms.BindingSource(this.components);
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton2 = new Common_UI.ButtonControls.InfoButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbVLUmwidmung = new System.Windows.Forms.RadioButton();
            this.rdbVLUmwindmungOhne = new System.Windows.Forms.RadioButton();
            this.infoButton3 = new Common_UI.ButtonControls.InfoButton();
            this.pnlUmwandlungsform = new System.Windows.Forms.Panel();
            this.pnlSozialversicherungsersparnis = new System.Windows.Forms.Panel();
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag = new System.Windows.Forms.Panel();
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabeProzent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbZuordnungAGZuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingArtZuschuss)).BeginInit();
            this.pnlUmwandlungsform.SuspendLayout();
            this.pnlSozialversicherungsersparnis.SuspendLayout();
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            // 
            // pnlHeader.ClientArea
            // 
            this.pnlHeader.Size = new System.Drawing.Size(750, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(115, 14);
            this.lblTitel.Text = "Arbeitgeber-Zuschuss";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(383, 211);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(270, 211);
            this.btnOk.TabIndex = 7;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // chkWeitergabe
            // 
            this.chkWeitergabe.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitergabe.Location = new System.Drawing.Point(640, 3);
            this.chkWeitergabe.Name = "chkWeitergabe";
            this.chkWeitergabe.Size = new System.Drawing.Size(15, 22);
            this.chkWeitergabe.TabIndex = 3;
            this.chkWeitergabe.CheckedChanged += new System.EventHandler(this.chkWeitergabe_CheckedChanged);
            // 
            // neFixerArbeitgeberZuschussVorgabeProzent
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Appearance = appearance1;
            this.neFixerArbeitgeberZuschussVorgabeProzent.AutoSize = false;
            this.neFixerArbeitgeberZuschussVorgabeProzent.DataFilter = percentageDataFilter1;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Location = new System.Drawing.Point(647, 51);
            this.neFixerArbeitgeberZuschussVorgabeProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neFixerArbeitgeberZuschussVorgabeProzent.MaskInput = "nnn.nn\\%";
            this.neFixerArbeitgeberZuschussVorgabeProzent.MaxValue = 100;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Name = "neFixerArbeitgeberZuschussVorgabeProzent";
            this.neFixerArbeitgeberZuschussVorgabeProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFixerArbeitgeberZuschussVorgabeProzent.PromptChar = ' ';
            this.neFixerArbeitgeberZuschussVorgabeProzent.Size = new System.Drawing.Size(96, 22);
            this.neFixerArbeitgeberZuschussVorgabeProzent.TabIndex = 0;
            this.neFixerArbeitgeberZuschussVorgabeProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Validated += new System.EventHandler(this.neFixerArbeitgeberZuschussVorgabeProzent_Validated);
            // 
            // lblProzentualerAGZuschuss
            // 
            this.lblProzentualerAGZuschuss.Location = new System.Drawing.Point(12, 51);
            this.lblProzentualerAGZuschuss.Name = "lblProzentualerAGZuschuss";
            this.lblProzentualerAGZuschuss.Size = new System.Drawing.Size(319, 22);
            this.lblProzentualerAGZuschuss.TabIndex = 303;
            this.lblProzentualerAGZuschuss.Text = "Arbeitgeber-Zuschuss in % der Entgeltumwandlung";
            // 
            // neFixerArbeitgeberZuschussVorgabe
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFixerArbeitgeberZuschussVorgabe.Appearance = appearance2;
            this.neFixerArbeitgeberZuschussVorgabe.AutoSize = false;
            this.neFixerArbeitgeberZuschussVorgabe.Location = new System.Drawing.Point(647, 112);
            this.neFixerArbeitgeberZuschussVorgabe.Name = "neFixerArbeitgeberZuschussVorgabe";
            this.neFixerArbeitgeberZuschussVorgabe.PromptChar = ' ';
            this.neFixerArbeitgeberZuschussVorgabe.Size = new System.Drawing.Size(96, 22);
            this.neFixerArbeitgeberZuschussVorgabe.TabIndex = 1;
            this.neFixerArbeitgeberZuschussVorgabe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerArbeitgeberZuschussVorgabe.Validated += new System.EventHandler(this.neFixerArbeitgeberZuschuss_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 112);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(226, 22);
            this.label1.TabIndex = 305;
            this.label1.Text = "fixer Arbeitgeber-Zuschuss";
            // 
            // cbZuordnungAGZuschuss
            // 
            this.cbZuordnungAGZuschuss.DataSource = this.bindingArtZuschuss;
            this.cbZuordnungAGZuschuss.DisplayMember = "Value";
            this.cbZuordnungAGZuschuss.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbZuordnungAGZuschuss.Location = new System.Drawing.Point(362, 50);
            this.cbZuordnungAGZuschuss.Name = "cbZuordnungAGZuschuss";
            this.cbZuordnungAGZuschuss.Size = new System.Drawing.Size(280, 21);
            this.cbZuordnungAGZuschuss.TabIndex = 308;
            this.cbZuordnungAGZuschuss.ValueMember = "Key";
            this.cbZuordnungAGZuschuss.ValueChanged += new System.EventHandler(this.cbZuordnungAGZuschuss_SelectedIndexChanged);
            // 
            // bindingArtZuschuss
            // 
            this.bindingArtZuschuss.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // infoButton1
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance3;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(334, 51);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 309;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(5, 3);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(469, 22);
            this.label2.TabIndex = 310;
            this.label2.Text = "Sozialversicherungsersparnis des Arbeitgebers als Zuschuss";
            // 
            // infoButton2
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Appearance = appearance4;
            this.infoButton2.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton2.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Location = new System.Drawing.Point(612, 3);
            this.infoButton2.Name = "infoButton2";
            this.infoButton2.Size = new System.Drawing.Size(22, 22);
            this.infoButton2.TabIndex = 311;
            this.infoButton2.TabStop = false;
            this.infoButton2.Tag = "infoButton";
            this.infoButton2.Text = "infoButton2";
            this.infoButton2.Click += new System.EventHandler(this.infoButton2_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(5, 3);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(469, 22);
            this.label3.TabIndex = 312;
            this.label3.Text = "Umwandlungsform eines VL-Arbeitgeber-Beitrags";
            // 
            // rdbVLUmwidmung
            // 
            this.rdbVLUmwidmung.AutoSize = true;
            this.rdbVLUmwidmung.Location = new System.Drawing.Point(543, 6);
            this.rdbVLUmwidmung.Name = "rdbVLUmwidmung";
            this.rdbVLUmwidmung.Size = new System.Drawing.Size(134, 17);
            this.rdbVLUmwidmung.TabIndex = 313;
            this.rdbVLUmwidmung.TabStop = true;
            this.rdbVLUmwidmung.Text = "VL-Entgeltumwandlung";
            // 
            // rdbVLUmwindmungOhne
            // 
            this.rdbVLUmwindmungOhne.AutoSize = true;
            this.rdbVLUmwindmungOhne.Location = new System.Drawing.Point(355, 6);
            this.rdbVLUmwindmungOhne.Name = "rdbVLUmwindmungOhne";
            this.rdbVLUmwindmungOhne.Size = new System.Drawing.Size(151, 17);
            this.rdbVLUmwindmungOhne.TabIndex = 314;
            this.rdbVLUmwindmungOhne.TabStop = true;
            this.rdbVLUmwindmungOhne.Text = "bAV-Arbeitgeber-Zuschuss";
            this.rdbVLUmwindmungOhne.CheckedChanged += new System.EventHandler(this.rdbVLUmwindmungOhne_CheckedChanged);
            // 
            // infoButton3
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoButton3.Appearance = appearance5;
            this.infoButton3.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton3.ForeColor = System.Drawing.Color.Red;
            this.infoButton3.Location = new System.Drawing.Point(327, 3);
            this.infoButton3.Name = "infoButton3";
            this.infoButton3.Size = new System.Drawing.Size(22, 22);
            this.infoButton3.TabIndex = 315;
            this.infoButton3.TabStop = false;
            this.infoButton3.Tag = "infoButton";
            this.infoButton3.Text = "infoButton3";
            this.infoButton3.Click += new System.EventHandler(this.infoButton3_Click);
            // 
            // pnlUmwandlungsform
            // 
            this.pnlUmwandlungsform.Controls.Add(this.rdbVLUmwidmung);
            this.pnlUmwandlungsform.Controls.Add(this.rdbVLUmwindmungOhne);
            this.pnlUmwandlungsform.Controls.Add(this.infoButton3);
            this.pnlUmwandlungsform.Controls.Add(this.label3);
            this.pnlUmwandlungsform.Location = new System.Drawing.Point(7, 138);
            this.pnlUmwandlungsform.Name = "pnlUmwandlungsform";
            this.pnlUmwandlungsform.Size = new System.Drawing.Size(739, 28);
            this.pnlUmwandlungsform.TabIndex = 316;
            // 
            // pnlSozialversicherungsersparnis
            // 
            this.pnlSozialversicherungsersparnis.Controls.Add(this.label2);
            this.pnlSozialversicherungsersparnis.Controls.Add(this.chkWeitergabe);
            this.pnlSozialversicherungsersparnis.Controls.Add(this.infoButton2);
            this.pnlSozialversicherungsersparnis.Location = new System.Drawing.Point(7, 172);
            this.pnlSozialversicherungsersparnis.Name = "pnlSozialversicherungsersparnis";
            this.pnlSozialversicherungsersparnis.Size = new System.Drawing.Size(739, 28);
            this.pnlSozialversicherungsersparnis.TabIndex = 317;
            // 
            // pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
            // 
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Controls.Add(this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag);
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Controls.Add(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag);
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Location = new System.Drawing.Point(6, 79);
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Name = "pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag";
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Size = new System.Drawing.Size(739, 28);
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.TabIndex = 318;
            // 
            // lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
            // 
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Location = new System.Drawing.Point(5, 3);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Name = "lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag";
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Size = new System.Drawing.Size(547, 22);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.TabIndex = 310;
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Text = "Maximierung des Zuschusses in % der Entgeltumwandlung auf 4% der BBG";
            // 
            // chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
            // 
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Location = new System.Drawing.Point(640, 3);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Name = "chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag";
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Size = new System.Drawing.Size(15, 22);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.TabIndex = 3;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.CheckedChanged += new System.EventHandler(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_CheckedChanged);
            // 
            // ErfassungAGZuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(750, 248);
            this.Controls.Add(this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag);
            this.Controls.Add(this.pnlSozialversicherungsersparnis);
            this.Controls.Add(this.pnlUmwandlungsform);
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.cbZuordnungAGZuschuss);
            this.Controls.Add(this.neFixerArbeitgeberZuschussVorgabe);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.neFixerArbeitgeberZuschussVorgabeProzent);
            this.Controls.Add(this.lblProzentualerAGZuschuss);
            this.Name = "ErfassungAGZuschuss";
            this.Titel = "Arbeitgeber-Zuschuss";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblProzentualerAGZuschuss, 0);
            this.Controls.SetChildIndex(this.neFixerArbeitgeberZuschussVorgabeProzent, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.neFixerArbeitgeberZuschussVorgabe, 0);
            this.Controls.SetChildIndex(this.cbZuordnungAGZuschuss, 0);
            this.Controls.SetChildIndex(this.infoButton1, 0);
            this.Controls.SetChildIndex(this.pnlUmwandlungsform, 0);
            this.Controls.SetChildIndex(this.pnlSozialversicherungsersparnis, 0);
            this.Controls.SetChildIndex(this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabeProzent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbZuordnungAGZuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingArtZuschuss)).EndInit();
            this.pnlUmwandlungsform.ResumeLayout(false);
            this.pnlUmwandlungsform.PerformLayout();
            this.pnlSozialversicherungsersparnis.ResumeLayout(false);
            this.pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        /// <summary>
        /// Holds components such as the binding source, so Dispose can release them.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// The controls below are created and wired only in InitializeComponent, and fillGUI and
        /// the handlers refer to them by these names.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabe;
        private Common_UI.Components.Input.PercentageInput neFixerArbeitgeberZuschussVorgabeProzent;
        private Infragistics.Win.Misc.UltraLabel lblProzentualerAGZuschuss;
        private Common_UI.Components.Input.CurrencyInput neFixerArbeitgeberZuschussVorgabe;
        private Infragistics.Win.Misc.UltraLabel label1;
        /// <summary>
        /// Bound to bindingArtZuschuss. Its ValueChanged event drives
        /// cbZuordnungAGZuschuss_SelectedIndexChanged.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbZuordnungAGZuschuss;
        /// <summary>
        /// Protected, so derived masks can reach the list of subsidy types filled in the
        /// constructor.
        /// </summary>
        protected System.Windows.Forms.BindingSource bindingArtZuschuss;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.ButtonControls.InfoButton infoButton2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private System.Windows.Forms.RadioButton rdbVLUmwidmung;
        private System.Windows.Forms.RadioButton rdbVLUmwindmungOhne;
        private Common_UI.ButtonControls.InfoButton infoButton3;
        /// <summary>
        /// Both radio buttons sit in this panel, which makes them one group where only one can be
        /// checked. Hiding the panel also hides them.
        /// </summary>
        private System.Windows.Forms.Panel pnlUmwandlungsform;
        /// <summary>
        /// fillGUI moves this panel. The designer's y of 172 is the position used while the
        /// conversion panel is shown.
        /// </summary>
        private System.Windows.Forms.Panel pnlSozialversicherungsersparnis;
        private System.Windows.Forms.Panel pnlBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
        private Infragistics.Win.Misc.UltraLabel lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
    }
}
