/*
 * Shows, read-only, how an insurance premium is derived for a loan, in four stacked groups:
 * earnings, tax, the check against the loan amount, and the yearly premium. The constructor builds
 * the designer controls, applies the visual style, stores the insurance object and the current
 * customer's scenario, then calls fillGUI. fillGUI copies getter results from those two objects
 * into the fields and computes none of the figures itself. The info buttons open modal HTML info
 * boxes by text key, and the print button opens a document view whose name comes from the
 * prospect's name.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinMaskedEdit;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Print.Interfaces;
using Tool_Print.BRASANOR.Print;

namespace Tool_UI.BRASANOR.ApplicationFrames
{
    /// <summary>
    /// Read-only detail dialog that shows how the insurance premium is derived: earnings, tax, the
    /// check against the loan amount and the yearly premium over the term.
    /// </summary>
    public class ErmittlungDesVersicherungsbeitrags : UIDetailmasken
    {
        //	// ---------------------------------------------------------------------
        #region Variablendeklarationen

        /// <summary>
        /// Die AfBe-Rentenversicherungsobjekt
        /// </summary>
        private readonly Rentenversicherung rentenversicherung;

        /// <summary>
        /// Referenz auf das Tilgungsrechner-Szeanario
        /// </summary>
        private readonly BRASANORSzenario szenario;

        private IContainer components;
        private UltraGroupBox grpErtragsermittlung;
        private UltraLabel label1;
        private CurrencyInput neIllustrierteKapitalabfindung;
        private UltraPanel pnlStrich;
        private UltraLabel label3;
        private CurrencyInput neErtraege;
        private UltraLabel label2;
        private CurrencyInput neGezahlteBeitraege;
        private UltraGroupBox grpErmittlungBeitrag;
        private UltraLabel label4;
        private CurrencyInput neBeitragProJahr;
        private UltraLabel label5;
        private CurrencyInput neSummeGezahlteBeitraege;
        private UltraLabel label6;
        private UltraGroupBox grpAbgleichTilgungsSumme;
        private UltraPanel panel2;
        private UltraLabel label7;
        private CurrencyInput neTilgungDarlehenAbgleich;
        private UltraLabel label8;
        private CurrencyInput neSteuernAbgleich;
        private CurrencyInput neIllustrierteKapitalabfindungAbleich;
        private UltraLabel label9;
        private UltraLabel label10;
        private IntegerInput neLaufzeit;
        private UltraGroupBox grpSteuerBerechnung;
        private UltraLabel label11;
        private UltraLabel label14;
        private UltraLabel label13;
        private UltraLabel label12;
        private CurrencyInput neZuZahlendeSteuer;
        /// <summary>
        /// Both PercentageInput fields use the mask "nnn.nn\%" and a MaxValue of 100, so they show
        /// a percentage up to 100 with two decimals rather than a fraction such as 0.25.
        /// </summary>
        private PercentageInput neAngenommenerSteuersatz;
        private CurrencyInput neZuVersteuerndeErtraege;
        private PercentageInput neSteuerpflichtigerAnteil;
        private UltraLabel label15;
        public PrintButton btnDrucken;
        protected InfoButton btnInfoKapitalabfindung;
        protected InfoButton btnSteuerErtragInfo;
        protected InfoButton btnSteuerpflichtigerAnteil;
        protected InfoButton btnKapitalAbfindung2;

        #endregion
        //	// ---------------------------------------------------------------------
        #region Initialisierung

        /// <summary>
        /// Konstruktor
        /// </summary>
        public ErmittlungDesVersicherungsbeitrags(Rentenversicherung rentenvericherung1)
        {
            // Initialize all components
            InitializeComponent();

            // Styling is applied right after the designer controls exist and before values are
            // written into them.
            this.setVisualStyle();

            // The argument is not checked; a null insurance object fails with a
            // NullReferenceException at the first getter call in fillGUI.
            this.rentenversicherung = rentenvericherung1;

            // The cast assumes the current customer's scenario is a BRASANORSzenario; any other
            // scenario type throws here, before the GUI is filled.
            this.szenario = (BRASANORSzenario)Kunde.getSzenario();

            // Must run after both fields are assigned, because fillGUI reads the insurance object
            // and the scenario.
            this.fillGUI();
        }

        //	// ---------------------------------------------------------------------
        public void fillGUI()
        {
            // Fills every read-only field from the insurance object and the scenario. All inputs
            // are read-only, so the dialog only shows values and never writes anything back.
            this.neIllustrierteKapitalabfindung.Value = 
                rentenversicherung.getNoetigeAblaufleistungVersicherung();
            // The same getter fills neSummeGezahlteBeitraege further down, so the premiums in the
            // earnings group and in the yearly group always show the same amount.
            this.neGezahlteBeitraege.Value = 
                rentenversicherung.getSummeNoetigeBeitraegeVersicherung();
            // The figure under the rule, "= Erträge", is the getter's result and is not recomputed
            // here from payout minus premiums, so the three lines only add up if the insurance
            // calculation keeps them consistent.
            this.neErtraege.Value = 
                rentenversicherung.getSummeErtraegeVersicherung();
            this.neSteuerpflichtigerAnteil.Value = 
                rentenversicherung.getSteuerpflichtigerAnteilVersicherung();
            this.neZuVersteuerndeErtraege.Value = 
                rentenversicherung.getSteuerpflichtigerErtragVersicherung();
            this.neAngenommenerSteuersatz.Value = 
                rentenversicherung.getRelevanterSteuersatz();
            // This tax value is shown again in the reconciliation group, so both fields must read
            // the same getter to stay equal.
            this.neZuZahlendeSteuer.Value = 
                rentenversicherung.getSteuerHoeheVersicherung();
            // The reconciliation group repeats the expected payout and the tax from the groups
            // above so it can be read on its own: payout minus tax should come out at the loan
            // amount shown below it.
            this.neIllustrierteKapitalabfindungAbleich.Value = 
                rentenversicherung.getNoetigeAblaufleistungVersicherung();
            this.neSteuernAbgleich.Value = 
                rentenversicherung.getSteuerHoeheVersicherung();
            // The loan amount comes from the scenario, not from the insurance object, so this line
            // is the one figure in the reconciliation that the insurance calculation does not
            // supply.
            this.neTilgungDarlehenAbgleich.Value = 
                szenario.getDarlehensangaben().getDarlehensbetrag();
            this.neSummeGezahlteBeitraege.Value = 
                rentenversicherung.getSummeNoetigeBeitraegeVersicherung();
            // The term is read from the scenario's loan data, not from the insurance object, just
            // like the loan amount above.
            this.neLaufzeit.Value = 
                szenario.getDarlehensangaben().getLaufzeit();
            this.neBeitragProJahr.Value = 
                rentenversicherung.getNoetigeBeitraegeJahrVersicherung();

            // A single-payment policy has no yearly premium over a term, so the whole "Ermittlung
            // des jährlichen Beitrags" group is hidden; its fields are still filled above and
            // simply not shown.
            if (rentenversicherung.getZahlungsweise() == Zahlungsweise.Einmalzahlung)
            {
                // Only visibility changes; the controls sit at fixed locations, so the footnote
                // and buttons below keep their place and the area of the group stays blank.
                this.grpErmittlungBeitrag.Visible = false;
            }
        }
       
        #endregion
        //	// ---------------------------------------------------------------------
        #region Events

        private void btnInfoKapitalabfindung_Click(object sender, EventArgs e)
        {
            // The key "InfoIllustrierteKapitalabfindung" is also used by
            // btnKapitalAbfindung2_Click; changing only one of them makes the two payout buttons
            // show different texts. ShowDialog(this) makes the box modal to this dialog.
            HTMLInfoBox info = new HTMLInfoBox("InfoIllustrierteKapitalabfindung", "Illustrierte Kapitalabfindung", "Info");
            info.ShowDialog(this);
        }

        private void btnSteuerpflichtigerAnteil_Click(object sender, EventArgs e)
        {
            // Opens the info text for the taxable share, shown modally over this dialog like the
            // other info boxes.
            HTMLInfoBox info = new HTMLInfoBox("InfoSteuerpflichtLebensversicherung", "Steuerpflichtiger Anteil", "Info");
            info.ShowDialog(this);
        }

        /// <summary>
        /// Opens the same info text as the payout button in the first group, since the
        /// reconciliation repeats that value.
        /// </summary>
        private void btnKapitalAbfindung2_Click(object sender, EventArgs e)
        {
            HTMLInfoBox info = new HTMLInfoBox("InfoIllustrierteKapitalabfindung", "Illustrierte Kapitalabfindung", "Info");
            info.ShowDialog(this);
        }

        //	// ---------------------------------------------------------------------
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Ok and Cancel both just close the dialog; nothing has to be saved because nothing
            // can be edited.
            this.Close();
        }

        //	// ---------------------------------------------------------------------
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // btnAbbrechen is set invisible in InitializeComponent, so users leave through
            // "Schließen", whose handler also just closes.
            this.Close();
        }


        //	// ---------------------------------------------------------------------
        private void btnSteuerErtragInfo_Click(object sender, EventArgs e)
        {
            // Uses the inherited openInfoBox helper instead of creating an HTMLInfoBox directly
            // like the other info handlers.
            openInfoBox("InfoRelevanterSteuersatz", "Relevanter Steuersatz", "Relevanter Steuersatz");
        }
        //	// ---------------------------------------------------------------------
        private void btnDrucken_Click(object sender, EventArgs e)
        {
            // The document name is built from the prospect's surname and first name plus a fixed
            // suffix, e.g. "Muster_Max_Ermittlung_des_Versicherungsbeitrags".
            string vn = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Ermittlung_des_Versicherungsbeitrags";
            // The report generator is created without the dialog's values, so the printed document
            // gets its figures from elsewhere and not from these fields.
            DokumentenAnsichtDOC dokumentAnsicht = new DokumentenAnsichtDOC("Ermittlung des Versicherungsbeitrags", new TXTextGenErmittlungVersicherungsbeitrag(), true, false);
            // The name is set before ShowDialog so the view already has it when it opens; the name
            // text is not altered, so characters from the prospect's name go into it unchanged.
            dokumentAnsicht.DocumentName = vn;
            dokumentAnsicht.ShowDialog(this);
        }
        #endregion
        //	// ---------------------------------------------------------------------
        #region Designer

        protected override void Dispose(bool disposing)
        {
            // The components container is only created by the designer when it is needed, so it
            // can be null here.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // Called in every case, whether disposing is true or false, so the base dialog can
            // release its own resources.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Configures the designer controls between SuspendLayout/BeginInit and the matching
        /// ResumeLayout/EndInit calls, so layout runs once at the end. pnlHeader, lblTitel, btnOk
        /// and btnAbbrechen come from the base class and are only resized, moved or wired here. The
        /// groups are stacked by fixed Y positions: earnings at 46, tax at 152, reconciliation at
        /// 282 and yearly premium at 388. Each SetChildIndex(..., 0) moves a control to the front,
        /// so the last one moved, btnDrucken, is topmost.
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
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            this.grpErtragsermittlung = new UltraGroupBox();
            this.btnInfoKapitalabfindung = new InfoButton();
            this.pnlStrich = new UltraPanel();
            this.label3 = new UltraLabel();
            this.neErtraege = new CurrencyInput();
            this.label2 = new UltraLabel();
            this.neGezahlteBeitraege = new CurrencyInput();
            this.neIllustrierteKapitalabfindung = new CurrencyInput();
            this.label1 = new UltraLabel();
            this.grpErmittlungBeitrag = new UltraGroupBox();
            this.label10 = new UltraLabel();
            this.neLaufzeit = new IntegerInput();
            this.label4 = new UltraLabel();
            this.neBeitragProJahr = new CurrencyInput();
            this.label5 = new UltraLabel();
            this.neSummeGezahlteBeitraege = new CurrencyInput();
            this.label6 = new UltraLabel();
            this.grpAbgleichTilgungsSumme = new UltraGroupBox();
            this.btnKapitalAbfindung2 = new InfoButton();
            this.panel2 = new UltraPanel();
            this.label7 = new UltraLabel();
            this.neTilgungDarlehenAbgleich = new CurrencyInput();
            this.label8 = new UltraLabel();
            this.neSteuernAbgleich = new CurrencyInput();
            this.neIllustrierteKapitalabfindungAbleich = new CurrencyInput();
            this.label9 = new UltraLabel();
            this.grpSteuerBerechnung = new UltraGroupBox();
            this.btnSteuerErtragInfo = new InfoButton();
            this.btnSteuerpflichtigerAnteil = new InfoButton();
            this.label14 = new UltraLabel();
            this.label13 = new UltraLabel();
            this.label12 = new UltraLabel();
            this.neZuZahlendeSteuer = new CurrencyInput();
            this.neAngenommenerSteuersatz = new PercentageInput();
            this.neZuVersteuerndeErtraege = new CurrencyInput();
            this.neSteuerpflichtigerAnteil = new PercentageInput();
            this.label11 = new UltraLabel();
            this.label15 = new UltraLabel();
            this.btnDrucken = new PrintButton();
            this.pnlHeader.SuspendLayout();
            this.grpErtragsermittlung.SuspendLayout();
            ((ISupportInitialize)this.neErtraege).BeginInit();
            ((ISupportInitialize)this.neGezahlteBeitraege).BeginInit();
            ((ISupportInitialize)this.neIllustrierteKapitalabfindung).BeginInit();
            this.grpErmittlungBeitrag.SuspendLayout();
            ((ISupportInitialize)this.neLaufzeit).BeginInit();
            ((ISupportInitialize)this.neBeitragProJahr).BeginInit();
            ((ISupportInitialize)this.neSummeGezahlteBeitraege).BeginInit();
            this.grpAbgleichTilgungsSumme.SuspendLayout();
            ((ISupportInitialize)this.neTilgungDarlehenAbgleich).BeginInit();
            ((ISupportInitialize)this.neSteuernAbgleich).BeginInit();
            ((ISupportInitialize)this.neIllustrierteKapitalabfindungAbleich).BeginInit();
            this.grpSteuerBerechnung.SuspendLayout();
            ((ISupportInitialize)this.neZuZahlendeSteuer).BeginInit();
            ((ISupportInitialize)this.neZuVersteuerndeErtraege).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(360, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(180, 13);
            this.lblTitel.Text = "Ermittlung des Versicherungsbeitrags";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(262, 549);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(181, 549);
            this.btnOk.Size = new Size(116, 23);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // grpErtragsermittlung
            // 
            this.grpErtragsermittlung.Controls.Add(this.btnInfoKapitalabfindung);
            this.grpErtragsermittlung.Controls.Add(this.pnlStrich);
            this.grpErtragsermittlung.Controls.Add(this.label3);
            this.grpErtragsermittlung.Controls.Add(this.neErtraege);
            this.grpErtragsermittlung.Controls.Add(this.label2);
            this.grpErtragsermittlung.Controls.Add(this.neGezahlteBeitraege);
            this.grpErtragsermittlung.Controls.Add(this.neIllustrierteKapitalabfindung);
            this.grpErtragsermittlung.Controls.Add(this.label1);
            this.grpErtragsermittlung.Location = new Point(19, 46);
            this.grpErtragsermittlung.Name = "grpErtragsermittlung";
            this.grpErtragsermittlung.Size = new Size(316, 100);
            this.grpErtragsermittlung.TabIndex = 32;
            this.grpErtragsermittlung.TabStop = false;
            this.grpErtragsermittlung.Text = "Ertragsermittlung";
            // 
            // btnInfoKapitalabfindung
            // 
            this.btnInfoKapitalabfindung.BackColor = Color.Red;
            this.btnInfoKapitalabfindung.ForeColor = Color.Red;
            this.btnInfoKapitalabfindung.Location = new Point(195, 19);
            this.btnInfoKapitalabfindung.Name = "btnInfoKapitalabfindung";
            this.btnInfoKapitalabfindung.Size = new Size(22, 22);
            this.btnInfoKapitalabfindung.TabIndex = 42;
            this.btnInfoKapitalabfindung.TabStop = false;
            this.btnInfoKapitalabfindung.Tag = "infoButton";
            this.btnInfoKapitalabfindung.Click += new EventHandler(this.btnInfoKapitalabfindung_Click);
            // 
            // pnlStrich
            // 
            this.pnlStrich.BackColor = Color.Black;
            this.pnlStrich.Location = new Point(13, 70);
            this.pnlStrich.Name = "pnlStrich";
            this.pnlStrich.Size = new Size(290, 1);
            this.pnlStrich.TabIndex = 9;
            this.pnlStrich.Tag = "ignore";
            // 
            // label3
            // 
            this.label3.Location = new Point(13, 74);
            this.label3.Name = "label3";
            this.label3.Size = new Size(146, 22);
            this.label3.TabIndex = 8;
            this.label3.Text = "= Erträge";
            // 
            // neErtraege
            // 
            appearance1.TextTrimming = TextTrimming.None;
            this.neErtraege.Appearance = appearance1;
            this.neErtraege.AutoSize = false;
            this.neErtraege.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neErtraege.Location = new Point(220, 74);
            this.neErtraege.Name = "neErtraege";
            this.neErtraege.PromptChar = ' ';
            this.neErtraege.ReadOnly = true;
            this.neErtraege.Size = new Size(80, 22);
            this.neErtraege.TabIndex = 7;
            this.neErtraege.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neErtraege.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new Point(13, 45);
            this.label2.Name = "label2";
            this.label2.Size = new Size(177, 22);
            this.label2.TabIndex = 6;
            this.label2.Text = "abzgl. der gezahlten Beiträge";
            // 
            // neGezahlteBeitraege
            // 
            appearance2.TextTrimming = TextTrimming.None;
            this.neGezahlteBeitraege.Appearance = appearance2;
            this.neGezahlteBeitraege.AutoSize = false;
            this.neGezahlteBeitraege.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neGezahlteBeitraege.Location = new Point(220, 45);
            this.neGezahlteBeitraege.Name = "neGezahlteBeitraege";
            this.neGezahlteBeitraege.PromptChar = ' ';
            this.neGezahlteBeitraege.ReadOnly = true;
            this.neGezahlteBeitraege.Size = new Size(80, 22);
            this.neGezahlteBeitraege.TabIndex = 5;
            this.neGezahlteBeitraege.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neGezahlteBeitraege.TabStop = false;
            // 
            // neIllustrierteKapitalabfindung
            // 
            appearance3.TextTrimming = TextTrimming.None;
            this.neIllustrierteKapitalabfindung.Appearance = appearance3;
            this.neIllustrierteKapitalabfindung.AutoSize = false;
            this.neIllustrierteKapitalabfindung.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neIllustrierteKapitalabfindung.Location = new Point(220, 19);
            this.neIllustrierteKapitalabfindung.Name = "neIllustrierteKapitalabfindung";
            this.neIllustrierteKapitalabfindung.PromptChar = ' ';
            this.neIllustrierteKapitalabfindung.ReadOnly = true;
            this.neIllustrierteKapitalabfindung.Size = new Size(80, 22);
            this.neIllustrierteKapitalabfindung.TabIndex = 4;
            this.neIllustrierteKapitalabfindung.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neIllustrierteKapitalabfindung.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new Point(13, 19);
            this.label1.Name = "label1";
            this.label1.Size = new Size(157, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Illustrierte Kapitalabfindung";
            // 
            // grpErmittlungBeitrag
            // 
            this.grpErmittlungBeitrag.Controls.Add(this.label10);
            this.grpErmittlungBeitrag.Controls.Add(this.neLaufzeit);
            this.grpErmittlungBeitrag.Controls.Add(this.label4);
            this.grpErmittlungBeitrag.Controls.Add(this.neBeitragProJahr);
            this.grpErmittlungBeitrag.Controls.Add(this.label5);
            this.grpErmittlungBeitrag.Controls.Add(this.neSummeGezahlteBeitraege);
            this.grpErmittlungBeitrag.Controls.Add(this.label6);
            this.grpErmittlungBeitrag.Location = new Point(19, 388);
            this.grpErmittlungBeitrag.Name = "grpErmittlungBeitrag";
            this.grpErmittlungBeitrag.Size = new Size(316, 100);
            this.grpErmittlungBeitrag.TabIndex = 33;
            this.grpErmittlungBeitrag.TabStop = false;
            this.grpErmittlungBeitrag.Text = "Ermittlung des jährlichen Beitrags";
            // 
            // label10
            // 
            this.label10.Location = new Point(266, 45);
            this.label10.Name = "label10";
            this.label10.Size = new Size(38, 22);
            this.label10.TabIndex = 10;
            this.label10.Text = "Jahre";
            // 
            // neLaufzeit
            // 
            appearance4.TextTrimming = TextTrimming.None;
            this.neLaufzeit.Appearance = appearance4;
            this.neLaufzeit.AutoSize = false;
            this.neLaufzeit.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neLaufzeit.Location = new Point(220, 45);
            this.neLaufzeit.Name = "neLaufzeit";
            this.neLaufzeit.PromptChar = ' ';
            this.neLaufzeit.ReadOnly = true;
            this.neLaufzeit.Size = new Size(40, 22);
            this.neLaufzeit.SpinButtonDisplayStyle = ButtonDisplayStyle.Never;
            this.neLaufzeit.TabIndex = 9;
            this.neLaufzeit.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neLaufzeit.TabStop = false;
            // 
            // label4
            // 
            this.label4.Location = new Point(13, 71);
            this.label4.Name = "label4";
            this.label4.Size = new Size(177, 22);
            this.label4.TabIndex = 8;
            this.label4.Text = "Beitrag p.a.";
            // 
            // neBeitragProJahr
            // 
            appearance5.TextTrimming = TextTrimming.None;
            this.neBeitragProJahr.Appearance = appearance5;
            this.neBeitragProJahr.AutoSize = false;
            this.neBeitragProJahr.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neBeitragProJahr.Location = new Point(220, 71);
            this.neBeitragProJahr.Name = "neBeitragProJahr";
            this.neBeitragProJahr.PromptChar = ' ';
            this.neBeitragProJahr.ReadOnly = true;
            this.neBeitragProJahr.Size = new Size(80, 22);
            this.neBeitragProJahr.TabIndex = 7;
            this.neBeitragProJahr.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neBeitragProJahr.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new Point(13, 45);
            this.label5.Name = "label5";
            this.label5.Size = new Size(129, 22);
            this.label5.TabIndex = 6;
            this.label5.Text = "Laufzeit";
            // 
            // neSummeGezahlteBeitraege
            // 
            appearance6.TextTrimming = TextTrimming.None;
            this.neSummeGezahlteBeitraege.Appearance = appearance6;
            this.neSummeGezahlteBeitraege.AutoSize = false;
            this.neSummeGezahlteBeitraege.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neSummeGezahlteBeitraege.Location = new Point(220, 19);
            this.neSummeGezahlteBeitraege.Name = "neSummeGezahlteBeitraege";
            this.neSummeGezahlteBeitraege.PromptChar = ' ';
            this.neSummeGezahlteBeitraege.ReadOnly = true;
            this.neSummeGezahlteBeitraege.Size = new Size(80, 22);
            this.neSummeGezahlteBeitraege.TabIndex = 4;
            this.neSummeGezahlteBeitraege.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neSummeGezahlteBeitraege.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new Point(13, 19);
            this.label6.Name = "label6";
            this.label6.Size = new Size(201, 22);
            this.label6.TabIndex = 0;
            this.label6.Text = "Summe der gezahlten Beiträge";
            // 
            // grpAbgleichTilgungsSumme
            // 
            this.grpAbgleichTilgungsSumme.Controls.Add(this.btnKapitalAbfindung2);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.panel2);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.label7);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.neTilgungDarlehenAbgleich);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.label8);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.neSteuernAbgleich);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.neIllustrierteKapitalabfindungAbleich);
            this.grpAbgleichTilgungsSumme.Controls.Add(this.label9);
            this.grpAbgleichTilgungsSumme.Location = new Point(19, 282);
            this.grpAbgleichTilgungsSumme.Name = "grpAbgleichTilgungsSumme";
            this.grpAbgleichTilgungsSumme.Size = new Size(316, 100);
            this.grpAbgleichTilgungsSumme.TabIndex = 34;
            this.grpAbgleichTilgungsSumme.TabStop = false;
            this.grpAbgleichTilgungsSumme.Text = "Abgleich mit Tilgungssumme";
            // 
            // btnKapitalAbfindung2
            // 
            this.btnKapitalAbfindung2.BackColor = Color.Red;
            this.btnKapitalAbfindung2.ForeColor = Color.Red;
            this.btnKapitalAbfindung2.Location = new Point(195, 19);
            this.btnKapitalAbfindung2.Name = "btnKapitalAbfindung2";
            this.btnKapitalAbfindung2.Size = new Size(22, 22);
            this.btnKapitalAbfindung2.TabIndex = 45;
            this.btnKapitalAbfindung2.TabStop = false;
            this.btnKapitalAbfindung2.Tag = "infoButton";
            this.btnKapitalAbfindung2.Click += new EventHandler(this.btnKapitalAbfindung2_Click);
            // 
            // panel2
            // 
            this.panel2.BackColor = Color.Black;
            this.panel2.Location = new Point(13, 70);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(290, 1);
            this.panel2.TabIndex = 9;
            this.panel2.Tag = "ignore";
            // 
            // label7
            // 
            this.label7.Location = new Point(13, 74);
            this.label7.Name = "label7";
            this.label7.Size = new Size(186, 22);
            this.label7.TabIndex = 8;
            this.label7.Text = "= Tilgung des Darlehens";
            // 
            // neTilgungDarlehenAbgleich
            // 
            appearance7.TextTrimming = TextTrimming.None;
            this.neTilgungDarlehenAbgleich.Appearance = appearance7;
            this.neTilgungDarlehenAbgleich.AutoSize = false;
            this.neTilgungDarlehenAbgleich.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neTilgungDarlehenAbgleich.Location = new Point(220, 74);
            this.neTilgungDarlehenAbgleich.Name = "neTilgungDarlehenAbgleich";
            this.neTilgungDarlehenAbgleich.PromptChar = ' ';
            this.neTilgungDarlehenAbgleich.ReadOnly = true;
            this.neTilgungDarlehenAbgleich.Size = new Size(80, 22);
            this.neTilgungDarlehenAbgleich.TabIndex = 7;
            this.neTilgungDarlehenAbgleich.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neTilgungDarlehenAbgleich.TabStop = false;
            // 
            // label8
            // 
            this.label8.Location = new Point(13, 45);
            this.label8.Name = "label8";
            this.label8.Size = new Size(167, 22);
            this.label8.TabIndex = 6;
            this.label8.Text = "abzgl. Steuern";
            // 
            // neSteuernAbgleich
            // 
            appearance8.TextTrimming = TextTrimming.None;
            this.neSteuernAbgleich.Appearance = appearance8;
            this.neSteuernAbgleich.AutoSize = false;
            this.neSteuernAbgleich.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neSteuernAbgleich.Location = new Point(220, 45);
            this.neSteuernAbgleich.Name = "neSteuernAbgleich";
            this.neSteuernAbgleich.PromptChar = ' ';
            this.neSteuernAbgleich.ReadOnly = true;
            this.neSteuernAbgleich.Size = new Size(80, 22);
            this.neSteuernAbgleich.TabIndex = 5;
            this.neSteuernAbgleich.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neSteuernAbgleich.TabStop = false;
            // 
            // neIllustrierteKapitalabfindungAbleich
            // 
            appearance9.TextTrimming = TextTrimming.None;
            this.neIllustrierteKapitalabfindungAbleich.Appearance = appearance9;
            this.neIllustrierteKapitalabfindungAbleich.AutoSize = false;
            this.neIllustrierteKapitalabfindungAbleich.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neIllustrierteKapitalabfindungAbleich.Location = new Point(220, 19);
            this.neIllustrierteKapitalabfindungAbleich.Name = "neIllustrierteKapitalabfindungAbleich";
            this.neIllustrierteKapitalabfindungAbleich.PromptChar = ' ';
            this.neIllustrierteKapitalabfindungAbleich.ReadOnly = true;
            this.neIllustrierteKapitalabfindungAbleich.Size = new Size(80, 22);
            this.neIllustrierteKapitalabfindungAbleich.TabIndex = 4;
            this.neIllustrierteKapitalabfindungAbleich.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neIllustrierteKapitalabfindungAbleich.TabStop = false;
            // 
            // label9
            // 
            this.label9.Location = new Point(13, 19);
            this.label9.Name = "label9";
            this.label9.Size = new Size(176, 22);
            this.label9.TabIndex = 0;
            this.label9.Text = "Illustrierte Kapitalabfindung";
            // 
            // grpSteuerBerechnung
            // 
            this.grpSteuerBerechnung.Controls.Add(this.btnSteuerErtragInfo);
            this.grpSteuerBerechnung.Controls.Add(this.btnSteuerpflichtigerAnteil);
            this.grpSteuerBerechnung.Controls.Add(this.label14);
            this.grpSteuerBerechnung.Controls.Add(this.label13);
            this.grpSteuerBerechnung.Controls.Add(this.label12);
            this.grpSteuerBerechnung.Controls.Add(this.neZuZahlendeSteuer);
            this.grpSteuerBerechnung.Controls.Add(this.neAngenommenerSteuersatz);
            this.grpSteuerBerechnung.Controls.Add(this.neZuVersteuerndeErtraege);
            this.grpSteuerBerechnung.Controls.Add(this.neSteuerpflichtigerAnteil);
            this.grpSteuerBerechnung.Controls.Add(this.label11);
            this.grpSteuerBerechnung.Location = new Point(19, 152);
            this.grpSteuerBerechnung.Name = "grpSteuerBerechnung";
            this.grpSteuerBerechnung.Size = new Size(316, 124);
            this.grpSteuerBerechnung.TabIndex = 35;
            this.grpSteuerBerechnung.TabStop = false;
            this.grpSteuerBerechnung.Text = "Steuerberechnung";
            // 
            // btnSteuerErtragInfo
            // 
            this.btnSteuerErtragInfo.BackColor = Color.Red;
            this.btnSteuerErtragInfo.ForeColor = Color.Red;
            this.btnSteuerErtragInfo.Location = new Point(213, 71);
            this.btnSteuerErtragInfo.Name = "btnSteuerErtragInfo";
            this.btnSteuerErtragInfo.Size = new Size(22, 22);
            this.btnSteuerErtragInfo.TabIndex = 44;
            this.btnSteuerErtragInfo.TabStop = false;
            this.btnSteuerErtragInfo.Tag = "infoButton";
            this.btnSteuerErtragInfo.Click += new EventHandler(this.btnSteuerErtragInfo_Click);
            // 
            // btnSteuerpflichtigerAnteil
            // 
            this.btnSteuerpflichtigerAnteil.BackColor = Color.Red;
            this.btnSteuerpflichtigerAnteil.ForeColor = Color.Red;
            this.btnSteuerpflichtigerAnteil.Location = new Point(213, 19);
            this.btnSteuerpflichtigerAnteil.Name = "btnSteuerpflichtigerAnteil";
            this.btnSteuerpflichtigerAnteil.Size = new Size(22, 22);
            this.btnSteuerpflichtigerAnteil.TabIndex = 43;
            this.btnSteuerpflichtigerAnteil.TabStop = false;
            this.btnSteuerpflichtigerAnteil.Tag = "infoButton";
            this.btnSteuerpflichtigerAnteil.Click += new EventHandler(this.btnSteuerpflichtigerAnteil_Click);
            // 
            // label14
            // 
            this.label14.Location = new Point(13, 97);
            this.label14.Name = "label14";
            this.label14.Size = new Size(177, 22);
            this.label14.TabIndex = 11;
            this.label14.Text = "zu zahlende Steuer";
            // 
            // label13
            // 
            this.label13.Location = new Point(13, 71);
            this.label13.Name = "label13";
            this.label13.Size = new Size(157, 22);
            this.label13.TabIndex = 10;
            this.label13.Text = "relevanter Steuersatz";
            // 
            // label12
            // 
            this.label12.Location = new Point(13, 45);
            this.label12.Name = "label12";
            this.label12.Size = new Size(186, 22);
            this.label12.TabIndex = 9;
            this.label12.Text = "zu versteuernde Erträge";
            // 
            // neZuZahlendeSteuer
            // 
            appearance10.TextTrimming = TextTrimming.None;
            this.neZuZahlendeSteuer.Appearance = appearance10;
            this.neZuZahlendeSteuer.AutoSize = false;
            this.neZuZahlendeSteuer.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neZuZahlendeSteuer.Location = new Point(220, 97);
            this.neZuZahlendeSteuer.Name = "neZuZahlendeSteuer";
            this.neZuZahlendeSteuer.PromptChar = ' ';
            this.neZuZahlendeSteuer.ReadOnly = true;
            this.neZuZahlendeSteuer.Size = new Size(80, 22);
            this.neZuZahlendeSteuer.TabIndex = 8;
            this.neZuZahlendeSteuer.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neZuZahlendeSteuer.TabStop = false;
            // 
            // neAngenommenerSteuersatz
            // 
            this.neAngenommenerSteuersatz.Location = new Point(238, 71);
            this.neAngenommenerSteuersatz.Margin = new System.Windows.Forms.Padding(0);
            this.neAngenommenerSteuersatz.MaskInput = "nnn.nn\\%";
            this.neAngenommenerSteuersatz.MaxValue = 100;
            this.neAngenommenerSteuersatz.MinValue = int.MinValue;
            this.neAngenommenerSteuersatz.Name = "neAngenommenerSteuersatz";
            this.neAngenommenerSteuersatz.ReadOnly = true;
            this.neAngenommenerSteuersatz.Size = new Size(61, 22);
            this.neAngenommenerSteuersatz.SpinButtonDisplayStyle = ButtonDisplayStyle.Always;
            this.neAngenommenerSteuersatz.TabIndex = 7;
            this.neAngenommenerSteuersatz.TabStop = false;
            this.neAngenommenerSteuersatz.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            // 
            // neZuVersteuerndeErtraege
            // 
            appearance11.TextTrimming = TextTrimming.None;
            this.neZuVersteuerndeErtraege.Appearance = appearance11;
            this.neZuVersteuerndeErtraege.AutoSize = false;
            this.neZuVersteuerndeErtraege.Font = new Font("Arial", 9.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.neZuVersteuerndeErtraege.Location = new Point(220, 45);
            this.neZuVersteuerndeErtraege.Name = "neZuVersteuerndeErtraege";
            this.neZuVersteuerndeErtraege.PromptChar = ' ';
            this.neZuVersteuerndeErtraege.ReadOnly = true;
            this.neZuVersteuerndeErtraege.Size = new Size(80, 22);
            this.neZuVersteuerndeErtraege.TabIndex = 6;
            this.neZuVersteuerndeErtraege.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neZuVersteuerndeErtraege.TabStop = false;
            // 
            // neSteuerpflichtigerAnteil
            // 
            this.neSteuerpflichtigerAnteil.Location = new Point(238, 19);
            this.neSteuerpflichtigerAnteil.Margin = new System.Windows.Forms.Padding(0);
            this.neSteuerpflichtigerAnteil.MaskInput = "nnn.nn\\%";
            this.neSteuerpflichtigerAnteil.MaxValue = 100;
            this.neSteuerpflichtigerAnteil.MinValue = int.MinValue;
            this.neSteuerpflichtigerAnteil.Name = "neSteuerpflichtigerAnteil";
            this.neSteuerpflichtigerAnteil.ReadOnly = true;
            this.neSteuerpflichtigerAnteil.Size = new Size(62, 22);
            this.neSteuerpflichtigerAnteil.SpinButtonDisplayStyle = ButtonDisplayStyle.Always;
            this.neSteuerpflichtigerAnteil.TabIndex = 5;
            this.neSteuerpflichtigerAnteil.TabStop = false;
            this.neSteuerpflichtigerAnteil.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            // 
            // label11
            // 
            this.label11.Location = new Point(13, 19);
            this.label11.Name = "label11";
            this.label11.Size = new Size(177, 22);
            this.label11.TabIndex = 0;
            this.label11.Text = "steuerpflichtiger Anteil";
            // 
            // label15
            // 
            this.label15.Location = new Point(16, 496);
            this.label15.Name = "label15";
            this.label15.Size = new Size(319, 47);
            this.label15.TabIndex = 36;
            this.label15.Text = "Die Berechnungen beruhen auf der Annahme, dass die Steuersätze für den gesamten Berechnungszeitraum gleich bleibend sind.";
            // 
            // btnDrucken
            // 
            this.btnDrucken.Anchor = AnchorStyles.Bottom;
            this.btnDrucken.BackColor = Color.White;
            this.btnDrucken.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnDrucken.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnDrucken.ButtonStyle = UIElementButtonStyle.Button3D;
            this.btnDrucken.Font = new Font("Arial", 8.75F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btnDrucken.ForeColor = Color.Black;
            this.btnDrucken.Location = new Point(62, 549);
            this.btnDrucken.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new Size(107, 23);
            this.btnDrucken.TabIndex = 41;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new EventHandler(this.btnDrucken_Click);
            // 
            // ErmittlungDesVersicherungsbeitrags
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(360, 578);
            this.Controls.Add(this.btnDrucken);
            this.Controls.Add(this.grpErtragsermittlung);
            this.Controls.Add(this.grpSteuerBerechnung);
            this.Controls.Add(this.grpAbgleichTilgungsSumme);
            this.Controls.Add(this.label15);
            this.Controls.Add(this.grpErmittlungBeitrag);
            this.Name = "ErmittlungDesVersicherungsbeitrags";
            this.Text = "ErmittlungDesVersicherungsbeitrags";
            this.Titel = "Ermittlung des Versicherungsbeitrags";
            this.Controls.SetChildIndex(this.grpErmittlungBeitrag, 0);
            this.Controls.SetChildIndex(this.label15, 0);
            this.Controls.SetChildIndex(this.grpAbgleichTilgungsSumme, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpSteuerBerechnung, 0);
            this.Controls.SetChildIndex(this.grpErtragsermittlung, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnDrucken, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpErtragsermittlung.ResumeLayout(false);
            ((ISupportInitialize)this.neErtraege).EndInit();
            ((ISupportInitialize)this.neGezahlteBeitraege).EndInit();
            ((ISupportInitialize)this.neIllustrierteKapitalabfindung).EndInit();
            this.grpErmittlungBeitrag.ResumeLayout(false);
            ((ISupportInitialize)this.neLaufzeit).EndInit();
            ((ISupportInitialize)this.neBeitragProJahr).EndInit();
            ((ISupportInitialize)this.neSummeGezahlteBeitraege).EndInit();
            this.grpAbgleichTilgungsSumme.ResumeLayout(false);
            ((ISupportInitialize)this.neTilgungDarlehenAbgleich).EndInit();
            ((ISupportInitialize)this.neSteuernAbgleich).EndInit();
            ((ISupportInitialize)this.neIllustrierteKapitalabfindungAbleich).EndInit();
            this.grpSteuerBerechnung.ResumeLayout(false);
            ((ISupportInitialize)this.neZuZahlendeSteuer).EndInit();
            ((ISupportInitialize)this.neZuVersteuerndeErtraege).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
