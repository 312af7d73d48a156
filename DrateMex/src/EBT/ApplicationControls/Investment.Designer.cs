namespace DrateMex.EBT.ApplicationControls {
    using Infragistics.Win;
    using Infragistics.Win.Layout;
    using Infragistics.Win.Misc;
    using System;
    
    
    public partial class Investment : Common_UI.ApplicationImplementation.Base.UIBasis {
        
        
        private System.ComponentModel.IContainer components;

        protected UltraGroupBox grpInfoKeinProduktAusgewaehlt;      
        private UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private UltraPanel panel1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbInfo;
        private UltraPanel flowLayoutPanel2;
        private UltraPanel pnlFlexible;
        private UltraPanel flpFlexibleKonzepte;
        private DrateMex.CustomControls.INVEST.ctrlProduktauswahl ctrlProduktauswahlFKP;
        private UltraPanel pnlGIR;
        private UltraButton btnStrategieGIR;
        private System.Windows.Forms.RadioButton rdbGIRJa;
        private System.Windows.Forms.RadioButton rdbGIRNein;
        private UltraLabel label1;
        private UltraLabel lblFondauswahl;
        private UltraLabel label2;
        private UltraPanel pnlFest;
        private UltraPanel flpFesteKonzepte;
        private UltraPanel pnlGRP;
        private UltraLabel lblGRPprivat;
        private Common_UI.ButtonControls.InfoButton infoGRPprivate;
        private UltraPanel pnlGNP;
        private Common_UI.ButtonControls.InfoButton infoGNP;
        private UltraLabel lblGNP;
        private UltraLabel label6;
        private UltraLabel label5;
        private DrateMex.CustomControls.INVEST.ctrlProduktauswahl ctrlProduktauswahlGNP;
        private Common_UI.ButtonControls.InfoButton infoStatus;
        private UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbStatusGIR;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private UltraFlowLayoutManager ultraFlowLayoutManager2;
        private UltraFlowLayoutManager ultraFlowLayoutManager3;

        protected override void Dispose(bool disposing) {
            if ((disposing && (this.components != null))) {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pcbInfo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlFlexible = new Infragistics.Win.Misc.UltraPanel();
            this.infoStatus = new Common_UI.ButtonControls.InfoButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.flpFlexibleKonzepte = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlProduktauswahlGNP = new DrateMex.CustomControls.INVEST.ctrlProduktauswahl();
            this.ctrlProduktauswahlFKP = new DrateMex.CustomControls.INVEST.ctrlProduktauswahl();
            this.pnlGIR = new Infragistics.Win.Misc.UltraPanel();
            this.pcbStatusGIR = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.btnStrategieGIR = new Infragistics.Win.Misc.UltraButton();
            this.rdbGIRJa = new System.Windows.Forms.RadioButton();
            this.rdbGIRNein = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFondauswahl = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFest = new Infragistics.Win.Misc.UltraPanel();
            this.flpFesteKonzepte = new Infragistics.Win.Misc.UltraPanel();
            this.pnlGRP = new Infragistics.Win.Misc.UltraPanel();
            this.lblGRPprivat = new Infragistics.Win.Misc.UltraLabel();
            this.infoGRPprivate = new Common_UI.ButtonControls.InfoButton();
            this.pnlGNP = new Infragistics.Win.Misc.UltraPanel();
            this.infoGNP = new Common_UI.ButtonControls.InfoButton();
            this.lblGNP = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).BeginInit();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.pnlFlexible.ClientArea.SuspendLayout();
            this.pnlFlexible.SuspendLayout();
            this.flpFlexibleKonzepte.ClientArea.SuspendLayout();
            this.flpFlexibleKonzepte.SuspendLayout();
            this.pnlGIR.ClientArea.SuspendLayout();
            this.pnlGIR.SuspendLayout();
            this.pnlFest.ClientArea.SuspendLayout();
            this.pnlFest.SuspendLayout();
            this.flpFesteKonzepte.ClientArea.SuspendLayout();
            this.flpFesteKonzepte.SuspendLayout();
            this.pnlGRP.ClientArea.SuspendLayout();
            this.pnlGRP.SuspendLayout();
            this.pnlGNP.ClientArea.SuspendLayout();
            this.pnlGNP.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            this.SuspendLayout();
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 8);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 39;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(324, 14);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Berechnung\' kein Produkt ausgewählt.";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.pcbInfo);
            this.panel1.ClientArea.Controls.Add(this.flowLayoutPanel2);
            this.panel1.ClientArea.Controls.Add(this.label5);
            this.panel1.Location = new System.Drawing.Point(8, 8);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(807, 579);
            this.panel1.TabIndex = 45;
            // 
            // pcbInfo
            // 
            this.pcbInfo.BackColor = System.Drawing.Color.Transparent;
            this.pcbInfo.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbInfo.Location = new System.Drawing.Point(364, 299);
            this.pcbInfo.Name = "pcbInfo";
            this.pcbInfo.Size = new System.Drawing.Size(434, 268);
            this.pcbInfo.TabIndex = 48;
            this.pcbInfo.Tag = "ignore";
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlFlexible);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlFest);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(0, 50);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(802, 427);
            this.flowLayoutPanel2.TabIndex = 47;
            // 
            // pnlFlexible
            // 
            // 
            // pnlFlexible.ClientArea
            // 
            this.pnlFlexible.ClientArea.Controls.Add(this.infoStatus);
            this.pnlFlexible.ClientArea.Controls.Add(this.label3);
            this.pnlFlexible.ClientArea.Controls.Add(this.flpFlexibleKonzepte);
            this.pnlFlexible.ClientArea.Controls.Add(this.lblFondauswahl);
            this.pnlFlexible.ClientArea.Controls.Add(this.label2);
            this.pnlFlexible.Location = new System.Drawing.Point(0, 4);
            this.pnlFlexible.Name = "pnlFlexible";
            this.pnlFlexible.Size = new System.Drawing.Size(795, 323);
            this.pnlFlexible.TabIndex = 3;
            // 
            // infoStatus
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoStatus.Appearance = appearance2;
            this.infoStatus.BackColorInternal = System.Drawing.Color.Red;
            this.infoStatus.ForeColor = System.Drawing.Color.Red;
            this.infoStatus.Location = new System.Drawing.Point(721, 5);
            this.infoStatus.Name = "infoStatus";
            this.infoStatus.Size = new System.Drawing.Size(22, 22);
            this.infoStatus.TabIndex = 9;
            this.infoStatus.TabStop = false;
            this.infoStatus.Tag = "infoButton";
            this.infoStatus.Text = "infoButton1";
            this.infoStatus.Click += new System.EventHandler(this.infoStatus_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(748, 4);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(50, 25);
            this.label3.TabIndex = 8;
            this.label3.Text = "Status";
            // 
            // flpFlexibleKonzepte
            // 
            // 
            // flpFlexibleKonzepte.ClientArea
            // 
            this.flpFlexibleKonzepte.ClientArea.Controls.Add(this.ctrlProduktauswahlGNP);
            this.flpFlexibleKonzepte.ClientArea.Controls.Add(this.ctrlProduktauswahlFKP);
            this.flpFlexibleKonzepte.ClientArea.Controls.Add(this.pnlGIR);
            this.flpFlexibleKonzepte.Location = new System.Drawing.Point(0, 33);
            this.flpFlexibleKonzepte.Name = "flpFlexibleKonzepte";
            this.flpFlexibleKonzepte.Size = new System.Drawing.Size(792, 267);
            this.flpFlexibleKonzepte.TabIndex = 4;
            // 
            // ctrlProduktauswahlGNP
            // 
            this.ctrlProduktauswahlGNP.Location = new System.Drawing.Point(0, 4);
            this.ctrlProduktauswahlGNP.Name = "ctrlProduktauswahlGNP";
            this.ctrlProduktauswahlGNP.Size = new System.Drawing.Size(789, 80);
            this.ctrlProduktauswahlGNP.Style = null;
            this.ctrlProduktauswahlGNP.TabIndex = 6;
            this.ctrlProduktauswahlGNP.Visible = false;
            // 
            // ctrlProduktauswahlFKP
            // 
            this.ctrlProduktauswahlFKP.Location = new System.Drawing.Point(0, 88);
            this.ctrlProduktauswahlFKP.Name = "ctrlProduktauswahlFKP";
            this.ctrlProduktauswahlFKP.Size = new System.Drawing.Size(789, 80);
            this.ctrlProduktauswahlFKP.Style = null;
            this.ctrlProduktauswahlFKP.TabIndex = 0;
            this.ctrlProduktauswahlFKP.Visible = false;
            // 
            // pnlGIR
            // 
            // 
            // pnlGIR.ClientArea
            // 
            this.pnlGIR.ClientArea.Controls.Add(this.pcbStatusGIR);
            this.pnlGIR.ClientArea.Controls.Add(this.btnStrategieGIR);
            this.pnlGIR.ClientArea.Controls.Add(this.rdbGIRJa);
            this.pnlGIR.ClientArea.Controls.Add(this.rdbGIRNein);
            this.pnlGIR.ClientArea.Controls.Add(this.label1);
            this.pnlGIR.Location = new System.Drawing.Point(0, 172);
            this.pnlGIR.Name = "pnlGIR";
            this.pnlGIR.Size = new System.Drawing.Size(789, 25);
            this.pnlGIR.TabIndex = 5;
            this.pnlGIR.Visible = false;
            // 
            // pcbStatusGIR
            // 
            this.pcbStatusGIR.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbStatusGIR.Location = new System.Drawing.Point(746, 0);
            this.pcbStatusGIR.Name = "pcbStatusGIR";
            this.pcbStatusGIR.Size = new System.Drawing.Size(25, 25);
            this.pcbStatusGIR.TabIndex = 47;
            // 
            // btnStrategieGIR
            // 
            appearance3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnStrategieGIR.Appearance = appearance3;
            this.btnStrategieGIR.BackColorInternal = System.Drawing.Color.White;
            this.btnStrategieGIR.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.btnStrategieGIR.ForeColor = System.Drawing.Color.Black;
            this.btnStrategieGIR.Location = new System.Drawing.Point(625, 0);
            this.btnStrategieGIR.Margin = new System.Windows.Forms.Padding(0);
            this.btnStrategieGIR.Name = "btnStrategieGIR";
            this.btnStrategieGIR.Size = new System.Drawing.Size(111, 25);
            this.btnStrategieGIR.TabIndex = 46;
            this.btnStrategieGIR.Tag = "buttonDefault";
            this.btnStrategieGIR.Text = "Strategie";
            this.btnStrategieGIR.Click += new System.EventHandler(this.btnStrategieGIR_Click);
            // 
            // rdbGIRJa
            // 
            this.rdbGIRJa.Location = new System.Drawing.Point(350, 0);
            this.rdbGIRJa.Name = "rdbGIRJa";
            this.rdbGIRJa.Size = new System.Drawing.Size(85, 25);
            this.rdbGIRJa.TabIndex = 44;
            this.rdbGIRJa.TabStop = true;
            this.rdbGIRJa.Text = "Auswahl";
            this.rdbGIRJa.Click += new System.EventHandler(this.rdbGIRJa_CheckedChanged);
            // 
            // rdbGIRNein
            // 
            this.rdbGIRNein.Location = new System.Drawing.Point(232, 0);
            this.rdbGIRNein.Name = "rdbGIRNein";
            this.rdbGIRNein.Size = new System.Drawing.Size(104, 25);
            this.rdbGIRNein.TabIndex = 43;
            this.rdbGIRNein.TabStop = true;
            this.rdbGIRNein.Text = "nein";
            this.rdbGIRNein.CheckedChanged += new System.EventHandler(this.rdbGIRJa_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(213, 22);
            this.label1.TabIndex = 42;
            this.label1.Tag = "";
            this.label1.Text = "GARANTIE INVESTMENT RENTE";
            // 
            // lblFondauswahl
            // 
            this.lblFondauswahl.Location = new System.Drawing.Point(166, 0);
            this.lblFondauswahl.Name = "lblFondauswahl";
            this.lblFondauswahl.Size = new System.Drawing.Size(553, 38);
            this.lblFondauswahl.TabIndex = 3;
            this.lblFondauswahl.Tag = "";
            this.lblFondauswahl.Text = "Wünschen Sie eine genauere Betrachtung? Falls ja, geben Sie bitte an, ob Sie Ihre" +
    " Fonds selbst auswählen möchten oder ein Automatisches Portfolio Management dur" +
    "ch Nordwind Vorsorge bevorzugen?";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(168, 38);
            this.label2.TabIndex = 2;
            this.label2.Tag = "labelUnderline";
            this.label2.Text = "Produkte mit flexiblen Investmentkonzepten";
            // 
            // pnlFest
            // 
            // 
            // pnlFest.ClientArea
            // 
            this.pnlFest.ClientArea.Controls.Add(this.flpFesteKonzepte);
            this.pnlFest.ClientArea.Controls.Add(this.label6);
            this.pnlFest.Location = new System.Drawing.Point(0, 331);
            this.pnlFest.Name = "pnlFest";
            this.pnlFest.Size = new System.Drawing.Size(776, 101);
            this.pnlFest.TabIndex = 6;
            // 
            // flpFesteKonzepte
            // 
            // 
            // flpFesteKonzepte.ClientArea
            // 
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRP);
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGNP);
            this.flpFesteKonzepte.Location = new System.Drawing.Point(0, 33);
            this.flpFesteKonzepte.Name = "flpFesteKonzepte";
            this.flpFesteKonzepte.Size = new System.Drawing.Size(776, 64);
            this.flpFesteKonzepte.TabIndex = 5;
            // 
            // pnlGRP
            // 
            // 
            // pnlGRP.ClientArea
            // 
            this.pnlGRP.ClientArea.Controls.Add(this.lblGRPprivat);
            this.pnlGRP.ClientArea.Controls.Add(this.infoGRPprivate);
            this.pnlGRP.Location = new System.Drawing.Point(0, 4);
            this.pnlGRP.Name = "pnlGRP";
            this.pnlGRP.Size = new System.Drawing.Size(773, 25);
            this.pnlGRP.TabIndex = 4;
            // 
            // lblGRPprivat
            // 
            this.lblGRPprivat.Location = new System.Drawing.Point(0, 0);
            this.lblGRPprivat.Name = "lblGRPprivat";
            this.lblGRPprivat.Size = new System.Drawing.Size(201, 22);
            this.lblGRPprivat.TabIndex = 41;
            this.lblGRPprivat.Tag = "";
            this.lblGRPprivat.Text = "Garantierter Rentenplan privat";
            // 
            // infoGRPprivate
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoGRPprivate.Appearance = appearance5;
            this.infoGRPprivate.BackColorInternal = System.Drawing.Color.Red;
            this.infoGRPprivate.ForeColor = System.Drawing.Color.Red;
            this.infoGRPprivate.Location = new System.Drawing.Point(208, 0);
            this.infoGRPprivate.Name = "infoGRPprivate";
            this.infoGRPprivate.Size = new System.Drawing.Size(78, 25);
            this.infoGRPprivate.TabIndex = 40;
            this.infoGRPprivate.TabStop = false;
            this.infoGRPprivate.Tag = "infoButtonBig";
            this.infoGRPprivate.Text = "Info";
            this.infoGRPprivate.Click += new System.EventHandler(this.infoUWPGRP_Click);
            // 
            // pnlGNP
            // 
            // 
            // pnlGNP.ClientArea
            // 
            this.pnlGNP.ClientArea.Controls.Add(this.infoGNP);
            this.pnlGNP.ClientArea.Controls.Add(this.lblGNP);
            this.pnlGNP.Location = new System.Drawing.Point(0, 33);
            this.pnlGNP.Name = "pnlGNP";
            this.pnlGNP.Size = new System.Drawing.Size(773, 25);
            this.pnlGNP.TabIndex = 5;
            // 
            // infoGNP
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoGNP.Appearance = appearance1;
            this.infoGNP.BackColorInternal = System.Drawing.Color.Red;
            this.infoGNP.ForeColor = System.Drawing.Color.Red;
            this.infoGNP.Location = new System.Drawing.Point(208, 0);
            this.infoGNP.Name = "infoGNP";
            this.infoGNP.Size = new System.Drawing.Size(78, 25);
            this.infoGNP.TabIndex = 47;
            this.infoGNP.TabStop = false;
            this.infoGNP.Tag = "infoButtonBig";
            this.infoGNP.Text = "Info";
            this.infoGNP.Click += new System.EventHandler(this.infoUWPGNP_Click);
            // 
            // lblGNP
            // 
            this.lblGNP.Location = new System.Drawing.Point(0, 0);
            this.lblGNP.Name = "lblGNP";
            this.lblGNP.Size = new System.Drawing.Size(201, 22);
            this.lblGNP.TabIndex = 46;
            this.lblGNP.Tag = "";
            this.lblGNP.Text = "GENERATION private plus";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(168, 38);
            this.label6.TabIndex = 2;
            this.label6.Tag = "labelUnderline";
            this.label6.Text = "Produkte mit festen Investmentkonzepten";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(796, 43);
            this.label5.TabIndex = 45;
            this.label5.Text = "Hier finden Sie Erklärungen der Investmentkonzepte, die den ausgewählten Produkte" +
    "n zugrunde liegen. Bei Produkten mit Einzelfondsauswahl erhalten Sie Unterstüt" +
    "zung für Ihre Investmentauswahl.";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flpFlexibleKonzepte.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.flpFesteKonzepte.ClientArea;
            this.ultraFlowLayoutManager3.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.HorizontalGap = 0;
            this.ultraFlowLayoutManager3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager3.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.VerticalGap = 4;
            this.ultraFlowLayoutManager3.WrapItems = false;
            // 
            // Investment
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Name = "Investment";
            this.Size = new System.Drawing.Size(818, 615);
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).EndInit();
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.pnlFlexible.ClientArea.ResumeLayout(false);
            this.pnlFlexible.ResumeLayout(false);
            this.flpFlexibleKonzepte.ClientArea.ResumeLayout(false);
            this.flpFlexibleKonzepte.ResumeLayout(false);
            this.pnlGIR.ClientArea.ResumeLayout(false);
            this.pnlGIR.ResumeLayout(false);
            this.pnlFest.ClientArea.ResumeLayout(false);
            this.pnlFest.ResumeLayout(false);
            this.flpFesteKonzepte.ClientArea.ResumeLayout(false);
            this.flpFesteKonzepte.ResumeLayout(false);
            this.pnlGRP.ClientArea.ResumeLayout(false);
            this.pnlGRP.ResumeLayout(false);
            this.pnlGNP.ClientArea.ResumeLayout(false);
            this.pnlGNP.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
