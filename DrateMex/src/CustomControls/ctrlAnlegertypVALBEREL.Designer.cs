namespace DrateMex.CustomControls
{
    partial class ctrlAnlegertypVALBEREL
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance100 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance103 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance115 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance134 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance135 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance104 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.lblLegendeGEEIGNET2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblLegendeBEDINGTGEEIGNET2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblLegendeUNGEEIGNET2 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfoGNR3 = new Common_UI.ButtonControls.InfoButton();
            this.btnInfoGNR2 = new Common_UI.ButtonControls.InfoButton();
            this.btnInfoGNR1 = new Common_UI.ButtonControls.InfoButton();
            this.lblGNRAnteilProduktlinie4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblGNRAnteilProduktlinie3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblGNRAnteilProduktlinie2 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoFKP = new Common_UI.ButtonControls.InfoButton();
            this.lblFKP = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoXRP3 = new Common_UI.ButtonControls.InfoButton();
            this.lblXRPProduktlinie2 = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoXRP2 = new Common_UI.ButtonControls.InfoButton();
            this.btnInfoXRP1 = new Common_UI.ButtonControls.InfoButton();
            this.lblXRPProduktlinie4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblXRPProduktlinie3 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfoGNB = new Common_UI.ButtonControls.InfoButton();
            this.lblGNBbusiness = new Infragistics.Win.Misc.UltraLabel();
            this.grpRisikofragen = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rbRenditechance = new System.Windows.Forms.RadioButton();
            this.rbAusgewogen = new System.Windows.Forms.RadioButton();
            this.rbGarantie = new System.Windows.Forms.RadioButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFrage3 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbKombination = new System.Windows.Forms.RadioButton();
            this.rdbSelbstGewaehlteAnlage = new System.Windows.Forms.RadioButton();
            this.rdbKapitalVALBEREL = new System.Windows.Forms.RadioButton();
            this.lblFrage3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnReset = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox4)).BeginInit();
            this.groupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).BeginInit();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpRisikofragen)).BeginInit();
            this.grpRisikofragen.SuspendLayout();
            this.ultraPanel1.ClientArea.SuspendLayout();
            this.ultraPanel1.SuspendLayout();
            this.pnlFrage3.ClientArea.SuspendLayout();
            this.pnlFrage3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.lblLegendeGEEIGNET2);
            this.ultraTabPageControl2.Controls.Add(this.lblLegendeBEDINGTGEEIGNET2);
            this.ultraTabPageControl2.Controls.Add(this.lblLegendeUNGEEIGNET2);
            this.ultraTabPageControl2.Controls.Add(this.groupBox2);
            this.ultraTabPageControl2.Controls.Add(this.groupBox4);
            this.ultraTabPageControl2.Controls.Add(this.groupBox3);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(792, 219);
            // 
            // lblLegendeGEEIGNET2
            // 
            appearance22.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance22.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance22.TextHAlignAsString = "Left";
            appearance22.TextVAlignAsString = "Middle";
            this.lblLegendeGEEIGNET2.Appearance = appearance22;
            this.lblLegendeGEEIGNET2.Location = new System.Drawing.Point(20, 167);
            this.lblLegendeGEEIGNET2.Name = "lblLegendeGEEIGNET2";
            this.lblLegendeGEEIGNET2.Size = new System.Drawing.Size(369, 22);
            this.lblLegendeGEEIGNET2.TabIndex = 85;
            this.lblLegendeGEEIGNET2.Text = "          empfehlenswert";
            // 
            // lblLegendeBEDINGTGEEIGNET2
            // 
            appearance32.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance32.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance32.TextHAlignAsString = "Left";
            appearance32.TextVAlignAsString = "Middle";
            this.lblLegendeBEDINGTGEEIGNET2.Appearance = appearance32;
            this.lblLegendeBEDINGTGEEIGNET2.Location = new System.Drawing.Point(20, 141);
            this.lblLegendeBEDINGTGEEIGNET2.Name = "lblLegendeBEDINGTGEEIGNET2";
            this.lblLegendeBEDINGTGEEIGNET2.Size = new System.Drawing.Size(369, 22);
            this.lblLegendeBEDINGTGEEIGNET2.TabIndex = 84;
            this.lblLegendeBEDINGTGEEIGNET2.Text = "          eingeschränkt empfehlenswert";
            // 
            // lblLegendeUNGEEIGNET2
            // 
            appearance36.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance36.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance36.TextHAlignAsString = "Left";
            appearance36.TextVAlignAsString = "Middle";
            this.lblLegendeUNGEEIGNET2.Appearance = appearance36;
            this.lblLegendeUNGEEIGNET2.Location = new System.Drawing.Point(20, 115);
            this.lblLegendeUNGEEIGNET2.Name = "lblLegendeUNGEEIGNET2";
            this.lblLegendeUNGEEIGNET2.Size = new System.Drawing.Size(369, 22);
            this.lblLegendeUNGEEIGNET2.TabIndex = 83;
            this.lblLegendeUNGEEIGNET2.Text = "          nicht empfehlenswert";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btnInfoGNR3);
            this.groupBox2.Controls.Add(this.btnInfoGNR2);
            this.groupBox2.Controls.Add(this.btnInfoGNR1);
            this.groupBox2.Controls.Add(this.lblGNRAnteilProduktlinie4);
            this.groupBox2.Controls.Add(this.lblGNRAnteilProduktlinie3);
            this.groupBox2.Controls.Add(this.lblGNRAnteilProduktlinie2);
            this.groupBox2.Location = new System.Drawing.Point(16, 3);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(373, 99);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.Text = "1. Schicht";
            // 
            // btnInfoGNR3
            // 
            appearance37.BackColor = System.Drawing.Color.Red;
            appearance37.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNR3.Appearance = appearance37;
            this.btnInfoGNR3.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoGNR3.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNR3.Location = new System.Drawing.Point(263, 68);
            this.btnInfoGNR3.Name = "btnInfoGNR3";
            this.btnInfoGNR3.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGNR3.TabIndex = 22;
            this.btnInfoGNR3.TabStop = false;
            this.btnInfoGNR3.Tag = "infoButton";
            this.btnInfoGNR3.Click += new System.EventHandler(this.btnInfoGNR1_Click);
            // 
            // btnInfoGNR2
            // 
            appearance39.BackColor = System.Drawing.Color.Red;
            appearance39.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNR2.Appearance = appearance39;
            this.btnInfoGNR2.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoGNR2.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNR2.Location = new System.Drawing.Point(263, 42);
            this.btnInfoGNR2.Name = "btnInfoGNR2";
            this.btnInfoGNR2.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGNR2.TabIndex = 21;
            this.btnInfoGNR2.TabStop = false;
            this.btnInfoGNR2.Tag = "infoButton";
            this.btnInfoGNR2.Click += new System.EventHandler(this.btnInfoGNR1_Click);
            // 
            // btnInfoGNR1
            // 
            appearance51.BackColor = System.Drawing.Color.Red;
            appearance51.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNR1.Appearance = appearance51;
            this.btnInfoGNR1.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoGNR1.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNR1.Location = new System.Drawing.Point(263, 15);
            this.btnInfoGNR1.Name = "btnInfoGNR1";
            this.btnInfoGNR1.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGNR1.TabIndex = 20;
            this.btnInfoGNR1.TabStop = false;
            this.btnInfoGNR1.Tag = "infoButton";
            this.btnInfoGNR1.Click += new System.EventHandler(this.btnInfoGNR1_Click);
            // 
            // lblGNRAnteilProduktlinie4
            // 
            appearance65.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance65.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance65.TextHAlignAsString = "Left";
            appearance65.TextVAlignAsString = "Middle";
            this.lblGNRAnteilProduktlinie4.Appearance = appearance65;
            this.lblGNRAnteilProduktlinie4.Location = new System.Drawing.Point(6, 68);
            this.lblGNRAnteilProduktlinie4.Name = "lblGNRAnteilProduktlinie4";
            this.lblGNRAnteilProduktlinie4.Size = new System.Drawing.Size(354, 22);
            this.lblGNRAnteilProduktlinie4.TabIndex = 3;
            this.lblGNRAnteilProduktlinie4.Text = "GENERATION basic plus ({0:P0} FENTATIA-Fonds)";
            // 
            // lblGNRAnteilProduktlinie3
            // 
            appearance66.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance66.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance66.TextHAlignAsString = "Left";
            appearance66.TextVAlignAsString = "Middle";
            this.lblGNRAnteilProduktlinie3.Appearance = appearance66;
            this.lblGNRAnteilProduktlinie3.Location = new System.Drawing.Point(6, 42);
            this.lblGNRAnteilProduktlinie3.Name = "lblGNRAnteilProduktlinie3";
            this.lblGNRAnteilProduktlinie3.Size = new System.Drawing.Size(354, 22);
            this.lblGNRAnteilProduktlinie3.TabIndex = 2;
            this.lblGNRAnteilProduktlinie3.Text = "GENERATION basic plus ({0:P0} FENTATIA-Fonds)";
            // 
            // lblGNRAnteilProduktlinie2
            // 
            appearance102.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance102.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance102.TextHAlignAsString = "Left";
            appearance102.TextVAlignAsString = "Middle";
            this.lblGNRAnteilProduktlinie2.Appearance = appearance102;
            this.lblGNRAnteilProduktlinie2.Location = new System.Drawing.Point(6, 16);
            this.lblGNRAnteilProduktlinie2.Name = "lblGNRAnteilProduktlinie2";
            this.lblGNRAnteilProduktlinie2.Size = new System.Drawing.Size(354, 22);
            this.lblGNRAnteilProduktlinie2.TabIndex = 1;
            this.lblGNRAnteilProduktlinie2.Text = "GENERATION basic plus ({0:P0} FENTATIA-Fonds)";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.infoFKP);
            this.groupBox4.Controls.Add(this.lblFKP);
            this.groupBox4.Controls.Add(this.btnInfoXRP3);
            this.groupBox4.Controls.Add(this.lblXRPProduktlinie2);
            this.groupBox4.Controls.Add(this.btnInfoXRP2);
            this.groupBox4.Controls.Add(this.btnInfoXRP1);
            this.groupBox4.Controls.Add(this.lblXRPProduktlinie4);
            this.groupBox4.Controls.Add(this.lblXRPProduktlinie3);
            this.groupBox4.Location = new System.Drawing.Point(400, 55);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(373, 134);
            this.groupBox4.TabIndex = 1;
            this.groupBox4.Text = "3. Schicht";
            // 
            // infoFKP
            // 
            appearance100.BackColor = System.Drawing.Color.Red;
            appearance100.ForeColor = System.Drawing.Color.Red;
            this.infoFKP.Appearance = appearance100;
            this.infoFKP.BackColorInternal = System.Drawing.Color.Red;
            this.infoFKP.ForeColor = System.Drawing.Color.Red;
            this.infoFKP.Location = new System.Drawing.Point(268, 96);
            this.infoFKP.Name = "infoFKP";
            this.infoFKP.Size = new System.Drawing.Size(22, 22);
            this.infoFKP.TabIndex = 30;
            this.infoFKP.TabStop = false;
            this.infoFKP.Tag = "infoButton";
            this.infoFKP.Visible = false;
            this.infoFKP.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // lblFKP
            // 
            appearance101.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance101.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance101.TextHAlignAsString = "Left";
            appearance101.TextVAlignAsString = "Middle";
            this.lblFKP.Appearance = appearance101;
            this.lblFKP.Location = new System.Drawing.Point(6, 92);
            this.lblFKP.Name = "lblFKP";
            this.lblFKP.Size = new System.Drawing.Size(354, 22);
            this.lblFKP.TabIndex = 29;
            this.lblFKP.Text = "Flexibler Kapitalplan";
            this.lblFKP.Visible = false;
            // 
            // btnInfoXRP3
            // 
            appearance103.BackColor = System.Drawing.Color.Red;
            appearance103.ForeColor = System.Drawing.Color.Red;
            this.btnInfoXRP3.Appearance = appearance103;
            this.btnInfoXRP3.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoXRP3.ForeColor = System.Drawing.Color.Red;
            this.btnInfoXRP3.Location = new System.Drawing.Point(268, 16);
            this.btnInfoXRP3.Name = "btnInfoXRP3";
            this.btnInfoXRP3.Size = new System.Drawing.Size(22, 22);
            this.btnInfoXRP3.TabIndex = 28;
            this.btnInfoXRP3.TabStop = false;
            this.btnInfoXRP3.Tag = "infoButton";
            this.btnInfoXRP3.Click += new System.EventHandler(this.btnInfoXRP1_Click);
            // 
            // lblXRPProduktlinie2
            // 
            appearance115.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance115.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance115.TextHAlignAsString = "Left";
            appearance115.TextVAlignAsString = "Middle";
            this.lblXRPProduktlinie2.Appearance = appearance115;
            this.lblXRPProduktlinie2.Location = new System.Drawing.Point(6, 16);
            this.lblXRPProduktlinie2.Name = "lblXRPProduktlinie2";
            this.lblXRPProduktlinie2.Size = new System.Drawing.Size(354, 22);
            this.lblXRPProduktlinie2.TabIndex = 27;
            this.lblXRPProduktlinie2.Text = "GENERATION private plus ({0:P0} FENTATIA-Fonds)";
            // 
            // btnInfoXRP2
            // 
            appearance134.BackColor = System.Drawing.Color.Red;
            appearance134.ForeColor = System.Drawing.Color.Red;
            this.btnInfoXRP2.Appearance = appearance134;
            this.btnInfoXRP2.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoXRP2.ForeColor = System.Drawing.Color.Red;
            this.btnInfoXRP2.Location = new System.Drawing.Point(268, 69);
            this.btnInfoXRP2.Name = "btnInfoXRP2";
            this.btnInfoXRP2.Size = new System.Drawing.Size(22, 22);
            this.btnInfoXRP2.TabIndex = 26;
            this.btnInfoXRP2.TabStop = false;
            this.btnInfoXRP2.Tag = "infoButton";
            this.btnInfoXRP2.Click += new System.EventHandler(this.btnInfoXRP1_Click);
            // 
            // btnInfoXRP1
            // 
            appearance135.BackColor = System.Drawing.Color.Red;
            appearance135.ForeColor = System.Drawing.Color.Red;
            this.btnInfoXRP1.Appearance = appearance135;
            this.btnInfoXRP1.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoXRP1.ForeColor = System.Drawing.Color.Red;
            this.btnInfoXRP1.Location = new System.Drawing.Point(268, 42);
            this.btnInfoXRP1.Name = "btnInfoXRP1";
            this.btnInfoXRP1.Size = new System.Drawing.Size(22, 22);
            this.btnInfoXRP1.TabIndex = 25;
            this.btnInfoXRP1.TabStop = false;
            this.btnInfoXRP1.Tag = "infoButton";
            this.btnInfoXRP1.Click += new System.EventHandler(this.btnInfoXRP1_Click);
            // 
            // lblXRPProduktlinie4
            // 
            appearance105.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance105.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance105.TextHAlignAsString = "Left";
            appearance105.TextVAlignAsString = "Middle";
            this.lblXRPProduktlinie4.Appearance = appearance105;
            this.lblXRPProduktlinie4.Location = new System.Drawing.Point(6, 68);
            this.lblXRPProduktlinie4.Name = "lblXRPProduktlinie4";
            this.lblXRPProduktlinie4.Size = new System.Drawing.Size(354, 22);
            this.lblXRPProduktlinie4.TabIndex = 7;
            this.lblXRPProduktlinie4.Text = "GENERATION private plus ({0:P0} FENTATIA-Fonds)";
            // 
            // lblXRPProduktlinie3
            // 
            appearance34.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance34.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance34.TextHAlignAsString = "Left";
            appearance34.TextVAlignAsString = "Middle";
            this.lblXRPProduktlinie3.Appearance = appearance34;
            this.lblXRPProduktlinie3.Location = new System.Drawing.Point(6, 42);
            this.lblXRPProduktlinie3.Name = "lblXRPProduktlinie3";
            this.lblXRPProduktlinie3.Size = new System.Drawing.Size(354, 22);
            this.lblXRPProduktlinie3.TabIndex = 6;
            this.lblXRPProduktlinie3.Text = "GENERATION private plus ({0:P0} FENTATIA-Fonds)";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.btnInfoGNB);
            this.groupBox3.Controls.Add(this.lblGNBbusiness);
            this.groupBox3.Location = new System.Drawing.Point(400, 3);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(373, 46);
            this.groupBox3.TabIndex = 1;
            this.groupBox3.Text = "2. Schicht";
            // 
            // btnInfoGNB
            // 
            appearance35.BackColor = System.Drawing.Color.Red;
            appearance35.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNB.Appearance = appearance35;
            this.btnInfoGNB.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoGNB.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGNB.Location = new System.Drawing.Point(142, 16);
            this.btnInfoGNB.Name = "btnInfoGNB";
            this.btnInfoGNB.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGNB.TabIndex = 23;
            this.btnInfoGNB.TabStop = false;
            this.btnInfoGNB.Tag = "infoButton";
            this.btnInfoGNB.Click += new System.EventHandler(this.btnInfoGNB_Click);
            // 
            // lblGNBbusiness
            // 
            appearance104.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance104.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance104.TextHAlignAsString = "Left";
            appearance104.TextVAlignAsString = "Middle";
            this.lblGNBbusiness.Appearance = appearance104;
            this.lblGNBbusiness.Location = new System.Drawing.Point(6, 16);
            this.lblGNBbusiness.Name = "lblGNBbusiness";
            this.lblGNBbusiness.Size = new System.Drawing.Size(354, 22);
            this.lblGNBbusiness.TabIndex = 3;
            this.lblGNBbusiness.Text = "GENERATION business";
            // 
            // grpRisikofragen
            // 
            this.grpRisikofragen.Controls.Add(this.ultraPanel1);
            this.grpRisikofragen.Controls.Add(this.pnlFrage3);
            this.grpRisikofragen.Location = new System.Drawing.Point(3, 3);
            this.grpRisikofragen.Name = "grpRisikofragen";
            this.grpRisikofragen.Size = new System.Drawing.Size(796, 128);
            this.grpRisikofragen.TabIndex = 16;
            this.grpRisikofragen.Text = "Produktempfehlung";
            // 
            // ultraPanel1
            // 
            // 
            // ultraPanel1.ClientArea
            // 
            this.ultraPanel1.ClientArea.Controls.Add(this.rbRenditechance);
            this.ultraPanel1.ClientArea.Controls.Add(this.rbAusgewogen);
            this.ultraPanel1.ClientArea.Controls.Add(this.rbGarantie);
            this.ultraPanel1.ClientArea.Controls.Add(this.ultraLabel1);
            this.ultraPanel1.Location = new System.Drawing.Point(6, 25);
            this.ultraPanel1.Name = "ultraPanel1";
            this.ultraPanel1.Size = new System.Drawing.Size(787, 38);
            this.ultraPanel1.TabIndex = 2;
            // 
            // rbRenditechance
            // 
            this.rbRenditechance.Location = new System.Drawing.Point(650, 0);
            this.rbRenditechance.Name = "rbRenditechance";
            this.rbRenditechance.Size = new System.Drawing.Size(148, 38);
            this.rbRenditechance.TabIndex = 3;
            this.rbRenditechance.TabStop = true;
            this.rbRenditechance.Text = "Renditechance";
            this.rbRenditechance.CheckedChanged += new System.EventHandler(this.rbSchwerpunkt_CheckedChanged);
            // 
            // rbAusgewogen
            // 
            this.rbAusgewogen.Location = new System.Drawing.Point(490, 0);
            this.rbAusgewogen.Name = "rbAusgewogen";
            this.rbAusgewogen.Size = new System.Drawing.Size(148, 38);
            this.rbAusgewogen.TabIndex = 2;
            this.rbAusgewogen.TabStop = true;
            this.rbAusgewogen.Text = "ausgewogenes Verhältnis";
            this.rbAusgewogen.CheckedChanged += new System.EventHandler(this.rbSchwerpunkt_CheckedChanged);
            // 
            // rbGarantie
            // 
            this.rbGarantie.Location = new System.Drawing.Point(315, 0);
            this.rbGarantie.Name = "rbGarantie";
            this.rbGarantie.Size = new System.Drawing.Size(162, 38);
            this.rbGarantie.TabIndex = 1;
            this.rbGarantie.TabStop = true;
            this.rbGarantie.Text = "Garantie";
            this.rbGarantie.CheckedChanged += new System.EventHandler(this.rbSchwerpunkt_CheckedChanged);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(0, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(318, 38);
            this.ultraLabel1.TabIndex = 1;
            this.ultraLabel1.Text = "Worauf legen Sie bei Ihrer Altersvorsorge den Schwerpunkt?";
            // 
            // pnlFrage3
            // 
            // 
            // pnlFrage3.ClientArea
            // 
            this.pnlFrage3.ClientArea.Controls.Add(this.rdbKombination);
            this.pnlFrage3.ClientArea.Controls.Add(this.rdbSelbstGewaehlteAnlage);
            this.pnlFrage3.ClientArea.Controls.Add(this.rdbKapitalVALBEREL);
            this.pnlFrage3.ClientArea.Controls.Add(this.lblFrage3);
            this.pnlFrage3.Location = new System.Drawing.Point(6, 68);
            this.pnlFrage3.Name = "pnlFrage3";
            this.pnlFrage3.Size = new System.Drawing.Size(785, 53);
            this.pnlFrage3.TabIndex = 1;
            // 
            // rdbKombination
            // 
            this.rdbKombination.Location = new System.Drawing.Point(490, 0);
            this.rdbKombination.Name = "rdbKombination";
            this.rdbKombination.Size = new System.Drawing.Size(148, 53);
            this.rdbKombination.TabIndex = 4;
            this.rdbKombination.TabStop = true;
            this.rdbKombination.Text = "Kombination";
            this.rdbKombination.CheckedChanged += new System.EventHandler(this.rbKapitalVALBEREL_CheckedChanged);
            // 
            // rdbSelbstGewaehlteAnlage
            // 
            this.rdbSelbstGewaehlteAnlage.Location = new System.Drawing.Point(650, 0);
            this.rdbSelbstGewaehlteAnlage.Name = "rdbSelbstGewaehlteAnlage";
            this.rdbSelbstGewaehlteAnlage.Size = new System.Drawing.Size(132, 53);
            this.rdbSelbstGewaehlteAnlage.TabIndex = 3;
            this.rdbSelbstGewaehlteAnlage.TabStop = true;
            this.rdbSelbstGewaehlteAnlage.Text = "selbst gewählte Kapitalanlage";
            this.rdbSelbstGewaehlteAnlage.CheckedChanged += new System.EventHandler(this.rbKapitalVALBEREL_CheckedChanged);
            // 
            // rdbKapitalVALBEREL
            // 
            this.rdbKapitalVALBEREL.Location = new System.Drawing.Point(315, 0);
            this.rdbKapitalVALBEREL.Name = "rdbKapitalVALBEREL";
            this.rdbKapitalVALBEREL.Size = new System.Drawing.Size(162, 53);
            this.rdbKapitalVALBEREL.TabIndex = 2;
            this.rdbKapitalVALBEREL.TabStop = true;
            this.rdbKapitalVALBEREL.Text = "produktbezogene Kapitalanlage durch SyraNor";
            this.rdbKapitalVALBEREL.CheckedChanged += new System.EventHandler(this.rbKapitalVALBEREL_CheckedChanged);
            // 
            // lblFrage3
            // 
            this.lblFrage3.Location = new System.Drawing.Point(0, 0);
            this.lblFrage3.Name = "lblFrage3";
            this.lblFrage3.Size = new System.Drawing.Size(289, 53);
            this.lblFrage3.TabIndex = 1;
            this.lblFrage3.Text = "Wie soll Ihre Kapitalanlage gestaltet sein?";
            // 
            // btnReset
            // 
            appearance33.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnReset.Appearance = appearance33;
            this.btnReset.BackColorInternal = System.Drawing.Color.White;
            this.btnReset.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnReset.ForeColor = System.Drawing.Color.Black;
            this.btnReset.Location = new System.Drawing.Point(12, 143);
            this.btnReset.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnReset.Name = "btnReset";
            this.btnReset.Size = new System.Drawing.Size(166, 25);
            this.btnReset.TabIndex = 41;
            this.btnReset.Tag = "buttonDefault";
            this.btnReset.Text = "Angaben zurücksetzen";
            this.btnReset.Click += new System.EventHandler(this.btnReset_Click);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(3, 211);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(796, 245);
            this.ultraTabControl1.TabIndex = 42;
            ultraTab5.TabPage = this.ultraTabPageControl2;
            ultraTab5.Text = "Produktempfehlung";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab5});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(792, 219);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(191, 143);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(605, 22);
            this.lblHinweis.TabIndex = 20;
            this.lblHinweis.Tag = "labelWarningBold";
            this.lblHinweis.Text = "Bitte beantworten Sie alle Fragen, damit eine Produktempfehlung ausgesprochen wer" +
                "den kann!";
            // 
            // ctrlAnlegertypVALBEREL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.btnReset);
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.grpRisikofragen);
            this.Name = "ctrlAnlegertypVALBEREL";
            this.Size = new System.Drawing.Size(802, 575);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox4)).EndInit();
            this.groupBox4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).EndInit();
            this.groupBox3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpRisikofragen)).EndInit();
            this.grpRisikofragen.ResumeLayout(false);
            this.ultraPanel1.ClientArea.ResumeLayout(false);
            this.ultraPanel1.ResumeLayout(false);
            this.pnlFrage3.ClientArea.ResumeLayout(false);
            this.pnlFrage3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpRisikofragen;
        private Infragistics.Win.Misc.UltraPanel pnlFrage3;
        private System.Windows.Forms.RadioButton rdbSelbstGewaehlteAnlage;

        private System.Windows.Forms.RadioButton rdbKapitalVALBEREL;
        private Infragistics.Win.Misc.UltraLabel lblFrage3;
        private System.Windows.Forms.RadioButton rdbKombination;
        private Infragistics.Win.Misc.UltraLabel lblXRPProduktlinie2;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel lblGNRAnteilProduktlinie4;
        private Infragistics.Win.Misc.UltraLabel lblGNRAnteilProduktlinie3;
        private Infragistics.Win.Misc.UltraLabel lblGNRAnteilProduktlinie2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox4;
        private Infragistics.Win.Misc.UltraLabel lblXRPProduktlinie4;
        private Infragistics.Win.Misc.UltraLabel lblXRPProduktlinie3;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Infragistics.Win.Misc.UltraLabel lblGNBbusiness;
        private Infragistics.Win.Misc.UltraLabel lblLegendeGEEIGNET2;
        private Infragistics.Win.Misc.UltraLabel lblLegendeBEDINGTGEEIGNET2;
        private Infragistics.Win.Misc.UltraLabel lblLegendeUNGEEIGNET2;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.Misc.UltraButton btnReset;
        protected Common_UI.ButtonControls.InfoButton btnInfoGNR3;
        protected Common_UI.ButtonControls.InfoButton btnInfoGNR2;
        protected Common_UI.ButtonControls.InfoButton btnInfoGNR1;
        protected Common_UI.ButtonControls.InfoButton btnInfoXRP2;
        protected Common_UI.ButtonControls.InfoButton btnInfoXRP1;
        protected Common_UI.ButtonControls.InfoButton btnInfoGNB;
        protected Common_UI.ButtonControls.InfoButton btnInfoXRP3;
        private Infragistics.Win.Misc.UltraPanel ultraPanel1;
        private System.Windows.Forms.RadioButton rbAusgewogen;
        private System.Windows.Forms.RadioButton rbGarantie;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private System.Windows.Forms.RadioButton rbRenditechance;
        private Infragistics.Win.Misc.UltraLabel lblFKP;
        protected Common_UI.ButtonControls.InfoButton infoFKP;
    }
}
