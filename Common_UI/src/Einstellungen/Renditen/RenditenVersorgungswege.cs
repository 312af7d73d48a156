/*
 * Builds the settings control for returns and costs of the provision paths Basisrente, private
 * Rente, Riester and Lebensversicherung. Each path has input panels per product variant: return,
 * administration costs and acquisition costs as percentages, plus an integer distribution value.
 * The constructor first creates the controls. When an application context exists, it sets
 * info-button visibility from the UI settings, reads the display texts of five product variants,
 * and copies them into the labels through the setText methods, so the lookups must come before
 * those calls. setRenditen and getRenditen only store and hand back a Renditen reference.
 */
using System.ComponentModel;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using ProduktVariante = Common_Base_Calc.Types.Enums.ProduktVariante;
using Rententyp = Common_Base_Calc.Types.Enums.Rententyp;

namespace Common_UI.Einstellungen.Renditen
{
    /// <summary>
    /// Erstellt das Control Rendite.
    /// </summary>
    public partial class RenditenVersorgungswege : UIBasisControl
    {
        # region Datenbereich
        /// <summary>
        /// Display text of ProduktVariante.Klassik, shown on the first variant label of Basisrente,
        /// private Rente and Riester. Like the four fields below, it is readonly and assigned only
        /// in the constructor. It stays null when the provider has no text pair for the variant or
        /// no application context exists.
        /// </summary>
        private readonly string produktVariante1Text;
        private readonly string produktVariante2Text;
        private readonly string produktVariante3Text;
        private readonly string produktVariante4Text;
        private readonly string produktVariante5Text;
        /// <summary>
        /// The Renditen model held by this control. It is null until setRenditen is called and is
        /// kept as the reference passed in.
        /// </summary>
        private Common_Core.Model.Basisdaten.Renditen renditen;
        private bool updating;
        # endregion

        #region Controls
        /// <summary>
        /// Designer component container for non-visual components created by InitializeComponent.
        /// </summary>
        private IContainer components;
        protected UltraLabel lblBasisrenteProduktVariante1;
        protected PercentageInput neZinssatzVerrentungsPhase;
        protected PercentageInput neRenditePrivateRenteProduktvariante1;
        protected UltraGroupBox grpLeistungsphase;
        protected PercentageInput neRenditeBasisrenteProduktvariante1;
        protected UltraLabel lblZinssatzVerrentungsphase;
        protected UltraLabel lblPrivateRente;
        protected UltraLabel lblBasisrente;
        protected UltraGroupBox grpAnsparphase;
        protected PercentageInput neRenditePrivateRenteProduktvariante2;
        protected PercentageInput neRenditeBasisrenteProduktevariante2;
        protected UltraLabel lblBasisrenteProduktVariante2;
        protected UltraLabel lblRentensteigerung;
        protected PercentageInput neRentenSteigerungLeistungsPhase;
        /// <summary>
        /// The Visible property of this button and of btnInfoPrivateRente, btnInfoBasisrente,
        /// btnInfoRiester and btnInfoLebensversicherung is taken from the UI settings in the
        /// constructor. The other info buttons keep their designer setting.
        /// </summary>
        public InfoButton btnInfoVerrentungszins;
        public InfoButton btnInfoPrivateRente;
        public InfoButton btnInfoBasisrente;
        protected UltraLabel lblPrivateRenteProduktVariante2;
        protected UltraLabel lblPrivateRenteProduktVariante1;
        protected UltraLabel lblRenditeUeberschrift;
        /// <summary>
        /// Distribution values use IntegerInput and so hold whole numbers, while return and cost
        /// fields use PercentageInput.
        /// </summary>
        protected IntegerInput neVerteilungPrivateRenteProduktvariante2;
        protected IntegerInput neVerteilungBasisrenteProduktvariante2;
        protected IntegerInput neVerteilungPrivateRenteProduktvariante1;
        protected IntegerInput neVerteilungBasisrenteProduktvariante1;
        protected PercentageInput neAbschlusskostenPrivateRenteProduktvariante2;
        protected PercentageInput neAbschlusskostenBasisrenteProduktvariante2;
        protected PercentageInput neAbschlusskostenPrivateRenteProduktvariante1;
        protected PercentageInput neAbschlusskostenBasisrenteProduktvariante1;
        protected PercentageInput neVerwaltungskostenPrivateRenteProduktvariante2;
        protected PercentageInput neVerwaltungskostenBasisrenteProduktvariante2;
        protected PercentageInput neVerwaltungskostenPrivateRenteProduktvariante1;
        protected PercentageInput neVerwaltungskostenBasisrenteProduktvariante1;
        protected UltraLabel lblVerteilungUeberschrift;
        protected UltraLabel lblAbschlusskostenUeberschrift;
        protected UltraLabel lblVerwaltungskostenUeberschrift;
        protected UltraLabel lblAbschlussPrivateRenteP2;
        protected UltraLabel lblAbschlussPrivateRenteP1;
        protected UltraLabel lblAbschlussBasisrenteP2;
        protected UltraLabel lblAbschlussBasisrenteP1;
        protected UltraLabel lblVerwaltungPrivateRenteP2;
        protected UltraLabel lblVerwaltungPrivateRenteP1;
        protected UltraLabel lblVerwaltungBasisrenteP2;
        protected UltraLabel lblVerwaltungBasisrenteP1;
        protected UltraLabel lblVerteilungPrivateRenteP2;
        protected UltraLabel lblVerteilungPrivateRenteP1;
        protected UltraLabel lblVerteilungBasisrenteP2;
        protected UltraLabel lblVerteilungBasisrenteP1;
        private UltraPanel pnlBasisrenteProduktVariante1;
        private UltraPanel pnlPrivateRenteProduktVariante2;
        private UltraPanel pnlPrivateRenteProduktVariante1;
        private UltraPanel pnlBasisrenteProduktVariante2;
        private UltraPanel flpPrivateRenteProduktvarianten;
        private UltraPanel flpBasisrenteProduktvarianten;
        private UltraPanel flpBasisrente;
        private UltraPanel flpPrivateRente;
        private UltraPanel flpAnsparphase;
        private UltraPanel flpRiester;
        public InfoButton btnInfoRiester;
        protected UltraLabel lblRiester;
        private UltraPanel flpRiesterProduktvarianten;
        private UltraPanel pnlRiesterProduktVariante1;
        protected UltraLabel lblRiesterProduktVariante1;
        protected PercentageInput neRenditeRiesterProduktvariante1;
        protected PercentageInput neVerwaltungskostenRiesterProduktvariante1;
        protected PercentageInput neAbschlusskostenRiesterProduktvariante1;
        protected IntegerInput neVerteilungRiesterProduktvariante1;
        protected UltraLabel lblVerwaltungRiesterP1;
        protected UltraLabel lblAbschlussRiesterP1;
        protected UltraLabel lblVerteilungRiesterP1;
        private UltraPanel pnlRiesterProduktVariante2;
        protected UltraLabel lblRiesterProduktVariante2;
        protected PercentageInput neRenditeRiesterProduktvariante2;
        protected PercentageInput neVerwaltungskostenRiesterProduktvariante2;
        protected PercentageInput neAbschlusskostenRiesterProduktvariante2;
        protected IntegerInput neVerteilungRiesterProduktvariante2;
        protected UltraLabel lblVerwaltungRiesterP2;
        protected UltraLabel lblAbschlussRiesterP2;
        protected UltraLabel lblVerteilungRiesterP2;
        private UltraPanel flpLebensversicherung;
        public InfoButton btnInfoLebensversicherung;
        protected UltraLabel lblLebensversicherung;
        /// <summary>
        /// Lebensversicherung has only two variant panels, and their labels get fixed texts in
        /// setTextLV rather than product-variant texts.
        /// </summary>
        private UltraPanel flpLVProduktvarianten;
        private UltraPanel pnlLVProduktVariante1;
        protected UltraLabel lblLVProduktVariante1;
        protected PercentageInput neRenditeLVProduktvariante1;
        protected PercentageInput neVerwaltungskostenLVProduktvariante1;
        protected PercentageInput neAbschlusskostenLVProduktvariante1;
        protected IntegerInput neVerteilungLVProduktvariante1;
        protected UltraLabel lblVerwaltungLVP1;
        protected UltraLabel lblAbschlussLVP1;
        protected UltraLabel lblVerteilungLVP1;
        private UltraPanel pnlLVProduktVariante2;
        protected UltraLabel lblLVProduktVariante2;
        protected PercentageInput neRenditeLVProduktvariante2;
        protected PercentageInput neVerwaltungskostenLVProduktvariante2;
        protected PercentageInput neAbschlusskostenLVProduktvariante2;
        protected IntegerInput neVerteilungLVProduktvariante2;
        protected UltraLabel lblVerwaltungLVP2;
        protected UltraLabel lblAbschlussLVP2;
        protected UltraLabel lblVerteilungLVP2;
        private UltraPanel pnlBasisrenteProduktVariante3;
        protected UltraLabel lblBasisrenteProduktVariante3;
        protected PercentageInput neRenditeBasisrenteProduktevariante3;
        protected PercentageInput neVerwaltungskostenBasisrenteProduktvariante3;
        protected PercentageInput neAbschlusskostenBasisrenteProduktvariante3;
        protected IntegerInput neVerteilungBasisrenteProduktvariante3;
        protected UltraLabel label2;
        protected UltraLabel label3;
        protected UltraLabel label4;
        private UltraPanel pnlRiesterProduktVariante3;
        protected UltraLabel lblRiesterProduktVariante3;
        protected PercentageInput neRenditeRiesterProduktvariante3;
        protected PercentageInput neVerwaltungskostenRiesterProduktvariante3;
        protected PercentageInput neAbschlusskostenRiesterProduktvariante3;
        protected IntegerInput neVerteilungRiesterProduktvariante3;
        protected UltraLabel label6;
        protected UltraLabel label7;
        protected UltraLabel label8;
        private UltraPanel pnlPrivateRenteProduktVariante3;
        protected UltraLabel lblPrivateRenteProduktVariante3;
        protected PercentageInput neRenditePrivateRenteProduktvariante3;
        protected PercentageInput neVerwaltungskostenPrivateRenteProduktvariante3;
        protected PercentageInput neAbschlusskostenPrivateRenteProduktvariante3;
        protected IntegerInput neVerteilungPrivateRenteProduktvariante3;
        protected UltraLabel label10;
        protected UltraLabel label11;
        protected UltraLabel label12;
        private UltraPanel pnlBasisrenteProduktVariante4;
        protected UltraLabel lblBasisrenteProduktVariante4;
        protected PercentageInput neRenditeBasisrenteProduktevariante4;
        protected PercentageInput neVerwaltungskostenBasisrenteProduktvariante4;
        protected PercentageInput neAbschlusskostenBasisrenteProduktvariante4;
        protected IntegerInput neVerteilungBasisrenteProduktvariante4;
        protected UltraLabel label5;
        protected UltraLabel label9;
        protected UltraLabel label13;
        private UltraPanel pnlBasisrenteProduktVariante5;
        protected UltraLabel lblBasisrenteProduktVariante5;
        protected PercentageInput neRenditeBasisrenteProduktevariante5;
        protected PercentageInput neVerwaltungskostenBasisrenteProduktvariante5;
        protected PercentageInput neAbschlusskostenBasisrenteProduktvariante5;
        protected IntegerInput neVerteilungBasisrenteProduktvariante5;
        protected UltraLabel label14;
        protected UltraLabel label15;
        protected UltraLabel label16;
        private UltraPanel pnlRiesterProduktVariante4;
        protected UltraLabel lblRiesterProduktVariante4;
        protected PercentageInput neRenditeRiesterProduktvariante4;
        protected PercentageInput neVerwaltungskostenRiesterProduktvariante4;
        protected PercentageInput neAbschlusskostenRiesterProduktvariante4;
        protected IntegerInput neVerteilungRiesterProduktvariante4;
        protected UltraLabel label17;
        protected UltraLabel label18;
        protected UltraLabel label19;
        private UltraPanel pnlRiesterProduktVariante5;
        protected UltraLabel lblRiesterProduktVariante5;
        protected PercentageInput neRenditeRiesterProduktvariante5;
        protected PercentageInput neVerwaltungskostenRiesterProduktvariante5;
        protected PercentageInput neAbschlusskostenRiesterProduktvariante5;
        protected IntegerInput neVerteilungRiesterProduktvariante5;
        protected UltraLabel label21;
        protected UltraLabel label22;
        protected UltraLabel label23;
        private UltraPanel pnlPrivateRenteProduktVariante4;
        protected UltraLabel lblPrivateRenteProduktVariante4;
        protected PercentageInput neRenditePrivateRenteProduktvariante4;
        protected PercentageInput neVerwaltungskostenPrivateRenteProduktvariante4;
        protected PercentageInput neAbschlusskostenPrivateRenteProduktvariante4;
        protected IntegerInput neVerteilungPrivateRenteProduktvariante4;
        protected UltraLabel label25;
        protected UltraLabel label26;
        protected UltraLabel label27;
        private UltraPanel pnlPrivateRenteProduktVariante5;
        protected UltraLabel lblPrivateRenteProduktVariante5;
        protected PercentageInput neRenditePrivateRenteProduktvariante5;
        protected PercentageInput neVerwaltungskostenPrivateRenteProduktvariante5;
        protected PercentageInput neAbschlusskostenPrivateRenteProduktvariante5;
        protected IntegerInput neVerteilungPrivateRenteProduktvariante5;
        protected UltraLabel label29;
        protected UltraLabel label30;
        protected UltraLabel label31;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private UltraFlowLayoutManager ultraFlowLayoutManager2;
        private UltraFlowLayoutManager ultraFlowLayoutManager3;
        private UltraFlowLayoutManager ultraFlowLayoutManager4;
        private UltraFlowLayoutManager ultraFlowLayoutManager5;
        private UltraFlowLayoutManager ultraFlowLayoutManager6;
        private UltraFlowLayoutManager ultraFlowLayoutManager7;
        private UltraFlowLayoutManager ultraFlowLayoutManager8;
        private UltraFlowLayoutManager ultraFlowLayoutManager9;
        private UltraPanel pnlBasisrente;
        private UltraPanel pnlRiester;
        private UltraPanel pnlPrivateRente;
        private UltraPanel pnlLV;
        public InfoButton btnInfoRenditenNachKapitalanlagekosten;
        protected UltraLabel ultraLabel1;
        protected UltraLabel ultraLabel2;
        public InfoButton btnInfoVerwaltungsAbschlussVertriebskosten;
        #endregion

        /// <summary>
        /// Creates the controls and fills labels and info-button visibility from configuration when
        /// an application context is available.
        /// </summary>
        public RenditenVersorgungswege()
        {
            // Must run first: every later step reads or writes controls that only exist after
            // InitializeComponent, and touching them earlier would throw a NullReferenceException.
            InitializeComponent();
            // Runs before the design-mode check, so it also applies when the control is hosted in
            // the designer.
            registerKeyEventHandler(this);
            // DesignMode depends on the control's Site, which is normally not yet assigned while a
            // constructor runs, so this check alone may not stop the rest in the designer; the
            // context check below returns early too.
            if (DesignMode) return;

            // Without an application context the constructor stops here: configuration is not
            // read, the five variant-text fields stay null, and labels and info buttons keep their
            // designer values.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            // Each of the four info buttons reads its own flag from the UI settings, and each line
            // fetches the settings chain anew from the ConfigManager singleton.
            btnInfoBasisrente.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings()
                             .isShow_Voreinst_BtnInfoBasisrente();
            btnInfoLebensversicherung.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings()
                             .isShow_Voreinst_BtnInfoLebensversicherung();
            btnInfoPrivateRente.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings()
                             .isShow_Voreinst_BtnInfoPrivateRente();
            btnInfoRiester.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings()
                             .isShow_Voreinst_BtnInfoRiester();

            // Each variant is looked up twice, once for the null check and once for the text.
            // Klassik maps to field 1, Select to 2, Klassik_Flex to 3, Select_Flex to 4 and
            // Premium to 5. A missing pair leaves that field null.
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.Klassik) != null)
                produktVariante1Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Klassik).getText();
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.Select) != null)
                produktVariante2Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Select).getText();
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.Klassik_Flex) != null)
                produktVariante3Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Klassik_Flex).getText();
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.Select_Flex) != null)
                produktVariante4Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Select_Flex).getText();
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.Premium) != null)
                produktVariante5Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.Premium).getText();

            // These calls must follow the five lookups above, since three of them copy the
            // variant-text fields into labels. setTextLV does not use those fields.
            setTextBasisrente();
            setTextPrivateRente();
            setTextRiester();
            setTextLV();
        }

        #region einstellungenBearbeiten

        // ReSharper disable UnusedMember.Local

        private void setTextLV()
        {
            // Unlike the other three path headings, which are fixed strings, the
            // Lebensversicherung heading comes from the configured Versorgungswege texts, queried
            // for all product variants and the LBRente pension type.
            lblLebensversicherung.Text =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().
                    getTextfuerDruck(ProduktVariante.Alle, Rententyp.LBRente);

            // Both Lebensversicherung variant labels get fixed texts; no product-variant lookup is
            // involved.
            lblLVProduktVariante1.Text = "Kapitallebensversicherung";
            lblLVProduktVariante2.Text = "fondsgeb. Lebensversicherung";
        }

        /// <summary>
        /// Sets the Riester heading and its five variant labels. Variant n gets
        /// produktVariante{n}Text, so a variant without a text pair gets a null text.
        /// </summary>
        private void setTextRiester()
        {
            // The Riester heading is a fixed string, not read from configuration.
            lblRiester.Text      = "Riester-Rente";
            lblRiesterProduktVariante1.Text =  produktVariante1Text;
            lblRiesterProduktVariante2.Text =  produktVariante2Text;
            lblRiesterProduktVariante3.Text =  produktVariante3Text;
            lblRiesterProduktVariante4.Text =  produktVariante4Text;
            lblRiesterProduktVariante5.Text =  produktVariante5Text;
        }

        /// <summary>
        /// Sets the private Rente heading and its five variant labels with the same mapping as
        /// setTextRiester. Variant 1 therefore shows the same Klassik text in all three paths.
        /// </summary>
        private void setTextPrivateRente()
        {
            lblPrivateRente.Text = "private Rente";
            lblPrivateRenteProduktVariante1.Text = produktVariante1Text;
            lblPrivateRenteProduktVariante2.Text = produktVariante2Text;
            lblPrivateRenteProduktVariante3.Text = produktVariante3Text;
            lblPrivateRenteProduktVariante4.Text = produktVariante4Text;
            lblPrivateRenteProduktVariante5.Text = produktVariante5Text;
        }


        /// <summary>
        /// Sets the Basisrente heading and its five variant labels, using the same five variant
        /// texts as the Riester and private Rente labels.
        /// </summary>
        private void setTextBasisrente()
        {
            lblBasisrente.Text = "Basisrente";
            lblBasisrenteProduktVariante1.Text = produktVariante1Text;
            lblBasisrenteProduktVariante2.Text = produktVariante2Text;
            lblBasisrenteProduktVariante3.Text = produktVariante3Text;
            lblBasisrenteProduktVariante4.Text = produktVariante4Text;
            lblBasisrenteProduktVariante5.Text = produktVariante5Text;
        }

        /// <summary>
        /// Stores the given Renditen reference, null included. It only replaces the field and does
        /// not update any input control.
        /// </summary>
        public void setRenditen(Common_Core.Model.Basisdaten.Renditen value)
        {
            renditen = value;
        }

        /// <summary>
        /// Returns the reference last passed to setRenditen, or null if it has never been called.
        /// </summary>
        public Common_Core.Model.Basisdaten.Renditen getRenditen()
        {
            return renditen;
        }
        #endregion
    }
}
