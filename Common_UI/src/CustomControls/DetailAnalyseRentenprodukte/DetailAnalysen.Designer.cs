namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    partial class DetailAnalysen
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab7 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabAngespartesKapital = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnAngespartesKapitalDrucken = new Common_UI.ButtonControls.PrintButton();
            this.angespartesKapital1 = new AngespartesKapital();
            this.utabAngespartesKapitalKapitalWerte = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnAngespartesKaptialKapitalwerteDrucken = new Common_UI.ButtonControls.PrintButton();
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1 = new Common_UI.ButtonControls.PrintButton();
            this.angespartesKapitalKapitalWerte1 = new AngespartesKapitalKapitalWerte();
            this.utabAnsparphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnBeitraegeAnsparphaseDrucken = new Common_UI.ButtonControls.PrintButton();
            this.beitraegeAnsparphase1 = new BeitraegeAnsparphase();
            this.utabSteuernAnsparphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnSteuerenAnsparphaseDrucken = new Common_UI.ButtonControls.PrintButton();
            this.steuernAnsparphase1 = new SteuernAnsparphase();
            this.utabRentenLeistungsphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnDetailInfoKVPV = new Common_UI.ButtonControls.InfoButton();
            this.btnRentenLeistungsphaseDrucken = new Common_UI.ButtonControls.PrintButton();
            this.rentenLeistungsphase1 = new RentenLeistungsphase();
            this.utabNettorendite = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnNettorenditeDrucken = new Common_UI.ButtonControls.PrintButton();
            this.nettoRendite1 = new NettoRendite();
            this.utabWirkungsgrad = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnWirkungsgradDrucken = new Common_UI.ButtonControls.PrintButton();
            this.wirkungsgrad1 = new Wirkungsgrad();
            this.pnlTop = new Infragistics.Win.Misc.UltraPanel();
            this.pnlProduktauswahl = new Infragistics.Win.Misc.UltraPanel();
            this.rdbKapitalprodukte = new System.Windows.Forms.RadioButton();
            this.rdbRentenprodukte = new System.Windows.Forms.RadioButton();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.uTabCrtlAnalyse = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.utabAngespartesKapital.SuspendLayout();
            this.utabAngespartesKapitalKapitalWerte.SuspendLayout();
            this.utabAnsparphase.SuspendLayout();
            this.utabSteuernAnsparphase.SuspendLayout();
            this.utabRentenLeistungsphase.SuspendLayout();
            this.utabNettorendite.SuspendLayout();
            this.utabWirkungsgrad.SuspendLayout();
            this.pnlTop.SuspendLayout();
            this.pnlProduktauswahl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uTabCrtlAnalyse)).BeginInit();
            this.uTabCrtlAnalyse.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabAngespartesKapital
            // 
            this.utabAngespartesKapital.Controls.Add(this.btnAngespartesKapitalDrucken);
            this.utabAngespartesKapital.Controls.Add(this.angespartesKapital1);
            this.utabAngespartesKapital.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAngespartesKapital.Name = "utabAngespartesKapital";
            this.utabAngespartesKapital.Size = new System.Drawing.Size(914, 422);
            // 
            // btnAngespartesKapitalDrucken
            // 
            this.btnAngespartesKapitalDrucken.BackColor = System.Drawing.Color.White;
            this.btnAngespartesKapitalDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnAngespartesKapitalDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnAngespartesKapitalDrucken.Location = new System.Drawing.Point(804, 391);
            this.btnAngespartesKapitalDrucken.Name = "btnAngespartesKapitalDrucken";
            this.btnAngespartesKapitalDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnAngespartesKapitalDrucken.TabIndex = 37;
            this.btnAngespartesKapitalDrucken.TabStop = false;
            this.btnAngespartesKapitalDrucken.Tag = "printButtonBig";
            this.btnAngespartesKapitalDrucken.Text = "Drucken";
            this.btnAngespartesKapitalDrucken.Click += new System.EventHandler(this.btnAngespartesKaptialPrivateRenteDruckenTeil1_Click);
            // 
            // angespartesKapital1
            // 
            this.angespartesKapital1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.angespartesKapital1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.angespartesKapital1.Location = new System.Drawing.Point(3, 3);
            this.angespartesKapital1.Name = "angespartesKapital1";
            this.angespartesKapital1.Size = new System.Drawing.Size(905, 413);
            this.angespartesKapital1.TabIndex = 0;
            this.angespartesKapital1.TabStop = false;
            // 
            // utabAngespartesKapitalKapitalWerte
            // 
            this.utabAngespartesKapitalKapitalWerte.Controls.Add(this.btnAngespartesKaptialKapitalwerteDrucken);
            this.utabAngespartesKapitalKapitalWerte.Controls.Add(this.btnAngespartesKaptialPrivateRenteDruckenTeil1);
            this.utabAngespartesKapitalKapitalWerte.Controls.Add(this.angespartesKapitalKapitalWerte1);
            this.utabAngespartesKapitalKapitalWerte.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAngespartesKapitalKapitalWerte.Name = "utabAngespartesKapitalKapitalWerte";
            this.utabAngespartesKapitalKapitalWerte.Size = new System.Drawing.Size(914, 422);
            // 
            // btnAngespartesKaptialKapitalwerteDrucken
            // 
            this.btnAngespartesKaptialKapitalwerteDrucken.BackColor = System.Drawing.Color.White;
            this.btnAngespartesKaptialKapitalwerteDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnAngespartesKaptialKapitalwerteDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnAngespartesKaptialKapitalwerteDrucken.Location = new System.Drawing.Point(792, 376);
            this.btnAngespartesKaptialKapitalwerteDrucken.Name = "btnAngespartesKaptialKapitalwerteDrucken";
            this.btnAngespartesKaptialKapitalwerteDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnAngespartesKaptialKapitalwerteDrucken.TabIndex = 46;
            this.btnAngespartesKaptialKapitalwerteDrucken.TabStop = false;
            this.btnAngespartesKaptialKapitalwerteDrucken.Tag = "printButtonBig";
            this.btnAngespartesKaptialKapitalwerteDrucken.Text = "Drucken";
            this.btnAngespartesKaptialKapitalwerteDrucken.Click += new System.EventHandler(this.btnAngespartesKapitalDrucken_Click);
            // 
            // btnAngespartesKaptialPrivateRenteDruckenTeil1
            // 
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.BackColor = System.Drawing.Color.White;
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.ForeColor = System.Drawing.Color.Violet;
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.Location = new System.Drawing.Point(424, 376);
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.Name = "btnAngespartesKaptialPrivateRenteDruckenTeil1";
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.Size = new System.Drawing.Size(101, 25);
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.TabIndex = 45;
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.TabStop = false;
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.Tag = "printButtonBig";
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.Text = "Drucken";
            this.btnAngespartesKaptialPrivateRenteDruckenTeil1.Click += new System.EventHandler(this.btnAngespartesKaptialPrivateRenteDruckenTeil1_Click);
            // 
            // angespartesKapitalKapitalWerte1
            // 
            this.angespartesKapitalKapitalWerte1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.angespartesKapitalKapitalWerte1.Location = new System.Drawing.Point(3, 3);
            this.angespartesKapitalKapitalWerte1.Name = "angespartesKapitalKapitalWerte1";
            this.angespartesKapitalKapitalWerte1.Size = new System.Drawing.Size(903, 416);
            this.angespartesKapitalKapitalWerte1.TabIndex = 0;
            // 
            // utabAnsparphase
            // 
            this.utabAnsparphase.Controls.Add(this.btnBeitraegeAnsparphaseDrucken);
            this.utabAnsparphase.Controls.Add(this.beitraegeAnsparphase1);
            this.utabAnsparphase.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAnsparphase.Name = "utabAnsparphase";
            this.utabAnsparphase.Size = new System.Drawing.Size(914, 422);
            // 
            // btnBeitraegeAnsparphaseDrucken
            // 
            this.btnBeitraegeAnsparphaseDrucken.BackColor = System.Drawing.Color.White;
            this.btnBeitraegeAnsparphaseDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnBeitraegeAnsparphaseDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnBeitraegeAnsparphaseDrucken.Location = new System.Drawing.Point(804, 391);
            this.btnBeitraegeAnsparphaseDrucken.Name = "btnBeitraegeAnsparphaseDrucken";
            this.btnBeitraegeAnsparphaseDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnBeitraegeAnsparphaseDrucken.TabIndex = 38;
            this.btnBeitraegeAnsparphaseDrucken.TabStop = false;
            this.btnBeitraegeAnsparphaseDrucken.Tag = "printButtonBig";
            this.btnBeitraegeAnsparphaseDrucken.Text = "Drucken";
            this.btnBeitraegeAnsparphaseDrucken.Click += new System.EventHandler(this.btnBeitraegeAnsparphaseDrucken_Click);
            // 
            // beitraegeAnsparphase1
            // 
            this.beitraegeAnsparphase1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.beitraegeAnsparphase1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.beitraegeAnsparphase1.Location = new System.Drawing.Point(3, 3);
            this.beitraegeAnsparphase1.Name = "beitraegeAnsparphase1";
            this.beitraegeAnsparphase1.Size = new System.Drawing.Size(904, 367);
            this.beitraegeAnsparphase1.TabIndex = 0;
            // 
            // utabSteuernAnsparphase
            // 
            this.utabSteuernAnsparphase.Controls.Add(this.btnSteuerenAnsparphaseDrucken);
            this.utabSteuernAnsparphase.Controls.Add(this.steuernAnsparphase1);
            this.utabSteuernAnsparphase.Location = new System.Drawing.Point(-10000, -10000);
            this.utabSteuernAnsparphase.Name = "utabSteuernAnsparphase";
            this.utabSteuernAnsparphase.Size = new System.Drawing.Size(914, 422);
            // 
            // btnSteuerenAnsparphaseDrucken
            // 
            this.btnSteuerenAnsparphaseDrucken.BackColor = System.Drawing.Color.White;
            this.btnSteuerenAnsparphaseDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnSteuerenAnsparphaseDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnSteuerenAnsparphaseDrucken.Location = new System.Drawing.Point(804, 391);
            this.btnSteuerenAnsparphaseDrucken.Name = "btnSteuerenAnsparphaseDrucken";
            this.btnSteuerenAnsparphaseDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnSteuerenAnsparphaseDrucken.TabIndex = 41;
            this.btnSteuerenAnsparphaseDrucken.TabStop = false;
            this.btnSteuerenAnsparphaseDrucken.Tag = "printButtonBig";
            this.btnSteuerenAnsparphaseDrucken.Text = "Drucken";
            this.btnSteuerenAnsparphaseDrucken.Click += new System.EventHandler(this.btnBeitraegeAnsparphaseDrucken_Click);
            // 
            // steuernAnsparphase1
            // 
            this.steuernAnsparphase1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.steuernAnsparphase1.Location = new System.Drawing.Point(3, 3);
            this.steuernAnsparphase1.Name = "steuernAnsparphase1";
            this.steuernAnsparphase1.Size = new System.Drawing.Size(903, 385);
            this.steuernAnsparphase1.TabIndex = 0;
            this.steuernAnsparphase1.VersorgungswegFondswechsel = null;
            this.steuernAnsparphase1.VersorgungswegKapital = null;
            // 
            // utabRentenLeistungsphase
            // 
            this.utabRentenLeistungsphase.Controls.Add(this.btnDetailInfoKVPV);
            this.utabRentenLeistungsphase.Controls.Add(this.btnRentenLeistungsphaseDrucken);
            this.utabRentenLeistungsphase.Controls.Add(this.rentenLeistungsphase1);
            this.utabRentenLeistungsphase.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRentenLeistungsphase.Name = "utabRentenLeistungsphase";
            this.utabRentenLeistungsphase.Size = new System.Drawing.Size(914, 422);
            // 
            // btnDetailInfoKVPV
            // 
            this.btnDetailInfoKVPV.BackColor = System.Drawing.Color.Orange;
            this.btnDetailInfoKVPV.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoKVPV.Location = new System.Drawing.Point(588, 391);
            this.btnDetailInfoKVPV.Name = "btnDetailInfoKVPV";
            this.btnDetailInfoKVPV.Size = new System.Drawing.Size(210, 25);
            this.btnDetailInfoKVPV.TabIndex = 283;
            this.btnDetailInfoKVPV.TabStop = false;
            this.btnDetailInfoKVPV.Tag = "detailInfoButtonBig";
            this.btnDetailInfoKVPV.Text = "Informationen zu KV/PV ";
            this.btnDetailInfoKVPV.Click += new System.EventHandler(this.btnDetailInfoKVPV_Click);
            // 
            // btnRentenLeistungsphaseDrucken
            // 
            this.btnRentenLeistungsphaseDrucken.BackColor = System.Drawing.Color.White;
            this.btnRentenLeistungsphaseDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnRentenLeistungsphaseDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnRentenLeistungsphaseDrucken.Location = new System.Drawing.Point(804, 391);
            this.btnRentenLeistungsphaseDrucken.Name = "btnRentenLeistungsphaseDrucken";
            this.btnRentenLeistungsphaseDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnRentenLeistungsphaseDrucken.TabIndex = 39;
            this.btnRentenLeistungsphaseDrucken.TabStop = false;
            this.btnRentenLeistungsphaseDrucken.Tag = "printButtonBig";
            this.btnRentenLeistungsphaseDrucken.Text = "Drucken";
            this.btnRentenLeistungsphaseDrucken.Click += new System.EventHandler(this.btnRentenLeistungsphaseDrucken_Click);
            // 
            // rentenLeistungsphase1
            // 
            this.rentenLeistungsphase1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.rentenLeistungsphase1.Location = new System.Drawing.Point(3, 3);
            this.rentenLeistungsphase1.Name = "rentenLeistungsphase1";
            this.rentenLeistungsphase1.Size = new System.Drawing.Size(910, 385);
            this.rentenLeistungsphase1.TabIndex = 0;
            // 
            // utabNettorendite
            // 
            this.utabNettorendite.Controls.Add(this.btnNettorenditeDrucken);
            this.utabNettorendite.Controls.Add(this.nettoRendite1);
            this.utabNettorendite.Location = new System.Drawing.Point(-10000, -10000);
            this.utabNettorendite.Name = "utabNettorendite";
            this.utabNettorendite.Size = new System.Drawing.Size(914, 422);
            // 
            // btnNettorenditeDrucken
            // 
            this.btnNettorenditeDrucken.BackColor = System.Drawing.Color.White;
            this.btnNettorenditeDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnNettorenditeDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnNettorenditeDrucken.Location = new System.Drawing.Point(804, 391);
            this.btnNettorenditeDrucken.Name = "btnNettorenditeDrucken";
            this.btnNettorenditeDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnNettorenditeDrucken.TabIndex = 40;
            this.btnNettorenditeDrucken.TabStop = false;
            this.btnNettorenditeDrucken.Tag = "printButtonBig";
            this.btnNettorenditeDrucken.Text = "Drucken";
            this.btnNettorenditeDrucken.Click += new System.EventHandler(this.btnNettorenditeDrucken_Click);
            // 
            // nettoRendite1
            // 
            this.nettoRendite1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.nettoRendite1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.nettoRendite1.Location = new System.Drawing.Point(4, 3);
            this.nettoRendite1.Name = "nettoRendite1";
            this.nettoRendite1.Size = new System.Drawing.Size(907, 388);
            this.nettoRendite1.TabIndex = 0;
            // 
            // utabWirkungsgrad
            // 
            this.utabWirkungsgrad.Controls.Add(this.btnWirkungsgradDrucken);
            this.utabWirkungsgrad.Controls.Add(this.wirkungsgrad1);
            this.utabWirkungsgrad.Location = new System.Drawing.Point(2, 24);
            this.utabWirkungsgrad.Name = "utabWirkungsgrad";
            this.utabWirkungsgrad.Size = new System.Drawing.Size(914, 422);
            // 
            // btnWirkungsgradDrucken
            // 
            this.btnWirkungsgradDrucken.BackColor = System.Drawing.Color.White;
            this.btnWirkungsgradDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnWirkungsgradDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnWirkungsgradDrucken.Location = new System.Drawing.Point(804, 391);
            this.btnWirkungsgradDrucken.Name = "btnWirkungsgradDrucken";
            this.btnWirkungsgradDrucken.Size = new System.Drawing.Size(101, 25);
            this.btnWirkungsgradDrucken.TabIndex = 41;
            this.btnWirkungsgradDrucken.TabStop = false;
            this.btnWirkungsgradDrucken.Tag = "printButtonBig";
            this.btnWirkungsgradDrucken.Text = "Drucken";
            this.btnWirkungsgradDrucken.Click += new System.EventHandler(this.btnWirkungsgradDrucken_Click);
            // 
            // wirkungsgrad1
            // 
            this.wirkungsgrad1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.wirkungsgrad1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.wirkungsgrad1.Location = new System.Drawing.Point(3, 3);
            this.wirkungsgrad1.Name = "wirkungsgrad1";
            this.wirkungsgrad1.Size = new System.Drawing.Size(904, 382);
            this.wirkungsgrad1.TabIndex = 0;
            // 
            // pnlTop
            // 
            // 
            // pnlTop.ClientArea
            // 
            this.pnlTop.ClientArea.Controls.Add(this.pnlProduktauswahl);
            this.pnlTop.ClientArea.Controls.Add(this.cbProduktauswahl);
            this.pnlTop.ClientArea.Controls.Add(this.label1);
            this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTop.Location = new System.Drawing.Point(0, 0);
            this.pnlTop.Name = "pnlTop";
            this.pnlTop.Padding = new System.Windows.Forms.Padding(5);
            this.pnlTop.Size = new System.Drawing.Size(918, 32);
            this.pnlTop.TabIndex = 1;
            // 
            // pnlProduktauswahl
            // 
            // 
            // pnlProduktauswahl.ClientArea
            // 
            this.pnlProduktauswahl.ClientArea.Controls.Add(this.rdbKapitalprodukte);
            this.pnlProduktauswahl.ClientArea.Controls.Add(this.rdbRentenprodukte);
            this.pnlProduktauswahl.Location = new System.Drawing.Point(130, 3);
            this.pnlProduktauswahl.Name = "pnlProduktauswahl";
            this.pnlProduktauswahl.Size = new System.Drawing.Size(294, 23);
            this.pnlProduktauswahl.TabIndex = 2;
            this.pnlProduktauswahl.VisibleChanged += new System.EventHandler(this.pnlProduktauswahl_VisibleChanged);
            // 
            // rdbKapitalprodukte
            // 
            this.rdbKapitalprodukte.Location = new System.Drawing.Point(155, 0);
            this.rdbKapitalprodukte.Name = "rdbKapitalprodukte";
            this.rdbKapitalprodukte.Size = new System.Drawing.Size(118, 23);
            this.rdbKapitalprodukte.TabIndex = 1;
            this.rdbKapitalprodukte.TabStop = true;
            this.rdbKapitalprodukte.Text = "Kapitalprodukte";
            this.rdbKapitalprodukte.CheckedChanged += new System.EventHandler(this.rdbKapitalprodukte_CheckedChanged);
            // 
            // rdbRentenprodukte
            // 
            this.rdbRentenprodukte.Location = new System.Drawing.Point(3, 0);
            this.rdbRentenprodukte.Name = "rdbRentenprodukte";
            this.rdbRentenprodukte.Size = new System.Drawing.Size(146, 23);
            this.rdbRentenprodukte.TabIndex = 0;
            this.rdbRentenprodukte.TabStop = true;
            this.rdbRentenprodukte.Text = "Rentenprodukte";
            this.rdbRentenprodukte.CheckedChanged += new System.EventHandler(this.rdbRentenprodukte_CheckedChanged);
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbProduktauswahl.Location = new System.Drawing.Point(465, 3);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(232, 21);
            this.cbProduktauswahl.TabIndex = 1;
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 3);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(124, 23);
            this.label1.TabIndex = 0;
            this.label1.Text = "Betrachtetes Produkt:";
            // 
            // uTabCrtlAnalyse
            // 
            this.uTabCrtlAnalyse.Controls.Add(this.ultraTabSharedControlsPage1);
            this.uTabCrtlAnalyse.Controls.Add(this.utabAngespartesKapital);
            this.uTabCrtlAnalyse.Controls.Add(this.utabAngespartesKapitalKapitalWerte);
            this.uTabCrtlAnalyse.Controls.Add(this.utabAnsparphase);
            this.uTabCrtlAnalyse.Controls.Add(this.utabSteuernAnsparphase);
            this.uTabCrtlAnalyse.Controls.Add(this.utabRentenLeistungsphase);
            this.uTabCrtlAnalyse.Controls.Add(this.utabNettorendite);
            this.uTabCrtlAnalyse.Controls.Add(this.utabWirkungsgrad);
            this.uTabCrtlAnalyse.Dock = System.Windows.Forms.DockStyle.Fill;
            this.uTabCrtlAnalyse.Location = new System.Drawing.Point(0, 32);
            this.uTabCrtlAnalyse.Name = "uTabCrtlAnalyse";
            this.uTabCrtlAnalyse.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.uTabCrtlAnalyse.Size = new System.Drawing.Size(918, 448);
            this.uTabCrtlAnalyse.TabIndex = 3;
            ultraTab1.Key = "utabAngespartesKapital";
            ultraTab1.TabPage = this.utabAngespartesKapital;
            ultraTab1.Text = "Angespartes Kapital";
            ultraTab2.Key = "utabAngespartesKapitalKapitalWerte";
            ultraTab2.TabPage = this.utabAngespartesKapitalKapitalWerte;
            ultraTab2.Text = "Angespartes Kapital";
            ultraTab3.Key = "utabAnsparphase";
            ultraTab3.TabPage = this.utabAnsparphase;
            ultraTab3.Text = "Beiträge Ansparphase";
            ultraTab4.Key = "utabSteuernAnsparphase";
            ultraTab4.TabPage = this.utabSteuernAnsparphase;
            ultraTab4.Text = "Steuern Ansparphase";
            ultraTab5.Key = "utabRentenLeistungsphase";
            ultraTab5.TabPage = this.utabRentenLeistungsphase;
            ultraTab5.Text = "Renten Leistungsphase";
            ultraTab6.Key = "utabNettorendite";
            ultraTab6.TabPage = this.utabNettorendite;
            ultraTab6.Text = "Rendite nach Steuer";
            ultraTab7.Key = "utabWirkungsgrad";
            ultraTab7.TabPage = this.utabWirkungsgrad;
            ultraTab7.Text = "Wirkungsgrad";
            this.uTabCrtlAnalyse.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab6,
            ultraTab7});
            this.uTabCrtlAnalyse.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.uTabCrtlAnalyse_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(914, 422);
            // 
            // DetailAnalysen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.uTabCrtlAnalyse);
            this.Controls.Add(this.pnlTop);
            this.Name = "DetailAnalysen";
            this.Size = new System.Drawing.Size(918, 480);
            this.Load += new System.EventHandler(this.DetailAnalysen_Load);
            this.utabAngespartesKapital.ResumeLayout(false);
            this.utabAngespartesKapitalKapitalWerte.ResumeLayout(false);
            this.utabAnsparphase.ResumeLayout(false);
            this.utabSteuernAnsparphase.ResumeLayout(false);
            this.utabRentenLeistungsphase.ResumeLayout(false);
            this.utabNettorendite.ResumeLayout(false);
            this.utabWirkungsgrad.ResumeLayout(false);
            this.pnlTop.ResumeLayout(false);
            this.pnlProduktauswahl.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.uTabCrtlAnalyse)).EndInit();
            this.uTabCrtlAnalyse.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel pnlTop;
        private Infragistics.Win.Misc.UltraLabel label1;
        private AngespartesKapital angespartesKapital1;
        private BeitraegeAnsparphase beitraegeAnsparphase1;
        private RentenLeistungsphase rentenLeistungsphase1;
        private NettoRendite nettoRendite1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        private Infragistics.Win.Misc.UltraPanel pnlProduktauswahl;
        private System.Windows.Forms.RadioButton rdbKapitalprodukte;
        private System.Windows.Forms.RadioButton rdbRentenprodukte;
        private AngespartesKapitalKapitalWerte angespartesKapitalKapitalWerte1;
        private SteuernAnsparphase steuernAnsparphase1;
        private Wirkungsgrad wirkungsgrad1;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl uTabCrtlAnalyse;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAngespartesKapital;
        public Common_UI.ButtonControls.PrintButton btnAngespartesKapitalDrucken;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAngespartesKapitalKapitalWerte;
        public Common_UI.ButtonControls.PrintButton btnAngespartesKaptialKapitalwerteDrucken;
        public Common_UI.ButtonControls.PrintButton btnAngespartesKaptialPrivateRenteDruckenTeil1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAnsparphase;
        public Common_UI.ButtonControls.PrintButton btnBeitraegeAnsparphaseDrucken;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabSteuernAnsparphase;
        public Common_UI.ButtonControls.PrintButton btnSteuerenAnsparphaseDrucken;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabRentenLeistungsphase;
        public Common_UI.ButtonControls.PrintButton btnRentenLeistungsphaseDrucken;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabNettorendite;
        public Common_UI.ButtonControls.PrintButton btnNettorenditeDrucken;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabWirkungsgrad;
        public Common_UI.ButtonControls.PrintButton btnWirkungsgradDrucken;
        public Common_UI.ButtonControls.InfoButton btnDetailInfoKVPV;
    }
}
