namespace Common_UI.Einstellungen.Renditen
{
    partial class RenditenVersorgungswege
    {
        private void InitializeComponent()
        {
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter14 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter13 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			lblBasisrenteProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
			neZinssatzVerrentungsPhase = new Common_UI.Components.Input.PercentageInput();
			neRenditePrivateRenteProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.grpLeistungsphase = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnInfoVerrentungszins = new Common_UI.ButtonControls.InfoButton();
			this.lblRentensteigerung = new Infragistics.Win.Misc.UltraLabel();
			this.lblZinssatzVerrentungsphase = new Infragistics.Win.Misc.UltraLabel();
			this.neRentenSteigerungLeistungsPhase = new Common_UI.Components.Input.PercentageInput();
			neRenditeBasisrenteProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			lblPrivateRente = new Infragistics.Win.Misc.UltraLabel();
			lblBasisrente = new Infragistics.Win.Misc.UltraLabel();
			this.grpAnsparphase = new Infragistics.Win.Misc.UltraGroupBox();
			this.flpAnsparphase = new Infragistics.Win.Misc.UltraPanel();
			this.flpBasisrente = new Infragistics.Win.Misc.UltraPanel();
			this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoBasisrente = new Common_UI.ButtonControls.InfoButton();
			this.flpBasisrenteProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
			this.pnlBasisrenteProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
			neVerwaltungskostenBasisrenteProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			neAbschlusskostenBasisrenteProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			neVerteilungBasisrenteProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
			lblVerwaltungBasisrenteP1 = new Infragistics.Win.Misc.UltraLabel();
			lblVerteilungBasisrenteP1 = new Infragistics.Win.Misc.UltraLabel();
			lblAbschlussBasisrenteP1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBasisrenteProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
			this.lblBasisrenteProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeBasisrenteProduktevariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenBasisrenteProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenBasisrenteProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungBasisrenteProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungBasisrenteP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussBasisrenteP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungBasisrenteP2 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBasisrenteProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
			this.lblBasisrenteProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeBasisrenteProduktevariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenBasisrenteProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenBasisrenteProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungBasisrenteProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBasisrenteProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
			this.lblBasisrenteProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeBasisrenteProduktevariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenBasisrenteProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenBasisrenteProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungBasisrenteProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label9 = new Infragistics.Win.Misc.UltraLabel();
			this.label13 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBasisrenteProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
			this.lblBasisrenteProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeBasisrenteProduktevariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenBasisrenteProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenBasisrenteProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungBasisrenteProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
			this.label14 = new Infragistics.Win.Misc.UltraLabel();
			this.label15 = new Infragistics.Win.Misc.UltraLabel();
			this.label16 = new Infragistics.Win.Misc.UltraLabel();
			this.flpRiester = new Infragistics.Win.Misc.UltraPanel();
			this.pnlRiester = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoRiester = new Common_UI.ButtonControls.InfoButton();
			this.lblRiester = new Infragistics.Win.Misc.UltraLabel();
			this.flpRiesterProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
			this.pnlRiesterProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
			this.lblRiesterProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeRiesterProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenRiesterProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenRiesterProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungRiesterProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungRiesterP1 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussRiesterP1 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungRiesterP1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlRiesterProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
			this.lblRiesterProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeRiesterProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenRiesterProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenRiesterProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungRiesterProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungRiesterP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussRiesterP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungRiesterP2 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlRiesterProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
			this.lblRiesterProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeRiesterProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenRiesterProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenRiesterProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungRiesterProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.label7 = new Infragistics.Win.Misc.UltraLabel();
			this.label8 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlRiesterProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
			this.lblRiesterProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeRiesterProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenRiesterProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenRiesterProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungRiesterProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
			this.label17 = new Infragistics.Win.Misc.UltraLabel();
			this.label18 = new Infragistics.Win.Misc.UltraLabel();
			this.label19 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlRiesterProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
			this.lblRiesterProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeRiesterProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenRiesterProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenRiesterProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungRiesterProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
			this.label21 = new Infragistics.Win.Misc.UltraLabel();
			this.label22 = new Infragistics.Win.Misc.UltraLabel();
			this.label23 = new Infragistics.Win.Misc.UltraLabel();
			this.flpPrivateRente = new Infragistics.Win.Misc.UltraPanel();
			this.pnlPrivateRente = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoPrivateRente = new Common_UI.ButtonControls.InfoButton();
			this.flpPrivateRenteProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
			this.pnlPrivateRenteProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
			this.lblPrivateRenteProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
			this.neVerwaltungskostenPrivateRenteProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenPrivateRenteProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungPrivateRenteProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungPrivateRenteP1 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussPrivateRenteP1 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungPrivateRenteP1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlPrivateRenteProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
			this.lblPrivateRenteProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditePrivateRenteProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenPrivateRenteProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenPrivateRenteProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungPrivateRenteProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungPrivateRenteP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussPrivateRenteP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungPrivateRenteP2 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlPrivateRenteProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
			this.lblPrivateRenteProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditePrivateRenteProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenPrivateRenteProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenPrivateRenteProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungPrivateRenteProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
			this.label10 = new Infragistics.Win.Misc.UltraLabel();
			this.label11 = new Infragistics.Win.Misc.UltraLabel();
			this.label12 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlPrivateRenteProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
			this.lblPrivateRenteProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditePrivateRenteProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenPrivateRenteProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenPrivateRenteProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungPrivateRenteProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
			this.label25 = new Infragistics.Win.Misc.UltraLabel();
			this.label26 = new Infragistics.Win.Misc.UltraLabel();
			this.label27 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlPrivateRenteProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
			this.lblPrivateRenteProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditePrivateRenteProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenPrivateRenteProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenPrivateRenteProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungPrivateRenteProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
			this.label29 = new Infragistics.Win.Misc.UltraLabel();
			this.label30 = new Infragistics.Win.Misc.UltraLabel();
			this.label31 = new Infragistics.Win.Misc.UltraLabel();
			this.flpLebensversicherung = new Infragistics.Win.Misc.UltraPanel();
			this.pnlLV = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoLebensversicherung = new Common_UI.ButtonControls.InfoButton();
			this.lblLebensversicherung = new Infragistics.Win.Misc.UltraLabel();
			this.flpLVProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
			this.pnlLVProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
			this.lblLVProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeLVProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenLVProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenLVProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungLVProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungLVP1 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussLVP1 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungLVP1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlLVProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
			this.lblLVProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
			this.neRenditeLVProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerwaltungskostenLVProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neAbschlusskostenLVProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
			this.neVerteilungLVProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
			this.lblVerwaltungLVP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlussLVP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungLVP2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerteilungUeberschrift = new Infragistics.Win.Misc.UltraLabel();
			this.lblAbschlusskostenUeberschrift = new Infragistics.Win.Misc.UltraLabel();
			this.lblVerwaltungskostenUeberschrift = new Infragistics.Win.Misc.UltraLabel();
			this.lblRenditeUeberschrift = new Infragistics.Win.Misc.UltraLabel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager4 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager5 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager6 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager7 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager8 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager9 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.btnInfoRenditenNachKapitalanlagekosten = new Common_UI.ButtonControls.InfoButton();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
			this.btnInfoVerwaltungsAbschlussVertriebskosten = new Common_UI.ButtonControls.InfoButton();
			((System.ComponentModel.ISupportInitialize)(neZinssatzVerrentungsPhase)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(neRenditePrivateRenteProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpLeistungsphase)).BeginInit();
			this.grpLeistungsphase.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentenSteigerungLeistungsPhase)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(neRenditeBasisrenteProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpAnsparphase)).BeginInit();
			this.grpAnsparphase.SuspendLayout();
			this.flpAnsparphase.ClientArea.SuspendLayout();
			this.flpAnsparphase.SuspendLayout();
			this.flpBasisrente.ClientArea.SuspendLayout();
			this.flpBasisrente.SuspendLayout();
			this.pnlBasisrente.ClientArea.SuspendLayout();
			this.pnlBasisrente.SuspendLayout();
			this.flpBasisrenteProduktvarianten.ClientArea.SuspendLayout();
			this.flpBasisrenteProduktvarianten.SuspendLayout();
			this.pnlBasisrenteProduktVariante1.ClientArea.SuspendLayout();
			this.pnlBasisrenteProduktVariante1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenBasisrenteProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(neAbschlusskostenBasisrenteProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(neVerteilungBasisrenteProduktvariante1)).BeginInit();
			this.pnlBasisrenteProduktVariante2.ClientArea.SuspendLayout();
			this.pnlBasisrenteProduktVariante2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrenteProduktevariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBasisrenteProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBasisrenteProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungBasisrenteProduktvariante2)).BeginInit();
			this.pnlBasisrenteProduktVariante3.ClientArea.SuspendLayout();
			this.pnlBasisrenteProduktVariante3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrenteProduktevariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBasisrenteProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBasisrenteProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungBasisrenteProduktvariante3)).BeginInit();
			this.pnlBasisrenteProduktVariante4.ClientArea.SuspendLayout();
			this.pnlBasisrenteProduktVariante4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrenteProduktevariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBasisrenteProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBasisrenteProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungBasisrenteProduktvariante4)).BeginInit();
			this.pnlBasisrenteProduktVariante5.ClientArea.SuspendLayout();
			this.pnlBasisrenteProduktVariante5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrenteProduktevariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBasisrenteProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBasisrenteProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungBasisrenteProduktvariante5)).BeginInit();
			this.flpRiester.ClientArea.SuspendLayout();
			this.flpRiester.SuspendLayout();
			this.pnlRiester.ClientArea.SuspendLayout();
			this.pnlRiester.SuspendLayout();
			this.flpRiesterProduktvarianten.ClientArea.SuspendLayout();
			this.flpRiesterProduktvarianten.SuspendLayout();
			this.pnlRiesterProduktVariante1.ClientArea.SuspendLayout();
			this.pnlRiesterProduktVariante1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeRiesterProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenRiesterProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenRiesterProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungRiesterProduktvariante1)).BeginInit();
			this.pnlRiesterProduktVariante2.ClientArea.SuspendLayout();
			this.pnlRiesterProduktVariante2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeRiesterProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenRiesterProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenRiesterProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungRiesterProduktvariante2)).BeginInit();
			this.pnlRiesterProduktVariante3.ClientArea.SuspendLayout();
			this.pnlRiesterProduktVariante3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeRiesterProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenRiesterProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenRiesterProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungRiesterProduktvariante3)).BeginInit();
			this.pnlRiesterProduktVariante4.ClientArea.SuspendLayout();
			this.pnlRiesterProduktVariante4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeRiesterProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenRiesterProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenRiesterProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungRiesterProduktvariante4)).BeginInit();
			this.pnlRiesterProduktVariante5.ClientArea.SuspendLayout();
			this.pnlRiesterProduktVariante5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeRiesterProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenRiesterProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenRiesterProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungRiesterProduktvariante5)).BeginInit();
			this.flpPrivateRente.ClientArea.SuspendLayout();
			this.flpPrivateRente.SuspendLayout();
			this.pnlPrivateRente.ClientArea.SuspendLayout();
			this.pnlPrivateRente.SuspendLayout();
			this.flpPrivateRenteProduktvarianten.ClientArea.SuspendLayout();
			this.flpPrivateRenteProduktvarianten.SuspendLayout();
			this.pnlPrivateRenteProduktVariante1.ClientArea.SuspendLayout();
			this.pnlPrivateRenteProduktVariante1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPrivateRenteProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPrivateRenteProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungPrivateRenteProduktvariante1)).BeginInit();
			this.pnlPrivateRenteProduktVariante2.ClientArea.SuspendLayout();
			this.pnlPrivateRenteProduktVariante2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRenteProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPrivateRenteProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPrivateRenteProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungPrivateRenteProduktvariante2)).BeginInit();
			this.pnlPrivateRenteProduktVariante3.ClientArea.SuspendLayout();
			this.pnlPrivateRenteProduktVariante3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRenteProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPrivateRenteProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPrivateRenteProduktvariante3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungPrivateRenteProduktvariante3)).BeginInit();
			this.pnlPrivateRenteProduktVariante4.ClientArea.SuspendLayout();
			this.pnlPrivateRenteProduktVariante4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRenteProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPrivateRenteProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPrivateRenteProduktvariante4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungPrivateRenteProduktvariante4)).BeginInit();
			this.pnlPrivateRenteProduktVariante5.ClientArea.SuspendLayout();
			this.pnlPrivateRenteProduktVariante5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRenteProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPrivateRenteProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPrivateRenteProduktvariante5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungPrivateRenteProduktvariante5)).BeginInit();
			this.flpLebensversicherung.ClientArea.SuspendLayout();
			this.flpLebensversicherung.SuspendLayout();
			this.pnlLV.ClientArea.SuspendLayout();
			this.pnlLV.SuspendLayout();
			this.flpLVProduktvarianten.ClientArea.SuspendLayout();
			this.flpLVProduktvarianten.SuspendLayout();
			this.pnlLVProduktVariante1.ClientArea.SuspendLayout();
			this.pnlLVProduktVariante1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeLVProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenLVProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenLVProduktvariante1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungLVProduktvariante1)).BeginInit();
			this.pnlLVProduktVariante2.ClientArea.SuspendLayout();
			this.pnlLVProduktVariante2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeLVProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenLVProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenLVProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVerteilungLVProduktvariante2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager5)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager6)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager7)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager8)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager9)).BeginInit();
			this.SuspendLayout();
			// 
			// lblBasisrenteProduktVariante1
			// 
			this.lblBasisrenteProduktVariante1.Location = new System.Drawing.Point(95, 0);
			this.lblBasisrenteProduktVariante1.Name = "lblBasisrenteProduktVariante1";
			this.lblBasisrenteProduktVariante1.Size = new System.Drawing.Size(104, 22);
			this.lblBasisrenteProduktVariante1.TabIndex = 3;
			this.lblBasisrenteProduktVariante1.Text = "Variante1";
			// 
			// neZinssatzVerrentungsPhase
			// 
			appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neZinssatzVerrentungsPhase.Appearance = appearance15;
			this.neZinssatzVerrentungsPhase.AutoSize = false;
			this.neZinssatzVerrentungsPhase.DataFilter = percentageDataFilter3;
			this.neZinssatzVerrentungsPhase.Location = new System.Drawing.Point(232, 18);
			this.neZinssatzVerrentungsPhase.MaskInput = "nnn.nn\\%";
			this.neZinssatzVerrentungsPhase.Name = "neZinssatzVerrentungsPhase";
			this.neZinssatzVerrentungsPhase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neZinssatzVerrentungsPhase.PromptChar = ' ';
			this.neZinssatzVerrentungsPhase.Size = new System.Drawing.Size(80, 22);
			this.neZinssatzVerrentungsPhase.TabIndex = 1;
			this.neZinssatzVerrentungsPhase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neZinssatzVerrentungsPhase.Validated += new System.EventHandler(this.neZinssatzVerrentungsPhase_Validated);
			// 
			// neRenditePrivateRenteProduktvariante1
			// 
			appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neRenditePrivateRenteProduktvariante1.Appearance = appearance14;
			this.neRenditePrivateRenteProduktvariante1.AutoSize = false;
			this.neRenditePrivateRenteProduktvariante1.DataFilter = percentageDataFilter4;
			this.neRenditePrivateRenteProduktvariante1.Location = new System.Drawing.Point(211, 0);
			this.neRenditePrivateRenteProduktvariante1.MaskInput = "nnn.nn\\%";
			this.neRenditePrivateRenteProduktvariante1.Name = "neRenditePrivateRenteProduktvariante1";
			this.neRenditePrivateRenteProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neRenditePrivateRenteProduktvariante1.PromptChar = ' ';
			this.neRenditePrivateRenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
			this.neRenditePrivateRenteProduktvariante1.TabIndex = 1;
			this.neRenditePrivateRenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neRenditePrivateRenteProduktvariante1.Validated += new System.EventHandler(this.neRenditePrivateRenteProduktvariante1_Validated);
			// 
			// grpLeistungsphase
			// 
			this.grpLeistungsphase.Controls.Add(this.btnInfoVerrentungszins);
			this.grpLeistungsphase.Controls.Add(this.lblRentensteigerung);
			this.grpLeistungsphase.Controls.Add(this.neZinssatzVerrentungsPhase);
			this.grpLeistungsphase.Controls.Add(this.lblZinssatzVerrentungsphase);
			this.grpLeistungsphase.Controls.Add(this.neRentenSteigerungLeistungsPhase);
			this.grpLeistungsphase.Location = new System.Drawing.Point(12, 401);
			this.grpLeistungsphase.Name = "grpLeistungsphase";
			this.grpLeistungsphase.Size = new System.Drawing.Size(331, 74);
			this.grpLeistungsphase.TabIndex = 1;
			this.grpLeistungsphase.Text = "Verrentungsphase";
			// 
			// btnInfoVerrentungszins
			// 
			appearance2.BackColor = System.Drawing.Color.Red;
			appearance2.ForeColor = System.Drawing.Color.Red;
			this.btnInfoVerrentungszins.Appearance = appearance2;
			this.btnInfoVerrentungszins.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoVerrentungszins.ForeColor = System.Drawing.Color.Red;
			this.btnInfoVerrentungszins.Location = new System.Drawing.Point(206, 18);
			this.btnInfoVerrentungszins.Name = "btnInfoVerrentungszins";
			this.btnInfoVerrentungszins.Size = new System.Drawing.Size(22, 22);
			this.btnInfoVerrentungszins.TabIndex = 32;
			this.btnInfoVerrentungszins.TabStop = false;
			this.btnInfoVerrentungszins.Tag = "infoButton";
			this.btnInfoVerrentungszins.Visible = false;
			this.btnInfoVerrentungszins.Click += new System.EventHandler(this.btnInfoVerrentungszins_Click);
			// 
			// lblRentensteigerung
			// 
			this.lblRentensteigerung.Location = new System.Drawing.Point(19, 43);
			this.lblRentensteigerung.Name = "lblRentensteigerung";
			this.lblRentensteigerung.Size = new System.Drawing.Size(165, 22);
			this.lblRentensteigerung.TabIndex = 29;
			this.lblRentensteigerung.Text = "Rentensteigerung pro Jahr";
			// 
			// lblZinssatzVerrentungsphase
			// 
			this.lblZinssatzVerrentungsphase.Location = new System.Drawing.Point(19, 18);
			this.lblZinssatzVerrentungsphase.Name = "lblZinssatzVerrentungsphase";
			this.lblZinssatzVerrentungsphase.Size = new System.Drawing.Size(181, 22);
			this.lblZinssatzVerrentungsphase.TabIndex = 21;
			this.lblZinssatzVerrentungsphase.Text = "Verrentungszins (nach Kosten)";
			// 
			// neRentenSteigerungLeistungsPhase
			// 
			appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neRentenSteigerungLeistungsPhase.Appearance = appearance13;
			this.neRentenSteigerungLeistungsPhase.AutoSize = false;
			this.neRentenSteigerungLeistungsPhase.DataFilter = percentageDataFilter1;
			this.neRentenSteigerungLeistungsPhase.Location = new System.Drawing.Point(232, 43);
			this.neRentenSteigerungLeistungsPhase.MaskInput = "nnn.nn\\%";
			this.neRentenSteigerungLeistungsPhase.Name = "neRentenSteigerungLeistungsPhase";
			this.neRentenSteigerungLeistungsPhase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neRentenSteigerungLeistungsPhase.PromptChar = ' ';
			this.neRentenSteigerungLeistungsPhase.Size = new System.Drawing.Size(80, 22);
			this.neRentenSteigerungLeistungsPhase.TabIndex = 2;
			this.neRentenSteigerungLeistungsPhase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neRentenSteigerungLeistungsPhase.Validated += new System.EventHandler(this.neRentenSteigerungLeistungsPhase_Validated);
			// 
			// neRenditeBasisrenteProduktvariante1
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neRenditeBasisrenteProduktvariante1.Appearance = appearance5;
			this.neRenditeBasisrenteProduktvariante1.AutoSize = false;
			this.neRenditeBasisrenteProduktvariante1.DataFilter = percentageDataFilter14;
			this.neRenditeBasisrenteProduktvariante1.Location = new System.Drawing.Point(211, 0);
			this.neRenditeBasisrenteProduktvariante1.MaskInput = "nnn.nn\\%";
			this.neRenditeBasisrenteProduktvariante1.Name = "neRenditeBasisrenteProduktvariante1";
			this.neRenditeBasisrenteProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neRenditeBasisrenteProduktvariante1.PromptChar = ' ';
			this.neRenditeBasisrenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
			this.neRenditeBasisrenteProduktvariante1.TabIndex = 1;
			this.neRenditeBasisrenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neRenditeBasisrenteProduktvariante1.Validated += new System.EventHandler(this.neRenditeBasisrenteProduktvariante1_Validated);
			// 
			// lblPrivateRente
			// 
			this.lblPrivateRente.Location = new System.Drawing.Point(29, 0);
			this.lblPrivateRente.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
			this.lblPrivateRente.Name = "lblPrivateRente";
			this.lblPrivateRente.Size = new System.Drawing.Size(226, 22);
			this.lblPrivateRente.TabIndex = 17;
			this.lblPrivateRente.Text = "private Rente";
			// 
			// lblBasisrente
			// 
			this.lblBasisrente.Location = new System.Drawing.Point(29, 0);
			this.lblBasisrente.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
			this.lblBasisrente.Name = "lblBasisrente";
			this.lblBasisrente.Size = new System.Drawing.Size(171, 22);
			this.lblBasisrente.TabIndex = 5;
			this.lblBasisrente.Text = "Basisrente";
			// 
			// grpAnsparphase
			// 
			this.grpAnsparphase.Controls.Add(this.flpAnsparphase);
			this.grpAnsparphase.Controls.Add(this.lblVerteilungUeberschrift);
			this.grpAnsparphase.Controls.Add(this.lblAbschlusskostenUeberschrift);
			this.grpAnsparphase.Controls.Add(this.lblVerwaltungskostenUeberschrift);
			this.grpAnsparphase.Controls.Add(this.lblRenditeUeberschrift);
			this.grpAnsparphase.Location = new System.Drawing.Point(12, 4);
			this.grpAnsparphase.Name = "grpAnsparphase";
			this.grpAnsparphase.Size = new System.Drawing.Size(922, 395);
			this.grpAnsparphase.TabIndex = 0;
			this.grpAnsparphase.Text = "Ansparphase";
			// 
			// flpAnsparphase
			// 
			this.flpAnsparphase.AutoScroll = true;
			// 
			// flpAnsparphase.ClientArea
			// 
			this.flpAnsparphase.ClientArea.Controls.Add(this.flpBasisrente);
			this.flpAnsparphase.ClientArea.Controls.Add(this.flpRiester);
			this.flpAnsparphase.ClientArea.Controls.Add(this.flpPrivateRente);
			this.flpAnsparphase.ClientArea.Controls.Add(this.flpLebensversicherung);
			this.flpAnsparphase.Location = new System.Drawing.Point(13, 52);
			this.flpAnsparphase.Name = "flpAnsparphase";
			this.flpAnsparphase.Size = new System.Drawing.Size(903, 335);
			this.flpAnsparphase.TabIndex = 0;
			// 
			// flpBasisrente.ClientArea
			// 
			this.flpBasisrente.ClientArea.Controls.Add(this.pnlBasisrente);
			this.flpBasisrente.ClientArea.Controls.Add(this.flpBasisrenteProduktvarianten);
			this.flpBasisrente.Location = new System.Drawing.Point(0, 3);
			this.flpBasisrente.Margin = new System.Windows.Forms.Padding(0);
			this.flpBasisrente.Name = "flpBasisrente";
			this.flpBasisrente.Size = new System.Drawing.Size(886, 156);
			this.flpBasisrente.TabIndex = 0;
			// 
			// pnlBasisrente.ClientArea
			// 
			this.pnlBasisrente.ClientArea.Controls.Add(this.btnInfoBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.lblBasisrente);
			this.pnlBasisrente.Location = new System.Drawing.Point(0, 4);
			this.pnlBasisrente.Name = "pnlBasisrente";
			this.pnlBasisrente.Size = new System.Drawing.Size(873, 22);
			this.pnlBasisrente.TabIndex = 79;
			// 
			// btnInfoBasisrente
			// 
			appearance.BackColor = System.Drawing.Color.Red;
			appearance.ForeColor = System.Drawing.Color.Red;
			this.btnInfoBasisrente.Appearance = appearance;
			this.btnInfoBasisrente.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoBasisrente.ForeColor = System.Drawing.Color.Red;
			this.btnInfoBasisrente.Location = new System.Drawing.Point(0, 0);
			this.btnInfoBasisrente.Margin = new System.Windows.Forms.Padding(0);
			this.btnInfoBasisrente.Name = "btnInfoBasisrente";
			this.btnInfoBasisrente.Size = new System.Drawing.Size(22, 22);
			this.btnInfoBasisrente.TabIndex = 30;
			this.btnInfoBasisrente.TabStop = false;
			this.btnInfoBasisrente.Tag = "infoButton";
			this.btnInfoBasisrente.Visible = false;
			this.btnInfoBasisrente.Click += new System.EventHandler(this.btnInfoBasisrente_Click);
			// 
			// flpBasisrenteProduktvarianten.ClientArea
			// 
			this.flpBasisrenteProduktvarianten.ClientArea.Controls.Add(this.pnlBasisrenteProduktVariante1);
			this.flpBasisrenteProduktvarianten.ClientArea.Controls.Add(this.pnlBasisrenteProduktVariante2);
			this.flpBasisrenteProduktvarianten.ClientArea.Controls.Add(this.pnlBasisrenteProduktVariante3);
			this.flpBasisrenteProduktvarianten.ClientArea.Controls.Add(this.pnlBasisrenteProduktVariante4);
			this.flpBasisrenteProduktvarianten.ClientArea.Controls.Add(this.pnlBasisrenteProduktVariante5);
			this.flpBasisrenteProduktvarianten.Location = new System.Drawing.Point(0, 30);
			this.flpBasisrenteProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.flpBasisrenteProduktvarianten.Name = "flpBasisrenteProduktvarianten";
			this.flpBasisrenteProduktvarianten.Size = new System.Drawing.Size(886, 129);
			this.flpBasisrenteProduktvarianten.TabIndex = 78;
			// 
			// pnlBasisrenteProduktVariante1.ClientArea
			// 
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.lblBasisrenteProduktVariante1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.neRenditeBasisrenteProduktvariante1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenBasisrenteProduktvariante1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenBasisrenteProduktvariante1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.neVerteilungBasisrenteProduktvariante1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungBasisrenteP1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungBasisrenteP1);
			this.pnlBasisrenteProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussBasisrenteP1);
			this.pnlBasisrenteProduktVariante1.Location = new System.Drawing.Point(0, 4);
			this.pnlBasisrenteProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
			this.pnlBasisrenteProduktVariante1.Name = "pnlBasisrenteProduktVariante1";
			this.pnlBasisrenteProduktVariante1.Size = new System.Drawing.Size(886, 22);
			this.pnlBasisrenteProduktVariante1.TabIndex = 0;
			// 
			// neVerwaltungskostenBasisrenteProduktvariante1
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neVerwaltungskostenBasisrenteProduktvariante1.Appearance = appearance1;
			this.neVerwaltungskostenBasisrenteProduktvariante1.AutoSize = false;
			this.neVerwaltungskostenBasisrenteProduktvariante1.DataFilter = percentageDataFilter2;
			this.neVerwaltungskostenBasisrenteProduktvariante1.Location = new System.Drawing.Point(330, 0);
			this.neVerwaltungskostenBasisrenteProduktvariante1.MaskInput = "nnn.nn\\%";
			this.neVerwaltungskostenBasisrenteProduktvariante1.MaxValue = 30;
			this.neVerwaltungskostenBasisrenteProduktvariante1.Name = "neVerwaltungskostenBasisrenteProduktvariante1";
			this.neVerwaltungskostenBasisrenteProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neVerwaltungskostenBasisrenteProduktvariante1.PromptChar = ' ';
			this.neVerwaltungskostenBasisrenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
			this.neVerwaltungskostenBasisrenteProduktvariante1.TabIndex = 2;
			this.neVerwaltungskostenBasisrenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neVerwaltungskostenBasisrenteProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenBasisrenteProduktvariante1_Validated);
			// 
			// neAbschlusskostenBasisrenteProduktvariante1
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neAbschlusskostenBasisrenteProduktvariante1.Appearance = appearance3;
			this.neAbschlusskostenBasisrenteProduktvariante1.AutoSize = false;
			this.neAbschlusskostenBasisrenteProduktvariante1.DataFilter = percentageDataFilter13;
			this.neAbschlusskostenBasisrenteProduktvariante1.Location = new System.Drawing.Point(518, 0);
			this.neAbschlusskostenBasisrenteProduktvariante1.MaskInput = "nnn.nn\\%";
			this.neAbschlusskostenBasisrenteProduktvariante1.MaxValue = 15;
			this.neAbschlusskostenBasisrenteProduktvariante1.Name = "neAbschlusskostenBasisrenteProduktvariante1";
			this.neAbschlusskostenBasisrenteProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neAbschlusskostenBasisrenteProduktvariante1.PromptChar = ' ';
			this.neAbschlusskostenBasisrenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
			this.neAbschlusskostenBasisrenteProduktvariante1.TabIndex = 3;
			this.neAbschlusskostenBasisrenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neAbschlusskostenBasisrenteProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenBasisrenteProduktvariante1_Validated);
			// 
			// neVerteilungBasisrenteProduktvariante1
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neVerteilungBasisrenteProduktvariante1.Appearance = appearance4;
			this.neVerteilungBasisrenteProduktvariante1.AutoSize = false;
			this.neVerteilungBasisrenteProduktvariante1.Location = new System.Drawing.Point(733, 0);
			this.neVerteilungBasisrenteProduktvariante1.Name = "neVerteilungBasisrenteProduktvariante1";
			this.neVerteilungBasisrenteProduktvariante1.PromptChar = ' ';
			this.neVerteilungBasisrenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
			this.neVerteilungBasisrenteProduktvariante1.TabIndex = 4;
			this.neVerteilungBasisrenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.IncludeTabPrompts;
			this.neVerteilungBasisrenteProduktvariante1.Validated += new System.EventHandler(this.neVerteilungBasisrenteProduktvariante1_Validated);
			// 
			// lblVerwaltungBasisrenteP1
			// 
			this.lblVerwaltungBasisrenteP1.Location = new System.Drawing.Point(413, 0);
			this.lblVerwaltungBasisrenteP1.Name = "lblVerwaltungBasisrenteP1";
			this.lblVerwaltungBasisrenteP1.Size = new System.Drawing.Size(76, 22);
			this.lblVerwaltungBasisrenteP1.TabIndex = 57;
			this.lblVerwaltungBasisrenteP1.Text = "vom Beitrag";
			// 
			// lblVerteilungBasisrenteP1
			// 
			this.lblVerteilungBasisrenteP1.Location = new System.Drawing.Point(819, 0);
			this.lblVerteilungBasisrenteP1.Name = "lblVerteilungBasisrenteP1";
			this.lblVerteilungBasisrenteP1.Size = new System.Drawing.Size(40, 22);
			this.lblVerteilungBasisrenteP1.TabIndex = 69;
			this.lblVerteilungBasisrenteP1.Text = "Jahre";
			// 
			// lblAbschlussBasisrenteP1
			// 
			this.lblAbschlussBasisrenteP1.Location = new System.Drawing.Point(604, 0);
			this.lblAbschlussBasisrenteP1.Name = "lblAbschlussBasisrenteP1";
			this.lblAbschlussBasisrenteP1.Size = new System.Drawing.Size(120, 22);
			this.lblAbschlussBasisrenteP1.TabIndex = 63;
			this.lblAbschlussBasisrenteP1.Text = "der Beitragssumme";
			// 
			// pnlBasisrenteProduktVariante2.ClientArea
			// 
			this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.lblBasisrenteProduktVariante2);
			this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.neRenditeBasisrenteProduktevariante2);
			this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenBasisrenteProduktvariante2);
			this.InitializeComponentPart2();
			this.InitializeComponentPart3();
			this.InitializeComponentPart4();
			this.InitializeComponentPart5();
        }
    }
}
