/*
 * A read-only dialog that lays out, row by row, how the remaining annual ceiling for Basisrente
 * contributions is reached for the current customer. The public constructor stores the pension
 * path and options, then fillGUI sets the label texts through setLabelTexte, fetches one
 * OutputVorsorgeaufwendungen from VorsorgeaufwendungenService for the customer and the interested
 * party's insurance start year, and copies its amounts into the currency fields. Partner rows are
 * shown only for married customers, and the monthly row only when showMonatswert is set. The info
 * button opens a help box, and OK closes the form.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.ApplicationFrames
{
    public class InfoBasisrenteHoechstBeitrag : UIDetailmasken
    {
        /// <summary>
        /// Pension path: the year of its VI insurance start selects the calculation year, and its
        /// product variant selects the configured label text; the protected constructor leaves it
        /// null.
        /// </summary>
        private readonly VersorgungswegRente rente;
        /// <summary>
        /// When false, the monthly row and its label are hidden instead of filled.
        /// </summary>
        private readonly bool showMonatswert;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblPlichtversorungPA;
        private Infragistics.Win.Misc.UltraLabel lblPlichtversorungVI;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neGesetzlicheRentePA;
        private Common_UI.Components.Input.CurrencyInput neGesetzlicheRenteVI;
        private Common_UI.Components.Input.CurrencyInput neHoechstbeitragAltersvorsorge;
        private Common_UI.Components.Input.CurrencyInput neKuerzungsbetrag;
        private Common_UI.Components.Input.CurrencyInput neHoechstbeitragAltersvorsorgeGesetz;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        protected Common_UI.ButtonControls.InfoButton btnInfo;
        private Common_UI.Components.Input.CurrencyInput neHoechstbeitragBasisrente;
        private Infragistics.Win.Misc.UltraLabel lblHoechstbetragBasisrente;
        protected Infragistics.Win.Misc.UltraLabel lblMaxSparleistung;
        protected Infragistics.Win.Misc.UltraLabel lblBasisrentePA;
        protected Common_UI.Components.Input.CurrencyInput neMaxSparleistungJahr;
        protected Common_UI.Components.Input.CurrencyInput neBasisrentePA;
        protected Infragistics.Win.Misc.UltraPanel panel3;
        protected Common_UI.Components.Input.CurrencyInput neMaxSparleistungMonat;
        protected Infragistics.Win.Misc.UltraLabel label4;
        protected Infragistics.Win.Misc.UltraGroupBox grpHoechstbeitragBasisrente;
        protected Infragistics.Win.Misc.UltraLabel lblBasisrenteVI;
        protected Common_UI.Components.Input.CurrencyInput neBasisrenteVI;
        /// <summary>
        /// Help box name passed to openInfoBox; the public constructors replace this default with
        /// their argument.
        /// </summary>
        private readonly string fileNameInfoBox = "InfoKuerzungsbetrag";
        /// <summary>
        /// Empty means the configured product text is used in the titles; any other value replaces
        /// that text.
        /// </summary>
        private readonly string labelTitel = string.Empty;

        /// <summary>
        /// InitializeComponent must run first because fillGUI writes into the controls it creates;
        /// rente and showMonatswert must be set before fillGUI reads them.
        /// </summary>
        public InfoBasisrenteHoechstBeitrag(VersorgungswegRente rente1, string fileNameInfoBox1, bool showMonatswert1)
            : base()
        {
            this.InitializeComponent();
            this.rente = rente1;
            this.fileNameInfoBox = fileNameInfoBox1;
            this.showMonatswert = showMonatswert1;
            this.fillGUI();
            this.setVisualStyle();
        }

        /// <summary>
        /// The chained constructor has already run fillGUI with an empty labelTitel, so fillGUI
        /// runs a second time here to apply the custom title; the service call is repeated as a
        /// result.
        /// </summary>
        public InfoBasisrenteHoechstBeitrag(VersorgungswegRente rente1, string fileNameInfoBox1, bool showMonatswert1, string labeltitel1)
            : this(rente1, fileNameInfoBox1, showMonatswert1)
        {
            this.labelTitel = labeltitel1;
            this.fillGUI();
        }


        /// <summary>
        /// Builds the controls only, without data; rente stays null, so fillGUI must not run on an
        /// instance created this way.
        /// </summary>
        protected InfoBasisrenteHoechstBeitrag()
        {
            this.InitializeComponent();
        }


        protected virtual void fillGUI()
        {
            this.setLabelTexte();
            OutputVorsorgeaufwendungen vorsorgeaufwendungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(
                this.Kunde,
                this.rente.getVersicherungsbeginnVI().getYear());

            // Both limits come from the input side of the calculation, while the remaining amounts
            // below come from its 2010 output.
            decimal kuerzungsbetrag = vorsorgeaufwendungen.getInputVorsorgeaufwendungen().getMaximalSummeAltersvorsorgeaufwendungen();
            decimal höchstbeitrag = vorsorgeaufwendungen.getInputVorsorgeaufwendungen().getMaximalbeitragAltersvorsorgeaufwendungen();

            // Only the statutory ceiling is doubled for married customers, e.g. 20000 becomes
            // 40000; the Kürzungsbetrag and all output values are shown as the service returns
            // them.
            if (this.Kunde.isVerheiratet())
            {
                höchstbeitrag *= 2;
            }

            this.neHoechstbeitragAltersvorsorgeGesetz.Value = höchstbeitrag;
            this.neKuerzungsbetrag.Value = kuerzungsbetrag;
            this.neHoechstbeitragAltersvorsorge.Value = vorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010();
            this.neGesetzlicheRenteVI.Value = vorsorgeaufwendungen.getBeitragPflichtversorgung(VIPA.VI);
            this.neHoechstbeitragBasisrente.Value = vorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getHoechstBeitragBasisrente2010();
            this.neBasisrenteVI.Value = vorsorgeaufwendungen.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.VI);

            // Partner amounts are set only for married customers; otherwise the fields keep their
            // earlier values and hidePA hides them.
            if (this.Kunde.isVerheiratet())
            {
                this.neGesetzlicheRentePA.Value = vorsorgeaufwendungen.getBeitragPflichtversorgung(VIPA.PA);
                this.neBasisrentePA.Value = vorsorgeaufwendungen.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.PA);
            }

            this.neMaxSparleistungJahr.Value = vorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getVerbleibenderhoechstBeitragBasisrente2010();
            if (this.showMonatswert)
            {
                // Plain decimal division with no rounding here, e.g. 2400 / 12 = 200 and 1000 / 12
                // = 83.333…
                this.neMaxSparleistungMonat.Value = vorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getVerbleibenderhoechstBeitragBasisrente2010() / 12;
            }
            else
            {
                this.neMaxSparleistungMonat.Visible = false;
                this.label4.Visible = false;
            }

            // Runs after the values are set so partner row visibility follows the current marital
            // status on every call of fillGUI.
            this.hidePA();
            this.btnOk.Focus();

        }

        /// <summary>
        /// Builds the title from a fixed "Höchstbeitrag " prefix and either the configured text for
        /// the product variant or labelTitel. The Pflichtversorgung labels name the insurance type
        /// of the interested party and, if the customer is married, of the partner.
        /// </summary>
        protected virtual void setLabelTexte()
        {
            string texterg = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(this.rente.getProduktVariante(), Rententyp.NULL_LBASIS);

            // The config lookup still runs when labelTitel is set, even though its result is then
            // discarded.
            if (this.labelTitel != string.Empty)
            {
                texterg = this.labelTitel;
            }

            this.lblTitel.Text = "Höchstbeitrag " + texterg;
            this.grpHoechstbeitragBasisrente.Text = "Höchstbeitrag " + texterg;
            this.lblHoechstbetragBasisrente.Text = "= Höchstbeitrag " + texterg;
            this.lblBasisrenteVI.Text = "abzgl. Beitrag bereits bestehender Basisrenten (Interessent)";
            this.lblBasisrentePA.Text = "abzgl. Beitrag bereits bestehender Basisrenten (Partner)";

            // Both GESETZLICHE_RENTENVERSICHERUNG and KEINE show the statutory pension text; every
            // other value shows the text that EnumTextPairProvider supplies for it.
            if (this.Kunde.getInteressent().getPflichtversorgung() == Pflichtversorgung.GESETZLICHE_RENTENVERSICHERUNG
                || this.Kunde.getInteressent().getPflichtversorgung() == Pflichtversorgung.KEINE)
            {
                this.lblPlichtversorungVI.Text = string.Format(
                    "Jahresbeitrag {0} (Interessent)",
                    "gesetzliche Rentenversicherung");
            }
            else
            {
                this.lblPlichtversorungVI.Text = string.Format(
                    "Jahresbeitrag {0} (Interessent)",
                    EnumTextPairProvider.getEnumTextPair(this.Kunde.getInteressent().getPflichtversorgung()).getText());
            }

            // The partner label is only written for married customers; for others it keeps its
            // designer text and is hidden by hidePA.
            if (this.Kunde.isVerheiratet())
            {
                if (this.Kunde.getEhegatte().getPflichtversorgung() == Pflichtversorgung.GESETZLICHE_RENTENVERSICHERUNG
                    || this.Kunde.getEhegatte().getPflichtversorgung() == Pflichtversorgung.KEINE)
                {
                    this.lblPlichtversorungPA.Text = string.Format(
                        "Jahresbeitrag {0} (Partner)",
                        "gesetzliche Rentenversicherung");
                }
                else
                {
                    this.lblPlichtversorungPA.Text = string.Format(
                        "Jahresbeitrag {0} (Partner)",
                        EnumTextPairProvider.getEnumTextPair(this.Kunde.getEhegatte().getPflichtversorgung()).getText());
                }
            }
        }

        /// <summary>
        /// Sets visibility in both directions, not only hiding, so a later fillGUI call shows the
        /// four partner controls again if the customer has become married.
        /// </summary>
        private void hidePA()
        {
            if (this.Kunde.isVerheiratet())
            {
                this.neBasisrentePA.Visible = true;
                this.neGesetzlicheRentePA.Visible = true;
                this.lblPlichtversorungPA.Visible = true;
                this.lblBasisrentePA.Visible = true;
            }
            else
            {
                this.neBasisrentePA.Visible = false;
                this.neGesetzlicheRentePA.Visible = false;
                this.lblPlichtversorungPA.Visible = false;
                this.lblBasisrentePA.Visible = false;
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            // Opens the help box named by fileNameInfoBox under a fixed heading and caption about
            // the Kürzungsbetrag.
            this.openInfoBox(this.fileNameInfoBox, "Kürzungsbetrag nach § 10 Abs. 3 Satz 3 EStG", "Info Kürzungsbetrag");
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Releases designer components only on an explicit dispose, not from the finalizer
            // path.
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Required method fr Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            this.grpHoechstbeitragBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.neMaxSparleistungMonat = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neHoechstbeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.lblHoechstbetragBasisrente = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.neMaxSparleistungJahr = new Common_UI.Components.Input.CurrencyInput();
            this.neBasisrentePA = new Common_UI.Components.Input.CurrencyInput();
            this.neGesetzlicheRentePA = new Common_UI.Components.Input.CurrencyInput();
            this.neBasisrenteVI = new Common_UI.Components.Input.CurrencyInput();
            this.neGesetzlicheRenteVI = new Common_UI.Components.Input.CurrencyInput();
            this.neHoechstbeitragAltersvorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neKuerzungsbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.neHoechstbeitragAltersvorsorgeGesetz = new Common_UI.Components.Input.CurrencyInput();
            this.lblMaxSparleistung = new Infragistics.Win.Misc.UltraLabel();
            this.lblBasisrentePA = new Infragistics.Win.Misc.UltraLabel();
            this.lblPlichtversorungPA = new Infragistics.Win.Misc.UltraLabel();
            this.lblBasisrenteVI = new Infragistics.Win.Misc.UltraLabel();
            this.lblPlichtversorungVI = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpHoechstbeitragBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neMaxSparleistungMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMaxSparleistungJahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBasisrentePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheRentePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBasisrenteVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheRenteVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragAltersvorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKuerzungsbetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragAltersvorsorgeGesetz)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(699, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(219, 13);
            this.lblTitel.Text = "Höchstbeitrag <varBasisrentenbezeichnung>";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(434, 399);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(301, 394);
            this.btnOk.Size = new System.Drawing.Size(110, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpHoechstbeitragBasisrente
            // 
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neMaxSparleistungMonat);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label4);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neHoechstbeitragBasisrente);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblHoechstbetragBasisrente);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.panel3);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.btnInfo);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.panel2);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.panel1);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neMaxSparleistungJahr);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neBasisrentePA);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neGesetzlicheRentePA);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neBasisrenteVI);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neGesetzlicheRenteVI);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neHoechstbeitragAltersvorsorge);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neKuerzungsbetrag);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neHoechstbeitragAltersvorsorgeGesetz);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblMaxSparleistung);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblBasisrentePA);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblPlichtversorungPA);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblBasisrenteVI);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblPlichtversorungVI);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label3);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label2);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label1);
            this.grpHoechstbeitragBasisrente.Location = new System.Drawing.Point(12, 38);
            this.grpHoechstbeitragBasisrente.Name = "grpHoechstbeitragBasisrente";
            this.grpHoechstbeitragBasisrente.Size = new System.Drawing.Size(675, 348);
            this.grpHoechstbeitragBasisrente.TabIndex = 32;
            this.grpHoechstbeitragBasisrente.TabStop = false;
            this.grpHoechstbeitragBasisrente.Text = "Höchstbeitrag <varBezeichnungBasisrente>";
            // 
            // neMaxSparleistungMonat
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neMaxSparleistungMonat.Appearance = appearance7;
            this.neMaxSparleistungMonat.AutoSize = false;
            this.neMaxSparleistungMonat.Location = new System.Drawing.Point(561, 317);
            this.neMaxSparleistungMonat.Name = "neMaxSparleistungMonat";
            this.neMaxSparleistungMonat.PromptChar = ' ';
            this.neMaxSparleistungMonat.ReadOnly = true;
            this.neMaxSparleistungMonat.Size = new System.Drawing.Size(105, 22);
            this.neMaxSparleistungMonat.TabIndex = 24;
            this.neMaxSparleistungMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 317);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(490, 22);
            this.label4.TabIndex = 23;
            this.label4.Text = "= verbleibender Höchstbeitrag pro Monat";
            // 
            // neHoechstbeitragBasisrente
            // 
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neHoechstbeitragBasisrente.Appearance = appearance19;
            this.neHoechstbeitragBasisrente.AutoSize = false;
            this.neHoechstbeitragBasisrente.Location = new System.Drawing.Point(562, 193);
            this.neHoechstbeitragBasisrente.Name = "neHoechstbeitragBasisrente";
            this.neHoechstbeitragBasisrente.PromptChar = ' ';
            this.neHoechstbeitragBasisrente.ReadOnly = true;
            this.neHoechstbeitragBasisrente.Size = new System.Drawing.Size(105, 22);
            this.neHoechstbeitragBasisrente.TabIndex = 22;
            this.neHoechstbeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblHoechstbetragBasisrente
            // 
            this.lblHoechstbetragBasisrente.Location = new System.Drawing.Point(7, 193);
            this.lblHoechstbetragBasisrente.Name = "lblHoechstbetragBasisrente";
            this.lblHoechstbetragBasisrente.Size = new System.Drawing.Size(490, 22);
            this.lblHoechstbetragBasisrente.TabIndex = 21;
            this.lblHoechstbetragBasisrente.Text = "= Höchstbeitrag <varBezeichnungBasisrente>";
            // 
            // panel3
            // 
            this.panel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched;
            this.panel3.Location = new System.Drawing.Point(6, 279);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(660, 1);
            this.panel3.TabIndex = 18;
            // 
            // btnInfo
            // 
            this.btnInfo.BackColor = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(537, 56);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 18;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched;
            this.panel2.Location = new System.Drawing.Point(6, 183);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(660, 1);
            this.panel2.TabIndex = 17;
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched;
            this.panel1.Location = new System.Drawing.Point(6, 87);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(660, 1);
            this.panel1.TabIndex = 16;
            // 
            // neMaxSparleistungJahr
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neMaxSparleistungJahr.Appearance = appearance17;
            this.neMaxSparleistungJahr.AutoSize = false;
            this.neMaxSparleistungJahr.Location = new System.Drawing.Point(561, 290);
            this.neMaxSparleistungJahr.Name = "neMaxSparleistungJahr";
            this.neMaxSparleistungJahr.PromptChar = ' ';
            this.neMaxSparleistungJahr.ReadOnly = true;
            this.neMaxSparleistungJahr.Size = new System.Drawing.Size(105, 22);
            this.neMaxSparleistungJahr.TabIndex = 15;
            this.neMaxSparleistungJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neBasisrentePA
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBasisrentePA.Appearance = appearance13;
            this.neBasisrentePA.AutoSize = false;
            this.neBasisrentePA.Location = new System.Drawing.Point(561, 247);
            this.neBasisrentePA.Name = "neBasisrentePA";
            this.neBasisrentePA.PromptChar = ' ';
            this.neBasisrentePA.ReadOnly = true;
            this.neBasisrentePA.Size = new System.Drawing.Size(105, 22);
            this.neBasisrentePA.TabIndex = 14;
            this.neBasisrentePA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neGesetzlicheRentePA
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGesetzlicheRentePA.Appearance = appearance15;
            this.neGesetzlicheRentePA.AutoSize = false;
            this.neGesetzlicheRentePA.Location = new System.Drawing.Point(561, 152);
            this.neGesetzlicheRentePA.Name = "neGesetzlicheRentePA";
            this.neGesetzlicheRentePA.PromptChar = ' ';
            this.neGesetzlicheRentePA.ReadOnly = true;
            this.neGesetzlicheRentePA.Size = new System.Drawing.Size(105, 22);
            this.neGesetzlicheRentePA.TabIndex = 13;
            this.neGesetzlicheRentePA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neBasisrenteVI
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBasisrenteVI.Appearance = appearance11;
            this.neBasisrenteVI.AutoSize = false;
            this.neBasisrenteVI.Location = new System.Drawing.Point(561, 220);
            this.neBasisrenteVI.Name = "neBasisrenteVI";
            this.neBasisrenteVI.PromptChar = ' ';
            this.neBasisrenteVI.ReadOnly = true;
            this.neBasisrenteVI.Size = new System.Drawing.Size(105, 22);
            this.neBasisrenteVI.TabIndex = 12;
            this.neBasisrenteVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neGesetzlicheRenteVI
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGesetzlicheRenteVI.Appearance = appearance9;
            this.neGesetzlicheRenteVI.AutoSize = false;
            this.neGesetzlicheRenteVI.Location = new System.Drawing.Point(561, 125);
            this.neGesetzlicheRenteVI.Name = "neGesetzlicheRenteVI";
            this.neGesetzlicheRenteVI.PromptChar = ' ';
            this.neGesetzlicheRenteVI.ReadOnly = true;
            this.neGesetzlicheRenteVI.Size = new System.Drawing.Size(105, 22);
            this.neGesetzlicheRenteVI.TabIndex = 11;
            this.neGesetzlicheRenteVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neHoechstbeitragAltersvorsorge
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neHoechstbeitragAltersvorsorge.Appearance = appearance8;
            this.neHoechstbeitragAltersvorsorge.AutoSize = false;
            this.neHoechstbeitragAltersvorsorge.Location = new System.Drawing.Point(561, 98);
            this.neHoechstbeitragAltersvorsorge.Name = "neHoechstbeitragAltersvorsorge";
            this.neHoechstbeitragAltersvorsorge.PromptChar = ' ';
            this.neHoechstbeitragAltersvorsorge.ReadOnly = true;
            this.neHoechstbeitragAltersvorsorge.Size = new System.Drawing.Size(105, 22);
            this.neHoechstbeitragAltersvorsorge.TabIndex = 10;
            this.neHoechstbeitragAltersvorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neKuerzungsbetrag
            // 
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neKuerzungsbetrag.Appearance = appearance18;
            this.neKuerzungsbetrag.AutoSize = false;
            this.neKuerzungsbetrag.Location = new System.Drawing.Point(561, 56);
            this.neKuerzungsbetrag.Name = "neKuerzungsbetrag";
            this.neKuerzungsbetrag.PromptChar = ' ';
            this.neKuerzungsbetrag.ReadOnly = true;
            this.neKuerzungsbetrag.Size = new System.Drawing.Size(105, 22);
            this.neKuerzungsbetrag.TabIndex = 9;
            this.neKuerzungsbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neHoechstbeitragAltersvorsorgeGesetz
            // 
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neHoechstbeitragAltersvorsorgeGesetz.Appearance = appearance20;
            this.neHoechstbeitragAltersvorsorgeGesetz.AutoSize = false;
            this.neHoechstbeitragAltersvorsorgeGesetz.Location = new System.Drawing.Point(561, 26);
            this.neHoechstbeitragAltersvorsorgeGesetz.Name = "neHoechstbeitragAltersvorsorgeGesetz";
            this.neHoechstbeitragAltersvorsorgeGesetz.PromptChar = ' ';
            this.neHoechstbeitragAltersvorsorgeGesetz.ReadOnly = true;
            this.neHoechstbeitragAltersvorsorgeGesetz.Size = new System.Drawing.Size(105, 22);
            this.neHoechstbeitragAltersvorsorgeGesetz.TabIndex = 8;
            this.neHoechstbeitragAltersvorsorgeGesetz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblMaxSparleistung
            // 
            this.lblMaxSparleistung.Location = new System.Drawing.Point(6, 290);
            this.lblMaxSparleistung.Name = "lblMaxSparleistung";
            this.lblMaxSparleistung.Size = new System.Drawing.Size(490, 22);
            this.lblMaxSparleistung.TabIndex = 7;
            this.lblMaxSparleistung.Text = "= verbleibender Höchstbeitrag pro Jahr";
            // 
            // lblBasisrentePA
            // 
            this.lblBasisrentePA.Location = new System.Drawing.Point(6, 247);
            this.lblBasisrentePA.Name = "lblBasisrentePA";
            this.lblBasisrentePA.Size = new System.Drawing.Size(490, 22);
            this.lblBasisrentePA.TabIndex = 6;
            this.lblBasisrentePA.Text = "abzgl. Beitrag bereits bestehende <varBezeichnungBasisrente> (Partner)";
            // 
            // lblPlichtversorungPA
            // 
            this.lblPlichtversorungPA.Location = new System.Drawing.Point(6, 152);
            this.lblPlichtversorungPA.Name = "lblPlichtversorungPA";
            this.lblPlichtversorungPA.Size = new System.Drawing.Size(490, 22);
            this.lblPlichtversorungPA.TabIndex = 5;
            this.lblPlichtversorungPA.Text = "abzgl. Beitrag <varTextPlichtversorgungPA> (Partner)";
            // 
            // lblBasisrenteVI
            // 
            this.lblBasisrenteVI.Location = new System.Drawing.Point(6, 220);
            this.lblBasisrenteVI.Name = "lblBasisrenteVI";
            this.lblBasisrenteVI.Size = new System.Drawing.Size(490, 22);
            this.lblBasisrenteVI.TabIndex = 4;
            this.lblBasisrenteVI.Text = "abzgl. Beitrag bereits bestehende <varBezeichnungBasisrente> (Interessent)";
            // 
            // lblPlichtversorungVI
            // 
            this.lblPlichtversorungVI.Location = new System.Drawing.Point(6, 125);
            this.lblPlichtversorungVI.Name = "lblPlichtversorungVI";
            this.lblPlichtversorungVI.Size = new System.Drawing.Size(490, 22);
            this.lblPlichtversorungVI.TabIndex = 3;
            this.lblPlichtversorungVI.Text = "abzgl. Beitrag <varTextPlichtversorgungVI> (Interessent)";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 98);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(490, 22);
            this.label3.TabIndex = 2;
            this.label3.Text = "= verbleibender Höchstbeitrag Altersvorsorgeaufwendungen";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 56);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(490, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "abzgl. Kürzungsbetrag (§ 10 Abs. 3 Satz 3 EStG)";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(490, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Höchstbeitrag Altersvorsorgeaufwendungen (§ 10 Abs. 3 Satz 1 und 2 EStG)";
            // 
            // InfoBasisrenteHoechstBeitrag
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(699, 426);
            this.Controls.Add(this.grpHoechstbeitragBasisrente);
            this.Name = "InfoBasisrenteHoechstBeitrag";
            this.Text = "Höchstbeitrag <varBasisrentenbezeichnung>";
            this.Titel = "Höchstbeitrag <varBasisrentenbezeichnung>";
            this.Controls.SetChildIndex(this.grpHoechstbeitragBasisrente, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpHoechstbeitragBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neMaxSparleistungMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMaxSparleistungJahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBasisrentePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheRentePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBasisrenteVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheRenteVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragAltersvorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKuerzungsbetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragAltersvorsorgeGesetz)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

    }
}
