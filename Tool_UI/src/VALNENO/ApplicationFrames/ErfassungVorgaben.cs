/*
 * Edits the campaign defaults of one employee group in a dialog built on the shared UIDetailmasken
 * base. The constructor fills three contribution-type combos with the same four choices. fillGUI
 * copies the group's Mitarbeitervorgaben into the controls, and setValues copies them back,
 * converting the three proposal amounts between monthly display and yearly storage. Pressing OK
 * runs setValues and closes with DialogResult.OK, after a yes/no prompt when employees are already
 * imported. Cancel writes nothing, so the model keeps its previous values.
 */
using System;
using System.Windows.Forms;
using EvraRia.Collection;
using Common_UI.ApplicationFrames;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.Util;

namespace Tool_UI.VALNENO.ApplicationFrames {
    /// <summary>
    /// This edit dialog covers the campaign defaults of one employee group: contribution growth,
    /// conversion of savings benefits, employer subsidies and three proposal amounts, each with its
    /// contribution type.
    /// </summary>
    public class ErfassungVorgaben : Common_UI.ApplicationImplementation.Base.UIDetailmasken {
        /// <summary>
        /// Set only by the second constructor, and only when an application context exists;
        /// otherwise it stays null, and getMitarbeitervorgaben, fillGUI and setValues all need it
        /// set.
        /// </summary>
        protected readonly Mitarbeitergruppe mitarbeitergruppe;
        /// <summary>
        /// When true, OK asks for confirmation before saving; it is read only in btnOk_Click.
        /// </summary>
        private readonly bool hasMitarbeiterImported;

        /// <summary>
        /// InitializeComponent never assigns this, so it stays null unless a subclass sets it,
        /// which is why Dispose checks it for null.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label7;
        protected Infragistics.Win.Misc.UltraPanel panel5;
        protected Infragistics.Win.Misc.UltraPanel panel8;
        protected Infragistics.Win.Misc.UltraGroupBox gbAllgemeineVorgaben;
        protected Infragistics.Win.Misc.UltraPanel panel2;
        protected Common_UI.Components.Input.CurrencyInput neVorschlag3;
        private Infragistics.Win.Misc.UltraLabel label5;
        protected Infragistics.Win.Misc.UltraPanel panel1;
        protected Common_UI.Components.Input.CurrencyInput neVorschlag2;
        private Infragistics.Win.Misc.UltraLabel label4;
        protected Infragistics.Win.Misc.UltraPanel panel10;
        protected Common_UI.Components.Input.CurrencyInput neVorschlag1;
        private Infragistics.Win.Misc.UltraLabel label9;
        protected Infragistics.Win.Misc.UltraGroupBox gbVorgabenVorschlaege;
        protected Common_UI.Components.Input.PercentageInput neBeitragsdynamik;
        /// <summary>
        /// Each combo binds to its own list built in the constructor, and its selected Value is a
        /// Beitragsvorgabe key. V1 to V3 pair with neVorschlag1 to neVorschlag3 in the same panel
        /// row.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvorgabeV3;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvorgabeV2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvorgabeV1;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        protected Infragistics.Win.Misc.UltraPanel panel6;
        private Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.Misc.UltraPanel panel7;
        private Infragistics.Win.Misc.UltraLabel label3;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUmwandlung;
        protected Common_UI.Components.Input.PercentageInput neProzentualerArbeitgeberzuschuss;
        protected Common_UI.Components.Input.CurrencyInput neFixerArbeitgeberzuschuss;

        /// <summary>
        /// Builds only the controls: mitarbeitergruppe stays null and the combos get no data
        /// source, so fillGUI and setValues need an instance made with the other constructor.
        /// </summary>
        public ErfassungVorgaben() {
            InitializeComponent();
        }

        /// <summary>
        /// The flag decides whether saving asks for confirmation before the defaults are taken
        /// over.
        /// </summary>
        public ErfassungVorgaben(Mitarbeitergruppe mitarbeitervorgaben1, bool hasMitarbeiterImported1) {
            // The controls exist only after InitializeComponent, so it must run first; the combo
            // data sources are assigned at the end of this constructor.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            // Without an application context, construction stops here. This leaves
            // mitarbeitergruppe unset and the combos without a data source.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            mitarbeitergruppe = mitarbeitervorgaben1;
            this.hasMitarbeiterImported = hasMitarbeiterImported1;

            IListJN<KeyValuePairJN<Enum, String>> beitragsvorgabe1 = new ListJN<KeyValuePairJN<Enum, string>>();
            IListJN<KeyValuePairJN<Enum, String>> beitragsvorgabe2 = new ListJN<KeyValuePairJN<Enum, string>>();
            IListJN<KeyValuePairJN<Enum, String>> beitragsvorgabe3 = new ListJN<KeyValuePairJN<Enum, string>>();

            // Each combo gets its own list so that each has an independent data source and
            // selection. Only the four cases below become choices; any other Beitragsvorgabe value
            // is left out of all three combos.
            foreach (Enum val in EnumUtilsJN.getEnumValues(typeof (Beitragsvorgabe))) {
                // Entries are added in the order getEnumValues yields them, so that order, not the
                // order of the cases below, is the order shown in each dropdown.
                var item = (Beitragsvorgabe) val;
                switch (item) {
                    case Beitragsvorgabe.BRUTTOUMWANDLUNG:
                        // The key is the enum value that ValueMember "Key" returns as the combo's
                        // Value, and the text is what DisplayMember "Value" shows. The three lists
                        // get equal but separate pair objects.
                        beitragsvorgabe1.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BRUTTOUMWANDLUNG, "Bruttoumwandlung p.M."));
                        beitragsvorgabe2.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BRUTTOUMWANDLUNG, "Bruttoumwandlung p.M."));
                        beitragsvorgabe3.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BRUTTOUMWANDLUNG, "Bruttoumwandlung p.M."));
                        break;
                    case Beitragsvorgabe.NETTOUMWANDLUNG:
                        beitragsvorgabe1.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.NETTOUMWANDLUNG, "Nettoumwandlung p.M."));
                        beitragsvorgabe2.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.NETTOUMWANDLUNG, "Nettoumwandlung p.M."));
                        beitragsvorgabe3.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.NETTOUMWANDLUNG, "Nettoumwandlung p.M."));
                        break;
					case Beitragsvorgabe.FOERDEROPTIMIERTEUMWANDLUNG:
						beitragsvorgabe1.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.FOERDEROPTIMIERTEUMWANDLUNG, "förderopt. Umwandlung p.M."));
                        beitragsvorgabe2.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.FOERDEROPTIMIERTEUMWANDLUNG, "förderopt. Umwandlung p.M."));
                        beitragsvorgabe3.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.FOERDEROPTIMIERTEUMWANDLUNG, "förderopt. Umwandlung p.M."));
						break;
                    case Beitragsvorgabe.BEITRAG:
                        beitragsvorgabe1.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BEITRAG, "Gesamtbeitrag p.M."));
                        beitragsvorgabe2.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BEITRAG, "Gesamtbeitrag p.M."));
                        beitragsvorgabe3.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BEITRAG, "Gesamtbeitrag p.M."));
                        break;
					}
					}

            cbBeitragsvorgabeV1.DataSource = beitragsvorgabe1;
            cbBeitragsvorgabeV2.DataSource = beitragsvorgabe2;
            cbBeitragsvorgabeV3.DataSource = beitragsvorgabe3;
        }

        /// <summary>
        /// This returns the group's live object, which setValues writes into directly. There is no
        /// copy to discard, so edits reach the model only through setValues, on OK.
        /// </summary>
        public Mitarbeitervorgaben getMitarbeitervorgaben() {
            return mitarbeitergruppe.getMitarbeitervorgaben();
        }


        #region States

        /// <summary>
        /// This loads the controls from the model. Every field read here must have its counterpart
        /// written in setValues, and the other way round, or a round trip loses data.
        /// </summary>
        protected virtual void fillGUI() {
            chkUmwandlung.Checked = getMitarbeitervorgaben().getUmwandlung();
            neProzentualerArbeitgeberzuschuss.Value = getMitarbeitervorgaben().getAgZuschuss();
            neFixerArbeitgeberzuschuss.Value = getMitarbeitervorgaben().getFixerAgZuschuss();
            neBeitragsdynamik.Value = getMitarbeitervorgaben().getBeitragsdynamik();

            // The model keeps the proposal amounts per year, while the dialog shows and edits them
            // per month. For example, a stored 1200 is shown as 100.
            neVorschlag1.Value = getMitarbeitervorgaben().getVorschlag1() / 12;
            neVorschlag2.Value = getMitarbeitervorgaben().getVorschlag2() / 12;
            neVorschlag3.Value = getMitarbeitervorgaben().getVorschlag3() / 12;

            // Because ValueMember is "Key", assigning the model's enum selects the list entry
            // whose key equals it.
            cbBeitragsvorgabeV1.Value = getMitarbeitervorgaben().getBeitragsvorgabeV1();
            cbBeitragsvorgabeV2.Value = getMitarbeitervorgaben().getBeitragsvorgabeV2();
            cbBeitragsvorgabeV3.Value = getMitarbeitervorgaben().getBeitragsvorgabeV3();
        }

        /// <summary>
        /// This writes every control back into the group's Mitarbeitervorgaben. It is called only
        /// from saveVorgaben.
        /// </summary>
        protected virtual void setValues() {
            // Fetched once, so every setter below writes into the same live object held by the
            // group.
            var mitarbeitervorgaben = getMitarbeitervorgaben();
            mitarbeitervorgaben.setUmwandlung(chkUmwandlung.Checked);
            mitarbeitervorgaben.setAgZuschuss((decimal)neProzentualerArbeitgeberzuschuss.Value);
            // Unlike the proposals, this amount is stored as entered, without the factor of 12,
            // and its label already names it a monthly value.
            mitarbeitervorgaben.setFixerAgZuschuss(neFixerArbeitgeberzuschuss.Value);
            mitarbeitervorgaben.setBeitragsdynamik((decimal)neBeitragsdynamik.Value);
            // This converts the monthly input back to a yearly amount, mirroring the division in
            // fillGUI. For example, entering 50 stores 600. Both sides must keep using the same
            // factor, or values will drift on every save.
            mitarbeitervorgaben.setVorschlag1(neVorschlag1.Value * 12);
            mitarbeitervorgaben.setVorschlag2(neVorschlag2.Value * 12);
            mitarbeitervorgaben.setVorschlag3(neVorschlag3.Value * 12);

            // ValueMember is "Key", so Value holds the Beitragsvorgabe enum stored as the key of
            // the selected pair. DropDownList style limits the choice to the entries built in the
            // constructor.
            mitarbeitervorgaben.setBeitragsvorgabeV1((Beitragsvorgabe)cbBeitragsvorgabeV1.Value);
            mitarbeitervorgaben.setBeitragsvorgabeV2((Beitragsvorgabe)cbBeitragsvorgabeV2.Value);
            mitarbeitervorgaben.setBeitragsvorgabeV3((Beitragsvorgabe)cbBeitragsvorgabeV3.Value);
        }

        #endregion

        #region Button-Klicks

        private void btnOk_Click(object sender, System.EventArgs e) {
            // The confirmation is shown only when employees were already imported, because the
            // defaults are then applied to all of them. Any answer other than OK leaves the dialog
            // open and the model unchanged.
            if (hasMitarbeiterImported) {
                var resultCustomMessageBox = new CustomMessageBox("Sind Sie sicher, dass Sie die eingestellten Vorgaben zur Schnellkampagne für " +
                                                                  "alle Mitarbeiter der ausgewählten Mitarbeiterguppe übernehmen möchten?", "Vorgaben übernehmen", true, "Ja", "Nein").ShowDialog();
                if (resultCustomMessageBox == DialogResult.OK) {
                    saveVorgaben();
                }
            } else {
                saveVorgaben();
            }
        }

        /// <summary>
        /// Both OK paths share this method, so the write and the close happen the same way with or
        /// without the prompt.
        /// </summary>
        private void saveVorgaben() {
            // The model is written before DialogResult is set and the dialog closes. A caller that
            // checks for OK therefore sees values that are already updated.
            setValues();
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// No model write happens here, so the live Mitarbeitervorgaben keeps the values it had
        /// when the dialog was filled.
        /// </summary>
        private void btnAbbrechen_Click(object sender, System.EventArgs e) {
        }
        #endregion

        /// <summary>
        /// components is checked because it may be null; base.Dispose runs on both paths, so the
        /// base class always gets its call.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out three group boxes below the 32-pixel header: Allgemeine Vorgaben at y 38,
        /// bAV-Vorgaben at 90 and the proposals at 186, with OK and Cancel at 288 in a 317-pixel
        /// client area. Each row is a 397 by 23 panel holding a label at x 0 and an editor near x
        /// 264 to 267. In the bAV box, panel5 with the checkbox sits at y 62, so it shows third
        /// even though it is added first. The percentage inputs cap at 100 with mask nnn.nn%. Every
        /// SuspendLayout and BeginInit is paired with a ResumeLayout or EndInit at the end.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.gbAllgemeineVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel8 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragsdynamik = new Common_UI.Components.Input.PercentageInput();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.chkUmwandlung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.gbVorgabenVorschlaege = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsvorgabeV3 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neVorschlag3 = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsvorgabeV2 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neVorschlag2 = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel10 = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsvorgabeV1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neVorschlag1 = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neProzentualerArbeitgeberzuschuss = new Common_UI.Components.Input.PercentageInput();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neFixerArbeitgeberzuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).BeginInit();
            this.gbAllgemeineVorgaben.SuspendLayout();
            this.panel8.ClientArea.SuspendLayout();
            this.panel8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsdynamik)).BeginInit();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkUmwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbVorgabenVorschlaege)).BeginInit();
            this.gbVorgabenVorschlaege.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabeV3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag3)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabeV2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag2)).BeginInit();
            this.panel10.ClientArea.SuspendLayout();
            this.panel10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabeV1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberzuschuss)).BeginInit();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberzuschuss)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(416, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(165, 14);
            this.lblTitel.Text = "Vorgaben zur Schnellkampagne";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(224, 288);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(98, 288);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gbAllgemeineVorgaben
            // 
            this.gbAllgemeineVorgaben.Controls.Add(this.panel8);
            this.gbAllgemeineVorgaben.Location = new System.Drawing.Point(3, 38);
            this.gbAllgemeineVorgaben.Name = "gbAllgemeineVorgaben";
            this.gbAllgemeineVorgaben.Size = new System.Drawing.Size(406, 46);
            this.gbAllgemeineVorgaben.TabIndex = 32;
            this.gbAllgemeineVorgaben.Text = "Allgemeine Vorgaben";
            // 
            // panel8
            // 
            // 
            // panel8.ClientArea
            // 
            this.panel8.ClientArea.Controls.Add(this.label7);
            this.panel8.ClientArea.Controls.Add(this.neBeitragsdynamik);
            this.panel8.Location = new System.Drawing.Point(6, 16);
            this.panel8.Margin = new System.Windows.Forms.Padding(0);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(397, 23);
            this.panel8.TabIndex = 4;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Margin = new System.Windows.Forms.Padding(0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(223, 23);
            this.label7.TabIndex = 37;
            this.label7.Text = "Beitragsdynamik";
            // 
            // neBeitragsdynamik
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitragsdynamik.Appearance = appearance1;
            this.neBeitragsdynamik.AutoSize = false;
            this.neBeitragsdynamik.DataFilter = percentageDataFilter1;
            this.neBeitragsdynamik.Location = new System.Drawing.Point(267, 0);
            this.neBeitragsdynamik.Margin = new System.Windows.Forms.Padding(0);
            this.neBeitragsdynamik.MaskInput = "nnn.nn\\%";
            this.neBeitragsdynamik.MaxValue = ((object)(100));
            this.neBeitragsdynamik.Name = "neBeitragsdynamik";
            this.neBeitragsdynamik.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neBeitragsdynamik.PromptChar = ' ';
            this.neBeitragsdynamik.Size = new System.Drawing.Size(121, 22);
            this.neBeitragsdynamik.TabIndex = 1;
            this.neBeitragsdynamik.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // panel5
            // 
            // 
            // panel5.ClientArea
            // 
            this.panel5.ClientArea.Controls.Add(this.chkUmwandlung);
            this.panel5.ClientArea.Controls.Add(this.label1);
            this.panel5.Location = new System.Drawing.Point(6, 62);
            this.panel5.Margin = new System.Windows.Forms.Padding(0);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(397, 23);
            this.panel5.TabIndex = 1;
            // 
            // chkUmwandlung
            // 
            this.chkUmwandlung.AutoSize = true;
            this.chkUmwandlung.Location = new System.Drawing.Point(267, 4);
            this.chkUmwandlung.Margin = new System.Windows.Forms.Padding(0);
            this.chkUmwandlung.Name = "chkUmwandlung";
            this.chkUmwandlung.Size = new System.Drawing.Size(14, 13);
            this.chkUmwandlung.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(223, 23);
            this.label1.TabIndex = 37;
            this.label1.Text = "Umwandlung von VL in bAV";
            // 
            // gbVorgabenVorschlaege
            // 
            this.gbVorgabenVorschlaege.Controls.Add(this.panel2);
            this.gbVorgabenVorschlaege.Controls.Add(this.panel1);
            this.gbVorgabenVorschlaege.Controls.Add(this.panel10);
            this.gbVorgabenVorschlaege.Location = new System.Drawing.Point(6, 186);
            this.gbVorgabenVorschlaege.Name = "gbVorgabenVorschlaege";
            this.gbVorgabenVorschlaege.Size = new System.Drawing.Size(403, 89);
            this.gbVorgabenVorschlaege.TabIndex = 33;
            this.gbVorgabenVorschlaege.Text = "Vorgaben zur Vorschlagsberechnung";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.cbBeitragsvorgabeV3);
            this.panel2.ClientArea.Controls.Add(this.neVorschlag3);
            this.panel2.ClientArea.Controls.Add(this.label5);
            this.panel2.Location = new System.Drawing.Point(6, 62);
            this.panel2.Margin = new System.Windows.Forms.Padding(0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(397, 23);
            this.panel2.TabIndex = 7;
            // 
            // cbBeitragsvorgabeV3
            // 
            this.cbBeitragsvorgabeV3.DisplayMember = "Value";
            this.cbBeitragsvorgabeV3.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvorgabeV3.Location = new System.Drawing.Point(74, 0);
            this.cbBeitragsvorgabeV3.Name = "cbBeitragsvorgabeV3";
            this.cbBeitragsvorgabeV3.Size = new System.Drawing.Size(187, 21);
            this.cbBeitragsvorgabeV3.TabIndex = 321;
            this.cbBeitragsvorgabeV3.ValueMember = "Key";
            // 
            // neVorschlag3
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVorschlag3.Appearance = appearance2;
            this.neVorschlag3.AutoSize = false;
            this.neVorschlag3.Location = new System.Drawing.Point(264, 0);
            this.neVorschlag3.Margin = new System.Windows.Forms.Padding(0);
            this.neVorschlag3.Name = "neVorschlag3";
            this.neVorschlag3.PromptChar = ' ';
            this.neVorschlag3.Size = new System.Drawing.Size(121, 22);
            this.neVorschlag3.TabIndex = 1;
            this.neVorschlag3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Margin = new System.Windows.Forms.Padding(0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(74, 23);
            this.label5.TabIndex = 37;
            this.label5.Text = "Vorschlag 3";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.cbBeitragsvorgabeV2);
            this.panel1.ClientArea.Controls.Add(this.neVorschlag2);
            this.panel1.ClientArea.Controls.Add(this.label4);
            this.panel1.Location = new System.Drawing.Point(6, 39);
            this.panel1.Margin = new System.Windows.Forms.Padding(0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(397, 23);
            this.panel1.TabIndex = 6;
            // 
            // cbBeitragsvorgabeV2
            // 
            this.cbBeitragsvorgabeV2.DisplayMember = "Value";
            this.cbBeitragsvorgabeV2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvorgabeV2.Location = new System.Drawing.Point(74, 0);
            this.cbBeitragsvorgabeV2.Name = "cbBeitragsvorgabeV2";
            this.cbBeitragsvorgabeV2.Size = new System.Drawing.Size(187, 21);
            this.cbBeitragsvorgabeV2.TabIndex = 321;
            this.cbBeitragsvorgabeV2.ValueMember = "Key";
            // 
            // neVorschlag2
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVorschlag2.Appearance = appearance3;
            this.neVorschlag2.AutoSize = false;
            this.neVorschlag2.Location = new System.Drawing.Point(264, 0);
            this.neVorschlag2.Margin = new System.Windows.Forms.Padding(0);
            this.neVorschlag2.Name = "neVorschlag2";
            this.neVorschlag2.PromptChar = ' ';
            this.neVorschlag2.Size = new System.Drawing.Size(121, 22);
            this.neVorschlag2.TabIndex = 1;
            this.neVorschlag2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(0, 0);
            this.label4.Margin = new System.Windows.Forms.Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(74, 23);
            this.label4.TabIndex = 37;
            this.label4.Text = "Vorschlag 2";
            // 
            // panel10
            // 
            // 
            // panel10.ClientArea
            // 
            this.panel10.ClientArea.Controls.Add(this.cbBeitragsvorgabeV1);
            this.panel10.ClientArea.Controls.Add(this.neVorschlag1);
            this.panel10.ClientArea.Controls.Add(this.label9);
            this.panel10.Location = new System.Drawing.Point(6, 16);
            this.panel10.Margin = new System.Windows.Forms.Padding(0);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(397, 23);
            this.panel10.TabIndex = 5;
            // 
            // cbBeitragsvorgabeV1
            // 
            this.cbBeitragsvorgabeV1.DisplayMember = "Value";
            this.cbBeitragsvorgabeV1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvorgabeV1.Location = new System.Drawing.Point(74, 0);
            this.cbBeitragsvorgabeV1.Name = "cbBeitragsvorgabeV1";
            this.cbBeitragsvorgabeV1.Size = new System.Drawing.Size(187, 21);
            this.cbBeitragsvorgabeV1.TabIndex = 321;
            this.cbBeitragsvorgabeV1.ValueMember = "Key";
            // 
            // neVorschlag1
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVorschlag1.Appearance = appearance4;
            this.neVorschlag1.AutoSize = false;
            this.neVorschlag1.Location = new System.Drawing.Point(264, 0);
            this.neVorschlag1.Margin = new System.Windows.Forms.Padding(0);
            this.neVorschlag1.Name = "neVorschlag1";
            this.neVorschlag1.PromptChar = ' ';
            this.neVorschlag1.Size = new System.Drawing.Size(121, 22);
            this.neVorschlag1.TabIndex = 1;
            this.neVorschlag1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(0, 0);
            this.label9.Margin = new System.Windows.Forms.Padding(0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(74, 23);
            this.label9.TabIndex = 37;
            this.label9.Text = "Vorschlag 1";
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.panel5);
            this.ultraGroupBox1.Controls.Add(this.panel6);
            this.ultraGroupBox1.Controls.Add(this.panel7);
            this.ultraGroupBox1.Location = new System.Drawing.Point(3, 90);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(406, 90);
            this.ultraGroupBox1.TabIndex = 34;
            this.ultraGroupBox1.Text = "bAV-Vorgaben";
            // 
            // panel6
            // 
            // 
            // panel6.ClientArea
            // 
            this.panel6.ClientArea.Controls.Add(this.label2);
            this.panel6.ClientArea.Controls.Add(this.neProzentualerArbeitgeberzuschuss);
            this.panel6.Location = new System.Drawing.Point(6, 16);
            this.panel6.Margin = new System.Windows.Forms.Padding(0);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(397, 23);
            this.panel6.TabIndex = 4;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(223, 23);
            this.label2.TabIndex = 37;
            this.label2.Text = "prozentualer Arbeitgeberzuschuss";
            // 
            // neProzentualerArbeitgeberzuschuss
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neProzentualerArbeitgeberzuschuss.Appearance = appearance5;
            this.neProzentualerArbeitgeberzuschuss.AutoSize = false;
            this.neProzentualerArbeitgeberzuschuss.DataFilter = percentageDataFilter2;
            this.neProzentualerArbeitgeberzuschuss.Location = new System.Drawing.Point(267, 0);
            this.neProzentualerArbeitgeberzuschuss.Margin = new System.Windows.Forms.Padding(0);
            this.neProzentualerArbeitgeberzuschuss.MaskInput = "nnn.nn\\%";
            this.neProzentualerArbeitgeberzuschuss.MaxValue = ((object)(100));
            this.neProzentualerArbeitgeberzuschuss.Name = "neProzentualerArbeitgeberzuschuss";
            this.neProzentualerArbeitgeberzuschuss.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neProzentualerArbeitgeberzuschuss.PromptChar = ' ';
            this.neProzentualerArbeitgeberzuschuss.Size = new System.Drawing.Size(121, 22);
            this.neProzentualerArbeitgeberzuschuss.TabIndex = 1;
            this.neProzentualerArbeitgeberzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // panel7
            // 
            // 
            // panel7.ClientArea
            // 
            this.panel7.ClientArea.Controls.Add(this.label3);
            this.panel7.ClientArea.Controls.Add(this.neFixerArbeitgeberzuschuss);
            this.panel7.Location = new System.Drawing.Point(6, 39);
            this.panel7.Margin = new System.Windows.Forms.Padding(0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(397, 23);
            this.panel7.TabIndex = 5;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(223, 23);
            this.label3.TabIndex = 37;
            this.label3.Text = "fixer Arbeitgeberzuschuss pro Monat";
            // 
            // neFixerArbeitgeberzuschuss
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neFixerArbeitgeberzuschuss.Appearance = appearance6;
            this.neFixerArbeitgeberzuschuss.AutoSize = false;
            this.neFixerArbeitgeberzuschuss.Location = new System.Drawing.Point(267, 0);
            this.neFixerArbeitgeberzuschuss.Margin = new System.Windows.Forms.Padding(0);
            this.neFixerArbeitgeberzuschuss.Name = "neFixerArbeitgeberzuschuss";
            this.neFixerArbeitgeberzuschuss.PromptChar = ' ';
            this.neFixerArbeitgeberzuschuss.Size = new System.Drawing.Size(121, 22);
            this.neFixerArbeitgeberzuschuss.TabIndex = 1;
            this.neFixerArbeitgeberzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // ErfassungVorgaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(416, 317);
            this.Controls.Add(this.ultraGroupBox1);
            this.Controls.Add(this.gbVorgabenVorschlaege);
            this.Controls.Add(this.gbAllgemeineVorgaben);
            this.Name = "ErfassungVorgaben";
            this.Text = "Vorgaben zur Schnellkampagne";
            this.Titel = "Vorgaben zur Schnellkampagne";
            this.Controls.SetChildIndex(this.gbAllgemeineVorgaben, 0);
            this.Controls.SetChildIndex(this.gbVorgabenVorschlaege, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ultraGroupBox1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).EndInit();
            this.gbAllgemeineVorgaben.ResumeLayout(false);
            this.panel8.ClientArea.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsdynamik)).EndInit();
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ClientArea.PerformLayout();
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkUmwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbVorgabenVorschlaege)).EndInit();
            this.gbVorgabenVorschlaege.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ClientArea.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabeV3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag3)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ClientArea.PerformLayout();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabeV2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag2)).EndInit();
            this.panel10.ClientArea.ResumeLayout(false);
            this.panel10.ClientArea.PerformLayout();
            this.panel10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabeV1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberzuschuss)).EndInit();
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberzuschuss)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
