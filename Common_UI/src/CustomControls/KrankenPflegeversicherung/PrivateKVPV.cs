/*
 * Shows a five-row breakdown of the tax-deductible private health and care contribution, in
 * read-only currency fields. setData builds an InputSozialversicherung from Kunde and the given
 * vipa and passes it to a SozialversicherungService. It then writes each service result,
 * multiplied by faktor, into its row. InitializeComponent lays out each row as a panel holding a
 * label and a field, with two thin panels as divider lines. Dispose releases the designer
 * container before the base control.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Output;
using Common_Core.Model.Adapter.Sozialversicherung;

namespace Common_UI.CustomControls.KrankenPflegeversicherung
{
    /// <summary>
    /// A read-only panel of currency fields showing the deductible private health and long-term
    /// care contribution. Values are only set through setData.
    /// </summary>
    public class PrivateKVPV : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        /// <summary>
        /// Each row panel holds its label at x 0 and its field at x 390.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlBeitragPrivateKVPV;
        private Common_UI.Components.Input.CurrencyInput naBeitragPrivateKVPV;
        private Infragistics.Win.Misc.UltraLabel lblPrivateKVPV;
        /// <summary>
        /// pnlLinie1 and pnlLinie2 are 1-pixel-high bordered panels that draw the divider lines
        /// above the two "=" rows.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlLinie1;
        private Infragistics.Win.Misc.UltraPanel pnlKVPVBasistarif;
        /// <summary>
        /// In InitializeComponent this field alone gets an explicit MaskInput of currency with two
        /// decimals.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naBeitragKrankenPflegeVersicherungBasistarif;
        private Infragistics.Win.Misc.UltraLabel lblKVPVBasistarif;
        private Common_UI.Components.Input.CurrencyInput naZuschussPrivateKrankenPflegeArbeitgeber;
        private Infragistics.Win.Misc.UltraLabel lblZuschussKVPV;
        private Infragistics.Win.Misc.UltraPanel pnlKVPVBasistarifVorAGZuschuss;
        private Common_UI.Components.Input.CurrencyInput naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss;
        private Infragistics.Win.Misc.UltraPanel pnlNichtAbzugsfaehig;
        private Common_UI.Components.Input.CurrencyInput naNichtAbzugsfaehigerKrankenVersicherungsbeitrag;
        private Infragistics.Win.Misc.UltraLabel lblNichtabzugsfaehig;
        private Infragistics.Win.Misc.UltraPanel pnlLinie2;
        private Infragistics.Win.Misc.UltraPanel pnlZuschussKVPV;
        private Infragistics.Win.Misc.UltraLabel lblKVPVBasistarifVorAGZuschuss;
        // Required designer variable.
        private readonly System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Multiplier applied to every per-month value from the service: 12 gives yearly figures,
        /// and setData sets it to 1 for monthly figures.
        /// </summary>
        private int faktor = 12;
        public PrivateKVPV()
        {
            // Creates every field that setData writes, so setData works only after the constructor
            // has run.
            InitializeComponent();

        }

        /// <summary>
        /// Fills the five read-only fields from a new SozialversicherungService built from Kunde
        /// and vipa. Each call recomputes everything and changes no other state beyond faktor and
        /// the group box title.
        /// </summary>
        public void setData(VIPA vipa, Boolean isMonatsWerte)
        {

            // When false, neither faktor nor the group box title is touched, so both keep whatever
            // the designer or an earlier call left.
            if (isMonatsWerte)
            {
                groupBox1.Text = "Steuerlich abzugsfähiger Beitrag pro Monat";
                // faktor is never reset to 12, so once a monthly call has run, later calls on this
                // instance also show monthly values.
                faktor = 1;
            }
            // A new input and service are built on each call, so the figures reflect Kunde and
            // vipa as they are at that moment and nothing carries over from earlier calls.
            IInputSozialversicherung input = new InputSozialversicherung(Kunde, vipa);
            SozialversicherungService service = new SozialversicherungService(input);

            // Rows follow the group box layout from top to bottom: total, minus non-deductible,
            // equals total deductible, minus the employer subsidy, equals the remaining deductible
            // amount. Example with faktor 12: a monthly total of 500 shows as 6000.
            naBeitragPrivateKVPV.Value = service.getBeitragKrankenPflegeVersicherungVorAGZuschuss() * faktor;
            // getOutputBasisKV() is called once for each of three rows, and each row takes a
            // different value from its result.
            naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Value = service.getOutputBasisKV().getNichtabzugsfaehig() * faktor;
            naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.Value = service.getOutputBasisKV().getBasistarifMitZuschuss() * faktor;
            naZuschussPrivateKrankenPflegeArbeitgeber.Value = service.getZuschussPrivateKrankenPflegeArbeitgeber() * faktor;
            naBeitragKrankenPflegeVersicherungBasistarif.Value = service.getOutputBasisKV().getBasistarifOhneZuschuss() * faktor;

        }




        #region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The container is released only on an explicit Dispose call, while the base class is
            // told about both paths.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlLinie2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlKVPVBasistarif = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragKrankenPflegeVersicherungBasistarif = new Common_UI.Components.Input.CurrencyInput();
            this.lblKVPVBasistarif = new Infragistics.Win.Misc.UltraLabel();
            this.pnlLinie1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlZuschussKVPV = new Infragistics.Win.Misc.UltraPanel();
            this.naZuschussPrivateKrankenPflegeArbeitgeber = new Common_UI.Components.Input.CurrencyInput();
            this.lblZuschussKVPV = new Infragistics.Win.Misc.UltraLabel();
            this.pnlKVPVBasistarifVorAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.lblKVPVBasistarifVorAGZuschuss = new Infragistics.Win.Misc.UltraLabel();
            this.pnlNichtAbzugsfaehig = new Infragistics.Win.Misc.UltraPanel();
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblNichtabzugsfaehig = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBeitragPrivateKVPV = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragPrivateKVPV = new Common_UI.Components.Input.CurrencyInput();
            this.lblPrivateKVPV = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1.SuspendLayout();
            this.pnlKVPVBasistarif.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarif)).BeginInit();
            this.pnlZuschussKVPV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naZuschussPrivateKrankenPflegeArbeitgeber)).BeginInit();
            this.pnlKVPVBasistarifVorAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss)).BeginInit();
            this.pnlNichtAbzugsfaehig.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag)).BeginInit();
            this.pnlBeitragPrivateKVPV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPrivateKVPV)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.pnlLinie2);
            this.groupBox1.Controls.Add(this.pnlKVPVBasistarif);
            this.groupBox1.Controls.Add(this.pnlLinie1);
            this.groupBox1.Controls.Add(this.pnlZuschussKVPV);
            this.groupBox1.Controls.Add(this.pnlKVPVBasistarifVorAGZuschuss);
            this.groupBox1.Controls.Add(this.pnlNichtAbzugsfaehig);
            this.groupBox1.Controls.Add(this.pnlBeitragPrivateKVPV);
            this.groupBox1.Location = new System.Drawing.Point(5, 4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(505, 192);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Steuerlich abzugsfähiger Beitrag pro Jahr";
            // 
            // pnlLinie2
            // 
            this.pnlLinie2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.pnlLinie2.Location = new System.Drawing.Point(8, 153);
            this.pnlLinie2.Name = "pnlLinie2";
            this.pnlLinie2.Size = new System.Drawing.Size(480, 1);
            this.pnlLinie2.TabIndex = 47;
            // 
            // pnlKVPVBasistarif
            // 
            // 
            // pnlKVPVBasistarif.ClientArea
            // 
            this.pnlKVPVBasistarif.ClientArea.Controls.Add(this.naBeitragKrankenPflegeVersicherungBasistarif);
            this.pnlKVPVBasistarif.ClientArea.Controls.Add(this.lblKVPVBasistarif);
            this.pnlKVPVBasistarif.Location = new System.Drawing.Point(8, 160);
            this.pnlKVPVBasistarif.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlKVPVBasistarif.Name = "pnlKVPVBasistarif";
            this.pnlKVPVBasistarif.Size = new System.Drawing.Size(494, 22);
            this.pnlKVPVBasistarif.TabIndex = 25;
            // 
            // naBeitragKrankenPflegeVersicherungBasistarif
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragKrankenPflegeVersicherungBasistarif.Appearance = appearance11;
            this.naBeitragKrankenPflegeVersicherungBasistarif.AutoSize = false;
            this.naBeitragKrankenPflegeVersicherungBasistarif.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKrankenPflegeVersicherungBasistarif.Location = new System.Drawing.Point(390, 0);
            this.naBeitragKrankenPflegeVersicherungBasistarif.MaskInput = "{currency:-9.2}";
            this.naBeitragKrankenPflegeVersicherungBasistarif.Name = "naBeitragKrankenPflegeVersicherungBasistarif";
            this.naBeitragKrankenPflegeVersicherungBasistarif.PromptChar = ' ';
            this.naBeitragKrankenPflegeVersicherungBasistarif.ReadOnly = true;
            this.naBeitragKrankenPflegeVersicherungBasistarif.Size = new System.Drawing.Size(93, 22);
            this.naBeitragKrankenPflegeVersicherungBasistarif.TabIndex = 12;
            this.naBeitragKrankenPflegeVersicherungBasistarif.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousControl;
            this.naBeitragKrankenPflegeVersicherungBasistarif.TabStop = false;
            // 
            // lblKVPVBasistarif
            // 
            this.lblKVPVBasistarif.Location = new System.Drawing.Point(0, 0);
            this.lblKVPVBasistarif.Name = "lblKVPVBasistarif";
            this.lblKVPVBasistarif.Size = new System.Drawing.Size(313, 22);
            this.lblKVPVBasistarif.TabIndex = 10;
            this.lblKVPVBasistarif.Text = "= verbleibend abzugsfähiger Beitrag";
            // 
            // pnlLinie1
            // 
            this.pnlLinie1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.pnlLinie1.Location = new System.Drawing.Point(11, 94);
            this.pnlLinie1.Name = "pnlLinie1";
            this.pnlLinie1.Size = new System.Drawing.Size(480, 1);
            this.pnlLinie1.TabIndex = 46;
            // 
            // pnlZuschussKVPV
            // 
            // 
            // pnlZuschussKVPV.ClientArea
            // 
            this.pnlZuschussKVPV.ClientArea.Controls.Add(this.naZuschussPrivateKrankenPflegeArbeitgeber);
            this.pnlZuschussKVPV.ClientArea.Controls.Add(this.lblZuschussKVPV);
            this.pnlZuschussKVPV.Location = new System.Drawing.Point(8, 127);
            this.pnlZuschussKVPV.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlZuschussKVPV.Name = "pnlZuschussKVPV";
            this.pnlZuschussKVPV.Size = new System.Drawing.Size(494, 22);
            this.pnlZuschussKVPV.TabIndex = 24;
            // 
            // naZuschussPrivateKrankenPflegeArbeitgeber
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naZuschussPrivateKrankenPflegeArbeitgeber.Appearance = appearance12;
            this.naZuschussPrivateKrankenPflegeArbeitgeber.AutoSize = false;
            this.naZuschussPrivateKrankenPflegeArbeitgeber.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naZuschussPrivateKrankenPflegeArbeitgeber.Location = new System.Drawing.Point(390, 0);
            this.naZuschussPrivateKrankenPflegeArbeitgeber.Name = "naZuschussPrivateKrankenPflegeArbeitgeber";
            this.naZuschussPrivateKrankenPflegeArbeitgeber.PromptChar = ' ';
            this.naZuschussPrivateKrankenPflegeArbeitgeber.ReadOnly = true;
            this.naZuschussPrivateKrankenPflegeArbeitgeber.Size = new System.Drawing.Size(93, 22);
            this.naZuschussPrivateKrankenPflegeArbeitgeber.TabIndex = 12;
            this.naZuschussPrivateKrankenPflegeArbeitgeber.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousControl;
            this.naZuschussPrivateKrankenPflegeArbeitgeber.TabStop = false;
            // 
            // lblZuschussKVPV
            // 
            this.lblZuschussKVPV.Location = new System.Drawing.Point(0, 0);
            this.lblZuschussKVPV.Name = "lblZuschussKVPV";
            this.lblZuschussKVPV.Size = new System.Drawing.Size(313, 22);
            this.lblZuschussKVPV.TabIndex = 10;
            this.lblZuschussKVPV.Text = "abzgl. steuerfreier Arbeitgeberzuschuss";
            // 
            // pnlKVPVBasistarifVorAGZuschuss
            // 
            // 
            // pnlKVPVBasistarifVorAGZuschuss.ClientArea
            // 
            this.pnlKVPVBasistarifVorAGZuschuss.ClientArea.Controls.Add(this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss);
            this.pnlKVPVBasistarifVorAGZuschuss.ClientArea.Controls.Add(this.lblKVPVBasistarifVorAGZuschuss);
            this.pnlKVPVBasistarifVorAGZuschuss.Location = new System.Drawing.Point(8, 101);
            this.pnlKVPVBasistarifVorAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlKVPVBasistarifVorAGZuschuss.Name = "pnlKVPVBasistarifVorAGZuschuss";
            this.pnlKVPVBasistarifVorAGZuschuss.Size = new System.Drawing.Size(494, 22);
            this.pnlKVPVBasistarifVorAGZuschuss.TabIndex = 24;
            // 
            // naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.Appearance = appearance13;
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.AutoSize = false;
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.Location = new System.Drawing.Point(390, 0);
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.Name = "naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss";
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.PromptChar = ' ';
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.ReadOnly = true;
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.Size = new System.Drawing.Size(93, 22);
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.TabIndex = 12;
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousControl;
            this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss.TabStop = false;
            // 
            // lblKVPVBasistarifVorAGZuschuss
            // 
            this.lblKVPVBasistarifVorAGZuschuss.Location = new System.Drawing.Point(0, 0);
            this.lblKVPVBasistarifVorAGZuschuss.Name = "lblKVPVBasistarifVorAGZuschuss";
            this.lblKVPVBasistarifVorAGZuschuss.Size = new System.Drawing.Size(313, 22);
            this.lblKVPVBasistarifVorAGZuschuss.TabIndex = 10;
            this.lblKVPVBasistarifVorAGZuschuss.Text = "= gesamt abzugsfähiger Beitrag";
            // 
            // pnlNichtAbzugsfaehig
            // 
            // 
            // pnlNichtAbzugsfaehig.ClientArea
            // 
            this.pnlNichtAbzugsfaehig.ClientArea.Controls.Add(this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag);
            this.pnlNichtAbzugsfaehig.ClientArea.Controls.Add(this.lblNichtabzugsfaehig);
            this.pnlNichtAbzugsfaehig.Location = new System.Drawing.Point(8, 46);
            this.pnlNichtAbzugsfaehig.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlNichtAbzugsfaehig.Name = "pnlNichtAbzugsfaehig";
            this.pnlNichtAbzugsfaehig.Size = new System.Drawing.Size(494, 44);
            this.pnlNichtAbzugsfaehig.TabIndex = 24;
            // 
            // naNichtAbzugsfaehigerKrankenVersicherungsbeitrag
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Appearance = appearance15;
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.AutoSize = false;
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Location = new System.Drawing.Point(390, 11);
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Name = "naNichtAbzugsfaehigerKrankenVersicherungsbeitrag";
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.PromptChar = ' ';
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.ReadOnly = true;
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Size = new System.Drawing.Size(93, 22);
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.TabIndex = 12;
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousControl;
            this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.TabStop = false;
            // 
            // lblNichtabzugsfaehig
            // 
            this.lblNichtabzugsfaehig.Location = new System.Drawing.Point(0, 0);
            this.lblNichtabzugsfaehig.Name = "lblNichtabzugsfaehig";
            this.lblNichtabzugsfaehig.Size = new System.Drawing.Size(313, 44);
            this.lblNichtabzugsfaehig.TabIndex = 10;
            this.lblNichtabzugsfaehig.Text = "abzgl. nicht abzugsfähige Krankenversicherung (Krankentagegeld, Komfortleistungen)" +
    "";
            // 
            // pnlBeitragPrivateKVPV
            // 
            // 
            // pnlBeitragPrivateKVPV.ClientArea
            // 
            this.pnlBeitragPrivateKVPV.ClientArea.Controls.Add(this.naBeitragPrivateKVPV);
            this.pnlBeitragPrivateKVPV.ClientArea.Controls.Add(this.lblPrivateKVPV);
            this.pnlBeitragPrivateKVPV.Location = new System.Drawing.Point(8, 20);
            this.pnlBeitragPrivateKVPV.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBeitragPrivateKVPV.Name = "pnlBeitragPrivateKVPV";
            this.pnlBeitragPrivateKVPV.Size = new System.Drawing.Size(494, 22);
            this.pnlBeitragPrivateKVPV.TabIndex = 23;
            // 
            // naBeitragPrivateKVPV
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragPrivateKVPV.Appearance = appearance14;
            this.naBeitragPrivateKVPV.AutoSize = false;
            this.naBeitragPrivateKVPV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragPrivateKVPV.Location = new System.Drawing.Point(390, 0);
            this.naBeitragPrivateKVPV.Name = "naBeitragPrivateKVPV";
            this.naBeitragPrivateKVPV.PromptChar = ' ';
            this.naBeitragPrivateKVPV.ReadOnly = true;
            this.naBeitragPrivateKVPV.Size = new System.Drawing.Size(93, 22);
            this.naBeitragPrivateKVPV.TabIndex = 12;
            this.naBeitragPrivateKVPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousControl;
            this.naBeitragPrivateKVPV.TabStop = false;
            // 
            // lblPrivateKVPV
            // 
            this.lblPrivateKVPV.Location = new System.Drawing.Point(0, 0);
            this.lblPrivateKVPV.Name = "lblPrivateKVPV";
            this.lblPrivateKVPV.Size = new System.Drawing.Size(313, 22);
            this.lblPrivateKVPV.TabIndex = 10;
            this.lblPrivateKVPV.Text = "Gesamtbeitrag zur Kranken-/ Pflegeversicherung";
            // 
            // PrivateKVPV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "PrivateKVPV";
            this.Size = new System.Drawing.Size(514, 200);
            this.Tag = "transparent";
            this.groupBox1.ResumeLayout(false);
            this.pnlKVPVBasistarif.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarif)).EndInit();
            this.pnlZuschussKVPV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naZuschussPrivateKrankenPflegeArbeitgeber)).EndInit();
            this.pnlKVPVBasistarifVorAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarifVorAbzugZuschuss)).EndInit();
            this.pnlNichtAbzugsfaehig.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag)).EndInit();
            this.pnlBeitragPrivateKVPV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPrivateKVPV)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
