namespace Tool_UI.DRAMEVAN.ApplicationControls
{
    using Tool_UI;
    using System.Windows.Forms;
    using Infragistics.Win.UltraWinGrid;
    using Steema.TeeChart;
    using Infragistics.Win;
    
    
    /// <summary>
    ///Fenster &#39;Umsetzung&#39;, in dem der Tab &#39;Umsetzung&#39; angezeigt wird.
    ///</summary>
    public class Umsetzung : Common_UI.ApplicationImplementation.Base.UIBasis
    {
        
        #region Fields
        protected Tool_Core.DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario szenario;
        protected bool updating = false;
        #endregion

        #region Constructors
        public Umsetzung()
        {
            this.InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }
        #endregion

        #region Methods
    
        /// <summary>
        /// Diese Methode aktualisiert alle relevanten Informationen des Tabs.
        /// </summary>
        public override void DataUpdated()
        {
            if (this.updating)
            {
                return;
            }
            this.updating = true;
            this.szenario = (Tool_Core.DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario)base.Kunde.getSzenario();
             this.szenario.getTabellen().setDirty(true);
            EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.SzenarioDaten.VersorgungswegRente> RentenProdukte = this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList();
            if ((RentenProdukte.size() == 0))
            {
                this.ultraTabControl1.Visible = false;
                this.grpProduktauswahl.Visible = false;
                this.grpInfoKeinProduktAusgewaehlt.Visible = true;
            }
            else
            {
                // Notwendige Infos holen 
                ZaldeNor.Versorgungsluecke.Input.IInputVersorgungsluecke inVersoLueckeFuerNachUmsetzung =
                    new Common_Core.Model.Adapter.Versorgungsluecke.Input.InputVersorgungsluecke(
                    base.Kunde,
                    Common_Base_Calc.Types.Enums.Rententyp.BAV,
                    this.szenario.getVersorgungsluecke().getDynamisierung(),
                    this.szenario.getVersorgungsluecke().getProduktVariante());
                Common_Core.Model.Adapter.Versorgungsluecke.VersorgungslueckeService versoLueckeFuerNachUmsetzung =
                    new Common_Core.Model.Adapter.Versorgungsluecke.VersorgungslueckeService(inVersoLueckeFuerNachUmsetzung);
                ZaldeNor.Versorgungsluecke.Output.IOutputVersorgungsluecke outVersoLueckeFuerNachUmsetzung =
                    versoLueckeFuerNachUmsetzung.getOutputVersorgungsluecke();

                // nach Umsetzung 
                EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.BetragDatum> istRenten = new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>();
                if ((this.szenario != null))
                {
                    istRenten = this.szenario.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte();
                }
                ZaldeNor.Versorgungsluecke.Input.IInputVersorgungsluecke inVersoLueckeNachUmsetzung =
                    new Common_Core.Model.Adapter.Versorgungsluecke.Input.InputVersorgungsluecke(
                    base.Kunde,
                    Common_Base_Calc.Types.Enums.Rententyp.BAV,
                    this.szenario.getVersorgungsluecke().getDynamisierung(),
                    this.szenario.getVersorgungsluecke().getProduktVariante(),
                    istRenten, null);
                Common_Core.Model.Adapter.Versorgungsluecke.VersorgungslueckeService versoLueckeNachUmsetzung =
                    new Common_Core.Model.Adapter.Versorgungsluecke.VersorgungslueckeService(inVersoLueckeNachUmsetzung);
                ZaldeNor.Versorgungsluecke.Output.IOutputVersorgungsluecke outVersoLueckeNachUmsetzung =
                    versoLueckeNachUmsetzung.getOutputVersorgungsluecke();

                setGroupBedarfsdeckung(outVersoLueckeFuerNachUmsetzung.getNoetigerKapitalbedarfAltersversorgungsLuecke(), 
                    outVersoLueckeNachUmsetzung.getNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung());
                setGroupProduktauswahl(istRenten, outVersoLueckeFuerNachUmsetzung, outVersoLueckeNachUmsetzung);
                this.ultraTabControl1.Visible = true;
                this.grpProduktauswahl.Visible = true;
                this.grpInfoKeinProduktAusgewaehlt.Visible = false;
            }
            
            tabelleRentenleistungen1.setData(RentenProdukte, this.szenario.getProduktauswahl(), false, base.baseController);
            tabelleVersorgungslueckeNachUmsetzung1.setData(false, true);
            this.checkValidation();
            this.updating = false;
        }

        private void setGroupBedarfsdeckung(decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach)
        {
            neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Value = Common_Core.Util.VersorgungslueckeUtil.getDeckungAltersversorgungsLueckeNachUmsetzungProzent(noetigerKapitalbedarfAltersversorgungsLuecke, noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach);
        }

        private void setGroupProduktauswahl(EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.BetragDatum> istRenten, ZaldeNor.Versorgungsluecke.Output.IOutputVersorgungsluecke outputVersorgungsluecke, ZaldeNor.Versorgungsluecke.Output.IOutputVersorgungsluecke outputVersorgungslueckeNach)
        {
            var daten = this.szenario.getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();
                chartProdukteRentenleistungen.Chart = Common_Base.Charting.ChartUtil.ChartFactory.createVersorgungslueckeNachUmsetzungChart(daten);
                chartProdukteRentenleistungen.Refresh();
        }

        private void btnDrucken_Click(object sender, System.EventArgs e)
        {
            var auswertung = new Common_Core.Model.SzenarioDaten.AuswertungDataObjekt();
            auswertung.Name = "VERSORGUNGSLUECKE_NACHUMSETZUNG";
            var textGenerator = new Common_Print.TextGenerators.TXTextGenReportVersorgungssituation(auswertung, 12, null);
            Common_UI.ApplicationFrames.DokumentenAnsichtDOC textview = new Common_UI.ApplicationFrames.DokumentenAnsichtDOC("Versorgungslücke nach Umsetzung", textGenerator, true, false);
            Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            textview.DocumentName = base.Kunde.getInteressent().getName() + "_" + base.Kunde.getInteressent().getVorname() + "_" + "Versorgungslücke nach Umsetzung" + "_" + Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            textview.ShowDialog(this);
        }

        private void btnBeitragsErfassung_Click(object sender, System.EventArgs e)
        {
            Common_UI.ApplicationFrames.Beitragserfassung selectMaske = new Common_UI.ApplicationFrames.Beitragserfassung(this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList());
            var x = selectMaske.ShowDialog(this);
            selectMaske.Dispose();

            if ((x != System.Windows.Forms.DialogResult.OK))
            {
                return;
            }

            Common_UI.ApplicationFrames.ErfassungRiester RiesterForm;
            if ((selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegRiester))
            {
                RiesterForm = new Common_UI.ApplicationFrames.ErfassungRiester((Common_Core.Model.SzenarioDaten.VersorgungsWegRiester)selectMaske.getVersorgungswegGewaehlt());
                RiesterForm.ShowDialog(this);
            }
            else if ((selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBetrieblicheAltersVorsorge || selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVUnterstuetzungskasse || selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVPensionskasse || selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVPensionsfonds || selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBAVDirektzusage))
            {
                Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBAV BAVForm = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBAV(selectMaske.getVersorgungswegGewaehlt(), true, true);
                BAVForm.ShowDialog(this);
            }
            else if ((selectMaske.getVersorgungswegGewaehlt() is Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente))
            {
                Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente BasisrenteForm = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente(selectMaske.getVersorgungswegGewaehlt(), true, true, true, true, true, true, "InfoKuerzungsbetrag");
                BasisrenteForm.ShowDialog(this);
            }
            else
            {
                Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungPrivateRente PrivateRenteForm = new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungPrivateRente(selectMaske.getVersorgungswegGewaehlt(), true, true, true);
                PrivateRenteForm.ShowDialog(this);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            if (disposing)
            {
                this.bindingProdukteRentenleistung.Dispose();
                this.tabelleRentenleistungen1.Dispose();
                this.tabelleVersorgungslueckeNachUmsetzung1.Dispose();
            }
            base.Dispose(disposing);
        }

        private void btnRenteKapitalErfassen_Click(object sender, System.EventArgs e)
        {
            Common_UI.ApplicationFrames.Beitragserfassung selectMaske = new Common_UI.ApplicationFrames.Beitragserfassung(this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList());
            selectMaske.lblTitel.Text = "Erfassung Ablaufleistung/Rente";
            var x = selectMaske.ShowDialog(this);
            selectMaske.Dispose();

            if ((x != System.Windows.Forms.DialogResult.OK))
            {
                return;
            }

            Common_UI.ApplicationFrames.ErfassungVorgabewerte vorgabewerte = new Common_UI.ApplicationFrames.ErfassungVorgabewerte(selectMaske.getVersorgungswegGewaehlt(), true, true);
            vorgabewerte.ShowDialog(this);
            // Nach Erfassung der Vorgabe wird die Tabelle neu geladen
            this.DataUpdated();
        }
        

        #region Component Designer generated code
        
        #region Fields
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        protected Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private BindingSource bindingProdukteRentenleistung;
        protected global::Common_UI.CustomControls.Versorgungsluecke.TabelleVersorgungslueckeNachUmsetzung tabelleVersorgungslueckeNachUmsetzung1;
        private TChart chartProdukteRentenleistungen;
        public global::Common_UI.ButtonControls.PrintButton btnDrucken;
        public Infragistics.Win.Misc.UltraGroupBox grpProduktauswahl;
        public global::Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen tabelleRentenleistungen1;
        protected global::Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabGrafik;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabTabelle;
        private global::Common_UI.ButtonControls.CalcButton btnRenteKapitalErfassen;
        private Infragistics.Win.Misc.UltraLabel label1;
        protected global::Common_UI.Components.Input.PercentageInput neOffeneAltersversorgungsLueckeNachUmsetzungProzent;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        #endregion
        
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab24 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab25 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabGrafik = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chartProdukteRentenleistungen = new Steema.TeeChart.TChart();
            this.utabTabelle = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.tabelleVersorgungslueckeNachUmsetzung1 = new Common_UI.CustomControls.Versorgungsluecke.TabelleVersorgungslueckeNachUmsetzung();
            this.bindingProdukteRentenleistung = new System.Windows.Forms.BindingSource(this.components);
            this.grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnRenteKapitalErfassen = new Common_UI.ButtonControls.CalcButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent = new Common_UI.Components.Input.PercentageInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.tabelleRentenleistungen1 = new Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.utabGrafik.SuspendLayout();
            this.utabTabelle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).BeginInit();
            this.grpProduktauswahl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabGrafik
            // 
            this.utabGrafik.Controls.Add(this.chartProdukteRentenleistungen);
            this.utabGrafik.Location = new System.Drawing.Point(-10000, -10000);
            this.utabGrafik.Name = "utabGrafik";
            this.utabGrafik.Size = new System.Drawing.Size(781, 336);
            // 
            // chartProdukteRentenleistungen
            // 
            this.chartProdukteRentenleistungen.Aspect.ElevationFloat = 345D;
            this.chartProdukteRentenleistungen.Aspect.RotationFloat = 345D;
            this.chartProdukteRentenleistungen.Axes.Bottom.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Depth.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Depth.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.DepthTop.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Left.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Left.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Right.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Right.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Top.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Top.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(217)))), ((int)(((byte)(209)))));
            this.chartProdukteRentenleistungen.Header.Lines = new string[] {
        "TeeChart"};
            this.chartProdukteRentenleistungen.Legend.Shadow.Visible = true;
            this.chartProdukteRentenleistungen.Legend.Title.Font.Bold = true;
            this.chartProdukteRentenleistungen.Legend.Title.Pen.Visible = false;
            this.chartProdukteRentenleistungen.Location = new System.Drawing.Point(0, 0);
            this.chartProdukteRentenleistungen.Name = "chartProdukteRentenleistungen";
            this.chartProdukteRentenleistungen.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(217)))), ((int)(((byte)(209)))));
            this.chartProdukteRentenleistungen.Size = new System.Drawing.Size(778, 333);
            this.chartProdukteRentenleistungen.TabIndex = 0;
            this.chartProdukteRentenleistungen.Walls.Back.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Bottom.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Left.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Right.AutoHide = false;
            // 
            // utabTabelle
            // 
            this.utabTabelle.Controls.Add(this.label3);
            this.utabTabelle.Controls.Add(this.btnDrucken);
            this.utabTabelle.Controls.Add(this.tabelleVersorgungslueckeNachUmsetzung1);
            this.utabTabelle.Location = new System.Drawing.Point(2, 24);
            this.utabTabelle.Name = "utabTabelle";
            this.utabTabelle.Size = new System.Drawing.Size(781, 336);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 3);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(210, 22);
            this.label3.TabIndex = 42;
            this.label3.Text = "Anzeige der Werte: pro Monat";
            // 
            // btnDrucken
            // 
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnDrucken.Location = new System.Drawing.Point(570, 0);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(95, 25);
            this.btnDrucken.TabIndex = 39;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // tabelleVersorgungslueckeNachUmsetzung1
            // 
            this.tabelleVersorgungslueckeNachUmsetzung1.Location = new System.Drawing.Point(0, 28);
            this.tabelleVersorgungslueckeNachUmsetzung1.Name = "tabelleVersorgungslueckeNachUmsetzung1";
            this.tabelleVersorgungslueckeNachUmsetzung1.Size = new System.Drawing.Size(664, 305);
            this.tabelleVersorgungslueckeNachUmsetzung1.TabIndex = 0;
            // 
            // bindingProdukteRentenleistung
            // 
            this.bindingProdukteRentenleistung.DataSource = typeof(Common_Core.Model.SzenarioDaten.VersorgungswegRente);
            // 
            // grpProduktauswahl
            // 
            this.grpProduktauswahl.Controls.Add(this.btnRenteKapitalErfassen);
            this.grpProduktauswahl.Controls.Add(this.label1);
            this.grpProduktauswahl.Controls.Add(this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent);
            this.grpProduktauswahl.Controls.Add(this.label2);
            this.grpProduktauswahl.Controls.Add(this.btnBeitragsErfassung);
            this.grpProduktauswahl.Controls.Add(this.tabelleRentenleistungen1);
            this.grpProduktauswahl.Location = new System.Drawing.Point(19, 14);
            this.grpProduktauswahl.Name = "grpProduktauswahl";
            this.grpProduktauswahl.Size = new System.Drawing.Size(785, 186);
            this.grpProduktauswahl.TabIndex = 0;
            this.grpProduktauswahl.TabStop = false;
            this.grpProduktauswahl.Text = "Umgesetzte Produkte zur Bedarfsdeckung";
            // 
            // btnRenteKapitalErfassen
            // 
            this.btnRenteKapitalErfassen.BackColor = System.Drawing.Color.Blue;
            this.btnRenteKapitalErfassen.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteKapitalErfassen.Location = new System.Drawing.Point(621, 151);
            this.btnRenteKapitalErfassen.Name = "btnRenteKapitalErfassen";
            this.btnRenteKapitalErfassen.Size = new System.Drawing.Size(153, 25);
            this.btnRenteKapitalErfassen.TabIndex = 118;
            this.btnRenteKapitalErfassen.TabStop = false;
            this.btnRenteKapitalErfassen.Tag = "calcButtonBig";
            this.btnRenteKapitalErfassen.Text = "Ablaufleistung/Rente";
            this.btnRenteKapitalErfassen.Click += new System.EventHandler(this.btnRenteKapitalErfassen_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(14, 151);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(536, 22);
            this.label1.TabIndex = 117;
            this.label1.Text = "Hinweis: Über- und Unterversorgungen werden bei der Deckungsquote miteinander ver" +
        "rechnet.";
            // 
            // neOffeneAltersversorgungsLueckeNachUmsetzungProzent
            // 
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Location = new System.Drawing.Point(519, 121);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Name = "neOffeneAltersversorgungsLueckeNachUmsetzungProzent";
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.ReadOnly = true;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Size = new System.Drawing.Size(96, 22);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.TabIndex = 115;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.TabStop = false;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Tag = null;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(14, 121);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(494, 22);
            this.label2.TabIndex = 114;
            this.label2.Text = "Deckung der Versorgungslücke in % mit den umgesetzten Produkten:";
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(621, 121);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(153, 25);
            this.btnBeitragsErfassung.TabIndex = 1;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // tabelleRentenleistungen1
            // 
            this.tabelleRentenleistungen1.BackColor = System.Drawing.Color.White;
            this.tabelleRentenleistungen1.Location = new System.Drawing.Point(11, 20);
            this.tabelleRentenleistungen1.Name = "tabelleRentenleistungen1";
            this.tabelleRentenleistungen1.Size = new System.Drawing.Size(763, 92);
            this.tabelleRentenleistungen1.TabIndex = 0;
            this.tabelleRentenleistungen1.TabStop = false;
            this.tabelleRentenleistungen1.Tag = "ignore";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.utabGrafik);
            this.ultraTabControl1.Controls.Add(this.utabTabelle);
            this.ultraTabControl1.Location = new System.Drawing.Point(19, 206);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(785, 362);
            this.ultraTabControl1.TabIndex = 38;
            ultraTab24.Key = "utabGrafik";
            ultraTab24.TabPage = this.utabGrafik;
            ultraTab24.Text = "Bedarfsdeckung pro Monat";
            ultraTab25.Key = "utabTabelle";
            ultraTab25.TabPage = this.utabTabelle;
            ultraTab25.Text = "Tabelle";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab24,
            ultraTab25});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(781, 336);
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 37;
            this.grpInfoKeinProduktAusgewaehlt.TabStop = false;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(292, 13);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Auswahl\' kein Produkt ausgewählt.";
            // 
            // Umsetzung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpProduktauswahl);
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Name = "Umsetzung";
            this.Size = new System.Drawing.Size(821, 623);
            this.utabGrafik.ResumeLayout(false);
            this.utabTabelle.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).EndInit();
            this.grpProduktauswahl.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.ResumeLayout(false);
            
        }
            #endregion
        #endregion
        
    }
}
