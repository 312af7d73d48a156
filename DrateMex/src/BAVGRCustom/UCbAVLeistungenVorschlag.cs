/*
 * Shows one pension proposal's result figures in read-only currency fields. setData reads the
 * customer's scenario and the person's tariff object for the given proposal number, picks a
 * heading, copies the figures from the output object and shows or hides the BU fields and the
 * error button. The error text it stores is what the error button's click handler later shows, so
 * setData must run before that button is useful.
 */
using System;
using EvnoTo.Service.Output;
using Common_Base.Application;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Input;

using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.BAVGRCustom {
    public class UCbAVLeistungenVorschlag : UIBasisControl {
        /// <summary>
        /// Set only when setData receives a non-empty error text; the error button is hidden in
        /// every other case.
        /// </summary>
        private string errorText;

        #region Windows Form Designer generated code

        private Common_UI.Components.Input.CurrencyInput naRente;
        private Common_UI.Components.Input.CurrencyInput naKapital;
        private Common_UI.Components.Input.CurrencyInput naGarantieRente;
        private Common_UI.Components.Input.CurrencyInput naGarantieKapital;
        private Common_UI.Components.Input.CurrencyInput naBAVBeitrag;
        private Common_UI.Components.Input.CurrencyInput naNettoaufwand;
        private Infragistics.Win.Misc.UltraLabel lblVorschlag;
        private Common_UI.ButtonControls.CalcButton btnErrorMsg;
        private Common_UI.Components.Input.CurrencyInput naBuRente;
        private System.Windows.Forms.Label lblBeitragsbefreiungBeiBu;
        private System.ComponentModel.IContainer components;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            // components is never assigned in InitializeComponent, so the child controls are
            // released by base.Dispose through the Controls collection.
            if (disposing && components != null) {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.lblVorschlag = new Infragistics.Win.Misc.UltraLabel();
            this.naRente = new Common_UI.Components.Input.CurrencyInput();
            this.naKapital = new Common_UI.Components.Input.CurrencyInput();
            this.naGarantieRente = new Common_UI.Components.Input.CurrencyInput();
            this.naGarantieKapital = new Common_UI.Components.Input.CurrencyInput();
            this.naBAVBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.naNettoaufwand = new Common_UI.Components.Input.CurrencyInput();
            this.btnErrorMsg = new Common_UI.ButtonControls.CalcButton();
            this.naBuRente = new Common_UI.Components.Input.CurrencyInput();
            this.lblBeitragsbefreiungBeiBu = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.naRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGarantieRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGarantieKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVBeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoaufwand)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBuRente)).BeginInit();
            this.SuspendLayout();
            // 
            // lblVorschlag
            // 
            this.lblVorschlag.Location = new System.Drawing.Point(0, 0);
            this.lblVorschlag.Margin = new System.Windows.Forms.Padding(0);
            this.lblVorschlag.Name = "lblVorschlag";
            this.lblVorschlag.Size = new System.Drawing.Size(150, 22);
            this.lblVorschlag.TabIndex = 59;
            this.lblVorschlag.Text = "Vorschlag 1";
            // 
            // naRente
            // 
            this.naRente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRente.AutoSize = false;
            this.naRente.Location = new System.Drawing.Point(0, 151);
            this.naRente.Margin = new System.Windows.Forms.Padding(0);
            this.naRente.MaskInput = "{currency:-9.2}";
            this.naRente.Name = "naRente";
            this.naRente.PromptChar = ' ';
            this.naRente.ReadOnly = true;
            this.naRente.Size = new System.Drawing.Size(148, 22);
            this.naRente.TabIndex = 57;
            this.naRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRente.TabStop = false;
            // 
            // naKapital
            // 
            this.naKapital.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naKapital.AutoSize = false;
            this.naKapital.Location = new System.Drawing.Point(0, 125);
            this.naKapital.Margin = new System.Windows.Forms.Padding(0);
            this.naKapital.MaskInput = "{currency:-9.2}";
            this.naKapital.Name = "naKapital";
            this.naKapital.PromptChar = ' ';
            this.naKapital.ReadOnly = true;
            this.naKapital.Size = new System.Drawing.Size(148, 22);
            this.naKapital.TabIndex = 55;
            this.naKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKapital.TabStop = false;
            // 
            // naGarantieRente
            // 
            this.naGarantieRente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGarantieRente.AutoSize = false;
            this.naGarantieRente.Location = new System.Drawing.Point(0, 99);
            this.naGarantieRente.Margin = new System.Windows.Forms.Padding(0);
            this.naGarantieRente.MaskInput = "{currency:-9.2}";
            this.naGarantieRente.Name = "naGarantieRente";
            this.naGarantieRente.PromptChar = ' ';
            this.naGarantieRente.ReadOnly = true;
            this.naGarantieRente.Size = new System.Drawing.Size(148, 22);
            this.naGarantieRente.TabIndex = 53;
            this.naGarantieRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGarantieRente.TabStop = false;
            // 
            // naGarantieKapital
            // 
            this.naGarantieKapital.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGarantieKapital.AutoSize = false;
            this.naGarantieKapital.Location = new System.Drawing.Point(0, 73);
            this.naGarantieKapital.Margin = new System.Windows.Forms.Padding(0);
            this.naGarantieKapital.MaskInput = "{currency:-9.2}";
            this.naGarantieKapital.Name = "naGarantieKapital";
            this.naGarantieKapital.PromptChar = ' ';
            this.naGarantieKapital.ReadOnly = true;
            this.naGarantieKapital.Size = new System.Drawing.Size(148, 22);
            this.naGarantieKapital.TabIndex = 51;
            this.naGarantieKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGarantieKapital.TabStop = false;
            // 
            // naBAVBeitrag
            // 
            this.naBAVBeitrag.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBAVBeitrag.AutoSize = false;
            this.naBAVBeitrag.Location = new System.Drawing.Point(0, 47);
            this.naBAVBeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.naBAVBeitrag.MaskInput = "{currency:-9.2}";
            this.naBAVBeitrag.Name = "naBAVBeitrag";
            this.naBAVBeitrag.PromptChar = ' ';
            this.naBAVBeitrag.ReadOnly = true;
            this.naBAVBeitrag.Size = new System.Drawing.Size(148, 22);
            this.naBAVBeitrag.TabIndex = 61;
            this.naBAVBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVBeitrag.TabStop = false;
            // 
            // naNettoaufwand
            // 
            this.naNettoaufwand.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNettoaufwand.AutoSize = false;
            this.naNettoaufwand.Location = new System.Drawing.Point(0, 21);
            this.naNettoaufwand.Margin = new System.Windows.Forms.Padding(0);
            this.naNettoaufwand.MaskInput = "{currency:-9.2}";
            this.naNettoaufwand.Name = "naNettoaufwand";
            this.naNettoaufwand.PromptChar = ' ';
            this.naNettoaufwand.ReadOnly = true;
            this.naNettoaufwand.Size = new System.Drawing.Size(148, 22);
            this.naNettoaufwand.TabIndex = 62;
            this.naNettoaufwand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettoaufwand.TabStop = false;
            // 
            // btnErrorMsg
            // 
            this.btnErrorMsg.Appearance.BackColor = System.Drawing.Color.Transparent;
            this.btnErrorMsg.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(204)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.btnErrorMsg.Appearance.ForeColor = System.Drawing.Color.Black;
            this.btnErrorMsg.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left;
            this.btnErrorMsg.Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.btnErrorMsg.BackColorInternal = System.Drawing.Color.Blue;
            this.btnErrorMsg.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnErrorMsg.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnErrorMsg.ForeColor = System.Drawing.Color.Blue;
            this.btnErrorMsg.Location = new System.Drawing.Point(120, -1);
            this.btnErrorMsg.Name = "btnErrorMsg";
            this.btnErrorMsg.Padding = new System.Drawing.Size(5, 0);
            this.btnErrorMsg.ShowFocusRect = false;
            this.btnErrorMsg.ShowOutline = false;
            this.btnErrorMsg.Size = new System.Drawing.Size(25, 25);
            this.btnErrorMsg.TabIndex = 308;
            this.btnErrorMsg.TabStop = false;
            this.btnErrorMsg.Tag = "";
            this.btnErrorMsg.UseFlatMode = Infragistics.Win.DefaultableBoolean.False;
            this.btnErrorMsg.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnErrorMsg.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnErrorMsg.Click += new System.EventHandler(this.btnErrorMsg_Click);
            // 
            // naBuRente
            // 
            this.naBuRente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBuRente.AutoSize = false;
            this.naBuRente.Location = new System.Drawing.Point(0, 177);
            this.naBuRente.Margin = new System.Windows.Forms.Padding(0);
            this.naBuRente.MaskInput = "{currency:-9.2}";
            this.naBuRente.Name = "naBuRente";
            this.naBuRente.PromptChar = ' ';
            this.naBuRente.ReadOnly = true;
            this.naBuRente.Size = new System.Drawing.Size(148, 22);
            this.naBuRente.TabIndex = 309;
            this.naBuRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBuRente.TabStop = false;
            // 
            // lblBeitragsbefreiungBeiBu
            // 
            this.lblBeitragsbefreiungBeiBu.Location = new System.Drawing.Point(3, 205);
            this.lblBeitragsbefreiungBeiBu.Name = "lblBeitragsbefreiungBeiBu";
            this.lblBeitragsbefreiungBeiBu.Size = new System.Drawing.Size(144, 23);
            this.lblBeitragsbefreiungBeiBu.TabIndex = 310;
            this.lblBeitragsbefreiungBeiBu.Text = "---";
            this.lblBeitragsbefreiungBeiBu.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // UCbAVLeistungenVorschlag
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblBeitragsbefreiungBeiBu);
            this.Controls.Add(this.naBuRente);
            this.Controls.Add(this.naNettoaufwand);
            this.Controls.Add(this.naBAVBeitrag);
            this.Controls.Add(this.naRente);
            this.Controls.Add(this.naGarantieKapital);
            this.Controls.Add(this.naKapital);
            this.Controls.Add(this.naGarantieRente);
            this.Controls.Add(this.btnErrorMsg);
            this.Controls.Add(this.lblVorschlag);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCbAVLeistungenVorschlag";
            this.Size = new System.Drawing.Size(150, 228);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGarantieRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGarantieKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVBeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoaufwand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBuRente)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        public UCbAVLeistungenVorschlag() {
            InitializeComponent();
            AppContextProvider.getApplicationContext();
        }

        public void setData(Common_Core.Model.Kundendaten.Kunde kunde,
                Common_Base_Calc.Types.Enums.VIPA vipa, int vorschlag,
                IOutputBAVLeistung outputBav, bool hatBUV3) {
            btnErrorMsg.Appearance.Image = ResourceHelper.getResourceImage("rotesAusrufezeichen.png");
			// The cast expects the customer's scenario to be a BAVGRSzenarioCL; any other scenario
			// type throws InvalidCastException here.
			EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL szenario = (EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL)kunde.getSzenario();
			EvnoTo.Model.SzenarioDaten.BAVGR.PersonBAVGRCL pers = szenario.getPersonBAVGRCL(vipa);
            // The tariff object for this proposal number supplies the BU flags that are checked
            // further down.
            EvnoTo.Model.Basic.TarifObjectVALBEREL to = pers.getTarifObjectVALBEREL(vorschlag);
            // This is the default heading. For GESAMTVERGLEICH, proposals 1 and 2 take the product
            // default name of the first or second selected route, 3 becomes "beide bAV-Wege", and
            // any other number keeps "Vorschlag n".
            lblVorschlag.Text = "Vorschlag " + vorschlag;
            if(szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == Common_Base_Calc.Types.Enums.BAVGR2Variante.GESAMTVERGLEICH) {
                switch(vorschlag){
                    case 1 : lblVorschlag.Text = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege()
                        .getProduktDefaultName(szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1());
                        break;
                    case 2 : lblVorschlag.Text = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege()
                        .getProduktDefaultName(szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2());
                        break;
                    case 3 : lblVorschlag.Text = "beide bAV-Wege";
                        break;
                }
            } else if(szenario.getPersonBAVGR(vipa).getBAVGR2Variante()== Common_Base_Calc.Types.Enums.BAVGR2Variante.BAV) {
                lblVorschlag.Text = "bAV";
            }
			naNettoaufwand.Value = outputBav.getNettoaufwand();
            naBAVBeitrag.Value = outputBav.getProduktbeitrag();
            // The two pension amounts are divided by 12, so 2400 shows as 200. The capital amounts
            // and the contribution are shown unchanged.
            naGarantieRente.Value = outputBav.getGarantierteRente()/12;
            naGarantieKapital.Value = outputBav.getGarantierteKapitalauszahlung();
            naRente.Value = outputBav.getRente()/12;
            naKapital.Value = outputBav.getKapitalauszahlung();
            // The BU pension field appears if either the tariff object has BU or the caller passes
            // hatBUV3.
            if(to.getHatBU() || hatBUV3){
                naBuRente.Value = Convert.ToDecimal(outputBav.getBURente());
                naBuRente.Visible = true;
            } else {
                naBuRente.Visible = false;
            }
            if(to.isBeitragsBefreiungBU()){
                lblBeitragsbefreiungBeiBu.Text = "ja";
            } else {
                lblBeitragsbefreiungBeiBu.Text = "nein";
            }
			// The button appears only for a non-empty error text; null and "" both hide it.
			if(!String.IsNullOrEmpty(outputBav.getErrorText())){
                btnErrorMsg.Visible = true;
                this.errorText = outputBav.getErrorText();
            } else {
                btnErrorMsg.Visible = false;
            }
        }

        /// <summary>
        /// Opens a modal message box with the error text stored by the last setData call.
        /// </summary>
        private void btnErrorMsg_Click(object sender, EventArgs e) {
            var errorMsg = new CustomMessageBox(errorText, "Berechnungsfehler");
			errorMsg.ShowDialog();
        }

    }
}
