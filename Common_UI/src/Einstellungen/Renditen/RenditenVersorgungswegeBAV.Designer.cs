namespace Common_UI.Einstellungen.Renditen
{
    partial class RenditenVersorgungswegeBAV
    {
        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode fr die Designeruntersttzung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor gendert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager4 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager5 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager6 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager7 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager8 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager9 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager10 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager11 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.grpAnsparphase = new Infragistics.Win.Misc.UltraGroupBox();
            this.flpAnsparphase = new Infragistics.Win.Misc.UltraPanel();
            this.flpBAV = new Infragistics.Win.Misc.UltraPanel();
            this.ultraPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblBAV = new Infragistics.Win.Misc.UltraLabel();
            this.flpBAVProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBAVProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblBAVProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungBAVP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungBAVP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussBAVP1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBAVProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblBAVProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungBAVP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussBAVP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungBAVP2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBAVProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblBAVProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBAVProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
            this.lblBAVProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
            this.label49 = new Infragistics.Win.Misc.UltraLabel();
            this.label50 = new Infragistics.Win.Misc.UltraLabel();
            this.label51 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBAVProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
            this.lblBAVProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
            this.label53 = new Infragistics.Win.Misc.UltraLabel();
            this.label54 = new Infragistics.Win.Misc.UltraLabel();
            this.label55 = new Infragistics.Win.Misc.UltraLabel();
            this.flpPK = new Infragistics.Win.Misc.UltraPanel();
            this.ultraPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPK = new Infragistics.Win.Misc.UltraLabel();
            this.flpPKProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
            this.pnlPKProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPKProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungPKP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussPKP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungPKP1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPKProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPKProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungPKP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussPKP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungPKP2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPKProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPKProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPKProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPKProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
            this.label41 = new Infragistics.Win.Misc.UltraLabel();
            this.label42 = new Infragistics.Win.Misc.UltraLabel();
            this.label43 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPKProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPKProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
            this.label45 = new Infragistics.Win.Misc.UltraLabel();
            this.label46 = new Infragistics.Win.Misc.UltraLabel();
            this.label47 = new Infragistics.Win.Misc.UltraLabel();
            this.flpPF = new Infragistics.Win.Misc.UltraPanel();
            this.ultraPanel3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPF = new Infragistics.Win.Misc.UltraLabel();
            this.flpPFProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
            this.pnlPFProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPFProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungPFP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussPFP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungPFP1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPFProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPFProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungPFP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussPFP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungPFP2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPFProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPFProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPFProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPFProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
            this.label33 = new Infragistics.Win.Misc.UltraLabel();
            this.label34 = new Infragistics.Win.Misc.UltraLabel();
            this.label35 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPFProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
            this.lblPFProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
            this.label37 = new Infragistics.Win.Misc.UltraLabel();
            this.label38 = new Infragistics.Win.Misc.UltraLabel();
            this.label39 = new Infragistics.Win.Misc.UltraLabel();
            this.flpUK = new Infragistics.Win.Misc.UltraPanel();
            this.ultraPanel4 = new Infragistics.Win.Misc.UltraPanel();
            this.lblUK = new Infragistics.Win.Misc.UltraLabel();
            this.flpUKProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
            this.pnlUKProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblUKProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungUKP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussUKP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungUKP1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlUKProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblUKProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungUKP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussUKP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungUKP2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlUKProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblUKProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlUKProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
            this.lblUKProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.label26 = new Infragistics.Win.Misc.UltraLabel();
            this.label27 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlUKProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
            this.lblUKProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
            this.label29 = new Infragistics.Win.Misc.UltraLabel();
            this.label30 = new Infragistics.Win.Misc.UltraLabel();
            this.label31 = new Infragistics.Win.Misc.UltraLabel();
            this.flpDZ = new Infragistics.Win.Misc.UltraPanel();
            this.ultraPanel5 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDZ = new Infragistics.Win.Misc.UltraLabel();
            this.flpDZProduktvarianten = new Infragistics.Win.Misc.UltraPanel();
            this.pnlDZProduktVariante1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDZProduktVariante1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungDZP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussDZP1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungDZP1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlDZProduktVariante2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDZProduktVariante2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungDZP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlussDZP2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungDZP2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlDZProduktVariante3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDZProduktVariante3 = new Infragistics.Win.Misc.UltraLabel();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlDZProduktVariante4 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDZProduktVariante4 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlDZProduktVariante5 = new Infragistics.Win.Misc.UltraPanel();
            this.lblDZProduktVariante5 = new Infragistics.Win.Misc.UltraLabel();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.label22 = new Infragistics.Win.Misc.UltraLabel();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerteilungUeberschrift = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbschlusskostenUeberschrift = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerwaltungskostenUeberschrift = new Infragistics.Win.Misc.UltraLabel();
            this.lblRenditeUeberschrift = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoBAV = new Common_UI.ButtonControls.InfoButton();
            this.neRenditeBAVProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenBAVProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenBAVProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungBAVProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeBAVProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenBAVProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenBAVProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungBAVProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeBAVProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenBAVProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenBAVProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungBAVProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeBAVProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenBAVProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenBAVProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungBAVProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeBAVProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenBAVProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenBAVProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungBAVProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
            this.btnInfoPK = new Common_UI.ButtonControls.InfoButton();
            this.neRenditePKProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPKProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPKProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPKProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePKProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPKProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPKProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPKProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePKProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPKProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPKProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPKProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePKProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPKProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPKProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPKProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePKProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPKProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPKProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPKProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
            this.btnInfoPF = new Common_UI.ButtonControls.InfoButton();
            this.neRenditePFProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPFProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPFProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPFProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePFProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPFProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPFProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPFProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePFProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPFProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPFProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPFProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePFProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPFProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPFProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPFProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditePFProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenPFProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenPFProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungPFProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
            this.btnInfoUK = new Common_UI.ButtonControls.InfoButton();
            this.neRenditeUKProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenUKProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenUKProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungUKProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeUKProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenUKProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenUKProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungUKProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeUKProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenUKProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenUKProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungUKProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeUKProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenUKProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenUKProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungUKProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeUKProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenUKProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenUKProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungUKProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
            this.btnInfoDZ = new Common_UI.ButtonControls.InfoButton();
            this.neRenditeDZProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenDZProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenDZProduktvariante1 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungDZProduktvariante1 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeDZProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenDZProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenDZProduktvariante2 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungDZProduktvariante2 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeDZProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenDZProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenDZProduktvariante3 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungDZProduktvariante3 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeDZProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenDZProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenDZProduktvariante4 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungDZProduktvariante4 = new Common_UI.Components.Input.IntegerInput();
            this.neRenditeDZProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerwaltungskostenDZProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neAbschlusskostenDZProduktvariante5 = new Common_UI.Components.Input.PercentageInput();
            this.neVerteilungDZProduktvariante5 = new Common_UI.Components.Input.IntegerInput();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager8)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager9)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager10)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager11)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnsparphase)).BeginInit();
            this.grpAnsparphase.SuspendLayout();
            this.flpAnsparphase.ClientArea.SuspendLayout();
            this.flpAnsparphase.SuspendLayout();
            this.flpBAV.ClientArea.SuspendLayout();
            this.flpBAV.SuspendLayout();
            this.ultraPanel1.ClientArea.SuspendLayout();
            this.ultraPanel1.SuspendLayout();
            this.flpBAVProduktvarianten.ClientArea.SuspendLayout();
            this.flpBAVProduktvarianten.SuspendLayout();
            this.pnlBAVProduktVariante1.ClientArea.SuspendLayout();
            this.pnlBAVProduktVariante1.SuspendLayout();
            this.pnlBAVProduktVariante2.ClientArea.SuspendLayout();
            this.pnlBAVProduktVariante2.SuspendLayout();
            this.pnlBAVProduktVariante3.ClientArea.SuspendLayout();
            this.pnlBAVProduktVariante3.SuspendLayout();
            this.pnlBAVProduktVariante4.ClientArea.SuspendLayout();
            this.pnlBAVProduktVariante4.SuspendLayout();
            this.pnlBAVProduktVariante5.ClientArea.SuspendLayout();
            this.pnlBAVProduktVariante5.SuspendLayout();
            this.flpPK.ClientArea.SuspendLayout();
            this.flpPK.SuspendLayout();
            this.ultraPanel2.ClientArea.SuspendLayout();
            this.ultraPanel2.SuspendLayout();
            this.flpPKProduktvarianten.ClientArea.SuspendLayout();
            this.flpPKProduktvarianten.SuspendLayout();
            this.pnlPKProduktVariante1.ClientArea.SuspendLayout();
            this.pnlPKProduktVariante1.SuspendLayout();
            this.pnlPKProduktVariante2.ClientArea.SuspendLayout();
            this.pnlPKProduktVariante2.SuspendLayout();
            this.pnlPKProduktVariante3.ClientArea.SuspendLayout();
            this.pnlPKProduktVariante3.SuspendLayout();
            this.pnlPKProduktVariante4.ClientArea.SuspendLayout();
            this.pnlPKProduktVariante4.SuspendLayout();
            this.pnlPKProduktVariante5.ClientArea.SuspendLayout();
            this.pnlPKProduktVariante5.SuspendLayout();
            this.flpPF.ClientArea.SuspendLayout();
            this.flpPF.SuspendLayout();
            this.ultraPanel3.ClientArea.SuspendLayout();
            this.ultraPanel3.SuspendLayout();
            this.flpPFProduktvarianten.ClientArea.SuspendLayout();
            this.flpPFProduktvarianten.SuspendLayout();
            this.pnlPFProduktVariante1.ClientArea.SuspendLayout();
            this.pnlPFProduktVariante1.SuspendLayout();
            this.pnlPFProduktVariante2.ClientArea.SuspendLayout();
            this.pnlPFProduktVariante2.SuspendLayout();
            this.pnlPFProduktVariante3.ClientArea.SuspendLayout();
            this.pnlPFProduktVariante3.SuspendLayout();
            this.pnlPFProduktVariante4.ClientArea.SuspendLayout();
            this.pnlPFProduktVariante4.SuspendLayout();
            this.pnlPFProduktVariante5.ClientArea.SuspendLayout();
            this.pnlPFProduktVariante5.SuspendLayout();
            this.flpUK.ClientArea.SuspendLayout();
            this.flpUK.SuspendLayout();
            this.ultraPanel4.ClientArea.SuspendLayout();
            this.ultraPanel4.SuspendLayout();
            this.flpUKProduktvarianten.ClientArea.SuspendLayout();
            this.flpUKProduktvarianten.SuspendLayout();
            this.pnlUKProduktVariante1.ClientArea.SuspendLayout();
            this.pnlUKProduktVariante1.SuspendLayout();
            this.pnlUKProduktVariante2.ClientArea.SuspendLayout();
            this.pnlUKProduktVariante2.SuspendLayout();
            this.pnlUKProduktVariante3.ClientArea.SuspendLayout();
            this.pnlUKProduktVariante3.SuspendLayout();
            this.pnlUKProduktVariante4.ClientArea.SuspendLayout();
            this.pnlUKProduktVariante4.SuspendLayout();
            this.pnlUKProduktVariante5.ClientArea.SuspendLayout();
            this.pnlUKProduktVariante5.SuspendLayout();
            this.flpDZ.ClientArea.SuspendLayout();
            this.flpDZ.SuspendLayout();
            this.ultraPanel5.ClientArea.SuspendLayout();
            this.ultraPanel5.SuspendLayout();
            this.flpDZProduktvarianten.ClientArea.SuspendLayout();
            this.flpDZProduktvarianten.SuspendLayout();
            this.pnlDZProduktVariante1.ClientArea.SuspendLayout();
            this.pnlDZProduktVariante1.SuspendLayout();
            this.pnlDZProduktVariante2.ClientArea.SuspendLayout();
            this.pnlDZProduktVariante2.SuspendLayout();
            this.pnlDZProduktVariante3.ClientArea.SuspendLayout();
            this.pnlDZProduktVariante3.SuspendLayout();
            this.pnlDZProduktVariante4.ClientArea.SuspendLayout();
            this.pnlDZProduktVariante4.SuspendLayout();
            this.pnlDZProduktVariante5.ClientArea.SuspendLayout();
            this.pnlDZProduktVariante5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAVProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBAVProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBAVProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungBAVProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAVProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBAVProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBAVProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungBAVProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAVProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBAVProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBAVProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungBAVProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAVProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBAVProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBAVProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungBAVProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAVProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenBAVProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenBAVProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungBAVProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePFProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPFProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPFProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPFProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePFProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPFProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPFProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPFProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePFProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPFProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPFProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPFProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePFProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPFProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPFProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPFProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditePFProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenPFProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenPFProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungPFProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeUKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenUKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenUKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungUKProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeUKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenUKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenUKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungUKProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeUKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenUKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenUKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungUKProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeUKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenUKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenUKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungUKProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeUKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenUKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenUKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungUKProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeDZProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenDZProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenDZProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungDZProduktvariante1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeDZProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenDZProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenDZProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungDZProduktvariante2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeDZProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenDZProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenDZProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungDZProduktvariante3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeDZProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenDZProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenDZProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungDZProduktvariante4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeDZProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerwaltungskostenDZProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbschlusskostenDZProduktvariante5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVerteilungDZProduktvariante5)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flpAnsparphase.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flpBAV.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.flpBAVProduktvarianten.ClientArea;
            this.ultraFlowLayoutManager3.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.HorizontalGap = 0;
            this.ultraFlowLayoutManager3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager3.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.VerticalGap = 4;
            this.ultraFlowLayoutManager3.WrapItems = false;
            // 
            // ultraFlowLayoutManager4
            // 
            this.ultraFlowLayoutManager4.ContainerControl = this.flpPK.ClientArea;
            this.ultraFlowLayoutManager4.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager4.HorizontalGap = 0;
            this.ultraFlowLayoutManager4.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager4.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager4.VerticalGap = 4;
            this.ultraFlowLayoutManager4.WrapItems = false;
            // 
            // ultraFlowLayoutManager5
            // 
            this.ultraFlowLayoutManager5.ContainerControl = this.flpPKProduktvarianten.ClientArea;
            this.ultraFlowLayoutManager5.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager5.HorizontalGap = 0;
            this.ultraFlowLayoutManager5.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager5.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager5.VerticalGap = 4;
            this.ultraFlowLayoutManager5.WrapItems = false;
            // 
            // ultraFlowLayoutManager6
            // 
            this.ultraFlowLayoutManager6.ContainerControl = this.flpPF.ClientArea;
            this.ultraFlowLayoutManager6.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager6.HorizontalGap = 0;
            this.ultraFlowLayoutManager6.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager6.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager6.VerticalGap = 4;
            this.ultraFlowLayoutManager6.WrapItems = false;
            // 
            // ultraFlowLayoutManager7
            // 
            this.ultraFlowLayoutManager7.ContainerControl = this.flpPFProduktvarianten.ClientArea;
            this.ultraFlowLayoutManager7.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager7.HorizontalGap = 0;
            this.ultraFlowLayoutManager7.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager7.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager7.VerticalGap = 4;
            this.ultraFlowLayoutManager7.WrapItems = false;
            // 
            // ultraFlowLayoutManager8
            // 
            this.ultraFlowLayoutManager8.ContainerControl = this.flpUK.ClientArea;
            this.ultraFlowLayoutManager8.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager8.HorizontalGap = 0;
            this.ultraFlowLayoutManager8.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager8.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager8.VerticalGap = 4;
            this.ultraFlowLayoutManager8.WrapItems = false;
            // 
            // ultraFlowLayoutManager9
            // 
            this.ultraFlowLayoutManager9.ContainerControl = this.flpUKProduktvarianten.ClientArea;
            this.ultraFlowLayoutManager9.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager9.HorizontalGap = 0;
            this.ultraFlowLayoutManager9.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager9.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager9.VerticalGap = 4;
            this.ultraFlowLayoutManager9.WrapItems = false;
            // 
            // ultraFlowLayoutManager10
            // 
            this.ultraFlowLayoutManager10.ContainerControl = this.flpDZ.ClientArea;
            this.ultraFlowLayoutManager10.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager10.HorizontalGap = 0;
            this.ultraFlowLayoutManager10.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager10.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager10.VerticalGap = 4;
            this.ultraFlowLayoutManager10.WrapItems = false;
            // 
            // ultraFlowLayoutManager11
            // 
            this.ultraFlowLayoutManager11.ContainerControl = this.flpDZProduktvarianten.ClientArea;
            this.ultraFlowLayoutManager11.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager11.HorizontalGap = 0;
            this.ultraFlowLayoutManager11.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager11.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager11.VerticalGap = 4;
            this.ultraFlowLayoutManager11.WrapItems = false;
            // 
            // grpAnsparphase
            // 
            this.grpAnsparphase.Controls.Add(this.flpAnsparphase);
            this.grpAnsparphase.Controls.Add(this.lblVerteilungUeberschrift);
            this.grpAnsparphase.Controls.Add(this.lblAbschlusskostenUeberschrift);
            this.grpAnsparphase.Controls.Add(this.lblVerwaltungskostenUeberschrift);
            this.grpAnsparphase.Controls.Add(this.lblRenditeUeberschrift);
            this.grpAnsparphase.Location = new System.Drawing.Point(12, 12);
            this.grpAnsparphase.Name = "grpAnsparphase";
            this.grpAnsparphase.Size = new System.Drawing.Size(923, 466);
            this.grpAnsparphase.TabIndex = 0;
            this.grpAnsparphase.Text = "Ansparphase";
            // 
            // flpAnsparphase
            // 
            this.flpAnsparphase.AutoScroll = true;
            // 
            // flpAnsparphase.ClientArea
            // 
            this.flpAnsparphase.ClientArea.Controls.Add(this.flpBAV);
            this.flpAnsparphase.ClientArea.Controls.Add(this.flpPK);
            this.flpAnsparphase.ClientArea.Controls.Add(this.flpPF);
            this.flpAnsparphase.ClientArea.Controls.Add(this.flpUK);
            this.flpAnsparphase.ClientArea.Controls.Add(this.flpDZ);
            this.flpAnsparphase.Location = new System.Drawing.Point(13, 52);
            this.flpAnsparphase.Name = "flpAnsparphase";
            this.flpAnsparphase.Size = new System.Drawing.Size(903, 411);
            this.flpAnsparphase.TabIndex = 0;
            // 
            // flpBAV
            // 
            // 
            // flpBAV.ClientArea
            // 
            this.flpBAV.ClientArea.Controls.Add(this.ultraPanel1);
            this.flpBAV.ClientArea.Controls.Add(this.flpBAVProduktvarianten);
            this.flpBAV.Location = new System.Drawing.Point(0, 4);
            this.flpBAV.Margin = new System.Windows.Forms.Padding(0);
            this.flpBAV.Name = "flpBAV";
            this.flpBAV.Size = new System.Drawing.Size(886, 159);
            this.flpBAV.TabIndex = 0;
            // 
            // ultraPanel1
            // 
            // 
            // ultraPanel1.ClientArea
            // 
            this.ultraPanel1.ClientArea.Controls.Add(this.btnInfoBAV);
            this.ultraPanel1.ClientArea.Controls.Add(this.lblBAV);
            this.ultraPanel1.Location = new System.Drawing.Point(0, 4);
            this.ultraPanel1.Name = "ultraPanel1";
            this.ultraPanel1.Size = new System.Drawing.Size(847, 22);
            this.ultraPanel1.TabIndex = 79;
            // 
            // lblBAV
            // 
            this.lblBAV.Location = new System.Drawing.Point(29, 0);
            this.lblBAV.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.lblBAV.Name = "lblBAV";
            this.lblBAV.Size = new System.Drawing.Size(409, 22);
            this.lblBAV.TabIndex = 5;
            this.lblBAV.Text = "Direktversicherung";
            // 
            // flpBAVProduktvarianten
            // 
            // 
            // flpBAVProduktvarianten.ClientArea
            // 
            this.flpBAVProduktvarianten.ClientArea.Controls.Add(this.pnlBAVProduktVariante1);
            this.flpBAVProduktvarianten.ClientArea.Controls.Add(this.pnlBAVProduktVariante2);
            this.flpBAVProduktvarianten.ClientArea.Controls.Add(this.pnlBAVProduktVariante3);
            this.flpBAVProduktvarianten.ClientArea.Controls.Add(this.pnlBAVProduktVariante4);
            this.flpBAVProduktvarianten.ClientArea.Controls.Add(this.pnlBAVProduktVariante5);
            this.flpBAVProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpBAVProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpBAVProduktvarianten.Name = "flpBAVProduktvarianten";
            this.flpBAVProduktvarianten.Size = new System.Drawing.Size(886, 131);
            this.flpBAVProduktvarianten.TabIndex = 78;
            // 
            // pnlBAVProduktVariante1
            // 
            // 
            // pnlBAVProduktVariante1.ClientArea
            // 
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.lblBAVProduktVariante1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.neRenditeBAVProduktvariante1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenBAVProduktvariante1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenBAVProduktvariante1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.neVerteilungBAVProduktvariante1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungBAVP1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungBAVP1);
            this.pnlBAVProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussBAVP1);
            this.pnlBAVProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlBAVProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBAVProduktVariante1.Name = "pnlBAVProduktVariante1";
            this.pnlBAVProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlBAVProduktVariante1.TabIndex = 0;
            // 
            // lblBAVProduktVariante1
            // 
            this.lblBAVProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblBAVProduktVariante1.Name = "lblBAVProduktVariante1";
            this.lblBAVProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblBAVProduktVariante1.TabIndex = 3;
            this.lblBAVProduktVariante1.Text = "Variante1";
            // 
            // lblVerwaltungBAVP1
            // 
            this.lblVerwaltungBAVP1.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungBAVP1.Name = "lblVerwaltungBAVP1";
            this.lblVerwaltungBAVP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungBAVP1.TabIndex = 57;
            this.lblVerwaltungBAVP1.Text = "vom Beitrag";
            // 
            // lblVerteilungBAVP1
            // 
            this.lblVerteilungBAVP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungBAVP1.Name = "lblVerteilungBAVP1";
            this.lblVerteilungBAVP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungBAVP1.TabIndex = 69;
            this.lblVerteilungBAVP1.Text = "Jahre";
            // 
            // lblAbschlussBAVP1
            // 
            this.lblAbschlussBAVP1.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussBAVP1.Name = "lblAbschlussBAVP1";
            this.lblAbschlussBAVP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussBAVP1.TabIndex = 63;
            this.lblAbschlussBAVP1.Text = "der Beitragssumme";
            // 
            // pnlBAVProduktVariante2
            // 
            // 
            // pnlBAVProduktVariante2.ClientArea
            // 
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.lblBAVProduktVariante2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.neRenditeBAVProduktvariante2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenBAVProduktvariante2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenBAVProduktvariante2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.neVerteilungBAVProduktvariante2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungBAVP2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussBAVP2);
            this.pnlBAVProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungBAVP2);
            this.pnlBAVProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlBAVProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBAVProduktVariante2.Name = "pnlBAVProduktVariante2";
            this.pnlBAVProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlBAVProduktVariante2.TabIndex = 1;
            // 
            // lblBAVProduktVariante2
            // 
            this.lblBAVProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblBAVProduktVariante2.Name = "lblBAVProduktVariante2";
            this.lblBAVProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblBAVProduktVariante2.TabIndex = 4;
            this.lblBAVProduktVariante2.Text = "Variante2";
            // 
            // lblVerwaltungBAVP2
            // 
            this.lblVerwaltungBAVP2.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungBAVP2.Name = "lblVerwaltungBAVP2";
            this.lblVerwaltungBAVP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungBAVP2.TabIndex = 58;
            this.lblVerwaltungBAVP2.Text = "vom Beitrag";
            // 
            // lblAbschlussBAVP2
            // 
            this.lblAbschlussBAVP2.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussBAVP2.Name = "lblAbschlussBAVP2";
            this.lblAbschlussBAVP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussBAVP2.TabIndex = 64;
            this.lblAbschlussBAVP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungBAVP2
            // 
            this.lblVerteilungBAVP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungBAVP2.Name = "lblVerteilungBAVP2";
            this.lblVerteilungBAVP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungBAVP2.TabIndex = 70;
            this.lblVerteilungBAVP2.Text = "Jahre";
            this.InitializeComponentPart2();
            this.InitializeComponentPart3();
            this.InitializeComponentPart4();
            this.InitializeComponentPart5();
            this.InitializeComponentPart6();
        }

        #endregion
    }
}
