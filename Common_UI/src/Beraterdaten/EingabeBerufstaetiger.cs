/*
 * A WinForms user control built on Infragistics editors that displays and edits one
 * Berufstaetiger: person fields, the Adresse sub-object and the Kontaktdaten sub-object. Assigning
 * the Berufstaetiger property stores the object and calls fillGUI, which copies every model value
 * into its editor. Each editor's Validated or ValueChanged handler writes that editor's value back
 * into the same model instance, and most handlers then call fillGUI to redisplay it. The updating
 * flag stops fillGUI from running again while it is already setting combo values.
 * CustomInitialization, which runs after InitializeComponent, binds the Anrede combo, decides
 * whether the country row is shown, and sets text length limits from the application context.
 */
using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.ApplicationContext;
using Common_Core.Model.Beraterdaten;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Common_UI.Beraterdaten {
    public class EingabeBerufstaetiger : UIBasisControl {
        /// <summary>
        /// Re-entrancy guard for fillGUI. Setting cbAnrede.Value or cbLand inside fillGUI raises
        /// ValueChanged, and those handlers call fillGUI again. While this flag is true, that
        /// nested call returns at once.
        /// </summary>
        private bool updating = false;
        private Berufstaetiger berufstaetiger;
        /// <summary>
        /// Country list taken from the "CountryList" generic parameter. It stays null when that
        /// parameter is missing or is not a List&lt;string&gt;; pnlLand is then hidden and fillGUI
        /// skips the country step.
        /// </summary>
        private List<string> laender;

        public EingabeBerufstaetiger() {
            InitializeComponent();

            // Must run after InitializeComponent, because it configures the editors that method
            // creates.
            CustomInitialization();
            registerKeyEventHandler(this);
        }

        private void CustomInitialization() {
            // Comboboxdaten initialisieren
            cbAnrede.DisplayMember = "Value";
            // The Anrede data source holds key/value pairs. The text shown is Value, while
            // cbAnrede.Value returns Key, which cbAnrede_SelectedIndexChanged casts to Anrede.
            cbAnrede.ValueMember = "Key";

            //Wenn wir im DesignModus sind, nichts weiter initialisieren
            if (AppContextProvider.getApplicationContext() == null) {
                // With no application context, as in the designer, only the display and value
                // members are set. No data source, length limits or country list are loaded.
                return;
            }

            // Die Daten aus der Enum mit Get-Text holen
            cbAnrede.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede));
            if (AppContextProvider.getApplicationContext() != null) {

                IAppContextData ConfigApp = (IAppContextData)AppContextProvider.getApplicationContext();

                // The Firma field is editable only when the UI settings enable it. fillGUI still
                // shows its value either way.
                this.txtFirma.Enabled = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterBerufstaetigerFirmaEnabled();

                // The list is read once here. Changes to the configuration after construction do
                // not reach this control.
                Object param = ConfigApp.getGenericParameter("CountryList");

                // In Abhängigkeit von den Ländervorgaben in der App-Config wird das Panel angezeigt oder ausgeblendet
                if (param != null && param is List<string>) {
                    laender = param as List<string>;

                    // Binding a list of plain strings makes cbLand.Value the country string
                    // itself. fillGUI and cbLand_SelectedIndexChanged both rely on that.
                    cbLand.DataSource = laender;
                }
                else{
                    // sofern keine Länderliste vorhanden ist --> ausblenden
                    pnlLand.Visible = false;
                }

                //Setzen der maximalen Längen der Textboxen
                txtFirma.MaxLength = ConfigApp.getMaxLengthForString("Firmenname");
                // Each limit is looked up by a field key in the application context. Only Firma,
                // Titel, Vorname, Name, PLZ and GPNummer get a limit here.
                txtTitel.MaxLength = ConfigApp.getMaxLengthForString("Titel");
                txtVorname.MaxLength = ConfigApp.getMaxLengthForString("Vorname");
                txtName.MaxLength = ConfigApp.getMaxLengthForString("Name");
                txtPLZ.MaxLength = ConfigApp.getMaxLengthForString("PLZ");
                txtGPNummer.MaxLength = ConfigApp.getMaxLengthForString("GPNummer");
            }
        }

        public String TextGroupBox {
            get { return this.grpPersoenlicheDaten.Text; }
            set { this.grpPersoenlicheDaten.Text = value; }
        }

        /// <summary>
        /// The getter returns the same instance the handlers modify, so the caller sees edits
        /// without any extra copy step.
        /// </summary>
        public Berufstaetiger Berufstaetiger {
            get {
                return berufstaetiger;
            }

            set {
                // A null assignment is ignored: the previous object and the current display both
                // stay in place.
                if (value == null) {
                    return;
                }
                berufstaetiger = value;
                fillGUI();

            }
        }

        /// <summary>
        /// Requires Berufstaetiger to be assigned first, with non-null getAdresse and
        /// getKontaktdaten; otherwise the dereferences below throw. Values are copied one field at
        /// a time from the model into the editors.
        /// </summary>
        public override void fillGUI() {
            if (updating) {
                return;
            }
            updating = true;

            // txtFirma is filled whether or not it is enabled.
            txtFirma.Text = berufstaetiger.getFirma();
            txtGPNummer.Text = berufstaetiger.getGpnummer();
            cbAnrede.Value = berufstaetiger.getAnrede();
            txtFiliale.Text = berufstaetiger.getFiliale();
            txtTitel.Text = berufstaetiger.getTitel();
            txtAbschluss.Text = berufstaetiger.getAbschluss();
            txtVorname.Text = berufstaetiger.getVorname();
            txtName.Text = berufstaetiger.getName();
            txtStrasse.Text = berufstaetiger.getAdresse().getStrasse();
            txtHausnummer.Text = berufstaetiger.getAdresse().getHausnummer();
            txtPostfach.Text = berufstaetiger.getAdresse().getPostfach();
            txtPLZ.Text = berufstaetiger.getAdresse().getPlz();
            txtOrt.Text = berufstaetiger.getAdresse().getOrt();
            txtTelefon1.Text = berufstaetiger.getKontaktdaten().getTelefon1();
            txtTelefon2.Text = berufstaetiger.getKontaktdaten().getTelefon2();
            txtFax.Text = berufstaetiger.getKontaktdaten().getFax();
            txtMail.Text = berufstaetiger.getKontaktdaten().getEmail();
            txtURL.Text = berufstaetiger.getKontaktdaten().getHomepage();

            // When the list is non-empty, this step makes the model's Land a list member. Example:
            // with the list [A, B] and a stored Land of "C", index 0 is selected and Land is
            // rewritten to "A". With a stored Land of "B", "B" is selected and the model is left
            // unchanged.
            if (laender != null && laender.Count > 0) {
                String land = berufstaetiger.getAdresse().getLand();

                if (laender.Contains(land)) {
                    cbLand.Value = land;
                }
                else {
                    // Changing the index raises ValueChanged. cbLand_SelectedIndexChanged then
                    // writes Land, and its fillGUI call returns because updating is still true.
                    // The next line writes the same value explicitly.
                    cbLand.SelectedIndex = 0;
                    berufstaetiger.getAdresse().setLand(cbLand.Value.ToString());
                }
            }


            // Reset only at the end, so every ValueChanged event raised above was handled as a
            // nested, suppressed refresh.
            updating = false;

        }


        private void txtFirma_Validated(object sender, EventArgs e) {
            // Skips the write-back when there is no application context, as in the designer.
            if (AppContextProvider.getApplicationContext() != null) {
                berufstaetiger.setFirma(txtFirma.Text);
                fillGUI();
            }
        }

        private void cbAnrede_SelectedIndexChanged(object sender, EventArgs e) {
            // Returns while no Berufstaetiger is assigned, because ValueChanged can fire before
            // the property is set.
            if (berufstaetiger == null) {
                return;
            }

            // The selected Key is cast directly to Anrede. This matches the enum-based data source
            // bound in CustomInitialization.
            Anrede anrede = (Anrede) cbAnrede.Value;
            berufstaetiger.setAnrede(anrede);
            fillGUI();
        }

        private void txtTitel_Validated(object sender, EventArgs e) {
            // Same pattern as the other Validated handlers: the text is written into the model,
            // then fillGUI redisplays what the model now holds. Each handler assumes a
            // Berufstaetiger has been assigned.
            berufstaetiger.setTitel(txtTitel.Text);
            fillGUI();
        }

        private void txtVorname_Validated(object sender, EventArgs e) {
            berufstaetiger.setVorname(txtVorname.Text);
            fillGUI();
        }

        private void txtName_Validated(object sender, EventArgs e) {
            berufstaetiger.setName(txtName.Text);
            fillGUI();
        }

        private void txtStrasse_Validated(object sender, EventArgs e) {
            // Address fields are written into the Adresse object returned by getAdresse, not into
            // the Berufstaetiger itself.
            berufstaetiger.getAdresse().setStrasse(txtStrasse.Text);
            fillGUI();
        }

        private void txtHausnummer_Validated(object sender, EventArgs e) {
            berufstaetiger.getAdresse().setHausnummer(txtHausnummer.Text);
            fillGUI();
        }

        private void txtPLZ_Validated(object sender, EventArgs e) {
            berufstaetiger.getAdresse().setPlz(txtPLZ.Text);
            fillGUI();
        }

        private void txtOrt_Validated(object sender, EventArgs e) {
            berufstaetiger.getAdresse().setOrt(txtOrt.Text);
            fillGUI();
        }

        private void txtTelefon1_Validated(object sender, EventArgs e) {
            // txtTelefon1 and txtTelefon2 map to the model's Telefon1 and Telefon2; txtTelefon2 is
            // the row labelled "Mobil".
            berufstaetiger.getKontaktdaten().setTelefon1(txtTelefon1.Text);
            fillGUI();
        }

        private void txtFax_Validated(object sender, EventArgs e) {
            berufstaetiger.getKontaktdaten().setFax(txtFax.Text);
            fillGUI();
        }

        private void txtTelefon2_Validated(object sender, EventArgs e) {
            berufstaetiger.getKontaktdaten().setTelefon2(txtTelefon2.Text);
            fillGUI();
        }

        private void txtMail_Validated(object sender, EventArgs e) {
            berufstaetiger.getKontaktdaten().setEmail(txtMail.Text);
            fillGUI();
        }

        private void txtURL_Validated(object sender, EventArgs e) {
            berufstaetiger.getKontaktdaten().setHomepage(txtURL.Text);
            fillGUI();
        }

        private void txtAbschluss_Validated(object sender, EventArgs e) {
            berufstaetiger.setAbschluss(txtAbschluss.Text);
            fillGUI();
        }

        private void txtPostfach_Validated(object sender, EventArgs e) {
            // Only writes the value; unlike the other handlers, it does not call fillGUI
            // afterwards.
            berufstaetiger.getAdresse().setPostfach(txtPostfach.Text);
        }

        private void txtFiliale_Validated(object sender, EventArgs e) {
            berufstaetiger.setFiliale(txtFiliale.Text);
            fillGUI();
        }


        /// <summary>
        /// Hides the asterisk labels and the mandatory-field hint row. lblAbschlussStern is already
        /// hidden by InitializeComponent; the other labels become hidden only through this call.
        /// </summary>
        public void setPflichtfelderNotVisible() {
            lblFirmaStern.Visible = false;
            lblAbschlussStern.Visible = false;
            lblVornameStern.Visible = false;
            lblNameStern.Visible = false;
            lblStrasseStern.Visible = false;
            lblPLZStern.Visible = false;
            pnlPflichteingabeHinweis.Visible = false;
        }

        private void cbLand_SelectedIndexChanged(object sender, EventArgs e) {
            // Returns while no Berufstaetiger is assigned, because setting cbLand's DataSource in
            // CustomInitialization can raise ValueChanged.
            if (berufstaetiger == null) {
                return;
            }

            // Assumes a selected entry: cbLand.Value is converted with ToString, so this line
            // throws if Value is null.
            berufstaetiger.getAdresse().setLand(cbLand.Value.ToString());
            fillGUI();
        }

        private void txtGPNummer_Validated(object sender, EventArgs e) {
            // txtGPNummer sits in the pnlGP row, whose label is label1.
            berufstaetiger.setGpnummer(txtGPNummer.Text);
            fillGUI();
        }



        #region Methoden des Designers
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            // components holds non-control components such as ultraFlowLayoutManager1. Child
            // controls are disposed through the base Dispose.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        #region Vom Komponenten-Designer generierter Code
        /// <summary>
        /// Created first in InitializeComponent and passed to ultraFlowLayoutManager1, so that the
        /// manager is disposed together with this control.
        /// </summary>
        private System.ComponentModel.IContainer components;

        protected Infragistics.Win.Misc.UltraGroupBox grpPersoenlicheDaten;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtFirma;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtAbschluss;
        public Infragistics.Win.Misc.UltraLabel lblAbschluss;
        public Infragistics.Win.Misc.UltraLabel lblMail;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtMail;
        public Infragistics.Win.Misc.UltraLabel lblMobil;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtTelefon2;
        public Infragistics.Win.Misc.UltraLabel lblFax;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtFax;
        public Infragistics.Win.Misc.UltraLabel lblTelefon;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtTelefon1;
        public Infragistics.Win.Misc.UltraLabel lblName;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtName;
        public Infragistics.Win.Misc.UltraLabel lblVorname;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtVorname;
        public Infragistics.Win.Misc.UltraLabel lblTitel;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtTitel;
        public Infragistics.Win.Misc.UltraLabel lblFirma;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnrede;
        public Infragistics.Win.Misc.UltraLabel lblAnrede;
        public Infragistics.Win.Misc.UltraLabel lblOrt;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtOrt;
        public Infragistics.Win.Misc.UltraLabel lblPLZ;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtPLZ;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtHausnummer;
        public Infragistics.Win.Misc.UltraLabel lblStrasse;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtStrasse;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtPostfach;
        public Infragistics.Win.Misc.UltraLabel lblPostfach;
        public Infragistics.Win.Misc.UltraLabel lblFirmaStern;
        public Infragistics.Win.Misc.UltraLabel lblAbschlussStern;
        public Infragistics.Win.Misc.UltraLabel lblPLZStern;
        public Infragistics.Win.Misc.UltraLabel lblStrasseStern;
        public Infragistics.Win.Misc.UltraLabel lblNameStern;
        public Infragistics.Win.Misc.UltraLabel lblVornameStern;
        public Infragistics.Win.Misc.UltraLabel lblPflichteingabeHinweis;
        public Infragistics.Win.Misc.UltraLabel lblFiliale;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtFiliale;
        /// <summary>
        /// Inner panel whose client area holds one panel per row, in the order they are added in
        /// InitializeComponent. ultraFlowLayoutManager1 places these rows.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel flwpnlPersoenlicheDaten;
        public Infragistics.Win.Misc.UltraPanel pnlFirma;
        public Infragistics.Win.Misc.UltraPanel pnlAnrede;
        public Infragistics.Win.Misc.UltraPanel pnlFiliale;
        public Infragistics.Win.Misc.UltraPanel pnlAbschluss;
        public Infragistics.Win.Misc.UltraPanel pnlTitel;
        public Infragistics.Win.Misc.UltraPanel pnlVorname;
        public Infragistics.Win.Misc.UltraPanel pnlName;
        public Infragistics.Win.Misc.UltraPanel pnlStrasse;
        public Infragistics.Win.Misc.UltraPanel pnlPostfach;
        public Infragistics.Win.Misc.UltraPanel pnlPLZOrt;
        public Infragistics.Win.Misc.UltraPanel pnlTelefon;
        public Infragistics.Win.Misc.UltraPanel pnlFax;
        public Infragistics.Win.Misc.UltraPanel pnlMobil;
        public Infragistics.Win.Misc.UltraPanel pnlEMail;
        public Infragistics.Win.Misc.UltraPanel pnlPflichteingabeHinweis;
        public Infragistics.Win.Misc.UltraPanel pnlInternet;
        public Infragistics.Win.Misc.UltraLabel lblURL;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtURL;
        /// <summary>
        /// This row is hidden by CustomInitialization when no usable country list is configured.
        /// pnlFiliale is hidden from the start by InitializeComponent.
        /// </summary>
        public Infragistics.Win.Misc.UltraPanel pnlLand;
        public Infragistics.Win.Misc.UltraLabel lblLand;
        /// <summary>
        /// Drop-down list style, so only entries from laender can be chosen and no free text is
        /// accepted.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbLand;
        public Infragistics.Win.Misc.UltraPanel pnlGP;
        public Infragistics.Win.Misc.UltraLabel label1;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtGPNummer;
        /// <summary>
        /// Stacks the row panels vertically with a 4-pixel gap and no wrapping.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.grpPersoenlicheDaten = new Infragistics.Win.Misc.UltraGroupBox();
            this.flwpnlPersoenlicheDaten = new Infragistics.Win.Misc.UltraPanel();
            this.pnlFirma = new Infragistics.Win.Misc.UltraPanel();
            this.lblFirma = new Infragistics.Win.Misc.UltraLabel();
            this.txtFirma = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblFirmaStern = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGP = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.txtGPNummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlFiliale = new Infragistics.Win.Misc.UltraPanel();
            this.txtFiliale = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblFiliale = new Infragistics.Win.Misc.UltraLabel();
            this.pnlAnrede = new Infragistics.Win.Misc.UltraPanel();
            this.lblAnrede = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnrede = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.pnlTitel = new Infragistics.Win.Misc.UltraPanel();
            this.lblTitel = new Infragistics.Win.Misc.UltraLabel();
            this.txtTitel = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlAbschluss = new Infragistics.Win.Misc.UltraPanel();
            this.lblAbschluss = new Infragistics.Win.Misc.UltraLabel();
            this.txtAbschluss = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblAbschlussStern = new Infragistics.Win.Misc.UltraLabel();
            this.pnlVorname = new Infragistics.Win.Misc.UltraPanel();
            this.lblVorname = new Infragistics.Win.Misc.UltraLabel();
            this.txtVorname = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblVornameStern = new Infragistics.Win.Misc.UltraLabel();
            this.pnlName = new Infragistics.Win.Misc.UltraPanel();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.txtName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblNameStern = new Infragistics.Win.Misc.UltraLabel();
            this.pnlStrasse = new Infragistics.Win.Misc.UltraPanel();
            this.lblStrasse = new Infragistics.Win.Misc.UltraLabel();
            this.txtStrasse = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtHausnummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblStrasseStern = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPostfach = new Infragistics.Win.Misc.UltraPanel();
            this.lblPostfach = new Infragistics.Win.Misc.UltraLabel();
            this.txtPostfach = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlPLZOrt = new Infragistics.Win.Misc.UltraPanel();
            this.lblPLZ = new Infragistics.Win.Misc.UltraLabel();
            this.txtPLZ = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblOrt = new Infragistics.Win.Misc.UltraLabel();
            this.txtOrt = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblPLZStern = new Infragistics.Win.Misc.UltraLabel();
            this.pnlLand = new Infragistics.Win.Misc.UltraPanel();
            this.lblLand = new Infragistics.Win.Misc.UltraLabel();
            this.cbLand = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.pnlTelefon = new Infragistics.Win.Misc.UltraPanel();
            this.lblTelefon = new Infragistics.Win.Misc.UltraLabel();
            this.txtTelefon1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlFax = new Infragistics.Win.Misc.UltraPanel();
            this.lblFax = new Infragistics.Win.Misc.UltraLabel();
            this.txtFax = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlMobil = new Infragistics.Win.Misc.UltraPanel();
            this.lblMobil = new Infragistics.Win.Misc.UltraLabel();
            this.txtTelefon2 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlEMail = new Infragistics.Win.Misc.UltraPanel();
            this.lblMail = new Infragistics.Win.Misc.UltraLabel();
            this.txtMail = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlInternet = new Infragistics.Win.Misc.UltraPanel();
            this.lblURL = new Infragistics.Win.Misc.UltraLabel();
            this.txtURL = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlPflichteingabeHinweis = new Infragistics.Win.Misc.UltraPanel();
            this.lblPflichteingabeHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpPersoenlicheDaten)).BeginInit();
            this.grpPersoenlicheDaten.SuspendLayout();
            this.flwpnlPersoenlicheDaten.ClientArea.SuspendLayout();
            this.flwpnlPersoenlicheDaten.SuspendLayout();
            this.pnlFirma.ClientArea.SuspendLayout();
            this.pnlFirma.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFirma)).BeginInit();
            this.pnlGP.ClientArea.SuspendLayout();
            this.pnlGP.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtGPNummer)).BeginInit();
            this.pnlFiliale.ClientArea.SuspendLayout();
            this.pnlFiliale.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFiliale)).BeginInit();
            this.pnlAnrede.ClientArea.SuspendLayout();
            this.pnlAnrede.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnrede)).BeginInit();
            this.pnlTitel.ClientArea.SuspendLayout();
            this.pnlTitel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtTitel)).BeginInit();
            this.pnlAbschluss.ClientArea.SuspendLayout();
            this.pnlAbschluss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtAbschluss)).BeginInit();
            this.pnlVorname.ClientArea.SuspendLayout();
            this.pnlVorname.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtVorname)).BeginInit();
            this.pnlName.ClientArea.SuspendLayout();
            this.pnlName.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtName)).BeginInit();
            this.pnlStrasse.ClientArea.SuspendLayout();
            this.pnlStrasse.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtHausnummer)).BeginInit();
            this.pnlPostfach.ClientArea.SuspendLayout();
            this.pnlPostfach.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPostfach)).BeginInit();
            this.pnlPLZOrt.ClientArea.SuspendLayout();
            this.pnlPLZOrt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrt)).BeginInit();
            this.pnlLand.ClientArea.SuspendLayout();
            this.pnlLand.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbLand)).BeginInit();
            this.pnlTelefon.ClientArea.SuspendLayout();
            this.pnlTelefon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon1)).BeginInit();
            this.pnlFax.ClientArea.SuspendLayout();
            this.pnlFax.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFax)).BeginInit();
            this.pnlMobil.ClientArea.SuspendLayout();
            this.pnlMobil.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon2)).BeginInit();
            this.pnlEMail.ClientArea.SuspendLayout();
            this.pnlEMail.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtMail)).BeginInit();
            this.pnlInternet.ClientArea.SuspendLayout();
            this.pnlInternet.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtURL)).BeginInit();
            this.pnlPflichteingabeHinweis.ClientArea.SuspendLayout();
            this.pnlPflichteingabeHinweis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpPersoenlicheDaten
            // 
            this.grpPersoenlicheDaten.Controls.Add(this.flwpnlPersoenlicheDaten);
            this.grpPersoenlicheDaten.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpPersoenlicheDaten.Location = new System.Drawing.Point(15, 5);
            this.grpPersoenlicheDaten.Name = "grpPersoenlicheDaten";
            this.grpPersoenlicheDaten.Padding = new System.Windows.Forms.Padding(15, 20, 10, 20);
            this.grpPersoenlicheDaten.Size = new System.Drawing.Size(431, 521);
            this.grpPersoenlicheDaten.TabIndex = 0;
            this.grpPersoenlicheDaten.Text = "Persönliche Daten";
            // 
            // flwpnlPersoenlicheDaten
            // 
            // 
            // flwpnlPersoenlicheDaten.ClientArea
            // 
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlFirma);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlGP);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlFiliale);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlAnrede);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlTitel);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlAbschluss);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlVorname);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlName);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlStrasse);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlPostfach);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlPLZOrt);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlLand);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlTelefon);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlFax);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlMobil);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlEMail);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlInternet);
            this.flwpnlPersoenlicheDaten.ClientArea.Controls.Add(this.pnlPflichteingabeHinweis);
            this.flwpnlPersoenlicheDaten.Location = new System.Drawing.Point(3, 15);
            this.flwpnlPersoenlicheDaten.Margin = new System.Windows.Forms.Padding(0);
            this.flwpnlPersoenlicheDaten.Name = "flwpnlPersoenlicheDaten";
            this.flwpnlPersoenlicheDaten.Size = new System.Drawing.Size(419, 476);
            this.flwpnlPersoenlicheDaten.TabIndex = 55;
            // 
            // pnlFirma
            // 
            this.pnlFirma.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlFirma.ClientArea
            // 
            this.pnlFirma.ClientArea.Controls.Add(this.lblFirma);
            this.pnlFirma.ClientArea.Controls.Add(this.txtFirma);
            this.pnlFirma.ClientArea.Controls.Add(this.lblFirmaStern);
            this.pnlFirma.Location = new System.Drawing.Point(0, 4);
            this.pnlFirma.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFirma.Name = "pnlFirma";
            this.pnlFirma.Size = new System.Drawing.Size(418, 22);
            this.pnlFirma.TabIndex = 1;
            // 
            // lblFirma
            // 
            this.lblFirma.Location = new System.Drawing.Point(18, 0);
            this.lblFirma.Margin = new System.Windows.Forms.Padding(0);
            this.lblFirma.Name = "lblFirma";
            this.lblFirma.Size = new System.Drawing.Size(163, 21);
            this.lblFirma.TabIndex = 0;
            this.lblFirma.Text = "Firma";
            // 
            // txtFirma
            // 
            this.txtFirma.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtFirma.Location = new System.Drawing.Point(181, 0);
            this.txtFirma.Margin = new System.Windows.Forms.Padding(0);
            this.txtFirma.Name = "txtFirma";
            this.txtFirma.Size = new System.Drawing.Size(220, 21);
            this.txtFirma.TabIndex = 2;
            this.txtFirma.Validated += new System.EventHandler(this.txtFirma_Validated);
            // 
            // lblFirmaStern
            // 
            this.lblFirmaStern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblFirmaStern.Location = new System.Drawing.Point(404, 0);
            this.lblFirmaStern.Margin = new System.Windows.Forms.Padding(0);
            this.lblFirmaStern.Name = "lblFirmaStern";
            this.lblFirmaStern.Size = new System.Drawing.Size(12, 21);
            this.lblFirmaStern.TabIndex = 35;
            this.lblFirmaStern.Text = "*";
            // 
            // pnlGP
            // 
            // 
            // pnlGP.ClientArea
            // 
            this.pnlGP.ClientArea.Controls.Add(this.label1);
            this.pnlGP.ClientArea.Controls.Add(this.txtGPNummer);
            this.pnlGP.Location = new System.Drawing.Point(0, 30);
            this.pnlGP.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlGP.Name = "pnlGP";
            this.pnlGP.Size = new System.Drawing.Size(418, 22);
            this.pnlGP.TabIndex = 2;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(18, 0);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(163, 21);
            this.label1.TabIndex = 23;
            this.label1.Text = "Geschäftspartner-Nummer";
            // 
            // txtGPNummer
            // 
            this.txtGPNummer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtGPNummer.Location = new System.Drawing.Point(181, 0);
            this.txtGPNummer.Margin = new System.Windows.Forms.Padding(0);
            this.txtGPNummer.Name = "txtGPNummer";
            this.txtGPNummer.Size = new System.Drawing.Size(220, 21);
            this.txtGPNummer.TabIndex = 30;
            this.txtGPNummer.Validated += new System.EventHandler(this.txtGPNummer_Validated);
            // 
            // pnlFiliale
            // 
            this.pnlFiliale.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlFiliale.ClientArea
            // 
            this.pnlFiliale.ClientArea.Controls.Add(this.txtFiliale);
            this.pnlFiliale.ClientArea.Controls.Add(this.lblFiliale);
            this.pnlFiliale.Location = new System.Drawing.Point(0, 56);
            this.pnlFiliale.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFiliale.Name = "pnlFiliale";
            this.pnlFiliale.Size = new System.Drawing.Size(418, 22);
            this.pnlFiliale.TabIndex = 3;
            this.pnlFiliale.Visible = false;
            // 
            // txtFiliale
            // 
            this.txtFiliale.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtFiliale.Location = new System.Drawing.Point(181, 0);
            this.txtFiliale.Margin = new System.Windows.Forms.Padding(0);
            this.txtFiliale.Name = "txtFiliale";
            this.txtFiliale.Size = new System.Drawing.Size(220, 21);
            this.txtFiliale.TabIndex = 4;
            this.txtFiliale.Validated += new System.EventHandler(this.txtFiliale_Validated);
            // 
            // lblFiliale
            // 
            this.lblFiliale.Location = new System.Drawing.Point(18, 0);
            this.lblFiliale.Margin = new System.Windows.Forms.Padding(0);
            this.lblFiliale.Name = "lblFiliale";
            this.lblFiliale.Size = new System.Drawing.Size(163, 21);
            this.lblFiliale.TabIndex = 0;
            this.lblFiliale.Text = "Filiale";
            // 
            // pnlAnrede
            // 
            // 
            // pnlAnrede.ClientArea
            // 
            this.pnlAnrede.ClientArea.Controls.Add(this.lblAnrede);
            this.pnlAnrede.ClientArea.Controls.Add(this.cbAnrede);
            this.pnlAnrede.Location = new System.Drawing.Point(0, 82);
            this.pnlAnrede.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
            this.pnlAnrede.Name = "pnlAnrede";
            this.pnlAnrede.Size = new System.Drawing.Size(418, 23);
            this.pnlAnrede.TabIndex = 5;
            // 
            // lblAnrede
            // 
            this.lblAnrede.Location = new System.Drawing.Point(18, 0);
            this.lblAnrede.Margin = new System.Windows.Forms.Padding(0);
            this.lblAnrede.Name = "lblAnrede";
            this.lblAnrede.Size = new System.Drawing.Size(163, 23);
            this.lblAnrede.TabIndex = 2;
            this.lblAnrede.Text = "Anrede";
            // 
            // cbAnrede
            // 
            this.cbAnrede.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbAnrede.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAnrede.Location = new System.Drawing.Point(181, 0);
            this.cbAnrede.Margin = new System.Windows.Forms.Padding(0);
            this.cbAnrede.Name = "cbAnrede";
            this.cbAnrede.Size = new System.Drawing.Size(220, 21);
            this.cbAnrede.TabIndex = 6;
            this.cbAnrede.ValueChanged += new System.EventHandler(this.cbAnrede_SelectedIndexChanged);
            // 
            // pnlTitel
            // 
            // 
            // pnlTitel.ClientArea
            // 
            this.pnlTitel.ClientArea.Controls.Add(this.lblTitel);
            this.pnlTitel.ClientArea.Controls.Add(this.txtTitel);
            this.pnlTitel.Location = new System.Drawing.Point(0, 109);
            this.pnlTitel.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlTitel.Name = "pnlTitel";
            this.pnlTitel.Size = new System.Drawing.Size(418, 22);
            this.pnlTitel.TabIndex = 7;
            // 
            // lblTitel
            // 
            this.lblTitel.Location = new System.Drawing.Point(18, 0);
            this.lblTitel.Margin = new System.Windows.Forms.Padding(0);
            this.lblTitel.Name = "lblTitel";
            this.lblTitel.Size = new System.Drawing.Size(163, 21);
            this.lblTitel.TabIndex = 4;
            this.lblTitel.Text = "Titel";
            // 
            // txtTitel
            // 
            this.txtTitel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtTitel.Location = new System.Drawing.Point(181, 0);
            this.txtTitel.Margin = new System.Windows.Forms.Padding(0);
            this.txtTitel.Name = "txtTitel";
            this.txtTitel.Size = new System.Drawing.Size(220, 21);
            this.txtTitel.TabIndex = 8;
            this.txtTitel.Validated += new System.EventHandler(this.txtTitel_Validated);
            // 
            // pnlAbschluss
            // 
            // 
            // pnlAbschluss.ClientArea
            // 
            this.pnlAbschluss.ClientArea.Controls.Add(this.lblAbschluss);
            this.pnlAbschluss.ClientArea.Controls.Add(this.txtAbschluss);
            this.pnlAbschluss.ClientArea.Controls.Add(this.lblAbschlussStern);
            this.pnlAbschluss.Location = new System.Drawing.Point(0, 135);
            this.pnlAbschluss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlAbschluss.Name = "pnlAbschluss";
            this.pnlAbschluss.Size = new System.Drawing.Size(418, 22);
            this.pnlAbschluss.TabIndex = 9;
            // 
            // lblAbschluss
            // 
            this.lblAbschluss.Location = new System.Drawing.Point(18, 0);
            this.lblAbschluss.Margin = new System.Windows.Forms.Padding(0);
            this.lblAbschluss.Name = "lblAbschluss";
            this.lblAbschluss.Size = new System.Drawing.Size(163, 21);
            this.lblAbschluss.TabIndex = 24;
            this.lblAbschluss.Text = "Abschluss / Qualifikation";
            // 
            // txtAbschluss
            // 
            this.txtAbschluss.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtAbschluss.Location = new System.Drawing.Point(181, 0);
            this.txtAbschluss.Margin = new System.Windows.Forms.Padding(0);
            this.txtAbschluss.Name = "txtAbschluss";
            this.txtAbschluss.Size = new System.Drawing.Size(220, 21);
            this.txtAbschluss.TabIndex = 10;
            this.txtAbschluss.Validated += new System.EventHandler(this.txtAbschluss_Validated);
            // 
            // lblAbschlussStern
            // 
            this.lblAbschlussStern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblAbschlussStern.Location = new System.Drawing.Point(404, 0);
            this.lblAbschlussStern.Margin = new System.Windows.Forms.Padding(0);
            this.lblAbschlussStern.Name = "lblAbschlussStern";
            this.lblAbschlussStern.Size = new System.Drawing.Size(12, 21);
            this.lblAbschlussStern.TabIndex = 36;
            this.lblAbschlussStern.Text = "*";
            this.lblAbschlussStern.Visible = false;
            // 
            // pnlVorname
            // 
            // 
            // pnlVorname.ClientArea
            // 
            this.pnlVorname.ClientArea.Controls.Add(this.lblVorname);
            this.pnlVorname.ClientArea.Controls.Add(this.txtVorname);
            this.pnlVorname.ClientArea.Controls.Add(this.lblVornameStern);
            this.pnlVorname.Location = new System.Drawing.Point(0, 161);
            this.pnlVorname.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlVorname.Name = "pnlVorname";
            this.pnlVorname.Size = new System.Drawing.Size(418, 22);
            this.pnlVorname.TabIndex = 11;
            // 
            // lblVorname
            // 
            this.lblVorname.Location = new System.Drawing.Point(18, 0);
            this.lblVorname.Margin = new System.Windows.Forms.Padding(0);
            this.lblVorname.Name = "lblVorname";
            this.lblVorname.Size = new System.Drawing.Size(163, 21);
            this.lblVorname.TabIndex = 6;
            this.lblVorname.Text = "Vorname";
            // 
            // txtVorname
            // 
            this.txtVorname.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtVorname.Location = new System.Drawing.Point(181, 0);
            this.txtVorname.Margin = new System.Windows.Forms.Padding(0);
            this.txtVorname.Name = "txtVorname";
            this.txtVorname.Size = new System.Drawing.Size(220, 21);
            this.txtVorname.TabIndex = 12;
            this.txtVorname.Validated += new System.EventHandler(this.txtVorname_Validated);
            // 
            // lblVornameStern
            // 
            this.lblVornameStern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblVornameStern.Location = new System.Drawing.Point(404, 0);
            this.lblVornameStern.Margin = new System.Windows.Forms.Padding(0);
            this.lblVornameStern.Name = "lblVornameStern";
            this.lblVornameStern.Size = new System.Drawing.Size(12, 21);
            this.lblVornameStern.TabIndex = 37;
            this.lblVornameStern.Text = "*";
            // 
            // pnlName
            // 
            // 
            // pnlName.ClientArea
            // 
            this.pnlName.ClientArea.Controls.Add(this.lblName);
            this.pnlName.ClientArea.Controls.Add(this.txtName);
            this.pnlName.ClientArea.Controls.Add(this.lblNameStern);
            this.pnlName.Location = new System.Drawing.Point(0, 187);
            this.pnlName.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlName.Name = "pnlName";
            this.pnlName.Size = new System.Drawing.Size(418, 22);
            this.pnlName.TabIndex = 13;
            // 
            // lblName
            // 
            this.lblName.Location = new System.Drawing.Point(18, 0);
            this.lblName.Margin = new System.Windows.Forms.Padding(0);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(163, 21);
            this.lblName.TabIndex = 8;
            this.lblName.Text = "Name";
            // 
            // txtName
            // 
            this.txtName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtName.Location = new System.Drawing.Point(181, 0);
            this.txtName.Margin = new System.Windows.Forms.Padding(0);
            this.txtName.Name = "txtName";
            this.txtName.Size = new System.Drawing.Size(220, 21);
            this.txtName.TabIndex = 14;
            this.txtName.Validated += new System.EventHandler(this.txtName_Validated);
            // 
            // lblNameStern
            // 
            this.lblNameStern.Location = new System.Drawing.Point(404, 0);
            this.lblNameStern.Margin = new System.Windows.Forms.Padding(0);
            this.lblNameStern.Name = "lblNameStern";
            this.lblNameStern.Size = new System.Drawing.Size(12, 21);
            this.lblNameStern.TabIndex = 38;
            this.lblNameStern.Text = "*";
            // 
            // pnlStrasse
            // 
            // 
            // pnlStrasse.ClientArea
            // 
            this.pnlStrasse.ClientArea.Controls.Add(this.lblStrasse);
            this.pnlStrasse.ClientArea.Controls.Add(this.txtStrasse);
            this.pnlStrasse.ClientArea.Controls.Add(this.txtHausnummer);
            this.pnlStrasse.ClientArea.Controls.Add(this.lblStrasseStern);
            this.pnlStrasse.Location = new System.Drawing.Point(0, 213);
            this.pnlStrasse.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlStrasse.Name = "pnlStrasse";
            this.pnlStrasse.Size = new System.Drawing.Size(418, 22);
            this.pnlStrasse.TabIndex = 15;
            // 
            // lblStrasse
            // 
            this.lblStrasse.Location = new System.Drawing.Point(18, 0);
            this.lblStrasse.Margin = new System.Windows.Forms.Padding(0);
            this.lblStrasse.Name = "lblStrasse";
            this.lblStrasse.Size = new System.Drawing.Size(163, 21);
            this.lblStrasse.TabIndex = 10;
            this.lblStrasse.Text = "Straße, Nr.";
            // 
            // txtStrasse
            // 
            this.txtStrasse.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtStrasse.Location = new System.Drawing.Point(181, 0);
            this.txtStrasse.Margin = new System.Windows.Forms.Padding(0);
            this.txtStrasse.Name = "txtStrasse";
            this.txtStrasse.Size = new System.Drawing.Size(174, 21);
            this.txtStrasse.TabIndex = 16;
            this.txtStrasse.Validated += new System.EventHandler(this.txtStrasse_Validated);
            // 
            // txtHausnummer
            // 
            this.txtHausnummer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtHausnummer.Location = new System.Drawing.Point(361, 0);
            this.txtHausnummer.Margin = new System.Windows.Forms.Padding(0);
            this.txtHausnummer.Name = "txtHausnummer";
            this.txtHausnummer.Size = new System.Drawing.Size(40, 21);
            this.txtHausnummer.TabIndex = 17;
            this.txtHausnummer.Validated += new System.EventHandler(this.txtHausnummer_Validated);
            // 
            // lblStrasseStern
            // 
            this.lblStrasseStern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblStrasseStern.Location = new System.Drawing.Point(404, 0);
            this.lblStrasseStern.Margin = new System.Windows.Forms.Padding(0);
            this.lblStrasseStern.Name = "lblStrasseStern";
            this.lblStrasseStern.Size = new System.Drawing.Size(12, 21);
            this.lblStrasseStern.TabIndex = 39;
            this.lblStrasseStern.Text = "*";
            // 
            // pnlPostfach
            // 
            // 
            // pnlPostfach.ClientArea
            // 
            this.pnlPostfach.ClientArea.Controls.Add(this.lblPostfach);
            this.pnlPostfach.ClientArea.Controls.Add(this.txtPostfach);
            this.pnlPostfach.Location = new System.Drawing.Point(0, 239);
            this.pnlPostfach.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlPostfach.Name = "pnlPostfach";
            this.pnlPostfach.Size = new System.Drawing.Size(419, 22);
            this.pnlPostfach.TabIndex = 18;
            // 
            // lblPostfach
            // 
            this.lblPostfach.Location = new System.Drawing.Point(18, 0);
            this.lblPostfach.Margin = new System.Windows.Forms.Padding(0);
            this.lblPostfach.Name = "lblPostfach";
            this.lblPostfach.Size = new System.Drawing.Size(163, 21);
            this.lblPostfach.TabIndex = 26;
            this.lblPostfach.Text = "Postfach";
            // 
            // txtPostfach
            // 
            this.txtPostfach.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtPostfach.Location = new System.Drawing.Point(181, 0);
            this.txtPostfach.Margin = new System.Windows.Forms.Padding(0);
            this.txtPostfach.Name = "txtPostfach";
            this.txtPostfach.Size = new System.Drawing.Size(220, 21);
            this.txtPostfach.TabIndex = 19;
            this.txtPostfach.Validated += new System.EventHandler(this.txtPostfach_Validated);
            // 
            // pnlPLZOrt
            // 
            // 
            // pnlPLZOrt.ClientArea
            // 
            this.pnlPLZOrt.ClientArea.Controls.Add(this.lblPLZ);
            this.pnlPLZOrt.ClientArea.Controls.Add(this.txtPLZ);
            this.pnlPLZOrt.ClientArea.Controls.Add(this.lblOrt);
            this.pnlPLZOrt.ClientArea.Controls.Add(this.txtOrt);
            this.pnlPLZOrt.ClientArea.Controls.Add(this.lblPLZStern);
            this.pnlPLZOrt.Location = new System.Drawing.Point(0, 265);
            this.pnlPLZOrt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlPLZOrt.Name = "pnlPLZOrt";
            this.pnlPLZOrt.Size = new System.Drawing.Size(418, 22);
            this.pnlPLZOrt.TabIndex = 20;
            // 
            // lblPLZ
            // 
            this.lblPLZ.Location = new System.Drawing.Point(18, 0);
            this.lblPLZ.Margin = new System.Windows.Forms.Padding(0);
            this.lblPLZ.Name = "lblPLZ";
            this.lblPLZ.Size = new System.Drawing.Size(163, 21);
            this.lblPLZ.TabIndex = 13;
            this.lblPLZ.Text = "PLZ";
            // 
            // txtPLZ
            // 
            this.txtPLZ.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtPLZ.Location = new System.Drawing.Point(181, 0);
            this.txtPLZ.Margin = new System.Windows.Forms.Padding(0);
            this.txtPLZ.Name = "txtPLZ";
            this.txtPLZ.Size = new System.Drawing.Size(60, 21);
            this.txtPLZ.TabIndex = 21;
            this.txtPLZ.Validated += new System.EventHandler(this.txtPLZ_Validated);
            // 
            // lblOrt
            // 
            this.lblOrt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblOrt.Location = new System.Drawing.Point(245, 0);
            this.lblOrt.Margin = new System.Windows.Forms.Padding(0);
            this.lblOrt.Name = "lblOrt";
            this.lblOrt.Size = new System.Drawing.Size(23, 21);
            this.lblOrt.TabIndex = 15;
            this.lblOrt.Text = "Ort";
            // 
            // txtOrt
            // 
            this.txtOrt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtOrt.Location = new System.Drawing.Point(271, 0);
            this.txtOrt.Margin = new System.Windows.Forms.Padding(0);
            this.txtOrt.Name = "txtOrt";
            this.txtOrt.Size = new System.Drawing.Size(130, 21);
            this.txtOrt.TabIndex = 22;
            this.txtOrt.Validated += new System.EventHandler(this.txtOrt_Validated);
            // 
            // lblPLZStern
            // 
            this.lblPLZStern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblPLZStern.Location = new System.Drawing.Point(404, 0);
            this.lblPLZStern.Margin = new System.Windows.Forms.Padding(0);
            this.lblPLZStern.Name = "lblPLZStern";
            this.lblPLZStern.Size = new System.Drawing.Size(12, 21);
            this.lblPLZStern.TabIndex = 40;
            this.lblPLZStern.Text = "*";
            // 
            // pnlLand
            // 
            // 
            // pnlLand.ClientArea
            // 
            this.pnlLand.ClientArea.Controls.Add(this.lblLand);
            this.pnlLand.ClientArea.Controls.Add(this.cbLand);
            this.pnlLand.Location = new System.Drawing.Point(0, 291);
            this.pnlLand.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
            this.pnlLand.Name = "pnlLand";
            this.pnlLand.Size = new System.Drawing.Size(418, 23);
            this.pnlLand.TabIndex = 21;
            // 
            // lblLand
            // 
            this.lblLand.Location = new System.Drawing.Point(18, 0);
            this.lblLand.Margin = new System.Windows.Forms.Padding(0);
            this.lblLand.Name = "lblLand";
            this.lblLand.Size = new System.Drawing.Size(163, 23);
            this.lblLand.TabIndex = 2;
            this.lblLand.Text = "Land";
            // 
            // cbLand
            // 
            this.cbLand.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbLand.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbLand.Location = new System.Drawing.Point(181, 0);
            this.cbLand.Margin = new System.Windows.Forms.Padding(0);
            this.cbLand.Name = "cbLand";
            this.cbLand.Size = new System.Drawing.Size(220, 21);
            this.cbLand.TabIndex = 6;
            this.cbLand.ValueChanged += new System.EventHandler(this.cbLand_SelectedIndexChanged);
            // 
            // pnlTelefon
            // 
            // 
            // pnlTelefon.ClientArea
            // 
            this.pnlTelefon.ClientArea.Controls.Add(this.lblTelefon);
            this.pnlTelefon.ClientArea.Controls.Add(this.txtTelefon1);
            this.pnlTelefon.Location = new System.Drawing.Point(0, 318);
            this.pnlTelefon.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlTelefon.Name = "pnlTelefon";
            this.pnlTelefon.Size = new System.Drawing.Size(418, 22);
            this.pnlTelefon.TabIndex = 23;
            // 
            // lblTelefon
            // 
            this.lblTelefon.Location = new System.Drawing.Point(18, 0);
            this.lblTelefon.Margin = new System.Windows.Forms.Padding(0);
            this.lblTelefon.Name = "lblTelefon";
            this.lblTelefon.Size = new System.Drawing.Size(163, 21);
            this.lblTelefon.TabIndex = 17;
            this.lblTelefon.Text = "Telefon";
            // 
            // txtTelefon1
            // 
            this.txtTelefon1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtTelefon1.Location = new System.Drawing.Point(181, 0);
            this.txtTelefon1.Margin = new System.Windows.Forms.Padding(0);
            this.txtTelefon1.Name = "txtTelefon1";
            this.txtTelefon1.Size = new System.Drawing.Size(220, 21);
            this.txtTelefon1.TabIndex = 24;
            this.txtTelefon1.Validated += new System.EventHandler(this.txtTelefon1_Validated);
            // 
            // pnlFax
            // 
            // 
            // pnlFax.ClientArea
            // 
            this.pnlFax.ClientArea.Controls.Add(this.lblFax);
            this.pnlFax.ClientArea.Controls.Add(this.txtFax);
            this.pnlFax.Location = new System.Drawing.Point(0, 344);
            this.pnlFax.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFax.Name = "pnlFax";
            this.pnlFax.Size = new System.Drawing.Size(418, 22);
            this.pnlFax.TabIndex = 25;
            // 
            // lblFax
            // 
            this.lblFax.Location = new System.Drawing.Point(18, 0);
            this.lblFax.Margin = new System.Windows.Forms.Padding(0);
            this.lblFax.Name = "lblFax";
            this.lblFax.Size = new System.Drawing.Size(163, 21);
            this.lblFax.TabIndex = 19;
            this.lblFax.Text = "Fax";
            // 
            // txtFax
            // 
            this.txtFax.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtFax.Location = new System.Drawing.Point(181, 0);
            this.txtFax.Margin = new System.Windows.Forms.Padding(0);
            this.txtFax.Name = "txtFax";
            this.txtFax.Size = new System.Drawing.Size(220, 21);
            this.txtFax.TabIndex = 26;
            this.txtFax.Validated += new System.EventHandler(this.txtFax_Validated);
            // 
            // pnlMobil
            // 
            // 
            // pnlMobil.ClientArea
            // 
            this.pnlMobil.ClientArea.Controls.Add(this.lblMobil);
            this.pnlMobil.ClientArea.Controls.Add(this.txtTelefon2);
            this.pnlMobil.Location = new System.Drawing.Point(0, 370);
            this.pnlMobil.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlMobil.Name = "pnlMobil";
            this.pnlMobil.Size = new System.Drawing.Size(418, 22);
            this.pnlMobil.TabIndex = 27;
            // 
            // lblMobil
            // 
            this.lblMobil.Location = new System.Drawing.Point(18, 0);
            this.lblMobil.Margin = new System.Windows.Forms.Padding(0);
            this.lblMobil.Name = "lblMobil";
            this.lblMobil.Size = new System.Drawing.Size(163, 21);
            this.lblMobil.TabIndex = 21;
            this.lblMobil.Text = "Mobil";
            // 
            // txtTelefon2
            // 
            this.txtTelefon2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtTelefon2.Location = new System.Drawing.Point(181, 0);
            this.txtTelefon2.Margin = new System.Windows.Forms.Padding(0);
            this.txtTelefon2.Name = "txtTelefon2";
            this.txtTelefon2.Size = new System.Drawing.Size(220, 21);
            this.txtTelefon2.TabIndex = 28;
            this.txtTelefon2.Validated += new System.EventHandler(this.txtTelefon2_Validated);
            // 
            // pnlEMail
            // 
            // 
            // pnlEMail.ClientArea
            // 
            this.pnlEMail.ClientArea.Controls.Add(this.lblMail);
            this.pnlEMail.ClientArea.Controls.Add(this.txtMail);
            this.pnlEMail.Location = new System.Drawing.Point(0, 396);
            this.pnlEMail.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlEMail.Name = "pnlEMail";
            this.pnlEMail.Size = new System.Drawing.Size(418, 22);
            this.pnlEMail.TabIndex = 29;
            // 
            // lblMail
            // 
            this.lblMail.Location = new System.Drawing.Point(18, 0);
            this.lblMail.Margin = new System.Windows.Forms.Padding(0);
            this.lblMail.Name = "lblMail";
            this.lblMail.Size = new System.Drawing.Size(163, 21);
            this.lblMail.TabIndex = 23;
            this.lblMail.Text = "E-Mail";
            // 
            // txtMail
            // 
            this.txtMail.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtMail.Location = new System.Drawing.Point(181, 0);
            this.txtMail.Margin = new System.Windows.Forms.Padding(0);
            this.txtMail.Name = "txtMail";
            this.txtMail.Size = new System.Drawing.Size(220, 21);
            this.txtMail.TabIndex = 30;
            this.txtMail.Validated += new System.EventHandler(this.txtMail_Validated);
            // 
            // pnlInternet
            // 
            // 
            // pnlInternet.ClientArea
            // 
            this.pnlInternet.ClientArea.Controls.Add(this.lblURL);
            this.pnlInternet.ClientArea.Controls.Add(this.txtURL);
            this.pnlInternet.Location = new System.Drawing.Point(0, 422);
            this.pnlInternet.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlInternet.Name = "pnlInternet";
            this.pnlInternet.Size = new System.Drawing.Size(418, 22);
            this.pnlInternet.TabIndex = 31;
            // 
            // lblURL
            // 
            this.lblURL.Location = new System.Drawing.Point(18, 0);
            this.lblURL.Margin = new System.Windows.Forms.Padding(0);
            this.lblURL.Name = "lblURL";
            this.lblURL.Size = new System.Drawing.Size(163, 21);
            this.lblURL.TabIndex = 23;
            this.lblURL.Text = "Internet";
            // 
            // txtURL
            // 
            this.txtURL.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtURL.Location = new System.Drawing.Point(181, 0);
            this.txtURL.Margin = new System.Windows.Forms.Padding(0);
            this.txtURL.Name = "txtURL";
            this.txtURL.Size = new System.Drawing.Size(220, 21);
            this.txtURL.TabIndex = 30;
            this.txtURL.Validated += new System.EventHandler(this.txtURL_Validated);
            // 
            // pnlPflichteingabeHinweis
            // 
            // 
            // pnlPflichteingabeHinweis.ClientArea
            // 
            this.pnlPflichteingabeHinweis.ClientArea.Controls.Add(this.lblPflichteingabeHinweis);
            this.pnlPflichteingabeHinweis.Location = new System.Drawing.Point(1, 448);
            this.pnlPflichteingabeHinweis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlPflichteingabeHinweis.Name = "pnlPflichteingabeHinweis";
            this.pnlPflichteingabeHinweis.Size = new System.Drawing.Size(417, 22);
            this.pnlPflichteingabeHinweis.TabIndex = 54;
            // 
            // lblPflichteingabeHinweis
            // 
            this.lblPflichteingabeHinweis.Location = new System.Drawing.Point(18, 0);
            this.lblPflichteingabeHinweis.Margin = new System.Windows.Forms.Padding(0);
            this.lblPflichteingabeHinweis.Name = "lblPflichteingabeHinweis";
            this.lblPflichteingabeHinweis.Size = new System.Drawing.Size(389, 20);
            this.lblPflichteingabeHinweis.TabIndex = 41;
            this.lblPflichteingabeHinweis.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flwpnlPersoenlicheDaten.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // EingabeBerufstaetiger
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpPersoenlicheDaten);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "EingabeBerufstaetiger";
            this.Padding = new System.Windows.Forms.Padding(15, 5, 15, 15);
            this.Size = new System.Drawing.Size(461, 541);
            ((System.ComponentModel.ISupportInitialize)(this.grpPersoenlicheDaten)).EndInit();
            this.grpPersoenlicheDaten.ResumeLayout(false);
            this.flwpnlPersoenlicheDaten.ClientArea.ResumeLayout(false);
            this.flwpnlPersoenlicheDaten.ResumeLayout(false);
            this.pnlFirma.ClientArea.ResumeLayout(false);
            this.pnlFirma.ClientArea.PerformLayout();
            this.pnlFirma.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtFirma)).EndInit();
            this.pnlGP.ClientArea.ResumeLayout(false);
            this.pnlGP.ClientArea.PerformLayout();
            this.pnlGP.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtGPNummer)).EndInit();
            this.pnlFiliale.ClientArea.ResumeLayout(false);
            this.pnlFiliale.ClientArea.PerformLayout();
            this.pnlFiliale.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtFiliale)).EndInit();
            this.pnlAnrede.ClientArea.ResumeLayout(false);
            this.pnlAnrede.ClientArea.PerformLayout();
            this.pnlAnrede.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbAnrede)).EndInit();
            this.pnlTitel.ClientArea.ResumeLayout(false);
            this.pnlTitel.ClientArea.PerformLayout();
            this.pnlTitel.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtTitel)).EndInit();
            this.pnlAbschluss.ClientArea.ResumeLayout(false);
            this.pnlAbschluss.ClientArea.PerformLayout();
            this.pnlAbschluss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtAbschluss)).EndInit();
            this.pnlVorname.ClientArea.ResumeLayout(false);
            this.pnlVorname.ClientArea.PerformLayout();
            this.pnlVorname.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtVorname)).EndInit();
            this.pnlName.ClientArea.ResumeLayout(false);
            this.pnlName.ClientArea.PerformLayout();
            this.pnlName.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtName)).EndInit();
            this.pnlStrasse.ClientArea.ResumeLayout(false);
            this.pnlStrasse.ClientArea.PerformLayout();
            this.pnlStrasse.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtHausnummer)).EndInit();
            this.pnlPostfach.ClientArea.ResumeLayout(false);
            this.pnlPostfach.ClientArea.PerformLayout();
            this.pnlPostfach.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtPostfach)).EndInit();
            this.pnlPLZOrt.ClientArea.ResumeLayout(false);
            this.pnlPLZOrt.ClientArea.PerformLayout();
            this.pnlPLZOrt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrt)).EndInit();
            this.pnlLand.ClientArea.ResumeLayout(false);
            this.pnlLand.ClientArea.PerformLayout();
            this.pnlLand.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbLand)).EndInit();
            this.pnlTelefon.ClientArea.ResumeLayout(false);
            this.pnlTelefon.ClientArea.PerformLayout();
            this.pnlTelefon.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon1)).EndInit();
            this.pnlFax.ClientArea.ResumeLayout(false);
            this.pnlFax.ClientArea.PerformLayout();
            this.pnlFax.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtFax)).EndInit();
            this.pnlMobil.ClientArea.ResumeLayout(false);
            this.pnlMobil.ClientArea.PerformLayout();
            this.pnlMobil.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon2)).EndInit();
            this.pnlEMail.ClientArea.ResumeLayout(false);
            this.pnlEMail.ClientArea.PerformLayout();
            this.pnlEMail.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtMail)).EndInit();
            this.pnlInternet.ClientArea.ResumeLayout(false);
            this.pnlInternet.ClientArea.PerformLayout();
            this.pnlInternet.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtURL)).EndInit();
            this.pnlPflichteingabeHinweis.ClientArea.ResumeLayout(false);
            this.pnlPflichteingabeHinweis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
        #endregion
    }
}
