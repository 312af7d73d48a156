/*
 * A read-only Windows Forms dialog that compares a person's original scenario situation with a
 * selected situation, showing the annual Vorsorgeaufwendungen, their change, and the change in
 * Steuervorteil. The constructor reads output services from the customer's KVNR scenario, puts the
 * situation names into the label texts, and writes the service values into read-only fields.
 * Monthly figures are the annual service values divided by 12. Two detail buttons each open a
 * modal VorsorgeaufwendungenScreenNeu on one service's input data, and the OK button closes the
 * form.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Common_UI.Components.Input;
using Tool_Core.KVNR.Service.Output;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.Vorsorgeaufwendungen;

namespace Tool_UI.KVNR.ApplicationFrames.Empfehlung
{
    /// <summary>
    /// Inherits pnlHeader, lblTitel, btnOk, btnAbbrechen, Kunde and Titel from UIDetailmasken; none
    /// of them is declared in this class.
    /// </summary>
    public class VeraenderungSteuervorteil : UIDetailmasken
    {
        /// <summary>
        /// vipa picks whose scenario data is shown, and indexSituation picks the compared entry in
        /// that person's output service list. grenzsteuersatz is displayed as passed in and is not
        /// used in any calculation here.
        /// </summary>
        public VeraenderungSteuervorteil(VIPA vipa, int indexSituation, decimal grenzsteuersatz)
        {
            InitializeComponent();
            // Without an application context the form keeps only its layout: labels still contain
            // the literal "{0}", and both service fields stay null.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            Tool_Core.KVNR.Model.SzenarioDaten.PersonenDatenKVNR pdSituation = ((Tool_Core.KVNR.Model.SzenarioDaten.KVNRSzenario)this.Kunde.getSzenario()).getPersonendatenKVNR(vipa);
            Tool_Core.KVNR.Model.SzenarioDaten.PersonenDatenKVNR pdVersicherter = ((Tool_Core.KVNR.Model.SzenarioDaten.KVNRSzenario)this.Kunde.getSzenario()).getPersonendatenKVNR(VIPA.VERSICHERT);

            int indexVersicherter = 0;
            // For the partner, the baseline comes from the insured person's list, at the index
            // derived from that person's selected situation. Every other vipa value uses index 0.
            if (vipa == VIPA.PARTNER)
            {
                indexVersicherter = Tool_Core.KVNR.Service.KVNRService.getIndexVI(pdVersicherter.getAuswahlSituation());
            }

            // This baseline feeds the upper "original" field and the upper detail button. It
            // always comes from the insured person's data, even when vipa is PARTNER.
            outputKvnrServiceUrsprung0 = pdVersicherter.getOutputKVNRServices()[indexVersicherter];

            // Index 0 of the displayed person's own list; it feeds only the lower baseline field.
            // For a partner, the upper and lower original figures can therefore come from
            // different services.
            IOutputKVNRService outputKvnrServiceUrsprung1 = pdSituation.getOutputKVNRServices()[0];
            // indexSituation must be a valid index into this list, or the lookup throws before any
            // field is filled.
            this.outputKvnrService = pdSituation.getOutputKVNRServices()[indexSituation];

            // Index 0 labels the original situation and indexSituation labels the compared one;
            // each string replaces the "{0}" set in InitializeComponent.
            string strUrsprung = pdSituation.GenerateLabelString(0, false);
            string strNeu = pdSituation.GenerateLabelString(indexSituation, false);

            this.gbVeraendungSteuervorteil.Text = string.Format("Berechnung der Veränderung des Steuervorteils - {0}", strNeu);
            this.lblVAUrspruenglicheSituation.Text = string.Format("Vorsorgeaufwendungen p.a. - {0}", strUrsprung);
            this.lblVAAktuelleSituation.Text = string.Format("Vorsorgeaufwendungen p.a. - {0}", strNeu);
            this.lblVeraenderungVA.Text = string.Format("Veränderung Vorsorgeaufwendungen p.a. - {0}", strNeu);
            // By layout position, lblVeraenderungSteuervorteilproMonat sits beside the annual
            // field naVeraenderungSteuervorteilproJahr, so it gets the p.a. text, and
            // lblVeraenderungSteuervorteilproJahr1 gets the p.M. text.
            this.lblVeraenderungSteuervorteilproMonat.Text = string.Format("Veränderung Steuervorteil p.a. - {0}", strNeu);
            this.lblVeraenderungSteuervorteilproJahr1.Text = string.Format("Veränderung Steuervorteil p.M. - {0}", strNeu);
            this.lblSteuervorteilAusgangssituation.Text = string.Format("Steuervorteil Ausgangssituation p.M. - {0}", strUrsprung);
            this.lblVeraenderungSteuervorteilproJahr2.Text = string.Format("Veränderung Steuervorteil p.M. - {0}", strNeu);
            this.lblGesamtsteuervorteil.Text = string.Format("Gesamtsteuervorteil p.M. - {0}", strNeu);

            //oben
            this.naVorsorgeaufwendungenUrspruenglicheSituation.Value = this.outputKvnrServiceUrsprung0.getVorsorgeaufwendungen();
            this.naVorsorgeaufwendungenAktuelleSituation.Value = this.outputKvnrService.getVorsorgeaufwendungen();
            this.naVeraenderungVorsorgeaufwendungen.Value = this.outputKvnrService.getDifferenzVorsorgeaufwendungen();
            this.naGrenzsteuersatz.Value = grenzsteuersatz;
            // Monthly value is the annual one divided by 12; for example, an annual Steuervorteil
            // of 1200 shows as 100.00.
            this.naVeraenderungSteuervorteilproMonat.Value = this.outputKvnrService.getSteuervorteil() / 12;
            this.naVeraenderungSteuervorteilproJahr.Value = this.outputKvnrService.getSteuervorteil();

            //Unten
            this.naSteuervorteilAusgangssituation.Value = outputKvnrServiceUrsprung1.getSteuervorteil() / 12;
            this.naVeraenderungSteuervorteil.Value = this.outputKvnrService.getSteuervorteil() / 12;
            this.naGesamtsteuervorteil.Value = this.outputKvnrService.getGesamtSteuervorteil() / 12;
        }

        /// <summary>
        /// Kept as fields because the detail-button handlers need the same services after
        /// construction.
        /// </summary>
        private readonly IOutputKVNRService outputKvnrServiceUrsprung0;
        private readonly IOutputKVNRService outputKvnrService;

        private void detailVAUrspruenglicheSituation_Click(object sender, EventArgs e)
        {
            // Opens a modal dialog on the baseline service's input data; this call blocks until
            // that dialog closes.
            VorsorgeaufwendungenScreenNeu vo = new VorsorgeaufwendungenScreenNeu(this.outputKvnrServiceUrsprung0.getInputVorsorgeaufwendungen(), false, false, null);
            vo.ShowDialog();
        }

        private void detailVAAktuelleSituation_Click(object sender, EventArgs e)
        {
            // Same as the baseline button, but for the compared situation's service.
            VorsorgeaufwendungenScreenNeu vo = new VorsorgeaufwendungenScreenNeu(this.outputKvnrService.getInputVorsorgeaufwendungen(), false, false, null);
            vo.ShowDialog();
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // The only visible way out, because btnAbbrechen is hidden and btnOk is relabeled
            // "Schließen".
            this.Close();            
        }


        #region Designer generated Code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Releases components created by the designer before the base form releases its own.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region "Windows Form Designer generated code "

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;



        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.
        //Do not modify it using the code editor.
        private Infragistics.Win.Misc.UltraGroupBox gbVeraendungSteuervorteil;
        private CurrencyInput naVeraenderungSteuervorteilproMonat;
        private Infragistics.Win.Misc.UltraLabel lblVeraenderungSteuervorteilproJahr1;
        private CurrencyInput naVeraenderungSteuervorteilproJahr;
        private Infragistics.Win.Misc.UltraLabel lblVeraenderungSteuervorteilproMonat;
        /// <summary>
        /// Percentage field with a MaxValue of 100 and a mask that appends a percent sign, unlike
        /// the currency fields.
        /// </summary>
        private PercentageInput naGrenzsteuersatz;
        private Infragistics.Win.Misc.UltraLabel label3;
        private CurrencyInput naVeraenderungVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel lblVeraenderungVA;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private CurrencyInput naVorsorgeaufwendungenAktuelleSituation;
        private Infragistics.Win.Misc.UltraLabel lblVAAktuelleSituation;
        private CurrencyInput naVorsorgeaufwendungenUrspruenglicheSituation;
        private Infragistics.Win.Misc.UltraLabel lblVAUrspruenglicheSituation;
        private Infragistics.Win.Misc.UltraGroupBox gbNeuerGesamtsteuervorteil;
        private CurrencyInput naGesamtsteuervorteil;
        private Infragistics.Win.Misc.UltraLabel lblGesamtsteuervorteil;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private CurrencyInput naVeraenderungSteuervorteil;
        private Infragistics.Win.Misc.UltraLabel lblVeraenderungSteuervorteilproJahr2;
        private CurrencyInput naSteuervorteilAusgangssituation;
        private Infragistics.Win.Misc.UltraLabel lblSteuervorteilAusgangssituation;
        private Common_UI.ButtonControls.DetailButton detailVAAktuelleSituation;
        private Common_UI.ButtonControls.DetailButton detailVAUrspruenglicheSituation;

        /// <summary>
        /// Builds two group boxes: the upper one holds the expenses and the advantage change, the
        /// lower one the new total. Every value field is a read-only, non-tabbable input with a
        /// "{currency:-9.2}" mask, except the percentage field.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.gbVeraendungSteuervorteil = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailVAAktuelleSituation = new Common_UI.ButtonControls.DetailButton();
            this.detailVAUrspruenglicheSituation = new Common_UI.ButtonControls.DetailButton();
            this.naVeraenderungSteuervorteilproMonat = new Common_UI.Components.Input.CurrencyInput();
            this.lblVeraenderungSteuervorteilproJahr1 = new Infragistics.Win.Misc.UltraLabel();
            this.naVeraenderungSteuervorteilproJahr = new Common_UI.Components.Input.CurrencyInput();
            this.lblVeraenderungSteuervorteilproMonat = new Infragistics.Win.Misc.UltraLabel();
            this.naGrenzsteuersatz = new Common_UI.Components.Input.PercentageInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.naVeraenderungVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.lblVeraenderungVA = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naVorsorgeaufwendungenAktuelleSituation = new Common_UI.Components.Input.CurrencyInput();
            this.lblVAAktuelleSituation = new Infragistics.Win.Misc.UltraLabel();
            this.naVorsorgeaufwendungenUrspruenglicheSituation = new Common_UI.Components.Input.CurrencyInput();
            this.lblVAUrspruenglicheSituation = new Infragistics.Win.Misc.UltraLabel();
            this.gbNeuerGesamtsteuervorteil = new Infragistics.Win.Misc.UltraGroupBox();
            this.naGesamtsteuervorteil = new Common_UI.Components.Input.CurrencyInput();
            this.lblGesamtsteuervorteil = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.naVeraenderungSteuervorteil = new Common_UI.Components.Input.CurrencyInput();
            this.lblVeraenderungSteuervorteilproJahr2 = new Infragistics.Win.Misc.UltraLabel();
            this.naSteuervorteilAusgangssituation = new Common_UI.Components.Input.CurrencyInput();
            this.lblSteuervorteilAusgangssituation = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.gbVeraendungSteuervorteil.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungSteuervorteilproMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungSteuervorteilproJahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGrenzsteuersatz)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungVorsorgeaufwendungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAktuelleSituation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenUrspruenglicheSituation)).BeginInit();
            this.gbNeuerGesamtsteuervorteil.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtsteuervorteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungSteuervorteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuervorteilAusgangssituation)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(493, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(155, 13);
            this.lblTitel.Text = "Veränderung des Steuervorteils";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(396, 343);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(194, 342);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gbVeraendungSteuervorteil
            // 
            this.gbVeraendungSteuervorteil.Controls.Add(this.detailVAAktuelleSituation);
            this.gbVeraendungSteuervorteil.Controls.Add(this.detailVAUrspruenglicheSituation);
            this.gbVeraendungSteuervorteil.Controls.Add(this.naVeraenderungSteuervorteilproMonat);
            this.gbVeraendungSteuervorteil.Controls.Add(this.lblVeraenderungSteuervorteilproJahr1);
            this.gbVeraendungSteuervorteil.Controls.Add(this.naVeraenderungSteuervorteilproJahr);
            this.gbVeraendungSteuervorteil.Controls.Add(this.lblVeraenderungSteuervorteilproMonat);
            this.gbVeraendungSteuervorteil.Controls.Add(this.naGrenzsteuersatz);
            this.gbVeraendungSteuervorteil.Controls.Add(this.label3);
            this.gbVeraendungSteuervorteil.Controls.Add(this.naVeraenderungVorsorgeaufwendungen);
            this.gbVeraendungSteuervorteil.Controls.Add(this.lblVeraenderungVA);
            this.gbVeraendungSteuervorteil.Controls.Add(this.panel1);
            this.gbVeraendungSteuervorteil.Controls.Add(this.naVorsorgeaufwendungenAktuelleSituation);
            this.gbVeraendungSteuervorteil.Controls.Add(this.lblVAAktuelleSituation);
            this.gbVeraendungSteuervorteil.Controls.Add(this.naVorsorgeaufwendungenUrspruenglicheSituation);
            this.gbVeraendungSteuervorteil.Controls.Add(this.lblVAUrspruenglicheSituation);
            this.gbVeraendungSteuervorteil.Location = new System.Drawing.Point(12, 38);
            this.gbVeraendungSteuervorteil.Name = "gbVeraendungSteuervorteil";
            this.gbVeraendungSteuervorteil.Size = new System.Drawing.Size(470, 187);
            this.gbVeraendungSteuervorteil.TabIndex = 36;
            this.gbVeraendungSteuervorteil.TabStop = false;
            this.gbVeraendungSteuervorteil.Text = "Berechnung der Veränderung des Steuervorteils - {0}";
            // 
            // detailVAAktuelleSituation
            // 
            this.detailVAAktuelleSituation.BackColor = System.Drawing.Color.Green;
            this.detailVAAktuelleSituation.ForeColor = System.Drawing.Color.Green;
            this.detailVAAktuelleSituation.Location = new System.Drawing.Point(340, 45);
            this.detailVAAktuelleSituation.Name = "detailVAAktuelleSituation";
            this.detailVAAktuelleSituation.Size = new System.Drawing.Size(22, 22);
            this.detailVAAktuelleSituation.TabIndex = 316;
            this.detailVAAktuelleSituation.TabStop = false;
            this.detailVAAktuelleSituation.Tag = "detailButton";
            this.detailVAAktuelleSituation.Click += new System.EventHandler(this.detailVAAktuelleSituation_Click);
            // 
            // detailVAUrspruenglicheSituation
            // 
            this.detailVAUrspruenglicheSituation.BackColor = System.Drawing.Color.Green;
            this.detailVAUrspruenglicheSituation.ForeColor = System.Drawing.Color.Green;
            this.detailVAUrspruenglicheSituation.Location = new System.Drawing.Point(340, 19);
            this.detailVAUrspruenglicheSituation.Name = "detailVAUrspruenglicheSituation";
            this.detailVAUrspruenglicheSituation.Size = new System.Drawing.Size(22, 22);
            this.detailVAUrspruenglicheSituation.TabIndex = 315;
            this.detailVAUrspruenglicheSituation.TabStop = false;
            this.detailVAUrspruenglicheSituation.Tag = "detailButton";
            this.detailVAUrspruenglicheSituation.Click += new System.EventHandler(this.detailVAUrspruenglicheSituation_Click);
            // 
            // naVeraenderungSteuervorteilproMonat
            // 
            this.naVeraenderungSteuervorteilproMonat.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVeraenderungSteuervorteilproMonat.Appearance = appearance4;
            this.naVeraenderungSteuervorteilproMonat.AutoSize = false;
            this.naVeraenderungSteuervorteilproMonat.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVeraenderungSteuervorteilproMonat.Location = new System.Drawing.Point(368, 156);
            this.naVeraenderungSteuervorteilproMonat.MaskInput = "{currency:-9.2}";
            this.naVeraenderungSteuervorteilproMonat.Name = "naVeraenderungSteuervorteilproMonat";
            this.naVeraenderungSteuervorteilproMonat.PromptChar = ' ';
            this.naVeraenderungSteuervorteilproMonat.ReadOnly = true;
            this.naVeraenderungSteuervorteilproMonat.Size = new System.Drawing.Size(96, 22);
            this.naVeraenderungSteuervorteilproMonat.TabIndex = 313;
            this.naVeraenderungSteuervorteilproMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVeraenderungSteuervorteilproMonat.TabStop = false;
            // 
            // lblVeraenderungSteuervorteilproJahr1
            // 
            this.lblVeraenderungSteuervorteilproJahr1.Location = new System.Drawing.Point(9, 154);
            this.lblVeraenderungSteuervorteilproJahr1.Name = "lblVeraenderungSteuervorteilproJahr1";
            this.lblVeraenderungSteuervorteilproJahr1.Size = new System.Drawing.Size(353, 22);
            this.lblVeraenderungSteuervorteilproJahr1.TabIndex = 312;
            this.lblVeraenderungSteuervorteilproJahr1.Text = "Veränderung Steuervorteil p.M. - {0}";
            // 
            // naVeraenderungSteuervorteilproJahr
            // 
            this.naVeraenderungSteuervorteilproJahr.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVeraenderungSteuervorteilproJahr.Appearance = appearance5;
            this.naVeraenderungSteuervorteilproJahr.AutoSize = false;
            this.naVeraenderungSteuervorteilproJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVeraenderungSteuervorteilproJahr.Location = new System.Drawing.Point(368, 130);
            this.naVeraenderungSteuervorteilproJahr.MaskInput = "{currency:-9.2}";
            this.naVeraenderungSteuervorteilproJahr.Name = "naVeraenderungSteuervorteilproJahr";
            this.naVeraenderungSteuervorteilproJahr.PromptChar = ' ';
            this.naVeraenderungSteuervorteilproJahr.ReadOnly = true;
            this.naVeraenderungSteuervorteilproJahr.Size = new System.Drawing.Size(96, 22);
            this.naVeraenderungSteuervorteilproJahr.TabIndex = 311;
            this.naVeraenderungSteuervorteilproJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVeraenderungSteuervorteilproJahr.TabStop = false;
            // 
            // lblVeraenderungSteuervorteilproMonat
            // 
            this.lblVeraenderungSteuervorteilproMonat.Location = new System.Drawing.Point(9, 128);
            this.lblVeraenderungSteuervorteilproMonat.Name = "lblVeraenderungSteuervorteilproMonat";
            this.lblVeraenderungSteuervorteilproMonat.Size = new System.Drawing.Size(353, 22);
            this.lblVeraenderungSteuervorteilproMonat.TabIndex = 310;
            this.lblVeraenderungSteuervorteilproMonat.Text = "Veränderung Steuervorteil p.a. - {0}";
            // 
            // naGrenzsteuersatz
            // 
            this.naGrenzsteuersatz.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGrenzsteuersatz.Appearance = appearance6;
            this.naGrenzsteuersatz.AutoSize = false;
            this.naGrenzsteuersatz.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGrenzsteuersatz.DataFilter = percentageDataFilter1;
            this.naGrenzsteuersatz.Location = new System.Drawing.Point(368, 104);
            this.naGrenzsteuersatz.Margin = new System.Windows.Forms.Padding(0);
            this.naGrenzsteuersatz.MaskInput = "nnn.nn\\%";
            this.naGrenzsteuersatz.MaxValue = 100;
            this.naGrenzsteuersatz.Name = "naGrenzsteuersatz";
            this.naGrenzsteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naGrenzsteuersatz.PromptChar = ' ';
            this.naGrenzsteuersatz.ReadOnly = true;
            this.naGrenzsteuersatz.Size = new System.Drawing.Size(96, 22);
            this.naGrenzsteuersatz.TabIndex = 305;
            this.naGrenzsteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGrenzsteuersatz.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(9, 102);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(353, 22);
            this.label3.TabIndex = 304;
            this.label3.Text = "persönlicher Grenzsteuersatz";
            // 
            // naVeraenderungVorsorgeaufwendungen
            // 
            this.naVeraenderungVorsorgeaufwendungen.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVeraenderungVorsorgeaufwendungen.Appearance = appearance7;
            this.naVeraenderungVorsorgeaufwendungen.AutoSize = false;
            this.naVeraenderungVorsorgeaufwendungen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVeraenderungVorsorgeaufwendungen.Location = new System.Drawing.Point(368, 78);
            this.naVeraenderungVorsorgeaufwendungen.MaskInput = "{currency:-9.2}";
            this.naVeraenderungVorsorgeaufwendungen.Name = "naVeraenderungVorsorgeaufwendungen";
            this.naVeraenderungVorsorgeaufwendungen.PromptChar = ' ';
            this.naVeraenderungVorsorgeaufwendungen.ReadOnly = true;
            this.naVeraenderungVorsorgeaufwendungen.Size = new System.Drawing.Size(96, 22);
            this.naVeraenderungVorsorgeaufwendungen.TabIndex = 303;
            this.naVeraenderungVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVeraenderungVorsorgeaufwendungen.TabStop = false;
            // 
            // lblVeraenderungVA
            // 
            this.lblVeraenderungVA.Location = new System.Drawing.Point(9, 76);
            this.lblVeraenderungVA.Name = "lblVeraenderungVA";
            this.lblVeraenderungVA.Size = new System.Drawing.Size(353, 22);
            this.lblVeraenderungVA.TabIndex = 302;
            this.lblVeraenderungVA.Text = "Veränderung Vorsorgeaufwendungen p.a. - {0}";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(12, 71);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(452, 1);
            this.panel1.TabIndex = 301;
            // 
            // naVorsorgeaufwendungenAktuelleSituation
            // 
            this.naVorsorgeaufwendungenAktuelleSituation.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungenAktuelleSituation.Appearance = appearance8;
            this.naVorsorgeaufwendungenAktuelleSituation.AutoSize = false;
            this.naVorsorgeaufwendungenAktuelleSituation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVorsorgeaufwendungenAktuelleSituation.Location = new System.Drawing.Point(368, 45);
            this.naVorsorgeaufwendungenAktuelleSituation.MaskInput = "{currency:-9.2}";
            this.naVorsorgeaufwendungenAktuelleSituation.Name = "naVorsorgeaufwendungenAktuelleSituation";
            this.naVorsorgeaufwendungenAktuelleSituation.PromptChar = ' ';
            this.naVorsorgeaufwendungenAktuelleSituation.ReadOnly = true;
            this.naVorsorgeaufwendungenAktuelleSituation.Size = new System.Drawing.Size(96, 22);
            this.naVorsorgeaufwendungenAktuelleSituation.TabIndex = 24;
            this.naVorsorgeaufwendungenAktuelleSituation.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenAktuelleSituation.TabStop = false;
            // 
            // lblVAAktuelleSituation
            // 
            this.lblVAAktuelleSituation.Location = new System.Drawing.Point(9, 43);
            this.lblVAAktuelleSituation.Name = "lblVAAktuelleSituation";
            this.lblVAAktuelleSituation.Size = new System.Drawing.Size(353, 22);
            this.lblVAAktuelleSituation.TabIndex = 23;
            this.lblVAAktuelleSituation.Text = "Vorsorgeaufwendungen p.a. - {0}";
            // 
            // naVorsorgeaufwendungenUrspruenglicheSituation
            // 
            this.naVorsorgeaufwendungenUrspruenglicheSituation.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungenUrspruenglicheSituation.Appearance = appearance9;
            this.naVorsorgeaufwendungenUrspruenglicheSituation.AutoSize = false;
            this.naVorsorgeaufwendungenUrspruenglicheSituation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVorsorgeaufwendungenUrspruenglicheSituation.Location = new System.Drawing.Point(368, 19);
            this.naVorsorgeaufwendungenUrspruenglicheSituation.MaskInput = "{currency:-9.2}";
            this.naVorsorgeaufwendungenUrspruenglicheSituation.Name = "naVorsorgeaufwendungenUrspruenglicheSituation";
            this.naVorsorgeaufwendungenUrspruenglicheSituation.PromptChar = ' ';
            this.naVorsorgeaufwendungenUrspruenglicheSituation.ReadOnly = true;
            this.naVorsorgeaufwendungenUrspruenglicheSituation.Size = new System.Drawing.Size(96, 22);
            this.naVorsorgeaufwendungenUrspruenglicheSituation.TabIndex = 22;
            this.naVorsorgeaufwendungenUrspruenglicheSituation.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenUrspruenglicheSituation.TabStop = false;
            // 
            // lblVAUrspruenglicheSituation
            // 
            this.lblVAUrspruenglicheSituation.Location = new System.Drawing.Point(9, 17);
            this.lblVAUrspruenglicheSituation.Name = "lblVAUrspruenglicheSituation";
            this.lblVAUrspruenglicheSituation.Size = new System.Drawing.Size(353, 22);
            this.lblVAUrspruenglicheSituation.TabIndex = 21;
            this.lblVAUrspruenglicheSituation.Text = "Vorsorgeaufwendungen p.a. - {0}";
            // 
            // gbNeuerGesamtsteuervorteil
            // 
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.naGesamtsteuervorteil);
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.lblGesamtsteuervorteil);
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.panel2);
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.naVeraenderungSteuervorteil);
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.lblVeraenderungSteuervorteilproJahr2);
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.naSteuervorteilAusgangssituation);
            this.gbNeuerGesamtsteuervorteil.Controls.Add(this.lblSteuervorteilAusgangssituation);
            this.gbNeuerGesamtsteuervorteil.Location = new System.Drawing.Point(12, 231);
            this.gbNeuerGesamtsteuervorteil.Name = "gbNeuerGesamtsteuervorteil";
            this.gbNeuerGesamtsteuervorteil.Size = new System.Drawing.Size(470, 104);
            this.gbNeuerGesamtsteuervorteil.TabIndex = 314;
            this.gbNeuerGesamtsteuervorteil.TabStop = false;
            this.gbNeuerGesamtsteuervorteil.Text = "Berechnung des neuen Gesamtsteuervorteils";
            // 
            // naGesamtsteuervorteil
            // 
            this.naGesamtsteuervorteil.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtsteuervorteil.Appearance = appearance10;
            this.naGesamtsteuervorteil.AutoSize = false;
            this.naGesamtsteuervorteil.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtsteuervorteil.Location = new System.Drawing.Point(368, 78);
            this.naGesamtsteuervorteil.MaskInput = "{currency:-9.2}";
            this.naGesamtsteuervorteil.Name = "naGesamtsteuervorteil";
            this.naGesamtsteuervorteil.PromptChar = ' ';
            this.naGesamtsteuervorteil.ReadOnly = true;
            this.naGesamtsteuervorteil.Size = new System.Drawing.Size(96, 22);
            this.naGesamtsteuervorteil.TabIndex = 303;
            this.naGesamtsteuervorteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtsteuervorteil.TabStop = false;
            // 
            // lblGesamtsteuervorteil
            // 
            this.lblGesamtsteuervorteil.Location = new System.Drawing.Point(9, 76);
            this.lblGesamtsteuervorteil.Name = "lblGesamtsteuervorteil";
            this.lblGesamtsteuervorteil.Size = new System.Drawing.Size(353, 22);
            this.lblGesamtsteuervorteil.TabIndex = 302;
            this.lblGesamtsteuervorteil.Text = "Gesamtsteuervorteil p.M. - {0}";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(12, 71);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(452, 1);
            this.panel2.TabIndex = 301;
            // 
            // naVeraenderungSteuervorteil
            // 
            this.naVeraenderungSteuervorteil.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVeraenderungSteuervorteil.Appearance = appearance11;
            this.naVeraenderungSteuervorteil.AutoSize = false;
            this.naVeraenderungSteuervorteil.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVeraenderungSteuervorteil.Location = new System.Drawing.Point(368, 45);
            this.naVeraenderungSteuervorteil.MaskInput = "{currency:-9.2}";
            this.naVeraenderungSteuervorteil.Name = "naVeraenderungSteuervorteil";
            this.naVeraenderungSteuervorteil.PromptChar = ' ';
            this.naVeraenderungSteuervorteil.ReadOnly = true;
            this.naVeraenderungSteuervorteil.Size = new System.Drawing.Size(96, 22);
            this.naVeraenderungSteuervorteil.TabIndex = 24;
            this.naVeraenderungSteuervorteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVeraenderungSteuervorteil.TabStop = false;
            // 
            // lblVeraenderungSteuervorteilproJahr2
            // 
            this.lblVeraenderungSteuervorteilproJahr2.Location = new System.Drawing.Point(9, 43);
            this.lblVeraenderungSteuervorteilproJahr2.Name = "lblVeraenderungSteuervorteilproJahr2";
            this.lblVeraenderungSteuervorteilproJahr2.Size = new System.Drawing.Size(353, 22);
            this.lblVeraenderungSteuervorteilproJahr2.TabIndex = 23;
            this.lblVeraenderungSteuervorteilproJahr2.Text = "Veränderung Steuervorteil p.M. - {0}";
            // 
            // naSteuervorteilAusgangssituation
            // 
            this.naSteuervorteilAusgangssituation.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuervorteilAusgangssituation.Appearance = appearance12;
            this.naSteuervorteilAusgangssituation.AutoSize = false;
            this.naSteuervorteilAusgangssituation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuervorteilAusgangssituation.Location = new System.Drawing.Point(368, 19);
            this.naSteuervorteilAusgangssituation.MaskInput = "{currency:-9.2}";
            this.naSteuervorteilAusgangssituation.Name = "naSteuervorteilAusgangssituation";
            this.naSteuervorteilAusgangssituation.PromptChar = ' ';
            this.naSteuervorteilAusgangssituation.ReadOnly = true;
            this.naSteuervorteilAusgangssituation.Size = new System.Drawing.Size(96, 22);
            this.naSteuervorteilAusgangssituation.TabIndex = 22;
            this.naSteuervorteilAusgangssituation.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuervorteilAusgangssituation.TabStop = false;
            // 
            // lblSteuervorteilAusgangssituation
            // 
            this.lblSteuervorteilAusgangssituation.Location = new System.Drawing.Point(9, 17);
            this.lblSteuervorteilAusgangssituation.Name = "lblSteuervorteilAusgangssituation";
            this.lblSteuervorteilAusgangssituation.Size = new System.Drawing.Size(353, 22);
            this.lblSteuervorteilAusgangssituation.TabIndex = 21;
            this.lblSteuervorteilAusgangssituation.Text = "Steuervorteil Ausgangssituation p.M. - {0}";
            // 
            // VeraenderungSteuervorteil
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(493, 371);
            this.Controls.Add(this.gbNeuerGesamtsteuervorteil);
            this.Controls.Add(this.gbVeraendungSteuervorteil);
            this.Name = "VeraenderungSteuervorteil";
            this.Text = "VeraenderungSteuervorteil";
            this.Titel = "Veränderung des Steuervorteils";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbVeraendungSteuervorteil, 0);
            this.Controls.SetChildIndex(this.gbNeuerGesamtsteuervorteil, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.gbVeraendungSteuervorteil.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungSteuervorteilproMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungSteuervorteilproJahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGrenzsteuersatz)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungVorsorgeaufwendungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAktuelleSituation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenUrspruenglicheSituation)).EndInit();
            this.gbNeuerGesamtsteuervorteil.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtsteuervorteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVeraenderungSteuervorteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuervorteilAusgangssituation)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
        #endregion
    }
}
