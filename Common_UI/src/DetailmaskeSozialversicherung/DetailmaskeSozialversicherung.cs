/*
 * A Windows Forms panel that shows one person's pension or Versorgungswerk contribution and their
 * health and care insurance status and contribution, and writes user edits back to that person's
 * social insurance data. setData stores vipa and calls DataUpdated, which builds a
 * SozialversicherungService for Kunde and vipa, reads the person's data and fills the label, radio
 * buttons and both amount fields. Radio button changes go through krvCheckedChanged, which stores
 * the new status and refreshes the health field. The Validated handlers convert the entered
 * amounts and store them. Faktor chooses yearly or monthly display, and the updating flag keeps
 * DataUpdated from running inside itself.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Util;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;

namespace Common_UI.DetailmaskeSozialversicherung
{
    /// <summary>
    /// Detailmaske Sozialversicherung (DetailmaskeSozialversicherung). 
    /// <br></br><b>Klasse: DetailmaskeSozialversicherung</b><br></br>
    /// <br></br><b>Datum: 24.05.2006</b>
    /// </summary>
    public class DetailmaskeSozialversicherung : UIBasisControl
    {
        /// <summary>
        /// Selects the person within Kunde; every read and the service input depend on it, so
        /// setData must be called before the panel shows data.
        /// </summary>
        protected VIPA vipa;
        protected Pflichtversorgung? versorgung;
        protected Krankenversicherung krankenversicherung;
        /// <summary>
        /// Starts at 1 (yearly display); faktorInvert starts at 12 to match the rule the Faktor
        /// setter keeps.
        /// </summary>
        private decimal faktor = 1;
        private decimal faktorInvert = 12;

        private Berufsgruppe? berufsgruppe;
        /// <summary>
        /// The data object the handlers write into; it is fetched again on every DataUpdated, so
        /// writes always go to the current person.
        /// </summary>
        private ISozialversicherungsdaten sozialversicherungsdaten; 
        private bool updating = false;
        /// <summary>
        /// Holds the calculated contributions read by both amount setters; it is only valid after
        /// DataUpdated has run.
        /// </summary>
        private SozialversicherungService svService;

        private System.ComponentModel.IContainer components;
        public UltraLabel lblBeitragKrankenversicherung;
        public CurrencyInput beitragKrankenversicherung;
        public CurrencyInput beitragRentenVersOderVersorgungswerk;
        public RadioButton KRV_Pflicht;
        public UltraLabel lblBeitragRentenVersOderVersorgungswerk;
        public InfoButton btnGRVInfo;
        public RadioButton KRV_Private;
        public UltraLabel lblKrankenversicherung;
        public CalcButton btnRechner;
        public InfoButton btnKVInfo;
        protected UltraPanel flPnlEinkommenVI;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// Constructor
        /// </summary>
        public DetailmaskeSozialversicherung()
        {
            InitializeComponent();
            // Called after InitializeComponent, so the child controls these calls may reach
            // already exist.
            setVisualStyle();

            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Entry point: binds the panel to the chosen person and fills all fields.
        /// </summary>
        public void setData(VIPA vipa)
        {
            // vipa is stored before DataUpdated because DataUpdated reads it to pick the person
            // and build the service input.
            this.vipa = vipa;
            DataUpdated();
        }
       
        /// <summary>
        /// Methode DataUpdated
        /// </summary>
        protected virtual void DataUpdated()
        {
            // Setting the radio buttons below raises CheckedChanged, which writes back to
            // sozialversicherungsdaten. The flag stops a reentrant DataUpdated from rebuilding the
            // service in the middle of an update.
            if (updating)
                return;

            updating = true;

            // The service is rebuilt on each update so that its calculated contributions match the
            // current customer and vipa.
            IInputSozialversicherung svInput = new InputSozialversicherung(Kunde, vipa);
            svService = new SozialversicherungService(svInput);

            // Refreshed before any radio button is set, because the CheckedChanged handler writes
            // into this object.
            sozialversicherungsdaten = Kunde.getPerson(vipa).getSozialversicherungsdaten();
            this.versorgung = Kunde.getPerson(vipa).getPflichtversorgung();
            this.berufsgruppe = Kunde.getPerson(vipa).getBerufsgruppe();
            krankenversicherung = sozialversicherungsdaten.getStatusKrankenversicherung();

            // Only the groups KEINE and KEINESOZIALVERSPFL disable the statutory button; every
            // other group, for example SOZSPFL_RENTENBEZIEHER, leaves it selectable.
            if (!(Kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.KEINE ||                      
             Kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.KEINESOZIALVERSPFL))
            {
                KRV_Pflicht.Enabled = true;
            }
            else
            {
                // Der radiobutton wird als passiver deauktiviert weil der Berufsgruppe ist nicht möglich vom einen auf andern zu änden.
                KRV_Pflicht.Enabled = false;
            }

            // Order matters: svService must be built and krankenversicherung read before these
            // setters, which depend on both.
            setTextBeitragRentenVersOderVersorgungswerk();
            setBeitragRentenVersOderVersorgungswerk();
            setBeitragKrankenversicherung();

            updating = false;
        }
        
        private void setTextBeitragRentenVersOderVersorgungswerk()
        {
            // versorgung is nullable and is passed to the helper as it is, so the label text also
            // depends on how the helper handles a missing value.
            this.lblBeitragRentenVersOderVersorgungswerk.Text = EnumHelper.getLabelTextPflichtversorgung(this.versorgung);
        }              
      
        private void setBeitragRentenVersOderVersorgungswerk()
        {
            // Whether the pension amount can be edited is decided per person by the utility, not
            // by the insurance status.
            beitragRentenVersOderVersorgungswerk.ReadOnly = SozialversicherungsUtil.isPflichtversorgungVersorgungswerkReadOnly(Kunde, vipa);    
            // The service returns a monthly employee contribution; the field shows the yearly
            // amount, so 150 per month is shown as 1800.
            beitragRentenVersOderVersorgungswerk.Value =  svService.getOutputRV().getBeitragAN() * 12;
            beitragRentenVersOderVersorgungswerk.TabStop = !beitragRentenVersOderVersorgungswerk.ReadOnly;
        }

        private void setBeitragKrankenversicherung()
        {
            // The calculator button and the field are reset to visible and enabled on each call,
            // so the default case below is the only path that disables the field.
            btnRechner.Visible = true;
            beitragKrankenversicherung.Enabled = true;
            switch (krankenversicherung)
            {
                // private Krankenversicherung eingetragen
                case Krankenversicherung.PRIVAT:
                    // Setting Checked raises CheckedChanged when the value changes; the handler
                    // writes the status back, and during DataUpdated the updating flag stops it
                    // from calling this method again.
                    KRV_Pflicht.Checked = false;
                    KRV_Private.Checked = true;
                    // ist immer editierbar
                    beitragKrankenversicherung.ReadOnly = false;
                    // The stored entered values are yearly (see
                    // beitragKrankenversicherung_Validated); dividing by faktor turns them back
                    // into display units.
                    beitragKrankenversicherung.Value = sozialversicherungsdaten.getBeitragKPVPrivatEingegeben() / faktor;
                    // With faktor 1 a stored 1200 shows as 1200; with faktor 12 it shows as 100.
                    break;

                // gesetzliche Krankenversicherung
                case Krankenversicherung.GESETZLICH:
                    KRV_Pflicht.Checked = true;
                    KRV_Private.Checked = false;

                    // Only these occupational groups, and voluntarily insured persons with
                    // PEV_RUHEND_NULL_ERGEBNIS, enter their statutory contribution themselves. All
                    // others get the read-only value calculated by the service.
                    if ((berufsgruppe == Berufsgruppe.PEV_RUHEND_NEG_ERGEBNIS)
                        || (berufsgruppe == Berufsgruppe.PEV_RUHEND_POS_ERGEBNIS)
                        || (berufsgruppe == Berufsgruppe.SOZSPFL_RENTENBEZIEHER)
                        || ((svService.getInput().getInputGKV().getVersicherungsstatus() == VersicherungsstatusGKVPV.FREIW)
                        && (berufsgruppe == Berufsgruppe.PEV_RUHEND_NULL_ERGEBNIS)))
                    {
                        beitragKrankenversicherung.ReadOnly = false;
                        // Uses the same division by faktor as the private case, so both entered
                        // amounts round-trip through the Validated handler the same way.
                        beitragKrankenversicherung.Value = sozialversicherungsdaten.getBeitragKPVGesetzlichEingegeben() / faktor;               
                    }
                    else
                    {
                        beitragKrankenversicherung.ReadOnly = true;
                        // The service gives a monthly figure: 100 per month shows as 1200 with
                        // faktor 1, and as 100 with any other faktor.
                        beitragKrankenversicherung.Value = svService.getBeitragKrankenPflegeVersicherung() * faktorInvert;
                    }
                    break;

                default:
                    // An unknown status disables the field; a later update with a known status
                    // enables it again.
                    beitragKrankenversicherung.Enabled = false;
                    break;
            }

            // Read-only fields are taken out of the tab order, so keyboard focus only lands on
            // editable amounts.
            beitragKrankenversicherung.TabStop = !beitragKrankenversicherung.ReadOnly;
        }
      
        /// <summary>
        /// KRV_Pflicht_CheckedChanged
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">EventArgs</param>
        protected virtual void KRV_Pflicht_CheckedChanged(object sender, EventArgs e)
        {
            // KRV_Private has no handler of its own; the two buttons share a parent and uncheck
            // each other, so changing either one also raises this event.
            krvCheckedChanged();
        }

        private void krvCheckedChanged()
        {
            Krankenversicherung krv;

            // Only the state of statutory checked and private unchecked counts as GESETZLICH; any
            // other state, including both unchecked, is treated as PRIVAT.
            if (KRV_Pflicht.Checked && !KRV_Private.Checked)
            {
                krv = Krankenversicherung.GESETZLICH;
                // Switching to statutory clears the entered private amount to 0; switching to
                // private leaves the entered statutory amount untouched.
                sozialversicherungsdaten.setBeitragKPVPrivatEingegeben(0);
            }
            else
            {                
                krv = Krankenversicherung.PRIVAT;
            }

            // The status is written both to the data and to the local field, so
            // beitragKrankenversicherung_Validated switches on the same value that was stored.
            sozialversicherungsdaten.setStatusKrankenversicherung(krv);
            krankenversicherung = krv;
            // During DataUpdated the refresh is skipped, because DataUpdated calls
            // setBeitragKrankenversicherung itself after the buttons are set.
            if (!updating)
                setBeitragKrankenversicherung();
        }               

        private void beitragRentenVersOderVersorgungswerk_Validated(object sender, EventArgs e)
        {
            // Stores the displayed value unchanged; unlike the health contribution it is not
            // converted by faktor.
            sozialversicherungsdaten.setBeitragVersorgungswerk(beitragRentenVersOderVersorgungswerk.Value);
        }

        private void beitragKrankenversicherung_Validated(object sender, EventArgs e)
        { 
            // The value is read in display units; the branch below converts it to the yearly
            // amount that setBeitragKrankenversicherung later divides by faktor.
            decimal beitrag = beitragKrankenversicherung.Value;
            // With faktor 1 the field shows a yearly amount, and it is rounded to a whole monthly
            // amount times 12 before storing: 1000 becomes roundDefault(83.333…) * 12. Any other
            // faktor treats the input as monthly and stores it times 12.
            if (faktor == 1)
                beitrag = MathUtilsJN.roundDefault(beitrag / 12) * 12;
            else
                beitrag = beitrag * 12;

            // Uses the status kept in step with the radio buttons.
            switch (krankenversicherung)
            {
                // private Krankenversicherung eingetragen
                case Krankenversicherung.PRIVAT:
                    // The private amount is stored on every validation, with no rule check like
                    // the one in the statutory case.
                    beitragKrankenversicherung.ReadOnly = false;
                    sozialversicherungsdaten.setBeitragKPVPrivatEingegeben(beitrag);
                    break;

                // gesetzliche Krankenversicherung
                case Krankenversicherung.GESETZLICH:
                    // Even with the field editable, the entered statutory amount is stored only if
                    // the rules allow editing for this person.
                    if (SozialversicherungsUtil.isGesetzlicheKVEditierbar(Kunde, vipa))
                        sozialversicherungsdaten.setBeitragKPVGesetzlichEingegeben(beitrag); 
                    break;

                default:
                    // Mirrors the default case of setBeitragKrankenversicherung: with an unknown
                    // status nothing is stored and the field is disabled.
                    beitragKrankenversicherung.Enabled = false;
                    break;
            }
        }

        /// <summary>
        /// btnRechner_Click
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">EventArgs</param>
        private void btnRechner_Click(object sender, EventArgs e)
        {
            ShowRechner();
        }

        /// <summary>
        /// Virtual, so a derived panel can replace the calculator shown by btnRechner.
        /// </summary>
        protected virtual void ShowRechner()
        {
            // The calculator is modal; the panel is not refreshed here after it closes.
            RegelSatzSteigerungKrankenversicherung krvRechner = new RegelSatzSteigerungKrankenversicherung(vipa, Kunde);
            // Passing this as owner keeps the dialog in front of the panel's window until it
            // closes.
            krvRechner.ShowDialog(this);
        }

        private void btnGRVInfo_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoSozialVersJahresbeitragrentenversicherung", "Jahresbeitrag", "Info Einkommen");
        }

        private void btnKVInfo_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoSozialVersKPVBeitrag", "Beitrag pro Jahr", "Info Einkommen");
        } 
     
        /// <summary>
        /// DarstellungEndbetragEingabewert
        /// </summary>
        public decimal Faktor
        {
            // Display mode for the contribution fields: faktor 1 means yearly display, and then
            // faktorInvert is 12 to turn the service's monthly figure into a yearly one. Any other
            // faktor gives faktorInvert 1, so the monthly figure is shown as it is.
            get { return faktor; }
            set { 
            faktor = value;
            if (faktor == 1)
            {
                faktorInvert = 12;
            }
            else
            {
                faktorInvert = 1;
            }
            }
        }

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">true, wenn verwaltete Ressourcen gelöscht werden sollen</param>
        protected override void Dispose(bool disposing)
        {
            // components holds ultraFlowLayoutManager1, which InitializeComponent creates with
            // this container, so disposing it also disposes the layout manager.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates and places the child controls and wires their events: Validated on both amount
        /// fields, CheckedChanged on KRV_Pflicht only, and Click on the three buttons. KRV_Pflicht
        /// starts checked, and btnKVInfo and btnRechner sit in a flow panel aligned to the right
        /// with no gaps.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.lblBeitragKrankenversicherung = new Infragistics.Win.Misc.UltraLabel();
            this.beitragKrankenversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.beitragRentenVersOderVersorgungswerk = new Common_UI.Components.Input.CurrencyInput();
            this.KRV_Pflicht = new System.Windows.Forms.RadioButton();
            this.lblBeitragRentenVersOderVersorgungswerk = new Infragistics.Win.Misc.UltraLabel();
            this.btnGRVInfo = new Common_UI.ButtonControls.InfoButton();
            this.KRV_Private = new System.Windows.Forms.RadioButton();
            this.lblKrankenversicherung = new Infragistics.Win.Misc.UltraLabel();
            this.btnRechner = new Common_UI.ButtonControls.CalcButton();
            this.btnKVInfo = new Common_UI.ButtonControls.InfoButton();
            this.flPnlEinkommenVI = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.beitragKrankenversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.beitragRentenVersOderVersorgungswerk)).BeginInit();
            this.flPnlEinkommenVI.ClientArea.SuspendLayout();
            this.flPnlEinkommenVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // lblBeitragKrankenversicherung
            // 
            this.lblBeitragKrankenversicherung.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblBeitragKrankenversicherung.Location = new System.Drawing.Point(3, 60);
            this.lblBeitragKrankenversicherung.Name = "lblBeitragKrankenversicherung";
            this.lblBeitragKrankenversicherung.Size = new System.Drawing.Size(193, 22);
            this.lblBeitragKrankenversicherung.TabIndex = 6;
            this.lblBeitragKrankenversicherung.Text = "Jahresbeitrag";
            // 
            // beitragKrankenversicherung
            // 
            this.beitragKrankenversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.beitragKrankenversicherung.Appearance = appearance1;
            this.beitragKrankenversicherung.AutoSize = false;
            this.beitragKrankenversicherung.Location = new System.Drawing.Point(290, 60);
            this.beitragKrankenversicherung.Name = "beitragKrankenversicherung";
            this.beitragKrankenversicherung.PromptChar = ' ';
            this.beitragKrankenversicherung.Size = new System.Drawing.Size(96, 22);
            this.beitragKrankenversicherung.TabIndex = 5;
            this.beitragKrankenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.beitragKrankenversicherung.Validated += new System.EventHandler(this.beitragKrankenversicherung_Validated);
            // 
            // beitragRentenVersOderVersorgungswerk
            // 
            this.beitragRentenVersOderVersorgungswerk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.beitragRentenVersOderVersorgungswerk.Appearance = appearance2;
            this.beitragRentenVersOderVersorgungswerk.AutoSize = false;
            this.beitragRentenVersOderVersorgungswerk.Location = new System.Drawing.Point(290, 3);
            this.beitragRentenVersOderVersorgungswerk.Name = "beitragRentenVersOderVersorgungswerk";
            this.beitragRentenVersOderVersorgungswerk.PromptChar = ' ';
            this.beitragRentenVersOderVersorgungswerk.Size = new System.Drawing.Size(96, 22);
            this.beitragRentenVersOderVersorgungswerk.TabIndex = 1;
            this.beitragRentenVersOderVersorgungswerk.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.beitragRentenVersOderVersorgungswerk.Validated += new System.EventHandler(this.beitragRentenVersOderVersorgungswerk_Validated);
            // 
            // KRV_Pflicht
            // 
            this.KRV_Pflicht.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.KRV_Pflicht.AutoSize = true;
            this.KRV_Pflicht.Checked = true;
            this.KRV_Pflicht.Location = new System.Drawing.Point(237, 36);
            this.KRV_Pflicht.Name = "KRV_Pflicht";
            this.KRV_Pflicht.Size = new System.Drawing.Size(72, 17);
            this.KRV_Pflicht.TabIndex = 2;
            this.KRV_Pflicht.TabStop = true;
            this.KRV_Pflicht.Text = "gesetzlich";
            this.KRV_Pflicht.CheckedChanged += new System.EventHandler(this.KRV_Pflicht_CheckedChanged);
            // 
            // lblBeitragRentenVersOderVersorgungswerk
            // 
            this.lblBeitragRentenVersOderVersorgungswerk.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblBeitragRentenVersOderVersorgungswerk.Location = new System.Drawing.Point(3, 7);
            this.lblBeitragRentenVersOderVersorgungswerk.Name = "lblBeitragRentenVersOderVersorgungswerk";
            this.lblBeitragRentenVersOderVersorgungswerk.Size = new System.Drawing.Size(218, 44);
            this.lblBeitragRentenVersOderVersorgungswerk.TabIndex = 0;
            this.lblBeitragRentenVersOderVersorgungswerk.Tag = "labelTop";
            this.lblBeitragRentenVersOderVersorgungswerk.Text = "Jahresbeitrag gesetzl. Rentenversicherung";
            // 
            // btnGRVInfo
            // 
            this.btnGRVInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.btnGRVInfo.Appearance = appearance3;
            this.btnGRVInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnGRVInfo.ForeColor = System.Drawing.Color.Red;
            this.btnGRVInfo.Location = new System.Drawing.Point(260, 3);
            this.btnGRVInfo.Name = "btnGRVInfo";
            this.btnGRVInfo.Size = new System.Drawing.Size(22, 22);
            this.btnGRVInfo.TabIndex = 1;
            this.btnGRVInfo.TabStop = false;
            this.btnGRVInfo.Tag = "infoButton";
            this.btnGRVInfo.Click += new System.EventHandler(this.btnGRVInfo_Click);
            // 
            // KRV_Private
            // 
            this.KRV_Private.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.KRV_Private.AutoSize = true;
            this.KRV_Private.Location = new System.Drawing.Point(335, 36);
            this.KRV_Private.Name = "KRV_Private";
            this.KRV_Private.Size = new System.Drawing.Size(51, 17);
            this.KRV_Private.TabIndex = 3;
            this.KRV_Private.Text = "privat";
            // 
            // lblKrankenversicherung
            // 
            this.lblKrankenversicherung.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblKrankenversicherung.Location = new System.Drawing.Point(3, 38);
            this.lblKrankenversicherung.Name = "lblKrankenversicherung";
            this.lblKrankenversicherung.Size = new System.Drawing.Size(194, 25);
            this.lblKrankenversicherung.TabIndex = 3;
            this.lblKrankenversicherung.Tag = "labelTop";
            this.lblKrankenversicherung.Text = "Kranken-/Pflegeversicherung";
            // 
            // btnRechner
            // 
            this.btnRechner.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.ForeColor = System.Drawing.Color.Blue;
            this.btnRechner.Appearance = appearance4;
            this.btnRechner.BackColorInternal = System.Drawing.Color.Blue;
            this.btnRechner.ForeColor = System.Drawing.Color.Blue;
            this.btnRechner.Location = new System.Drawing.Point(27, 0);
            this.btnRechner.Margin = new System.Windows.Forms.Padding(0);
            this.btnRechner.Name = "btnRechner";
            this.btnRechner.Size = new System.Drawing.Size(22, 22);
            this.btnRechner.TabIndex = 7;
            this.btnRechner.TabStop = false;
            this.btnRechner.Tag = "calcButton";
            this.btnRechner.Click += new System.EventHandler(this.btnRechner_Click);
            // 
            // btnKVInfo
            // 
            this.btnKVInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.btnKVInfo.Appearance = appearance5;
            this.btnKVInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnKVInfo.ForeColor = System.Drawing.Color.Red;
            this.btnKVInfo.Location = new System.Drawing.Point(5, 0);
            this.btnKVInfo.Margin = new System.Windows.Forms.Padding(0);
            this.btnKVInfo.Name = "btnKVInfo";
            this.btnKVInfo.Size = new System.Drawing.Size(22, 22);
            this.btnKVInfo.TabIndex = 8;
            this.btnKVInfo.TabStop = false;
            this.btnKVInfo.Tag = "infoButton";
            this.btnKVInfo.Click += new System.EventHandler(this.btnKVInfo_Click);
            // 
            // flPnlEinkommenVI
            // 
            this.flPnlEinkommenVI.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // flPnlEinkommenVI.ClientArea
            // 
            this.flPnlEinkommenVI.ClientArea.Controls.Add(this.btnKVInfo);
            this.flPnlEinkommenVI.ClientArea.Controls.Add(this.btnRechner);
            this.flPnlEinkommenVI.Location = new System.Drawing.Point(233, 58);
            this.flPnlEinkommenVI.Margin = new System.Windows.Forms.Padding(0);
            this.flPnlEinkommenVI.Name = "flPnlEinkommenVI";
            this.flPnlEinkommenVI.Size = new System.Drawing.Size(49, 22);
            this.flPnlEinkommenVI.TabIndex = 9;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flPnlEinkommenVI.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Far;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.VerticalGap = 0;
            // 
            // DetailmaskeSozialversicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flPnlEinkommenVI);
            this.Controls.Add(this.lblBeitragKrankenversicherung);
            this.Controls.Add(this.beitragKrankenversicherung);
            this.Controls.Add(this.beitragRentenVersOderVersorgungswerk);
            this.Controls.Add(this.KRV_Pflicht);
            this.Controls.Add(this.btnGRVInfo);
            this.Controls.Add(this.KRV_Private);
            this.Controls.Add(this.lblKrankenversicherung);
            this.Controls.Add(this.lblBeitragRentenVersOderVersorgungswerk);
            this.Name = "DetailmaskeSozialversicherung";
            this.Size = new System.Drawing.Size(389, 87);
            ((System.ComponentModel.ISupportInitialize)(this.beitragKrankenversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.beitragRentenVersOderVersorgungswerk)).EndInit();
            this.flPnlEinkommenVI.ClientArea.ResumeLayout(false);
            this.flPnlEinkommenVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
