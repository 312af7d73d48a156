#pragma warning disable 1591

namespace Tool_UI.UKR.ApplicationControls
{
	partial class Renditevergleich
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
		    Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
		    Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
		    Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
		    Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
		    Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
		    Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
		    Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
		    Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
		    this.grpBerechnungsVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
		    this.btnInfoNettorendite = new Common_UI.ButtonControls.InfoButton();
		    this.naRenditeGesamt1 = new Common_UI.Components.Input.PercentageInput();
		    this.label1 = new Infragistics.Win.Misc.UltraLabel();
		    this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
		    this.infoRenditeVorSteuer = new Common_UI.ButtonControls.InfoButton();
		    this.lblRenditeNachSteuer = new Infragistics.Win.Misc.UltraLabel();
		    this.naRenditeGesamt2 = new Common_UI.Components.Input.PercentageInput();
		    this.lblSparprodukt = new Infragistics.Win.Misc.UltraLabel();
		    this.rdbIndividuell = new System.Windows.Forms.RadioButton();
		    this.rdbSparprodukt = new System.Windows.Forms.RadioButton();
		    this.cbRenditevorschlag = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
		    this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
		    this.lblRenditeminderung = new Infragistics.Win.Misc.UltraLabel();
		    this.naRenditeMinderungSteuer = new Common_UI.Components.Input.PercentageInput();
		    this.lblIndividuelleVorgabe = new Infragistics.Win.Misc.UltraLabel();
		    this.btnInfoRenditeminderung = new Common_UI.ButtonControls.InfoButton();
		    this.neRenditeVorSteuer = new Common_UI.Components.Input.PercentageInput();
		    this.label2 = new Infragistics.Win.Misc.UltraLabel();
		    this.detailanalysen1 = new Tool_UI.UKR.CustomControls.Detailanalysen();
		    ((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsVorgaben)).BeginInit();
		    this.grpBerechnungsVorgaben.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.naRenditeGesamt1)).BeginInit();
		    ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
		    this.groupBox1.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.naRenditeGesamt2)).BeginInit();
		    ((System.ComponentModel.ISupportInitialize)(this.cbRenditevorschlag)).BeginInit();
		    ((System.ComponentModel.ISupportInitialize)(this.naRenditeMinderungSteuer)).BeginInit();
		    ((System.ComponentModel.ISupportInitialize)(this.neRenditeVorSteuer)).BeginInit();
		    this.SuspendLayout();
		    // 
		    // grpBerechnungsVorgaben
		    // 
		    this.grpBerechnungsVorgaben.Controls.Add(this.btnInfoNettorendite);
		    this.grpBerechnungsVorgaben.Controls.Add(this.naRenditeGesamt1);
		    this.grpBerechnungsVorgaben.Controls.Add(this.label1);
		    this.grpBerechnungsVorgaben.Location = new System.Drawing.Point(6, 4);
		    this.grpBerechnungsVorgaben.Name = "grpBerechnungsVorgaben";
		    this.grpBerechnungsVorgaben.Size = new System.Drawing.Size(795, 54);
		    this.grpBerechnungsVorgaben.TabIndex = 1;
		    this.grpBerechnungsVorgaben.Text = "Rendite der U-Kasse";
		    // 
		    // btnInfoNettorendite
		    // 
		    appearance1.BackColor = System.Drawing.Color.Red;
		    appearance1.ForeColor = System.Drawing.Color.Red;
		    this.btnInfoNettorendite.Appearance = appearance1;
		    this.btnInfoNettorendite.BackColorInternal = System.Drawing.Color.Red;
		    this.btnInfoNettorendite.ForeColor = System.Drawing.Color.Red;
		    this.btnInfoNettorendite.Location = new System.Drawing.Point(655, 17);
		    this.btnInfoNettorendite.Name = "btnInfoNettorendite";
		    this.btnInfoNettorendite.Size = new System.Drawing.Size(22, 22);
		    this.btnInfoNettorendite.TabIndex = 304;
		    this.btnInfoNettorendite.TabStop = false;
		    this.btnInfoNettorendite.Tag = "infoButton";
		    this.btnInfoNettorendite.Click += new System.EventHandler(this.btnInfoNettorendite_Click);
		    // 
		    // naRenditeGesamt1
		    // 
		    appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
		    appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
		    this.naRenditeGesamt1.Appearance = appearance2;
		    this.naRenditeGesamt1.AutoSize = false;
		    this.naRenditeGesamt1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    this.naRenditeGesamt1.DataFilter = percentageDataFilter1;
		    this.naRenditeGesamt1.Location = new System.Drawing.Point(683, 19);
		    this.naRenditeGesamt1.Margin = new System.Windows.Forms.Padding(0);
		    this.naRenditeGesamt1.MaskInput = "nnn.nn\\%";
		    this.naRenditeGesamt1.MaxValue = 100;
		    this.naRenditeGesamt1.Name = "naRenditeGesamt1";
		    this.naRenditeGesamt1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
		    this.naRenditeGesamt1.PromptChar = ' ';
		    this.naRenditeGesamt1.ReadOnly = true;
		    this.naRenditeGesamt1.Size = new System.Drawing.Size(106, 22);
		    this.naRenditeGesamt1.TabIndex = 11;
		    this.naRenditeGesamt1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
		    this.naRenditeGesamt1.TabStop = false;
		    // 
		    // label1
		    // 
		    this.label1.Location = new System.Drawing.Point(8, 17);
		    this.label1.Name = "label1";
		    this.label1.Size = new System.Drawing.Size(509, 22);
		    this.label1.TabIndex = 10;
		    this.label1.Text = "Rendite nach Steuer über die gesamte Anspar- und Rentenphase";
		    // 
		    // groupBox1
		    // 
		    this.groupBox1.Controls.Add(this.infoRenditeVorSteuer);
		    this.groupBox1.Controls.Add(this.lblRenditeNachSteuer);
		    this.groupBox1.Controls.Add(this.naRenditeGesamt2);
		    this.groupBox1.Controls.Add(this.lblSparprodukt);
		    this.groupBox1.Controls.Add(this.rdbIndividuell);
		    this.groupBox1.Controls.Add(this.rdbSparprodukt);
		    this.groupBox1.Controls.Add(this.cbRenditevorschlag);
		    this.groupBox1.Controls.Add(this.chartingContainer1);
		    this.groupBox1.Controls.Add(this.lblRenditeminderung);
		    this.groupBox1.Controls.Add(this.naRenditeMinderungSteuer);
		    this.groupBox1.Controls.Add(this.lblIndividuelleVorgabe);
		    this.groupBox1.Controls.Add(this.btnInfoRenditeminderung);
		    this.groupBox1.Controls.Add(this.neRenditeVorSteuer);
		    this.groupBox1.Controls.Add(this.label2);
		    this.groupBox1.Location = new System.Drawing.Point(6, 64);
		    this.groupBox1.Name = "groupBox1";
		    this.groupBox1.Size = new System.Drawing.Size(795, 421);
		    this.groupBox1.TabIndex = 305;
		    this.groupBox1.Text = "Renditevergleich mit einem alternativen, abgeltungsteuerpflichtigen Sparprodukt";
		    // 
		    // infoRenditeVorSteuer
		    // 
		    appearance3.BackColor = System.Drawing.Color.Red;
		    appearance3.ForeColor = System.Drawing.Color.Red;
		    this.infoRenditeVorSteuer.Appearance = appearance3;
		    this.infoRenditeVorSteuer.BackColorInternal = System.Drawing.Color.Red;
		    this.infoRenditeVorSteuer.ForeColor = System.Drawing.Color.Red;
		    this.infoRenditeVorSteuer.Location = new System.Drawing.Point(655, 53);
		    this.infoRenditeVorSteuer.Name = "infoRenditeVorSteuer";
		    this.infoRenditeVorSteuer.Size = new System.Drawing.Size(22, 22);
		    this.infoRenditeVorSteuer.TabIndex = 349;
		    this.infoRenditeVorSteuer.TabStop = false;
		    this.infoRenditeVorSteuer.Tag = "infoButton";
		    this.infoRenditeVorSteuer.Click += new System.EventHandler(this.infoRenditeVorSteuer_Click);
		    // 
		    // lblRenditeNachSteuer
		    // 
		    this.lblRenditeNachSteuer.Location = new System.Drawing.Point(8, 110);
		    this.lblRenditeNachSteuer.Name = "lblRenditeNachSteuer";
		    this.lblRenditeNachSteuer.Size = new System.Drawing.Size(643, 22);
		    this.lblRenditeNachSteuer.TabIndex = 308;
		    this.lblRenditeNachSteuer.Text = "= Rendite nach Steuer eines Sparproduktes";
		    // 
		    // naRenditeGesamt2
		    // 
		    appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
		    appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
		    this.naRenditeGesamt2.Appearance = appearance4;
		    this.naRenditeGesamt2.AutoSize = false;
		    this.naRenditeGesamt2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    this.naRenditeGesamt2.DataFilter = percentageDataFilter2;
		    this.naRenditeGesamt2.Location = new System.Drawing.Point(683, 112);
		    this.naRenditeGesamt2.Margin = new System.Windows.Forms.Padding(0);
		    this.naRenditeGesamt2.MaskInput = "nnn.nn\\%";
		    this.naRenditeGesamt2.MaxValue = 100;
		    this.naRenditeGesamt2.Name = "naRenditeGesamt2";
		    this.naRenditeGesamt2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
		    this.naRenditeGesamt2.PromptChar = ' ';
		    this.naRenditeGesamt2.ReadOnly = true;
		    this.naRenditeGesamt2.Size = new System.Drawing.Size(106, 22);
		    this.naRenditeGesamt2.TabIndex = 309;
		    this.naRenditeGesamt2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
		    this.naRenditeGesamt2.TabStop = false;
		    // 
		    // lblSparprodukt
		    // 
		    this.lblSparprodukt.Location = new System.Drawing.Point(6, 372);
		    this.lblSparprodukt.Name = "lblSparprodukt";
		    this.lblSparprodukt.Size = new System.Drawing.Size(783, 44);
		    this.lblSparprodukt.TabIndex = 348;
		    this.lblSparprodukt.Text = "Das alternative Sparprodukt müsste eine Rendite von {0} vor Steuer erwirtschaften," +
		        " um die identische Rendite nach Steuer wie die U-Kasse zu erreichen.";
		    // 
		    // rdbIndividuell
		    // 
		    this.rdbIndividuell.Checked = true;
		    this.rdbIndividuell.Location = new System.Drawing.Point(475, 19);
		    this.rdbIndividuell.Name = "rdbIndividuell";
		    this.rdbIndividuell.Size = new System.Drawing.Size(255, 22);
		    this.rdbIndividuell.TabIndex = 347;
		    this.rdbIndividuell.TabStop = true;
		    this.rdbIndividuell.Text = "individuelle Vorgabe eines Sparproduktes";
		    this.rdbIndividuell.CheckedChanged += new System.EventHandler(this.rdbSparprodukt_CheckedChanged);
		    // 
		    // rdbSparprodukt
		    // 
		    this.rdbSparprodukt.Checked = true;
		    this.rdbSparprodukt.Location = new System.Drawing.Point(75, 19);
		    this.rdbSparprodukt.Name = "rdbSparprodukt";
		    this.rdbSparprodukt.Size = new System.Drawing.Size(381, 22);
		    this.rdbSparprodukt.TabIndex = 346;
		    this.rdbSparprodukt.TabStop = true;
		    this.rdbSparprodukt.Text = "Berechnung nötige Rendite vor Steuer eines Sparproduktes";
		    this.rdbSparprodukt.CheckedChanged += new System.EventHandler(this.rdbSparprodukt_CheckedChanged);
		    // 
		    // cbRenditevorschlag
		    // 
		    this.cbRenditevorschlag.DisplayMember = "Value";
		    this.cbRenditevorschlag.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
		    this.cbRenditevorschlag.Location = new System.Drawing.Point(116, 52);
		    this.cbRenditevorschlag.Name = "cbRenditevorschlag";
		    this.cbRenditevorschlag.Size = new System.Drawing.Size(118, 21);
		    this.cbRenditevorschlag.TabIndex = 311;
		    this.cbRenditevorschlag.ValueMember = "Key";
		    this.cbRenditevorschlag.ValueChanged += new System.EventHandler(this.cbRenditevorgabe_SelectedIndexChanged);
		    // 
		    // chartingContainer1
		    // 
		    this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
		    this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.Renditevergleich;
		    this.chartingContainer1.Location = new System.Drawing.Point(6, 131);
		    this.chartingContainer1.Name = "chartingContainer1";
		    this.chartingContainer1.Size = new System.Drawing.Size(783, 258);
		    this.chartingContainer1.TabIndex = 310;
		    // 
		    // lblRenditeminderung
		    // 
		    this.lblRenditeminderung.Location = new System.Drawing.Point(6, 81);
		    this.lblRenditeminderung.Name = "lblRenditeminderung";
		    this.lblRenditeminderung.Size = new System.Drawing.Size(643, 22);
		    this.lblRenditeminderung.TabIndex = 307;
		    this.lblRenditeminderung.Text = "abzgl. Renditeminderung durch Abgeltungsteuer ({0})";
		    // 
		    // naRenditeMinderungSteuer
		    // 
		    appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
		    appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
		    this.naRenditeMinderungSteuer.Appearance = appearance5;
		    this.naRenditeMinderungSteuer.AutoSize = false;
		    this.naRenditeMinderungSteuer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    this.naRenditeMinderungSteuer.DataFilter = percentageDataFilter3;
		    this.naRenditeMinderungSteuer.Location = new System.Drawing.Point(683, 83);
		    this.naRenditeMinderungSteuer.Margin = new System.Windows.Forms.Padding(0);
		    this.naRenditeMinderungSteuer.MaskInput = "nnn.nn\\%";
		    this.naRenditeMinderungSteuer.MaxValue = 100;
		    this.naRenditeMinderungSteuer.Name = "naRenditeMinderungSteuer";
		    this.naRenditeMinderungSteuer.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
		    this.naRenditeMinderungSteuer.PromptChar = ' ';
		    this.naRenditeMinderungSteuer.ReadOnly = true;
		    this.naRenditeMinderungSteuer.Size = new System.Drawing.Size(106, 22);
		    this.naRenditeMinderungSteuer.TabIndex = 306;
		    this.naRenditeMinderungSteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
		    this.naRenditeMinderungSteuer.TabStop = false;
		    // 
		    // lblIndividuelleVorgabe
		    // 
		    this.lblIndividuelleVorgabe.Location = new System.Drawing.Point(6, 52);
		    this.lblIndividuelleVorgabe.Name = "lblIndividuelleVorgabe";
		    this.lblIndividuelleVorgabe.Size = new System.Drawing.Size(643, 22);
		    this.lblIndividuelleVorgabe.TabIndex = 305;
		    this.lblIndividuelleVorgabe.Text = "Nötige Rendite vor Steuer eines Sparproduktes";
		    // 
		    // btnInfoRenditeminderung
		    // 
		    appearance6.BackColor = System.Drawing.Color.Red;
		    appearance6.ForeColor = System.Drawing.Color.Red;
		    this.btnInfoRenditeminderung.Appearance = appearance6;
		    this.btnInfoRenditeminderung.BackColorInternal = System.Drawing.Color.Red;
		    this.btnInfoRenditeminderung.ForeColor = System.Drawing.Color.Red;
		    this.btnInfoRenditeminderung.Location = new System.Drawing.Point(655, 81);
		    this.btnInfoRenditeminderung.Name = "btnInfoRenditeminderung";
		    this.btnInfoRenditeminderung.Size = new System.Drawing.Size(22, 22);
		    this.btnInfoRenditeminderung.TabIndex = 304;
		    this.btnInfoRenditeminderung.TabStop = false;
		    this.btnInfoRenditeminderung.Tag = "infoButton";
		    this.btnInfoRenditeminderung.Click += new System.EventHandler(this.btnInfoRenditeminderung_Click);
		    // 
		    // neRenditeVorSteuer
		    // 
		    appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
		    appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
		    this.neRenditeVorSteuer.Appearance = appearance7;
		    this.neRenditeVorSteuer.AutoSize = false;
		    this.neRenditeVorSteuer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
		    this.neRenditeVorSteuer.DataFilter = percentageDataFilter4;
		    this.neRenditeVorSteuer.Location = new System.Drawing.Point(683, 54);
		    this.neRenditeVorSteuer.Margin = new System.Windows.Forms.Padding(0);
		    this.neRenditeVorSteuer.MaskInput = "nnn.nn\\%";
		    this.neRenditeVorSteuer.MaxValue = 100;
		    this.neRenditeVorSteuer.Name = "neRenditeVorSteuer";
		    this.neRenditeVorSteuer.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
		    this.neRenditeVorSteuer.PromptChar = ' ';
		    this.neRenditeVorSteuer.ReadOnly = true;
		    this.neRenditeVorSteuer.Size = new System.Drawing.Size(106, 22);
		    this.neRenditeVorSteuer.TabIndex = 11;
		    this.neRenditeVorSteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
		    this.neRenditeVorSteuer.TabStop = false;
		    this.neRenditeVorSteuer.Validated += new System.EventHandler(this.neRenditeVorSteuer_Validated);
		    // 
		    // label2
		    // 
		    this.label2.Location = new System.Drawing.Point(6, 19);
		    this.label2.Name = "label2";
		    this.label2.Size = new System.Drawing.Size(783, 22);
		    this.label2.TabIndex = 10;
		    this.label2.Text = "Auswahl:";
		    // 
		    // detailanalysen1
		    // 
		    this.detailanalysen1.Location = new System.Drawing.Point(6, 491);
		    this.detailanalysen1.Name = "detailanalysen1";
		    this.detailanalysen1.Size = new System.Drawing.Size(795, 59);
		    this.detailanalysen1.Style = null;
		    this.detailanalysen1.TabIndex = 306;
		    // 
		    // Renditevergleich
		    // 
		    this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
		    this.Controls.Add(this.detailanalysen1);
		    this.Controls.Add(this.groupBox1);
		    this.Controls.Add(this.grpBerechnungsVorgaben);
		    this.Name = "Renditevergleich";
		    this.Size = new System.Drawing.Size(804, 553);
		    ((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsVorgaben)).EndInit();
		    this.grpBerechnungsVorgaben.ResumeLayout(false);
		    ((System.ComponentModel.ISupportInitialize)(this.naRenditeGesamt1)).EndInit();
		    ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
		    this.groupBox1.ResumeLayout(false);
		    this.groupBox1.PerformLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.naRenditeGesamt2)).EndInit();
		    ((System.ComponentModel.ISupportInitialize)(this.cbRenditevorschlag)).EndInit();
		    ((System.ComponentModel.ISupportInitialize)(this.naRenditeMinderungSteuer)).EndInit();
		    ((System.ComponentModel.ISupportInitialize)(this.neRenditeVorSteuer)).EndInit();
		    this.ResumeLayout(false);

		}

		#endregion

		public Infragistics.Win.Misc.UltraGroupBox grpBerechnungsVorgaben;
		private Common_UI.ButtonControls.InfoButton btnInfoNettorendite;
		public Common_UI.Components.Input.PercentageInput naRenditeGesamt1;
		private Infragistics.Win.Misc.UltraLabel label1;
		public Infragistics.Win.Misc.UltraGroupBox groupBox1;
		private Common_UI.Components.Charting.ChartingContainer chartingContainer1;
		public Common_UI.Components.Input.PercentageInput naRenditeGesamt2;
		private Infragistics.Win.Misc.UltraLabel lblRenditeNachSteuer;
		private Infragistics.Win.Misc.UltraLabel lblRenditeminderung;
		public Common_UI.Components.Input.PercentageInput naRenditeMinderungSteuer;
		private Infragistics.Win.Misc.UltraLabel lblIndividuelleVorgabe;
		private Common_UI.ButtonControls.InfoButton btnInfoRenditeminderung;
		public Common_UI.Components.Input.PercentageInput neRenditeVorSteuer;
		private Infragistics.Win.Misc.UltraLabel label2;
		private Tool_UI.UKR.CustomControls.Detailanalysen detailanalysen1;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbRenditevorschlag;
        protected System.Windows.Forms.RadioButton rdbIndividuell;
        protected System.Windows.Forms.RadioButton rdbSparprodukt;
        private Infragistics.Win.Misc.UltraLabel lblSparprodukt;
        private Common_UI.ButtonControls.InfoButton infoRenditeVorSteuer;
    }
}

#pragma warning restore 1591
