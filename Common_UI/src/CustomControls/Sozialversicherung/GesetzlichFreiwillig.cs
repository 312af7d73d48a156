/*
 * Shows and edits the health and care insurance data of one person of Kunde, picked by the vipa
 * value that setData stores. The monthly contribution, the additional-contribution percentage and
 * the three yes/no radio pairs write straight into that person's Sozialversicherungsdaten, and
 * then call fillGUI. fillGUI reloads every field from the model and from a new
 * SozialversicherungService, so derived values follow each edit. Because fillGUI sets radio
 * buttons whose CheckedChanged handlers call fillGUI again, the updating flag cuts off that
 * re-entry. setData must run before any handler fires, since every handler reads vipa.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_UI.Components.Input;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Output;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_UI.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace Common_UI.CustomControls.Sozialversicherung
{
    /// <summary>
    /// Summary description for GesetzlichFreiwillig.
    /// </summary>
    public class GesetzlichFreiwillig : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// Re-entry guard, true only while fillGUI is writing to the controls.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// Selects which person of Kunde this control reads and writes; it is assigned only in
        /// setData.
        /// </summary>
        private Common_Base_Calc.Types.Enums.VIPA vipa;

        private Infragistics.Win.Misc.UltraGroupBox grpBerechBeitrag;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragProMonat;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neBeitragProMonat;
        private Infragistics.Win.Misc.UltraPanel pnlZusatzbeitrag;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Common_UI.Components.Input.PercentageInput neZusatzbeitragGesetzlicheKrankenversicherung;
        private Infragistics.Win.Misc.UltraPanel pnlAnspruchKrankentagegeld;
        protected Common_UI.ButtonControls.InfoButton btnInfoAnspruchKrankentagegeld;
        private Infragistics.Win.Misc.UltraLabel label7;
        private System.Windows.Forms.RadioButton rdbAnspruchKrankentageGeldNein;
        private System.Windows.Forms.RadioButton rdbAnspruchKrankentageGeldJA;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragProJahr;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.Components.Input.CurrencyInput neBeitragProJahr;
        private Infragistics.Win.Misc.UltraGroupBox grpAbzug;
        private Common_UI.Components.Input.CurrencyInput naBeitragKrankenPflegeVersicherungBasistarif;
        private Common_UI.Components.Input.PercentageInput naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label5;
        private System.Windows.Forms.RadioButton rdbVorversicherungNein;
        private System.Windows.Forms.RadioButton rdbVorversicherungJa;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel label6;
        private System.Windows.Forms.RadioButton rdbAnspruchGRVNein;
        private System.Windows.Forms.RadioButton rdbAnspruchGRVJa;
        protected Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// The model keeps a yearly figure, so the monthly input is multiplied by 12 before it is
        /// stored (for example 450 becomes 5400). fillGUI then shows the monthly value again
        /// through SozialversicherungsUtil.getBeitragKPV.
        /// </summary>
        private void neBeitragProMonat_Validated(object sender, EventArgs e) {

            Kunde.getPerson(vipa).getSozialversicherungsdaten().setBeitragKPVEingegeben(neBeitragProMonat.Value * 12);

            fillGUI();
        }

        private void neZusatzbeitragGesetzlicheKrankenversicherung_Validated(object sender, EventArgs e)
        {
            // The editor's mask and MaxValue limit the input to at most 100 with two decimals.
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setZusatzBeitragGKV((decimal)neZusatzbeitragGesetzlicheKrankenversicherung.Value);
            fillGUI();
        }

        /// <summary>
        /// Only the "ja" button has a handler. Choosing "nein" unchecks "ja", which raises this
        /// event with Checked false, so this one handler stores both answers.
        /// </summary>
        private void rdbAnspruchKrankentageGeldJA_CheckedChanged(object sender, EventArgs e) {
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnpruchKrankentagegeld(rdbAnspruchKrankentageGeldJA.Checked);
            fillGUI();
        }

        private void btnInfoAnspruchKrankentagegeld_Click(object sender, EventArgs e)
        {
            // Opens the help text for the Krankengeld question through the inherited openInfoBox.
            openInfoBox("InfoEinkommenPraemieFuerKrankengeld", "Prämie für Krankengeld", "Info Krankengeld");
        }

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public GesetzlichFreiwillig()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
            // Runs after InitializeComponent so that the key handlers and the visual style reach
            // controls that already exist.
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.grpBerechBeitrag = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBeitragProMonat = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.pnlBeitragProJahr = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragProJahr = new Common_UI.Components.Input.CurrencyInput();
            this.pnlZusatzbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neZusatzbeitragGesetzlicheKrankenversicherung = new Common_UI.Components.Input.PercentageInput();
            this.pnlAnspruchKrankentagegeld = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoAnspruchKrankentagegeld = new Common_UI.ButtonControls.InfoButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAnspruchKrankentageGeldNein = new System.Windows.Forms.RadioButton();
            this.rdbAnspruchKrankentageGeldJA = new System.Windows.Forms.RadioButton();
            this.grpAbzug = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung = new Common_UI.Components.Input.PercentageInput();
            this.naBeitragKrankenPflegeVersicherungBasistarif = new Common_UI.Components.Input.CurrencyInput();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbVorversicherungNein = new System.Windows.Forms.RadioButton();
            this.rdbVorversicherungJa = new System.Windows.Forms.RadioButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAnspruchGRVNein = new System.Windows.Forms.RadioButton();
            this.rdbAnspruchGRVJa = new System.Windows.Forms.RadioButton();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpBerechBeitrag)).BeginInit();
            this.grpBerechBeitrag.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).BeginInit();
            this.pnlBeitragProJahr.ClientArea.SuspendLayout();
            this.pnlBeitragProJahr.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragProJahr)).BeginInit();
            this.pnlZusatzbeitrag.ClientArea.SuspendLayout();
            this.pnlZusatzbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neZusatzbeitragGesetzlicheKrankenversicherung)).BeginInit();
            this.pnlAnspruchKrankentagegeld.ClientArea.SuspendLayout();
            this.pnlAnspruchKrankentagegeld.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpAbzug)).BeginInit();
            this.grpAbzug.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarif)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpBerechBeitrag
            // 
            this.grpBerechBeitrag.Controls.Add(this.flowLayoutPanel1);
            this.grpBerechBeitrag.Location = new System.Drawing.Point(0, 0);
            this.grpBerechBeitrag.Name = "grpBerechBeitrag";
            this.grpBerechBeitrag.Size = new System.Drawing.Size(449, 136);
            this.grpBerechBeitrag.TabIndex = 2;
            this.grpBerechBeitrag.Text = "Beitrag pro Jahr";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProMonat);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProJahr);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlZusatzbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlAnspruchKrankentagegeld);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(5, 16);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(438, 115);
            this.flowLayoutPanel1.TabIndex = 19;
            // 
            // pnlBeitragProMonat
            // 
            // 
            // pnlBeitragProMonat.ClientArea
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
            this.label1.Text = "KV-/PV-Gesamtbeitrag pro Monat";
            // 
            // neBeitragProMonat
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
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
            // pnlBeitragProJahr
            // 
            // 
            // pnlBeitragProJahr.ClientArea
            // 
            this.pnlBeitragProJahr.ClientArea.Controls.Add(this.label3);
            this.pnlBeitragProJahr.ClientArea.Controls.Add(this.neBeitragProJahr);
            this.pnlBeitragProJahr.Location = new System.Drawing.Point(0, 30);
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
            this.label3.Text = "KV-/PV-Gesamtbeitrag pro Jahr";
            // 
            // neBeitragProJahr
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBeitragProJahr.Appearance = appearance2;
            this.neBeitragProJahr.AutoSize = false;
            this.neBeitragProJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitragProJahr.Location = new System.Drawing.Point(319, 0);
            this.neBeitragProJahr.Name = "neBeitragProJahr";
            this.neBeitragProJahr.PromptChar = ' ';
            this.neBeitragProJahr.ReadOnly = true;
            this.neBeitragProJahr.Size = new System.Drawing.Size(112, 22);
            this.neBeitragProJahr.TabIndex = 7;
            this.neBeitragProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragProJahr.TabStop = false;
            // 
            // pnlZusatzbeitrag
            // 
            // 
            // pnlZusatzbeitrag.ClientArea
            // 
            this.pnlZusatzbeitrag.ClientArea.Controls.Add(this.label9);
            this.pnlZusatzbeitrag.ClientArea.Controls.Add(this.neZusatzbeitragGesetzlicheKrankenversicherung);
            this.pnlZusatzbeitrag.Location = new System.Drawing.Point(0, 56);
            this.pnlZusatzbeitrag.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.pnlZusatzbeitrag.Name = "pnlZusatzbeitrag";
            this.pnlZusatzbeitrag.Size = new System.Drawing.Size(438, 22);
            this.pnlZusatzbeitrag.TabIndex = 2;
            // 
            // label9
            // 
            this.label9.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.label9.Location = new System.Drawing.Point(0, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(282, 22);
            this.label9.TabIndex = 8;
            this.label9.Text = "KV-Zusatzbeitrag in %";
            // 
            // neZusatzbeitragGesetzlicheKrankenversicherung
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.Appearance = appearance3;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.AutoSize = false;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.DataFilter = percentageDataFilter1;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.Location = new System.Drawing.Point(319, 0);
            this.neZusatzbeitragGesetzlicheKrankenversicherung.Margin = new System.Windows.Forms.Padding(0);
            this.neZusatzbeitragGesetzlicheKrankenversicherung.MaskInput = "nnn.nn\\%";
            this.neZusatzbeitragGesetzlicheKrankenversicherung.MaxValue = ((object)(100));
            this.neZusatzbeitragGesetzlicheKrankenversicherung.Name = "neZusatzbeitragGesetzlicheKrankenversicherung";
            this.neZusatzbeitragGesetzlicheKrankenversicherung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.PromptChar = ' ';
            this.neZusatzbeitragGesetzlicheKrankenversicherung.Size = new System.Drawing.Size(112, 22);
            this.neZusatzbeitragGesetzlicheKrankenversicherung.TabIndex = 2;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZusatzbeitragGesetzlicheKrankenversicherung.Validated += new System.EventHandler(this.neZusatzbeitragGesetzlicheKrankenversicherung_Validated);
            // 
            // pnlAnspruchKrankentagegeld
            // 
            // 
            // pnlAnspruchKrankentagegeld.ClientArea
            // 
            this.pnlAnspruchKrankentagegeld.ClientArea.Controls.Add(this.btnInfoAnspruchKrankentagegeld);
            this.pnlAnspruchKrankentagegeld.ClientArea.Controls.Add(this.label7);
            this.pnlAnspruchKrankentagegeld.ClientArea.Controls.Add(this.rdbAnspruchKrankentageGeldNein);
            this.pnlAnspruchKrankentagegeld.ClientArea.Controls.Add(this.rdbAnspruchKrankentageGeldJA);
            this.pnlAnspruchKrankentagegeld.Location = new System.Drawing.Point(0, 82);
            this.pnlAnspruchKrankentagegeld.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.pnlAnspruchKrankentagegeld.Name = "pnlAnspruchKrankentagegeld";
            this.pnlAnspruchKrankentagegeld.Size = new System.Drawing.Size(438, 22);
            this.pnlAnspruchKrankentagegeld.TabIndex = 5;
            // 
            // btnInfoAnspruchKrankentagegeld
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAnspruchKrankentagegeld.Appearance = appearance4;
            this.btnInfoAnspruchKrankentagegeld.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoAnspruchKrankentagegeld.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAnspruchKrankentagegeld.Location = new System.Drawing.Point(290, 0);
            this.btnInfoAnspruchKrankentagegeld.Name = "btnInfoAnspruchKrankentagegeld";
            this.btnInfoAnspruchKrankentagegeld.Size = new System.Drawing.Size(22, 22);
            this.btnInfoAnspruchKrankentagegeld.TabIndex = 22;
            this.btnInfoAnspruchKrankentagegeld.TabStop = false;
            this.btnInfoAnspruchKrankentagegeld.Tag = "infoButton";
            this.btnInfoAnspruchKrankentagegeld.Click += new System.EventHandler(this.btnInfoAnspruchKrankentagegeld_Click);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(282, 22);
            this.label7.TabIndex = 16;
            this.label7.Text = "Anspruch auf Krankengeld?";
            // 
            // rdbAnspruchKrankentageGeldNein
            // 
            this.rdbAnspruchKrankentageGeldNein.Location = new System.Drawing.Point(385, 0);
            this.rdbAnspruchKrankentageGeldNein.Name = "rdbAnspruchKrankentageGeldNein";
            this.rdbAnspruchKrankentageGeldNein.Size = new System.Drawing.Size(50, 22);
            this.rdbAnspruchKrankentageGeldNein.TabIndex = 6;
            this.rdbAnspruchKrankentageGeldNein.TabStop = true;
            this.rdbAnspruchKrankentageGeldNein.Text = "nein";
            // 
            // rdbAnspruchKrankentageGeldJA
            // 
            this.rdbAnspruchKrankentageGeldJA.Location = new System.Drawing.Point(319, 0);
            this.rdbAnspruchKrankentageGeldJA.Name = "rdbAnspruchKrankentageGeldJA";
            this.rdbAnspruchKrankentageGeldJA.Size = new System.Drawing.Size(50, 22);
            this.rdbAnspruchKrankentageGeldJA.TabIndex = 5;
            this.rdbAnspruchKrankentageGeldJA.TabStop = true;
            this.rdbAnspruchKrankentageGeldJA.Text = "ja";
            this.rdbAnspruchKrankentageGeldJA.CheckedChanged += new System.EventHandler(this.rdbAnspruchKrankentageGeldJA_CheckedChanged);
            // 
            // grpAbzug
            // 
            this.grpAbzug.Controls.Add(this.label4);
            this.grpAbzug.Controls.Add(this.label2);
            this.grpAbzug.Controls.Add(this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung);
            this.grpAbzug.Controls.Add(this.naBeitragKrankenPflegeVersicherungBasistarif);
            this.grpAbzug.Location = new System.Drawing.Point(0, 140);
            this.grpAbzug.Name = "grpAbzug";
            this.grpAbzug.Size = new System.Drawing.Size(449, 79);
            this.grpAbzug.TabIndex = 3;
            this.grpAbzug.Text = "Steuerlich abzugsfähiger Beitrag pro Jahr";
            // 
            // label4
            // 
            this.label4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.label4.Location = new System.Drawing.Point(6, 48);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(282, 22);
            this.label4.TabIndex = 17;
            this.label4.Text = "abzugsfähiger KV-/PV-Beitrag pro Jahr ";
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.label2.Location = new System.Drawing.Point(6, 16);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(282, 22);
            this.label2.TabIndex = 16;
            this.label2.Text = "abzugsfähiger Prozentsatz des KV-Beitrags";
            // 
            // naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Appearance = appearance6;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.AutoSize = false;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.DataFilter = percentageDataFilter2;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Location = new System.Drawing.Point(324, 16);
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Margin = new System.Windows.Forms.Padding(0);
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.MaskInput = "nnn.nn\\%";
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.MaxValue = ((object)(100));
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Name = "naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung";
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.PromptChar = ' ';
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.ReadOnly = true;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Size = new System.Drawing.Size(112, 22);
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.TabIndex = 15;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.TabStop = false;
            // 
            // naBeitragKrankenPflegeVersicherungBasistarif
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBeitragKrankenPflegeVersicherungBasistarif.Appearance = appearance7;
            this.naBeitragKrankenPflegeVersicherungBasistarif.AutoSize = false;
            this.naBeitragKrankenPflegeVersicherungBasistarif.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKrankenPflegeVersicherungBasistarif.Location = new System.Drawing.Point(324, 48);
            this.naBeitragKrankenPflegeVersicherungBasistarif.Name = "naBeitragKrankenPflegeVersicherungBasistarif";
            this.naBeitragKrankenPflegeVersicherungBasistarif.PromptChar = ' ';
            this.naBeitragKrankenPflegeVersicherungBasistarif.ReadOnly = true;
            this.naBeitragKrankenPflegeVersicherungBasistarif.Size = new System.Drawing.Size(112, 22);
            this.naBeitragKrankenPflegeVersicherungBasistarif.TabIndex = 14;
            this.naBeitragKrankenPflegeVersicherungBasistarif.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragKrankenPflegeVersicherungBasistarif.TabStop = false;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.infoButton1);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Location = new System.Drawing.Point(0, 223);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(449, 99);
            this.groupBox1.TabIndex = 7;
            this.groupBox1.Text = "Versicherungsstatus im Alter";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.label5);
            this.panel2.ClientArea.Controls.Add(this.rdbVorversicherungNein);
            this.panel2.ClientArea.Controls.Add(this.rdbVorversicherungJa);
            this.panel2.Location = new System.Drawing.Point(6, 68);
            this.panel2.Margin = new System.Windows.Forms.Padding(0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(434, 22);
            this.panel2.TabIndex = 9;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(312, 22);
            this.label5.TabIndex = 5;
            this.label5.Text = "Erfüllung Vorversicherungszeit (9/10-Regelung)";
            // 
            // rdbVorversicherungNein
            // 
            this.rdbVorversicherungNein.Location = new System.Drawing.Point(379, 0);
            this.rdbVorversicherungNein.Name = "rdbVorversicherungNein";
            this.rdbVorversicherungNein.Size = new System.Drawing.Size(50, 22);
            this.rdbVorversicherungNein.TabIndex = 7;
            this.rdbVorversicherungNein.TabStop = true;
            this.rdbVorversicherungNein.Text = "nein";
            // 
            // rdbVorversicherungJa
            // 
            this.rdbVorversicherungJa.Location = new System.Drawing.Point(319, 0);
            this.rdbVorversicherungJa.Name = "rdbVorversicherungJa";
            this.rdbVorversicherungJa.Size = new System.Drawing.Size(50, 22);
            this.rdbVorversicherungJa.TabIndex = 6;
            this.rdbVorversicherungJa.TabStop = true;
            this.rdbVorversicherungJa.Text = "ja";
            this.rdbVorversicherungJa.CheckedChanged += new System.EventHandler(this.rdbVorversicherungJa_CheckedChanged);
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.label6);
            this.panel1.ClientArea.Controls.Add(this.rdbAnspruchGRVNein);
            this.panel1.ClientArea.Controls.Add(this.rdbAnspruchGRVJa);
            this.panel1.Location = new System.Drawing.Point(6, 42);
            this.panel1.Margin = new System.Windows.Forms.Padding(0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(434, 22);
            this.panel1.TabIndex = 1;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(312, 22);
            this.label6.TabIndex = 5;
            this.label6.Text = "Anspruch auf gesetzliche Altersrente";
            // 
            // rdbAnspruchGRVNein
            // 
            this.rdbAnspruchGRVNein.Location = new System.Drawing.Point(379, 0);
            this.rdbAnspruchGRVNein.Name = "rdbAnspruchGRVNein";
            this.rdbAnspruchGRVNein.Size = new System.Drawing.Size(50, 22);
            this.rdbAnspruchGRVNein.TabIndex = 7;
            this.rdbAnspruchGRVNein.TabStop = true;
            this.rdbAnspruchGRVNein.Text = "nein";
            // 
            // rdbAnspruchGRVJa
            // 
            this.rdbAnspruchGRVJa.Location = new System.Drawing.Point(319, 0);
            this.rdbAnspruchGRVJa.Name = "rdbAnspruchGRVJa";
            this.rdbAnspruchGRVJa.Size = new System.Drawing.Size(50, 22);
            this.rdbAnspruchGRVJa.TabIndex = 6;
            this.rdbAnspruchGRVJa.TabStop = true;
            this.rdbAnspruchGRVJa.Text = "ja";
            this.rdbAnspruchGRVJa.CheckedChanged += new System.EventHandler(this.rdbAnspruchGRVJa_CheckedChanged);
            // 
            // infoButton1
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance5;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(296, 16);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 24;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 16);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(290, 22);
            this.label8.TabIndex = 23;
            this.label8.Text = "Voraussetzungen für die Mitgliedschaft in der KVdR:";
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
            // GesetzlichFreiwillig
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpBerechBeitrag);
            this.Controls.Add(this.grpAbzug);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "GesetzlichFreiwillig";
            this.Size = new System.Drawing.Size(455, 331);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.grpBerechBeitrag)).EndInit();
            this.grpBerechBeitrag.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).EndInit();
            this.pnlBeitragProJahr.ClientArea.ResumeLayout(false);
            this.pnlBeitragProJahr.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragProJahr)).EndInit();
            this.pnlZusatzbeitrag.ClientArea.ResumeLayout(false);
            this.pnlZusatzbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neZusatzbeitragGesetzlicheKrankenversicherung)).EndInit();
            this.pnlAnspruchKrankentagegeld.ClientArea.ResumeLayout(false);
            this.pnlAnspruchKrankentagegeld.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpAbzug)).EndInit();
            this.grpAbzug.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarif)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Sets the person first, then fills, so that fillGUI reads the right person's data.
        /// </summary>
        public void setData(Common_Base_Calc.Types.Enums.VIPA vipa1)
        {
            vipa = vipa1;
            fillGUI();
        }

        public override void fillGUI()
        {
            // A nested call made while the controls are being written returns here at once, so a
            // radio-button change made by fillGUI does not start a second fill.
            if (updating)
            {
                return;
            }
            updating = true;

            // Built from the current Kunde state on every fill, so the base-tariff value below
            // reflects the latest edits.
            IInputSozialversicherung eingabe = new InputSozialversicherung(Kunde, vipa);
            SozialversicherungService service = new SozialversicherungService(eingabe);

            // Rounds to two decimals with midpoints away from zero (12.345 shows as 12.35). The
            // yearly field multiplies the unrounded monthly value by 12 before rounding, so a
            // monthly 100.004 shows 100.00 while the year shows 1200.05.
            neBeitragProMonat.Value = Math.Round(SozialversicherungsUtil.getBeitragKPV(Kunde, vipa), 2, MidpointRounding.AwayFromZero);
            neBeitragProJahr.Value = Math.Round(SozialversicherungsUtil.getBeitragKPV(Kunde, vipa) * 12, 2, MidpointRounding.AwayFromZero);
            neZusatzbeitragGesetzlicheKrankenversicherung.Value = Kunde.getPerson(vipa).getSozialversicherungsdaten().getZusatzBeitragGKV();

            // Both buttons of the pair are set explicitly, so the pair always shows one answer
            // that matches the model.
            rdbAnspruchKrankentageGeldJA.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
            rdbAnspruchKrankentageGeldNein.Checked = !Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnpruchKrankentagegeld();

            // With a Krankengeld claim, the deductible share comes from the core parameters for
            // the year of the application's calculation date. Without a claim, it is the constant
            // 1.
            if (Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnpruchKrankentagegeld())
            {
                //Wert bei Anspruch auf Krankentagegeld
                naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Value = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getAnteilGKVBasistarif();
            }
            else
            {
                //Wert ohne Anspruch auf Krankentagegeld
                naAbzugsfaehigerAnteilGesetzlicheKrankenversicherung.Value = 1;
            }
            // The yearly base-tariff amount is the monthly amount without subsidy multiplied by
            // 12, and it is not rounded here.
            naBeitragKrankenPflegeVersicherungBasistarif.Value = service.getOutputBasisKV().getBasistarifOhneZuschuss() * 12;

            rdbAnspruchGRVJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            rdbAnspruchGRVNein.Checked = !Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();

            rdbVorversicherungJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            rdbVorversicherungNein.Checked = !Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            updating = false;
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // The configured help path is joined to the file name by plain string concatenation,
            // so the path has to end with a directory separator.
            ExternProzessStarter.openFile(ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "KV-PV_Im-Ruhestand.pdf");
        }

        /// <summary>
        /// Same pattern as the Krankengeld pair: this one handler stores both answers, because
        /// choosing "nein" unchecks "ja".
        /// </summary>
        private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(rdbAnspruchGRVJa.Checked);
            fillGUI();
        }

        /// <summary>
        /// Stores whether the pre-insurance period (9/10 rule) is met, using the same one-handler
        /// pattern, then refreshes.
        /// </summary>
        private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(rdbVorversicherungJa.Checked);
            fillGUI();
        }
    }
}
