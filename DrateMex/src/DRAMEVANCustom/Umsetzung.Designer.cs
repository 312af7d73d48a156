namespace DrateMex.DRAMEVANCustom
{
    partial class Umsetzung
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.belmeRel1 = new DrateMex.CustomControls.BelmeRel();
            this.uTabDetails = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.belmeRelDetail1 = new DrateMex.CustomControls.BelmeRelDetail();
            this.utabGrafik = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chartProdukteRentenleistungen = new Steema.TeeChart.TChart();
            this.utabTabelle = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.button1 = new Common_UI.ButtonControls.PrintButton();
            this.tabelleVersorgungslueckeNachUmsetzung1 = new Common_UI.CustomControls.Versorgungsluecke.TabelleVersorgungslueckeNachUmsetzung();
            this.bindingProdukteRentenleistung = new System.Windows.Forms.BindingSource(this.components);
            this.grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.uTabCtrlProdukte = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent = new Common_UI.Components.Input.PercentageInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.uTabDetails.SuspendLayout();
            this.utabGrafik.SuspendLayout();
            this.utabTabelle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).BeginInit();
            this.grpProduktauswahl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uTabCtrlProdukte)).BeginInit();
            this.uTabCtrlProdukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.belmeRel1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(773, 99);
            // 
            // belmeRel1
            // 
            this.belmeRel1.BackColor = System.Drawing.Color.White;
            this.belmeRel1.Location = new System.Drawing.Point(2, 4);
            this.belmeRel1.Name = "belmeRel1";
            this.belmeRel1.Size = new System.Drawing.Size(768, 92);
            this.belmeRel1.Style = null;
            this.belmeRel1.TabIndex = 0;
            this.belmeRel1.Tag = "ignore";
            // 
            // uTabDetails
            // 
            this.uTabDetails.Controls.Add(this.belmeRelDetail1);
            this.uTabDetails.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabDetails.Name = "uTabDetails";
            this.uTabDetails.Size = new System.Drawing.Size(773, 99);
            // 
            // belmeRelDetail1
            // 
            this.belmeRelDetail1.BackColor = System.Drawing.Color.White;
            this.belmeRelDetail1.Location = new System.Drawing.Point(2, 4);
            this.belmeRelDetail1.Name = "belmeRelDetail1";
            this.belmeRelDetail1.Size = new System.Drawing.Size(768, 92);
            this.belmeRelDetail1.Style = null;
            this.belmeRelDetail1.TabIndex = 0;
            this.belmeRelDetail1.Tag = "ignore";
            // 
            // utabGrafik
            // 
            this.utabGrafik.Controls.Add(this.chartProdukteRentenleistungen);
            this.utabGrafik.Location = new System.Drawing.Point(2, 24);
            this.utabGrafik.Name = "utabGrafik";
            this.utabGrafik.Size = new System.Drawing.Size(790, 312);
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
            this.chartProdukteRentenleistungen.Size = new System.Drawing.Size(788, 308);
            this.chartProdukteRentenleistungen.TabIndex = 0;
            this.chartProdukteRentenleistungen.Walls.Back.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Bottom.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Left.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Right.AutoHide = false;
            // 
            // utabTabelle
            // 
            this.utabTabelle.Controls.Add(this.label3);
            this.utabTabelle.Controls.Add(this.button1);
            this.utabTabelle.Controls.Add(this.tabelleVersorgungslueckeNachUmsetzung1);
            this.utabTabelle.Location = new System.Drawing.Point(-10000, -10000);
            this.utabTabelle.Name = "utabTabelle";
            this.utabTabelle.Size = new System.Drawing.Size(790, 312);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(5, 4);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(210, 22);
            this.label3.TabIndex = 43;
            this.label3.Text = "Anzeige der Werte: pro Monat";
            // 
            // button1
            // 
            this.button1.BackColor = System.Drawing.Color.White;
            this.button1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.button1.ForeColor = System.Drawing.Color.Violet;
            this.button1.Location = new System.Drawing.Point(569, 2);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(95, 25);
            this.button1.TabIndex = 39;
            this.button1.TabStop = false;
            this.button1.Tag = "printButtonBig";
            this.button1.Text = "Drucken";
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // tabelleVersorgungslueckeNachUmsetzung1
            // 
            this.tabelleVersorgungslueckeNachUmsetzung1.Location = new System.Drawing.Point(0, 31);
            this.tabelleVersorgungslueckeNachUmsetzung1.Name = "tabelleVersorgungslueckeNachUmsetzung1";
            this.tabelleVersorgungslueckeNachUmsetzung1.Size = new System.Drawing.Size(664, 277);
            this.tabelleVersorgungslueckeNachUmsetzung1.Style = null;
            this.tabelleVersorgungslueckeNachUmsetzung1.TabIndex = 0;
            // 
            // bindingProdukteRentenleistung
            // 
            this.bindingProdukteRentenleistung.DataSource = typeof(Common_Core.Model.SzenarioDaten.VersorgungswegRente);
            // 
            // grpProduktauswahl
            // 
            this.grpProduktauswahl.Controls.Add(this.uTabCtrlProdukte);
            this.grpProduktauswahl.Controls.Add(this.label1);
            this.grpProduktauswahl.Controls.Add(this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent);
            this.grpProduktauswahl.Controls.Add(this.label2);
            this.grpProduktauswahl.Controls.Add(this.btnBeitragsErfassung);
            this.grpProduktauswahl.Location = new System.Drawing.Point(19, 14);
            this.grpProduktauswahl.Name = "grpProduktauswahl";
            this.grpProduktauswahl.Size = new System.Drawing.Size(794, 210);
            this.grpProduktauswahl.TabIndex = 0;
            this.grpProduktauswahl.TabStop = false;
            this.grpProduktauswahl.Text = "Umgesetzte Produkte zur Bedarfsdeckung";
            // 
            // uTabCtrlProdukte
            // 
            this.uTabCtrlProdukte.Controls.Add(this.ultraTabSharedControlsPage2);
            this.uTabCtrlProdukte.Controls.Add(this.ultraTabPageControl1);
            this.uTabCtrlProdukte.Controls.Add(this.uTabDetails);
            this.uTabCtrlProdukte.Location = new System.Drawing.Point(10, 18);
            this.uTabCtrlProdukte.Name = "uTabCtrlProdukte";
            this.uTabCtrlProdukte.SharedControlsPage = this.ultraTabSharedControlsPage2;
            this.uTabCtrlProdukte.Size = new System.Drawing.Size(777, 125);
            this.uTabCtrlProdukte.TabIndex = 118;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Überblick";
            ultraTab2.Key = "uTabDetails";
            ultraTab2.TabPage = this.uTabDetails;
            ultraTab2.Text = "Produktanalysen, Volatium, Infos";
            this.uTabCtrlProdukte.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage2
            // 
            this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
            this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(773, 99);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(14, 182);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(547, 22);
            this.label1.TabIndex = 117;
            this.label1.Text = "Hinweis: Über- und Unterversorgungen werden bei der Deckungsquote miteinander verrechnet.";
            // 
            // neOffeneAltersversorgungsLueckeNachUmsetzungProzent
            // 
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Location = new System.Drawing.Point(519, 152);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.MaskInput = "nnn.nn\\%";
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.MaxValue = 100;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.MinValue = int.MinValue;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Name = "neOffeneAltersversorgungsLueckeNachUmsetzungProzent";
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.ReadOnly = true;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Size = new System.Drawing.Size(96, 22);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.TabIndex = 115;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.TabStop = false;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(14, 152);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(494, 22);
            this.label2.TabIndex = 114;
            this.label2.Text = "Deckung der Versorgungslücke in % mit den umgesetzten Produkten:";
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(634, 152);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(153, 25);
            this.btnBeitragsErfassung.TabIndex = 1;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.utabGrafik);
            this.ultraTabControl1.Controls.Add(this.utabTabelle);
            this.ultraTabControl1.Location = new System.Drawing.Point(19, 230);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(794, 338);
            this.ultraTabControl1.TabIndex = 38;
            ultraTab3.Key = "utabGrafik";
            ultraTab3.TabPage = this.utabGrafik;
            ultraTab3.Text = "Bedarfsdeckung pro Monat";
            ultraTab4.Key = "utabTabelle";
            ultraTab4.TabPage = this.utabTabelle;
            ultraTab4.Text = "Tabelle";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab3,
            ultraTab4});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(790, 312);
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
            this.ultraTabPageControl1.ResumeLayout(false);
            this.uTabDetails.ResumeLayout(false);
            this.utabGrafik.ResumeLayout(false);
            this.utabTabelle.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).EndInit();
            this.grpProduktauswahl.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.uTabCtrlProdukte)).EndInit();
            this.uTabCtrlProdukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        protected Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private System.Windows.Forms.BindingSource bindingProdukteRentenleistung;
        protected Common_UI.CustomControls.Versorgungsluecke.TabelleVersorgungslueckeNachUmsetzung tabelleVersorgungslueckeNachUmsetzung1;
        private Steema.TeeChart.TChart chartProdukteRentenleistungen;
        public Common_UI.ButtonControls.PrintButton button1;
        public Infragistics.Win.Misc.UltraGroupBox grpProduktauswahl;
        protected Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabGrafik;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabTabelle;
        private Infragistics.Win.Misc.UltraLabel label1;
        protected Common_UI.Components.Input.PercentageInput neOffeneAltersversorgungsLueckeNachUmsetzungProzent;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl uTabCtrlProdukte;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private DrateMex.CustomControls.BelmeRel belmeRel1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabDetails;
        private DrateMex.CustomControls.BelmeRelDetail belmeRelDetail1;
        private Infragistics.Win.Misc.UltraLabel label3;
    }
}
