/*
 * Shows a read-only dialog with the monthly breakdown of an employer subsidy for one pension path
 * and one VIPA key. The constructor stores both arguments, builds the designer controls, and then
 * lets fillGUI write the values into them. Every figure comes from the pension path, the
 * customer's scenario or the person's wage data. No field takes input, and the only action is the
 * close button.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;

using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;


namespace Common_UI.ApplicationFrames {
    public class InfoBAVArbeitgeberzuschuss : UIDetailmasken {

        /// <summary>
        /// Kept from the constructor and used only by fillGUI to query the displayed values.
        /// </summary>
        private readonly VersorgungswegRente rente;
        private readonly VIPA vipa;

        #region Constructors

        public InfoBAVArbeitgeberzuschuss(VersorgungswegRente rente, VIPA vipa) {
            InitializeComponent();
            this.rente = rente;
            this.vipa = vipa;
            
            // Must follow InitializeComponent, because fillGUI writes into controls created there.
            fillGUI();
            setVisualStyle();
        }

        


        #endregion Constructors

        #region Methods

        private void fillGUI() {

            // Replaces the designer title with one that carries the insurance start year.
            lblTitel.Text = "Arbeitgeberzuschuss " + rente.getVersicherungsbeginn(vipa).getYear();

            // Overwrites the whole designer text, including its "{0}" placeholder, rather than
            // formatting it.
            lblProzentualerZuschuss.Text = "abzgl. prozentualer Zuschuss ("
                + FormatJN.ProzentWert(Kunde.getSzenario().getBAVAGDaten(vipa).getProzentualerArbeitgeberZuschussEntgeltumwandlung())
                + " p.M. auf Entgeltumwandlung)";

            // Annual values are divided by 12 for the monthly rows; for example, an annual amount
            // of 2400 shows as 200.
            neBruttobeitrag.Value = rente.getSparleistungAktuellesJahr(vipa) / 12;
            // The fixed subsidy and the VL employer contribution are shown without dividing by 12.
            neFixerZuschuss.Value = Kunde.getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss();
            neProzentualerZuschuss.Value = rente.getProzentualerArbeitgeberZuschuss(vipa) / 12;
            neUmwandlung.Value = rente.getEntgeltumwandlung(vipa) / 12;
            neVLArbeitgeberzuschuss.Value = Kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();

            naWeitergabe.Value = rente.getAGBeitragSVErsparnis(vipa) / 12;
        }

        private void btnOk_Click(object sender, EventArgs e) {
            // btnAbbrechen is hidden in the designer, so this is the dialog's only way to close.
            this.Close();
        }


        #endregion Methods

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private System.ComponentModel.IContainer components;

      
        private UltraGroupBox grpHoechstbeitragBasisrente;

        private UltraLabel lblProzentualerZuschuss;
        private UltraLabel label2;
        private UltraLabel label1;

        private Common_UI.Components.Input.CurrencyInput neProzentualerZuschuss;
        private Common_UI.Components.Input.CurrencyInput neFixerZuschuss;
        private Common_UI.Components.Input.CurrencyInput neBruttobeitrag;

        private Infragistics.Win.Misc.UltraPanel panel2;
        private Common_UI.Components.Input.CurrencyInput neUmwandlung;
        private UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neVLArbeitgeberzuschuss;
        private UltraLabel label6;
        private Common_UI.Components.Input.CurrencyInput naWeitergabe;
        private UltraLabel label5;

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            grpHoechstbeitragBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.naWeitergabe = new Common_UI.Components.Input.CurrencyInput();
            this.neVLArbeitgeberzuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neUmwandlung = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.neProzentualerZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.neFixerZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblProzentualerZuschuss = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpHoechstbeitragBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naWeitergabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLArbeitgeberzuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerZuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(639, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(105, 13);
            this.lblTitel.Text = "Arbeitgeberzuschuss";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(404, 288);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(271, 283);
            this.btnOk.Size = new System.Drawing.Size(115, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpHoechstbeitragBasisrente
            // 
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label5);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.naWeitergabe);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neVLArbeitgeberzuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label6);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neUmwandlung);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label4);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.panel2);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neProzentualerZuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neFixerZuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neBruttobeitrag);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblProzentualerZuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label2);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label1);
            this.grpHoechstbeitragBasisrente.Location = new System.Drawing.Point(14, 46);
            this.grpHoechstbeitragBasisrente.Name = "grpHoechstbeitragBasisrente";
            this.grpHoechstbeitragBasisrente.Size = new System.Drawing.Size(614, 229);
            this.grpHoechstbeitragBasisrente.TabIndex = 32;
            this.grpHoechstbeitragBasisrente.Text = "Arbeitgeberzuschuss pro Monat";
            this.grpHoechstbeitragBasisrente.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(6, 59);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(448, 22);
            this.label5.TabIndex = 28;
            this.label5.Text = "abzgl. Sozialversicherungsersparnis des AG als Zuschuss";
            // 
            // naWeitergabe
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naWeitergabe.Appearance = appearance3;
            this.naWeitergabe.AutoSize = false;
            this.naWeitergabe.Location = new System.Drawing.Point(497, 59);
            this.naWeitergabe.Name = "naWeitergabe";
            this.naWeitergabe.PromptChar = ' ';
            this.naWeitergabe.ReadOnly = true;
            this.naWeitergabe.Size = new System.Drawing.Size(105, 22);
            this.naWeitergabe.TabIndex = 27;
            this.naWeitergabe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWeitergabe.TabStop = false;
            // 
            // neVLArbeitgeberzuschuss
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLArbeitgeberzuschuss.Appearance = appearance6;
            this.neVLArbeitgeberzuschuss.AutoSize = false;
            this.neVLArbeitgeberzuschuss.Location = new System.Drawing.Point(498, 125);
            this.neVLArbeitgeberzuschuss.Name = "neVLArbeitgeberzuschuss";
            this.neVLArbeitgeberzuschuss.PromptChar = ' ';
            this.neVLArbeitgeberzuschuss.ReadOnly = true;
            this.neVLArbeitgeberzuschuss.Size = new System.Drawing.Size(105, 22);
            this.neVLArbeitgeberzuschuss.TabIndex = 26;
            this.neVLArbeitgeberzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLArbeitgeberzuschuss.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 125);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(448, 22);
            this.label6.TabIndex = 25;
            this.label6.Text = "abzgl. umgewandelter VL-Zuschuss pro Monat";
            // 
            // neUmwandlung
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmwandlung.Appearance = appearance2;
            this.neUmwandlung.AutoSize = false;
            this.neUmwandlung.Location = new System.Drawing.Point(498, 196);
            this.neUmwandlung.Name = "neUmwandlung";
            this.neUmwandlung.PromptChar = ' ';
            this.neUmwandlung.ReadOnly = true;
            this.neUmwandlung.Size = new System.Drawing.Size(105, 22);
            this.neUmwandlung.TabIndex = 20;
            this.neUmwandlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmwandlung.TabStop = false;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 196);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(448, 22);
            this.label4.TabIndex = 19;
            this.label4.Text = "= Entgeltumwandlung pro Monat";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(6, 187);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(596, 1);
            this.panel2.TabIndex = 17;
            // 
            // neProzentualerZuschuss
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neProzentualerZuschuss.Appearance = appearance1;
            this.neProzentualerZuschuss.AutoSize = false;
            this.neProzentualerZuschuss.Location = new System.Drawing.Point(498, 158);
            this.neProzentualerZuschuss.Name = "neProzentualerZuschuss";
            this.neProzentualerZuschuss.PromptChar = ' ';
            this.neProzentualerZuschuss.ReadOnly = true;
            this.neProzentualerZuschuss.Size = new System.Drawing.Size(105, 22);
            this.neProzentualerZuschuss.TabIndex = 13;
            this.neProzentualerZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neProzentualerZuschuss.TabStop = false;
            // 
            // neFixerZuschuss
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFixerZuschuss.Appearance = appearance4;
            this.neFixerZuschuss.AutoSize = false;
            this.neFixerZuschuss.Location = new System.Drawing.Point(498, 92);
            this.neFixerZuschuss.Name = "neFixerZuschuss";
            this.neFixerZuschuss.PromptChar = ' ';
            this.neFixerZuschuss.ReadOnly = true;
            this.neFixerZuschuss.Size = new System.Drawing.Size(105, 22);
            this.neFixerZuschuss.TabIndex = 11;
            this.neFixerZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerZuschuss.TabStop = false;
            // 
            // neBruttobeitrag
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttobeitrag.Appearance = appearance5;
            this.neBruttobeitrag.AutoSize = false;
            this.neBruttobeitrag.Location = new System.Drawing.Point(498, 26);
            this.neBruttobeitrag.Name = "neBruttobeitrag";
            this.neBruttobeitrag.PromptChar = ' ';
            this.neBruttobeitrag.ReadOnly = true;
            this.neBruttobeitrag.Size = new System.Drawing.Size(105, 22);
            this.neBruttobeitrag.TabIndex = 8;
            this.neBruttobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttobeitrag.TabStop = false;
            // 
            // lblProzentualerZuschuss
            // 
            this.lblProzentualerZuschuss.Location = new System.Drawing.Point(6, 158);
            this.lblProzentualerZuschuss.Name = "lblProzentualerZuschuss";
            this.lblProzentualerZuschuss.Size = new System.Drawing.Size(468, 22);
            this.lblProzentualerZuschuss.TabIndex = 4;
            this.lblProzentualerZuschuss.Text = "abzgl. prozentualer Zuschuss ({0})";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 92);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(448, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "abzgl. fixer Zuschuss pro Monat";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(448, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Bruttobeitrag pro Monat";
            // 
            // InfoBAVArbeitgeberzuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(639, 315);
            this.Controls.Add(this.grpHoechstbeitragBasisrente);
            this.Name = "InfoBAVArbeitgeberzuschuss";
            this.Text = "Arbeitgeberzuschuss";
            this.Titel = "Arbeitgeberzuschuss";
            this.Controls.SetChildIndex(this.grpHoechstbeitragBasisrente, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpHoechstbeitragBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naWeitergabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLArbeitgeberzuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerZuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion


    }
}
