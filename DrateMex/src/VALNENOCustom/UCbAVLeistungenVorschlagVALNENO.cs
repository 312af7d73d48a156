/*
 * Shows one proposal column of bAV benefits as read-only currency fields, filled by setData from
 * two calculation output objects and a tariff object. Monthly pension values are derived from the
 * output's values. The BU pension field is shown only when the tariff includes BU, and a label
 * shows "ja" or "nein" for contribution waiver on BU. setData also decides whether the error
 * button is visible and stores the error text in a field. The button's click handler later reads
 * that field to show the text in a message box, so setData must run before a click can show
 * anything.
 */
using EvnoTo.VALNENO.Service.Output;
using EvnoTo.Model.Basic;
using EvnoTo.Util;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Tool_Core.VALNENO.Service.Output;

namespace DrateMex.VALNENOCustom
{
    public class UCbAVLeistungenVorschlagVALNENO : UIBasisControl
    {
        /// <summary>
        /// This text is shared between setData, which writes it, and btnErrorMsg_Click, which shows
        /// it. It is overwritten only when the output reports error text, so otherwise it keeps the
        /// text from an earlier setData call.
        /// </summary>
        private string errorText;
        private System.ComponentModel.IContainer components;
        #region Initialisierung
        public UCbAVLeistungenVorschlagVALNENO() : base()
        {
            InitializeComponent();

            Common_Base.Application.AppContextProvider.getApplicationContext();
        }
        #endregion



        #region Funktions-Aufrufe vom BAVController
        /// <summary>
        /// Fills one proposal column from the calculation results. Every argument is dereferenced
        /// without a check, so none may be null. The net cost comes from the second output object;
        /// all other amounts come from outputValnenoDaten.
        /// </summary>
        public void setData(int vorschlag, IOutputVALNENODatenVALBEREL outputValnenoDaten, IOutputBAV richtigerOutputDirektAusBavGR, TarifObjectVALBEREL tarifObjectVALBEREL)
        {
            btnErrorMsg.Appearance.Image = ResourceHelper.getResourceImage("rotesAusrufezeichen.png");

            // The label shows the proposal number passed in, so 2 gives "Vorschlag 2".
            lblVorschlag.Text = "Vorschlag " + vorschlag;
            naNettoaufwand.Value = richtigerOutputDirektAusBavGR.getNettoaufwand();
            naBAVBeitrag.Value = outputValnenoDaten.getProduktbeitrag();
            // The output value is divided by 12 for display, so a value of 2400 is shown as 200.
            // The same is done for naRente below; the capital amounts are shown as delivered.
            naGarantieRente.Value = outputValnenoDaten.getGarantierteRente() / 12;
            naGarantieKapital.Value = outputValnenoDaten.getGarantierteKapitalauszahlung();
            naRente.Value = outputValnenoDaten.getRente() / 12;
            naKapital.Value = outputValnenoDaten.getKapitalauszahlung();
            // Without BU in the tariff the field is only hidden; its previous value is left in
            // place.
            if (tarifObjectVALBEREL.getHatBU())
            {
                naBuRente.Value = Convert.ToDecimal(outputValnenoDaten.getBURente());
                naBuRente.Visible = true;
            }
            else
            {
                naBuRente.Visible = false;
            }

            if (tarifObjectVALBEREL.isBeitragsBefreiungBU())
            {
                lblBeitragsbefreiungBeiBu.Text = "ja";
            }
            else
            {
                lblBeitragsbefreiungBeiBu.Text = "nein";
            }
                // This block stores any non-empty error text. The button visibility it sets is
                // replaced by the isError block that follows.
                if (!string.IsNullOrEmpty(outputValnenoDaten.getErrorText()))
                {
                    btnErrorMsg.Visible = true;
                    errorText = outputValnenoDaten.getErrorText();
                }
                else
                {
                    btnErrorMsg.Visible = false;
                }

            // Button visibility ends up decided by isError alone. If isError is false but error
            // text exists, the text is still stored from the block above, yet the button stays
            // hidden.
            if (outputValnenoDaten.isError())
            {
                btnErrorMsg.Visible = true;
                errorText = outputValnenoDaten.getErrorText();
            }
            else
            {
                btnErrorMsg.Visible = false;
            }


        }
        #endregion

        private void btnErrorMsg_Click(object sender, EventArgs e)
        {
            // The dialog shows whatever errorText holds at click time, with "Berechnungsfehler" as
            // the caption.
            Common_UI.ApplicationFrames.CustomMessageBox customMessageBox = new Common_UI.ApplicationFrames.CustomMessageBox(errorText, "Berechnungsfehler");
            customMessageBox.ShowDialog();
        }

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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            this.lblVorschlag = new Infragistics.Win.Misc.UltraLabel();
            this.naRente = new Common_UI.Components.Input.CurrencyInput();
            this.naKapital = new Common_UI.Components.Input.CurrencyInput();
            this.naGarantieRente = new Common_UI.Components.Input.CurrencyInput();
            this.naGarantieKapital = new Common_UI.Components.Input.CurrencyInput();
            this.naBAVBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.btnErrorMsg = new Common_UI.ButtonControls.CalcButton();
            this.naNettoaufwand = new Common_UI.Components.Input.CurrencyInput();
            this.lblBeitragsbefreiungBeiBu = new System.Windows.Forms.Label();
            this.naBuRente = new Common_UI.Components.Input.CurrencyInput();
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
            this.lblVorschlag.Size = new System.Drawing.Size(148, 22);
            this.lblVorschlag.TabIndex = 59;
            this.lblVorschlag.Text = "Vorschlag 1";
            // 
            // naRente
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naRente.Appearance = appearance1;
            this.naRente.AutoSize = false;
            this.naRente.Location = new System.Drawing.Point(0, 151);
            this.naRente.Margin = new System.Windows.Forms.Padding(0);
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
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naKapital.Appearance = appearance2;
            this.naKapital.AutoSize = false;
            this.naKapital.Location = new System.Drawing.Point(0, 125);
            this.naKapital.Margin = new System.Windows.Forms.Padding(0);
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
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naGarantieRente.Appearance = appearance3;
            this.naGarantieRente.AutoSize = false;
            this.naGarantieRente.Location = new System.Drawing.Point(0, 99);
            this.naGarantieRente.Margin = new System.Windows.Forms.Padding(0);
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
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naGarantieKapital.Appearance = appearance4;
            this.naGarantieKapital.AutoSize = false;
            this.naGarantieKapital.Location = new System.Drawing.Point(0, 73);
            this.naGarantieKapital.Margin = new System.Windows.Forms.Padding(0);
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
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naBAVBeitrag.Appearance = appearance5;
            this.naBAVBeitrag.AutoSize = false;
            this.naBAVBeitrag.Location = new System.Drawing.Point(0, 47);
            this.naBAVBeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.naBAVBeitrag.Name = "naBAVBeitrag";
            this.naBAVBeitrag.PromptChar = ' ';
            this.naBAVBeitrag.ReadOnly = true;
            this.naBAVBeitrag.Size = new System.Drawing.Size(148, 22);
            this.naBAVBeitrag.TabIndex = 61;
            this.naBAVBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVBeitrag.TabStop = false;
            // 
            // btnErrorMsg
            // 
            appearance6.BackColor = System.Drawing.Color.Transparent;
            appearance6.ForeColor = System.Drawing.Color.Black;
            appearance6.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.btnErrorMsg.Appearance = appearance6;
            this.btnErrorMsg.BackColorInternal = System.Drawing.Color.Blue;
            this.btnErrorMsg.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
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
            this.btnErrorMsg.Tag = "transparent";
            this.btnErrorMsg.UseFlatMode = Infragistics.Win.DefaultableBoolean.False;
            this.btnErrorMsg.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnErrorMsg.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnErrorMsg.Click += new System.EventHandler(this.btnErrorMsg_Click);
            // 
            // naNettoaufwand
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naNettoaufwand.Appearance = appearance7;
            this.naNettoaufwand.AutoSize = false;
            this.naNettoaufwand.Location = new System.Drawing.Point(0, 21);
            this.naNettoaufwand.Margin = new System.Windows.Forms.Padding(0);
            this.naNettoaufwand.MaskInput = "{currency:-9.2}";
            this.naNettoaufwand.Name = "naNettoaufwand";
            this.naNettoaufwand.PromptChar = ' ';
            this.naNettoaufwand.ReadOnly = true;
            this.naNettoaufwand.Size = new System.Drawing.Size(148, 22);
            this.naNettoaufwand.TabIndex = 309;
            this.naNettoaufwand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettoaufwand.TabStop = false;
            // 
            // lblBeitragsbefreiungBeiBu
            // 
            this.lblBeitragsbefreiungBeiBu.Location = new System.Drawing.Point(3, 205);
            this.lblBeitragsbefreiungBeiBu.Name = "lblBeitragsbefreiungBeiBu";
            this.lblBeitragsbefreiungBeiBu.Size = new System.Drawing.Size(142, 23);
            this.lblBeitragsbefreiungBeiBu.TabIndex = 312;
            this.lblBeitragsbefreiungBeiBu.Text = "---";
            this.lblBeitragsbefreiungBeiBu.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // naBuRente
            // 
            appearance48.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.naBuRente.Appearance = appearance48;
            this.naBuRente.AutoSize = false;
            this.naBuRente.Location = new System.Drawing.Point(0, 177);
            this.naBuRente.Margin = new System.Windows.Forms.Padding(0);
            this.naBuRente.MaskInput = "{currency:-9.2}";
            this.naBuRente.Name = "naBuRente";
            this.naBuRente.PromptChar = ' ';
            this.naBuRente.ReadOnly = true;
            this.naBuRente.Size = new System.Drawing.Size(148, 22);
            this.naBuRente.TabIndex = 311;
            this.naBuRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBuRente.TabStop = false;
            // 
            // UCbAVLeistungenVorschlagVALNENO
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblBeitragsbefreiungBeiBu);
            this.Controls.Add(this.naBuRente);
            this.Controls.Add(this.naNettoaufwand);
            this.Controls.Add(this.btnErrorMsg);
            this.Controls.Add(this.naBAVBeitrag);
            this.Controls.Add(this.naRente);
            this.Controls.Add(this.naGarantieKapital);
            this.Controls.Add(this.naKapital);
            this.Controls.Add(this.naGarantieRente);
            this.Controls.Add(this.lblVorschlag);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCbAVLeistungenVorschlagVALNENO";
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

        //Für den Designer
        private Common_UI.Components.Input.CurrencyInput naRente;
        private Common_UI.Components.Input.CurrencyInput naKapital;
        private Common_UI.Components.Input.CurrencyInput naGarantieRente;
        private Common_UI.Components.Input.CurrencyInput naGarantieKapital;
        private Common_UI.Components.Input.CurrencyInput naBAVBeitrag;
        private Infragistics.Win.Misc.UltraLabel lblVorschlag;
        private Common_UI.ButtonControls.CalcButton btnErrorMsg;
        private Common_UI.Components.Input.CurrencyInput naNettoaufwand;
        private System.Windows.Forms.Label lblBeitragsbefreiungBeiBu;
        private Common_UI.Components.Input.CurrencyInput naBuRente;








    }
}
