using EvraRia.Collection;
using Common_UI.Components.Input;

namespace Tool_UI.FenleBex.ApplicationControls
{
	public partial class Empfehlung
	{
        
		/// <summary> 
		/// Eine Containerklasse für Komponenten.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary> 
		/// Die benutzten Ressourcen bereinigen.
		/// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing)
		{
			if(disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Vom Komponenten-Designer generierter Code

		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            this.grpVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.calcInflation = new Common_UI.ButtonControls.CalcButton();
            this.lblProduktauswahl = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoProduktauswahl = new Common_UI.ButtonControls.InfoButton();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktauswahl = new System.Windows.Forms.BindingSource();
            this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBeginnLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.btnInfoGrenzsteuersatzLeistungsphase = new Common_UI.ButtonControls.InfoButton();
            this.btnGrenzsteuersatzGesamtImAlter = new Common_UI.ButtonControls.CalcButton();
            this.neGSTLeistungsphase = new Common_UI.Components.Input.PercentageInput();
            this.neGSTAnsparphase = new Common_UI.Components.Input.PercentageInput();
            this.lblGSTLstgPhase = new Infragistics.Win.Misc.UltraLabel();
            this.lblGSTAnsparphase = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.grpDetailinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDetailanalysen = new Common_UI.ButtonControls.DetailButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.grpVergleich = new Infragistics.Win.Misc.UltraGroupBox();
            this.produktvergleichSER1 = new Tool_UI.FenleBex.CustomControls.ProduktvergleichSER();
            this.pnlChart = new Infragistics.Win.Misc.UltraPanel();
            this.cylinderColumnChart3DNettoRendite1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).BeginInit();
            this.grpVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeginnLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).BeginInit();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).BeginInit();
            this.grpDetailinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVergleich)).BeginInit();
            this.grpVergleich.SuspendLayout();
            this.pnlChart.ClientArea.SuspendLayout();
            this.pnlChart.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpVorgaben
            // 
            this.grpVorgaben.Controls.Add(this.calcInflation);
            this.grpVorgaben.Controls.Add(this.lblProduktauswahl);
            this.grpVorgaben.Controls.Add(this.btnInfoProduktauswahl);
            this.grpVorgaben.Controls.Add(this.cbProduktauswahl);
            this.grpVorgaben.Controls.Add(this.btnLebenserwartung);
            this.grpVorgaben.Controls.Add(this.btnBeitragsErfassung);
            this.grpVorgaben.Controls.Add(this.label3);
            this.grpVorgaben.Controls.Add(this.cbBeginnLeistungsphase);
            this.grpVorgaben.Controls.Add(this.btnInfoGrenzsteuersatzLeistungsphase);
            this.grpVorgaben.Controls.Add(this.btnGrenzsteuersatzGesamtImAlter);
            this.grpVorgaben.Controls.Add(this.neGSTLeistungsphase);
            this.grpVorgaben.Controls.Add(this.neGSTAnsparphase);
            this.grpVorgaben.Controls.Add(this.lblGSTLstgPhase);
            this.grpVorgaben.Controls.Add(this.lblGSTAnsparphase);
            this.grpVorgaben.Controls.Add(this.label1);
            this.grpVorgaben.Controls.Add(this.lblRentenBeginn);
            this.grpVorgaben.Location = new System.Drawing.Point(19, 14);
            this.grpVorgaben.Name = "grpVorgaben";
            this.grpVorgaben.Size = new System.Drawing.Size(785, 107);
            this.grpVorgaben.TabIndex = 0;
            this.grpVorgaben.Text = "Berechnungsvorgaben";
            // 
            // calcInflation
            // 
            appearance1.BackColor = System.Drawing.Color.Blue;
            appearance1.ForeColor = System.Drawing.Color.Blue;
            this.calcInflation.Appearance = appearance1;
            this.calcInflation.BackColorInternal = System.Drawing.Color.Blue;
            this.calcInflation.ForeColor = System.Drawing.Color.Blue;
            this.calcInflation.Location = new System.Drawing.Point(195, 78);
            this.calcInflation.Name = "calcInflation";
            this.calcInflation.Size = new System.Drawing.Size(22, 22);
            this.calcInflation.TabIndex = 308;
            this.calcInflation.TabStop = false;
            this.calcInflation.Tag = "calcButton";
            this.calcInflation.Click += new System.EventHandler(this.calcInflation_Click);
            // 
            // lblProduktauswahl
            // 
            this.lblProduktauswahl.Location = new System.Drawing.Point(13, 77);
            this.lblProduktauswahl.Name = "lblProduktauswahl";
            this.lblProduktauswahl.Size = new System.Drawing.Size(151, 25);
            this.lblProduktauswahl.TabIndex = 304;
            this.lblProduktauswahl.Text = "Produktvergleich mittels";
            // 
            // btnInfoProduktauswahl
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.Appearance = appearance2;
            this.btnInfoProduktauswahl.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.ForeColor = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.Location = new System.Drawing.Point(169, 78);
            this.btnInfoProduktauswahl.Name = "btnInfoProduktauswahl";
            this.btnInfoProduktauswahl.Size = new System.Drawing.Size(22, 22);
            this.btnInfoProduktauswahl.TabIndex = 303;
            this.btnInfoProduktauswahl.TabStop = false;
            this.btnInfoProduktauswahl.Tag = "infoButton";
            this.btnInfoProduktauswahl.Click += new System.EventHandler(this.btnInfoProduktauswahl_Click);
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.DataSource = this.bindingProduktauswahl;
            this.cbProduktauswahl.DisplayMember = "Value";
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktauswahl.Location = new System.Drawing.Point(220, 79);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(160, 21);
            this.cbProduktauswahl.TabIndex = 302;
            this.cbProduktauswahl.ValueMember = "Key";
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // bindingProduktauswahl
            // 
            this.bindingProduktauswahl.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // btnLebenserwartung
            // 
            appearance3.BackColor = System.Drawing.Color.Blue;
            appearance3.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Appearance = appearance3;
            this.btnLebenserwartung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Location = new System.Drawing.Point(195, 20);
            this.btnLebenserwartung.Name = "btnLebenserwartung";
            this.btnLebenserwartung.Size = new System.Drawing.Size(22, 23);
            this.btnLebenserwartung.TabIndex = 301;
            this.btnLebenserwartung.TabStop = false;
            this.btnLebenserwartung.Tag = "calcButton";
            this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
            // 
            // btnBeitragsErfassung
            // 
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Appearance = appearance4;
            this.btnBeitragsErfassung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(220, 47);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(160, 25);
            this.btnBeitragsErfassung.TabIndex = 2;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(13, 47);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(168, 25);
            this.label3.TabIndex = 299;
            this.label3.Text = "Beiträge anpassen?";
            // 
            // cbBeginnLeistungsphase
            // 
            this.cbBeginnLeistungsphase.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeginnLeistungsphase.Location = new System.Drawing.Point(220, 20);
            this.cbBeginnLeistungsphase.Name = "cbBeginnLeistungsphase";
            this.cbBeginnLeistungsphase.Size = new System.Drawing.Size(85, 21);
            this.cbBeginnLeistungsphase.TabIndex = 1;
            this.cbBeginnLeistungsphase.ValueChanged += new System.EventHandler(this.cbBeginnLeistungsphase_SelectedIndexChanged);
            // 
            // btnInfoGrenzsteuersatzLeistungsphase
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.Appearance = appearance5;
            this.btnInfoGrenzsteuersatzLeistungsphase.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(602, 47);
            this.btnInfoGrenzsteuersatzLeistungsphase.Name = "btnInfoGrenzsteuersatzLeistungsphase";
            this.btnInfoGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGrenzsteuersatzLeistungsphase.TabIndex = 296;
            this.btnInfoGrenzsteuersatzLeistungsphase.TabStop = false;
            this.btnInfoGrenzsteuersatzLeistungsphase.Tag = "infoButton";
            this.btnInfoGrenzsteuersatzLeistungsphase.Click += new System.EventHandler(this.btnInfoGrenzsteuersatzLeistungsphase_Click);
            // 
            // btnGrenzsteuersatzGesamtImAlter
            // 
            this.btnGrenzsteuersatzGesamtImAlter.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance6.BackColor = System.Drawing.Color.Blue;
            appearance6.ForeColor = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzGesamtImAlter.Appearance = appearance6;
            this.btnGrenzsteuersatzGesamtImAlter.BackColorInternal = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzGesamtImAlter.ForeColor = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzGesamtImAlter.Location = new System.Drawing.Point(626, 47);
            this.btnGrenzsteuersatzGesamtImAlter.Name = "btnGrenzsteuersatzGesamtImAlter";
            this.btnGrenzsteuersatzGesamtImAlter.Size = new System.Drawing.Size(22, 22);
            this.btnGrenzsteuersatzGesamtImAlter.TabIndex = 10;
            this.btnGrenzsteuersatzGesamtImAlter.TabStop = false;
            this.btnGrenzsteuersatzGesamtImAlter.Tag = "calcButton";
            this.btnGrenzsteuersatzGesamtImAlter.Click += new System.EventHandler(this.btnGrenzsteuersatzGesamtImAlter_Click);
            // 
            // neGSTLeistungsphase
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGSTLeistungsphase.Appearance = appearance7;
            this.neGSTLeistungsphase.AutoSize = false;
            this.neGSTLeistungsphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGSTLeistungsphase.DataFilter = percentageDataFilter1;
            this.neGSTLeistungsphase.Location = new System.Drawing.Point(650, 47);
            this.neGSTLeistungsphase.Margin = new System.Windows.Forms.Padding(0);
            this.neGSTLeistungsphase.MaskInput = "nnn.nn\\%";
            this.neGSTLeistungsphase.MaxValue = 100;
            this.neGSTLeistungsphase.Name = "neGSTLeistungsphase";
            this.neGSTLeistungsphase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neGSTLeistungsphase.PromptChar = ' ';
            this.neGSTLeistungsphase.ReadOnly = true;
            this.neGSTLeistungsphase.Size = new System.Drawing.Size(86, 22);
            this.neGSTLeistungsphase.TabIndex = 8;
            this.neGSTLeistungsphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGSTLeistungsphase.TabStop = false;
            // 
            // neGSTAnsparphase
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGSTAnsparphase.Appearance = appearance8;
            this.neGSTAnsparphase.AutoSize = false;
            this.neGSTAnsparphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGSTAnsparphase.DataFilter = percentageDataFilter2;
            this.neGSTAnsparphase.Location = new System.Drawing.Point(650, 20);
            this.neGSTAnsparphase.Margin = new System.Windows.Forms.Padding(0);
            this.neGSTAnsparphase.MaskInput = "nnn.nn\\%";
            this.neGSTAnsparphase.MaxValue = 100;
            this.neGSTAnsparphase.Name = "neGSTAnsparphase";
            this.neGSTAnsparphase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neGSTAnsparphase.PromptChar = ' ';
            this.neGSTAnsparphase.ReadOnly = true;
            this.neGSTAnsparphase.Size = new System.Drawing.Size(86, 22);
            this.neGSTAnsparphase.TabIndex = 7;
            this.neGSTAnsparphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGSTAnsparphase.TabStop = false;
            // 
            // lblGSTLstgPhase
            // 
            this.lblGSTLstgPhase.Location = new System.Drawing.Point(397, 47);
            this.lblGSTLstgPhase.Name = "lblGSTLstgPhase";
            this.lblGSTLstgPhase.Size = new System.Drawing.Size(189, 22);
            this.lblGSTLstgPhase.TabIndex = 6;
            this.lblGSTLstgPhase.Text = "Steuersatz Rentenphase";
            // 
            // lblGSTAnsparphase
            // 
            this.lblGSTAnsparphase.Location = new System.Drawing.Point(397, 20);
            this.lblGSTAnsparphase.Name = "lblGSTAnsparphase";
            this.lblGSTAnsparphase.Size = new System.Drawing.Size(189, 22);
            this.lblGSTAnsparphase.TabIndex = 5;
            this.lblGSTAnsparphase.Text = "Steuersatz Ansparphase";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(316, 23);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(45, 23);
            this.label1.TabIndex = 3;
            this.label1.Text = "Jahren";
            // 
            // lblRentenBeginn
            // 
            this.lblRentenBeginn.Location = new System.Drawing.Point(13, 20);
            this.lblRentenBeginn.Name = "lblRentenBeginn";
            this.lblRentenBeginn.Size = new System.Drawing.Size(151, 23);
            this.lblRentenBeginn.TabIndex = 1;
            this.lblRentenBeginn.Text = "Rentenbeginn mit";
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(20, 13);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(761, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 54;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(322, 14);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Einkommen\' kein Produkt ausgewählt.";
            // 
            // grpDetailinformationen
            // 
            this.grpDetailinformationen.Controls.Add(this.btnDetailanalysen);
            this.grpDetailinformationen.Controls.Add(this.label2);
            this.grpDetailinformationen.Location = new System.Drawing.Point(19, 513);
            this.grpDetailinformationen.Name = "grpDetailinformationen";
            this.grpDetailinformationen.Size = new System.Drawing.Size(785, 58);
            this.grpDetailinformationen.TabIndex = 6;
            this.grpDetailinformationen.Text = "Detailanalysen";
            // 
            // btnDetailanalysen
            // 
            appearance9.BackColor = System.Drawing.Color.Green;
            appearance9.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Appearance = appearance9;
            this.btnDetailanalysen.BackColorInternal = System.Drawing.Color.Green;
            this.btnDetailanalysen.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Location = new System.Drawing.Point(604, 20);
            this.btnDetailanalysen.Name = "btnDetailanalysen";
            this.btnDetailanalysen.Size = new System.Drawing.Size(161, 25);
            this.btnDetailanalysen.TabIndex = 7;
            this.btnDetailanalysen.TabStop = false;
            this.btnDetailanalysen.Tag = "detailButtonBig";
            this.btnDetailanalysen.Text = "Produktanalysen";
            this.btnDetailanalysen.Click += new System.EventHandler(this.btnDetailanalysen_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(13, 20);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(559, 25);
            this.label2.TabIndex = 0;
            this.label2.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leis" +
                "tungsphase";
            // 
            // grpVergleich
            // 
            this.grpVergleich.Controls.Add(this.produktvergleichSER1);
            this.grpVergleich.Controls.Add(this.pnlChart);
            this.grpVergleich.Location = new System.Drawing.Point(19, 124);
            this.grpVergleich.Name = "grpVergleich";
            this.grpVergleich.Size = new System.Drawing.Size(785, 385);
            this.grpVergleich.TabIndex = 3;
            this.grpVergleich.Text = "Produktvergleich";
            // 
            // produktvergleichSER1
            // 
            this.produktvergleichSER1.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.produktvergleichSER1.Controller = null;
            this.produktvergleichSER1.Location = new System.Drawing.Point(10, 18);
            this.produktvergleichSER1.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.produktvergleichSER1.Name = "produktvergleichSER1";
            this.produktvergleichSER1.Size = new System.Drawing.Size(769, 183);
            this.produktvergleichSER1.Style = null;
            this.produktvergleichSER1.TabIndex = 4;
            // 
            // pnlChart
            // 
            // 
            // pnlChart.ClientArea
            // 
            this.pnlChart.ClientArea.Controls.Add(this.cylinderColumnChart3DNettoRendite1);
            this.pnlChart.Location = new System.Drawing.Point(6, 160);
            this.pnlChart.Name = "pnlChart";
            this.pnlChart.Size = new System.Drawing.Size(773, 220);
            this.pnlChart.TabIndex = 102;
            // 
            // cylinderColumnChart3DNettoRendite1
            // 
            this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.FormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(0, 13);
            this.cylinderColumnChart3DNettoRendite1.Name = "cylinderColumnChart3DNettoRendite1";
            this.cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(773, 220);
            this.cylinderColumnChart3DNettoRendite1.TabIndex = 101;
            // 
            // Empfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpVorgaben);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Controls.Add(this.grpDetailinformationen);
            this.Controls.Add(this.grpVergleich);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(821, 613);
            this.Tag = "";
            this.SizeChanged += new System.EventHandler(this.Empfehlung_SizeChanged);
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).EndInit();
            this.grpVorgaben.ResumeLayout(false);
            this.grpVorgaben.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeginnLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGSTAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).EndInit();
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).EndInit();
            this.grpDetailinformationen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVergleich)).EndInit();
            this.grpVergleich.ResumeLayout(false);
            this.pnlChart.ClientArea.ResumeLayout(false);
            this.pnlChart.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion

        public Common_UI.ButtonControls.CalcButton btnGrenzsteuersatzGesamtImAlter;
        private Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        protected Infragistics.Win.Misc.UltraGroupBox grpVergleich;
        protected Tool_UI.FenleBex.CustomControls.ProduktvergleichSER produktvergleichSER1;
        public Infragistics.Win.Misc.UltraGroupBox grpVorgaben;
        protected Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite cylinderColumnChart3DNettoRendite1;
        protected Infragistics.Win.Misc.UltraPanel pnlChart;
        private System.Windows.Forms.BindingSource bindingProduktauswahl;
        public Common_UI.Components.Input.PercentageInput neGSTLeistungsphase;
        public Common_UI.Components.Input.PercentageInput neGSTAnsparphase;
        public Infragistics.Win.Misc.UltraLabel lblGSTLstgPhase;
        public Infragistics.Win.Misc.UltraLabel lblGSTAnsparphase;
        public Infragistics.Win.Misc.UltraLabel label1;
        public Infragistics.Win.Misc.UltraLabel lblRentenBeginn;
        public Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeginnLeistungsphase;
        public Infragistics.Win.Misc.UltraLabel label3;
        public Common_UI.ButtonControls.InfoButton btnInfoGrenzsteuersatzLeistungsphase;
        public Common_UI.ButtonControls.CalcButton btnLebenserwartung;
        public Infragistics.Win.Misc.UltraLabel lblProduktauswahl;
        public Common_UI.ButtonControls.InfoButton btnInfoProduktauswahl;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        public Common_UI.ButtonControls.CalcButton calcInflation;
        protected Infragistics.Win.Misc.UltraGroupBox grpDetailinformationen;
        protected Common_UI.ButtonControls.DetailButton btnDetailanalysen;
        protected Infragistics.Win.Misc.UltraLabel label2;
	}
}
