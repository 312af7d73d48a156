/*
 * Shows a fixed-size dialog that breaks a monthly statutory pension figure into five rows. The
 * constructor lets InitializeComponent create the controls and their template texts, writes the
 * title from the requested start age, then calls fillGUI once. fillGUI takes every figure from the
 * IOutputGRV result; only the regular retirement age comes from the static Kunde base data for the
 * given vipa. Each amount is divided by 12 to match the per-month labels. The two difference
 * amounts are shown without sign, so the label texts that ModulGRV.getTextAnpassungZugangsfaktor
 * builds carry their direction.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using Common_Base;
using Common_Base_Calc;
using Common_Core;
using Common_Core.Module;
using Common_UI.ApplicationImplementation;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using ZaldeNor.GRV;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Read-only breakdown that goes from the regular retirement pension, through the
    /// contribution-year difference and the start-age deduction or bonus, to the resulting monthly
    /// pension, each row shown as label and amount.
    /// </summary>
    public class DetailGRV : UIDetailmasken
    {
        /// <summary>
        /// Each lbl field pairs with the na field of the same suffix on the same row; the rows sit
        /// at y = 50, 76, 108, 134 and 166.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblGesetzlicheRegelaltersrente;
        /// <summary>
        /// Top row amount: the regular pension divided by 12, so an input of 18000 shows 1500.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naGesetzlicheRegelaltersrente;
        /// <summary>
        /// Third row, at y = 108: its template "{1}" slot receives the variant-1 text for the
        /// access-factor adjustment, and "{0}" receives the start age.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze;
        /// <summary>
        /// Second row, at y = 76: the designer text is just "{0}", so the whole label is the
        /// variant-2 text returned for the access-factor adjustment.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze;
        /// <summary>
        /// One-pixel rule at y = 102 that separates the first two rows from the subtotal below it.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel panel1;
        /// <summary>
        /// Fourth row, at y = 134: the only template with four slots, filled with two adjustment
        /// texts, the factor as a percentage without sign, and the total contribution years.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze;
        /// <summary>
        /// Last row, at y = 166: its template takes only the start age.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze;
        /// <summary>
        /// One-pixel rule at y = 160, drawn just above the final result row.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel panel2;
        /// <summary>
        /// Holds the absolute value divided by 12, so both -1200 and 1200 show as 100.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze;
        /// <summary>
        /// Final monthly result; unlike the two difference fields, its sign is kept.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze;
        /// <summary>
        /// Absolute value divided by 12, matching the field at y = 76; a delta of -2400 shows as
        /// 200.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze;
        /// <summary>
        /// Subtotal at y = 108, shown with its sign.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze;
        /// <summary>
        /// The info buttons sit at x = 337, between the label column ending at 331 and the amount
        /// column starting at 365.
        /// </summary>
        private Common_UI.ButtonControls.InfoButton infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre;
        /// <summary>
        /// Second info button, on the row at y = 134; its Click handler is wired in
        /// InitializeComponent.
        /// </summary>
        private Common_UI.ButtonControls.InfoButton InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor;

        /// <summary>
        /// The age argument only fills the title; every figure comes from outputGrv, and the
        /// regular retirement age in the first row comes from the customer's base data for vipa.
        /// </summary>
        public DetailGRV(VIPA? vipa, IOutputGRV outputGrv, int alterGewuenschterRenteneintrittGRV)
        {
            // Besides creating the controls, this sets placeholder texts for lblTitel that the
            // next statement replaces.
            InitializeComponent();

            //Titel füllen
            lblTitel.Text = String.Format("Rente p.M. mit {0} Jahren", alterGewuenschterRenteneintrittGRV);

            // Must follow InitializeComponent, because fillGUI reads the designer label texts as
            // format strings.
            fillGUI(vipa, outputGrv);
        }

        /// <summary>
        /// Label texts set in InitializeComponent act as format templates and are overwritten here,
        /// so this may run only once per instance; a second call would find no placeholders left.
        /// Placeholder counts must match the designer texts, e.g. "{0} {1} von {2} ({3}
        /// Beitragsjahre)" needs four arguments.
        /// </summary>
        private void fillGUI(VIPA? vipa, IOutputGRV outputGrv)
        {
            //lblGesetzlicheRegelaltersrente
            lblGesetzlicheRegelaltersrente.Text = String.Format(lblGesetzlicheRegelaltersrente.Text, 
                Kunde.getGrunddatenOutputs().getLebensOutput(vipa).getNormalesRentenbeginnAlter());

            //lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze
            lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Text = String.Format(
                lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Text, 
                Common_Core.Module.ModulGRV.getTextAnpassungZugangsfaktor(outputGrv.getAnpassungZugangsfaktor(), 2));

            //lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze
            lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Text = String.Format(
                lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Text,
                outputGrv.getAlterRenteneintrittGRV(),
                Common_Core.Module.ModulGRV.getTextAnpassungZugangsfaktor(outputGrv.getAnpassungZugangsfaktor(), 1));

            //lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze
            lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Text = String.Format(
                lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Text,
                Common_Core.Module.ModulGRV.getTextAnpassungZugangsfaktor(outputGrv.getAnpassungZugangsfaktor(), 3),
                Common_Core.Module.ModulGRV.getTextAnpassungZugangsfaktor(outputGrv.getAnpassungZugangsfaktor(), 1),
                Math.Abs(outputGrv.getAnpassungZugangsfaktor()).ToString("P2"),
                outputGrv.getGesamteBeitragsjahre());

            //lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze
            lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Text = String.Format(
                lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Text,
                outputGrv.getAlterRenteneintrittGRV());

            //naGesetzlicheRegelaltersrente
            naGesetzlicheRegelaltersrente.Value = outputGrv.getGesetzlicheRegelaltersrente() / 12;

            //naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze
            naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Value = Math.Abs(outputGrv.getDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze()) / 12;

            //naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze
            naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Value = outputGrv.getRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze() / 12;

            //naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze
            naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Value = Math.Abs(outputGrv.getDeltaRenteWegenRentenabschlagZurRegelaltersgrenze()) / 12;

            //naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze
            naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Value = outputGrv.getRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze() / 12;
        }

        /// <summary>
        /// Close is the only way out of the dialog, because the cancel button is hidden in
        /// InitializeComponent.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Nothing is written back to outputGrv or the customer data, so closing only dismisses
            // the view.
            Close();
        }

        /// <summary>
        /// The first argument is the key of the info text; the two captions are the same on
        /// purpose.
        /// </summary>
        private void infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre_Click(object sender, EventArgs e)
        {
            // openInfoBox gets the key as a literal string, so renaming the button or its handler
            // does not change which text opens.
            openInfoBox("InfoGRVDeltaRentenhoeheWegenBeitragsjahre", "Anpassung Rentenhöhe wegen abweichender Beitragsjahre", "Anpassung Rentenhöhe wegen abweichender Beitragsjahre");
        }

        /// <summary>
        /// Wired to the button on the row at y = 134, next to the start-age deduction or bonus
        /// amount.
        /// </summary>
        private void InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor_Click(object sender, EventArgs e)
        {            
            // Unlike the other handler, this key string is the same as the button's Name.
            openInfoBox("InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor", "Anpassung Rentenhöhe wegen Rentenabschlag/-zuschlag", "Anpassung Rentenhöhe wegen Rentenabschlag/-zuschlag");
        }

        /// <summary>
        /// The amount fields are read-only and have no tab stop, so keyboard focus only reaches the
        /// buttons.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.lblGesetzlicheRegelaltersrente = new Infragistics.Win.Misc.UltraLabel();
            this.naGesetzlicheRegelaltersrente = new Common_UI.Components.Input.CurrencyInput();
            this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze = new Infragistics.Win.Misc.UltraLabel();
            this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze = new Infragistics.Win.Misc.UltraLabel();
            this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze = new Common_UI.Components.Input.CurrencyInput();
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze = new Common_UI.Components.Input.CurrencyInput();
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze = new Common_UI.Components.Input.CurrencyInput();
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze = new Common_UI.Components.Input.CurrencyInput();
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre = new Common_UI.ButtonControls.InfoButton();
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor = new Common_UI.ButtonControls.InfoButton();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheRegelaltersrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(487, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(294, 13);
            this.lblTitel.Text = "Rente p.M. mit <varAlterRenteneintrittGRV_{VI/PA}> Jahren ";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(395, 203);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(194, 201);
            this.btnOk.Size = new System.Drawing.Size(111, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblGesetzlicheRegelaltersrente
            // 
            this.lblGesetzlicheRegelaltersrente.Location = new System.Drawing.Point(12, 50);
            this.lblGesetzlicheRegelaltersrente.Name = "lblGesetzlicheRegelaltersrente";
            this.lblGesetzlicheRegelaltersrente.Size = new System.Drawing.Size(319, 22);
            this.lblGesetzlicheRegelaltersrente.TabIndex = 32;
            this.lblGesetzlicheRegelaltersrente.Text = "Regelaltersrente p.M. mit {0} Jahren";
            // 
            // naGesetzlicheRegelaltersrente
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesetzlicheRegelaltersrente.Appearance = appearance1;
            this.naGesetzlicheRegelaltersrente.AutoSize = false;
            this.naGesetzlicheRegelaltersrente.Location = new System.Drawing.Point(365, 50);
            this.naGesetzlicheRegelaltersrente.Name = "naGesetzlicheRegelaltersrente";
            this.naGesetzlicheRegelaltersrente.PromptChar = ' ';
            this.naGesetzlicheRegelaltersrente.ReadOnly = true;
            this.naGesetzlicheRegelaltersrente.Size = new System.Drawing.Size(104, 22);
            this.naGesetzlicheRegelaltersrente.TabIndex = 33;
            this.naGesetzlicheRegelaltersrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesetzlicheRegelaltersrente.TabStop = false;
            // 
            // lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze
            // 
            this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Location = new System.Drawing.Point(12, 108);
            this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Name = "lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze";
            this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Size = new System.Drawing.Size(319, 22);
            this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.TabIndex = 34;
            this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Text = "= Rente p.M. mit {0} Jahren vor {1}";
            // 
            // lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze
            // 
            this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Location = new System.Drawing.Point(12, 76);
            this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Name = "lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze";
            this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Size = new System.Drawing.Size(319, 22);
            this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.TabIndex = 35;
            this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Text = "{0}";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(12, 102);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(455, 1);
            this.panel1.TabIndex = 36;
            // 
            // lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze
            // 
            this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Location = new System.Drawing.Point(12, 134);
            this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Name = "lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze";
            this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Size = new System.Drawing.Size(319, 22);
            this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.TabIndex = 37;
            this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Text = "{0} {1} von {2} ({3} Beitragsjahre)";
            // 
            // lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze
            // 
            this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Location = new System.Drawing.Point(12, 166);
            this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Name = "lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze";
            this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Size = new System.Drawing.Size(319, 22);
            this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.TabIndex = 38;
            this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Text = "= Rente p.M. mit {0} Jahren ";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(12, 160);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(455, 1);
            this.panel2.TabIndex = 39;
            // 
            // naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Appearance = appearance2;
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.AutoSize = false;
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Location = new System.Drawing.Point(365, 76);
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Name = "naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze";
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.PromptChar = ' ';
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.ReadOnly = true;
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.Size = new System.Drawing.Size(104, 22);
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.TabIndex = 40;
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze.TabStop = false;
            // 
            // naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Appearance = appearance3;
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.AutoSize = false;
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Location = new System.Drawing.Point(365, 166);
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Name = "naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze";
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.PromptChar = ' ';
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.ReadOnly = true;
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.Size = new System.Drawing.Size(104, 22);
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.TabIndex = 41;
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze.TabStop = false;
            // 
            // naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Appearance = appearance4;
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.AutoSize = false;
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Location = new System.Drawing.Point(365, 134);
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Name = "naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze";
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.PromptChar = ' ';
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.ReadOnly = true;
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.Size = new System.Drawing.Size(104, 22);
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.TabIndex = 42;
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze.TabStop = false;
            // 
            // naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Appearance = appearance5;
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.AutoSize = false;
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Location = new System.Drawing.Point(365, 108);
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Name = "naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze";
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.PromptChar = ' ';
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.ReadOnly = true;
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.Size = new System.Drawing.Size(104, 22);
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.TabIndex = 43;
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze.TabStop = false;
            // 
            // infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre
            // 
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.BackColor = System.Drawing.Color.Red;
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.ForeColor = System.Drawing.Color.Red;
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.Location = new System.Drawing.Point(337, 76);
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.Name = "infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre";
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.Size = new System.Drawing.Size(22, 22);
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.TabIndex = 44;
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.TabStop = false;
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.Tag = "infoButton";
            this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre.Click += new System.EventHandler(this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre_Click);
            // 
            // InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor
            // 
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.BackColor = System.Drawing.Color.Red;
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.ForeColor = System.Drawing.Color.Red;
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.Location = new System.Drawing.Point(337, 134);
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.Name = "InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor";
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.Size = new System.Drawing.Size(22, 22);
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.TabIndex = 45;
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.TabStop = false;
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.Tag = "infoButton";
            this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor.Click += new System.EventHandler(this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor_Click);
            // 
            // DetailGRV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(487, 232);
            this.Controls.Add(this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor);
            this.Controls.Add(this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre);
            this.Controls.Add(this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze);
            this.Controls.Add(this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze);
            this.Controls.Add(this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze);
            this.Controls.Add(this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze);
            this.Controls.Add(this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze);
            this.Controls.Add(this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze);
            this.Controls.Add(this.lblGesetzlicheRegelaltersrente);
            this.Controls.Add(this.naGesetzlicheRegelaltersrente);
            this.Name = "DetailGRV";
            this.Text = "Gesetzliche Rente";
            this.Titel = "Rente p.M. mit <varAlterRenteneintrittGRV_{VI/PA}> Jahren ";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.naGesetzlicheRegelaltersrente, 0);
            this.Controls.SetChildIndex(this.lblGesetzlicheRegelaltersrente, 0);
            this.Controls.SetChildIndex(this.lblRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.lblSummeDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.lblDeltaRenteWegenRentenabschlagZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.lblRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.panel2, 0);
            this.Controls.SetChildIndex(this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze, 0);
            this.Controls.SetChildIndex(this.infoInfoGRVDeltaRentenhoeheWegenBeitragsjahre, 0);
            this.Controls.SetChildIndex(this.InfoGRVDeltaRentenhoeheAnpassungZugangsfaktor, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheRegelaltersrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naDeltaRenteWegenRentenabschlagZurRegelaltersgrenze)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
