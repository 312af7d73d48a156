using Common_UI.Components.Input;
namespace Common_UI.Einstellungen.AllgemeineEinstellungen
{
	public partial class AllgemeineEinstellungen : Common_UI.ApplicationImplementation.Base.UIBasisControl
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            this.neGehaltssteigerung = new Common_UI.Components.Input.PercentageInput();
            this.Label16 = new Infragistics.Win.Misc.UltraLabel();
            this.Label8 = new Infragistics.Win.Misc.UltraLabel();
            this.neInflationsrate = new Common_UI.Components.Input.PercentageInput();
            this.Label6 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBundeslaender = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBundesland = new System.Windows.Forms.BindingSource(this.components);
            this.neSteigerungPrivateKV = new Common_UI.Components.Input.PercentageInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neErwarteteRentensteigerungGRV = new Common_UI.Components.Input.PercentageInput();
            this.Label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRentensteigerung = new Infragistics.Win.Misc.UltraPanel();
            this.btnDetailInfoRentensteigerung = new Common_UI.ButtonControls.InfoButton();
            this.pnlInflation = new Infragistics.Win.Misc.UltraPanel();
            this.btnDetailInfoInflation = new Common_UI.ButtonControls.InfoButton();
            this.pnlSteigerungPrivateKV = new Infragistics.Win.Misc.UltraPanel();
            this.btnDetailInfoGehaltssteigerung = new Common_UI.ButtonControls.InfoButton();
            this.pnlGehaltssteigerung = new Infragistics.Win.Misc.UltraPanel();
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflationsrate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBundeslaender)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteigerungPrivateKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neErwarteteRentensteigerungGRV)).BeginInit();
            this.pnlRentensteigerung.ClientArea.SuspendLayout();
            this.pnlRentensteigerung.SuspendLayout();
            this.pnlInflation.ClientArea.SuspendLayout();
            this.pnlInflation.SuspendLayout();
            this.pnlSteigerungPrivateKV.ClientArea.SuspendLayout();
            this.pnlSteigerungPrivateKV.SuspendLayout();
            this.pnlGehaltssteigerung.ClientArea.SuspendLayout();
            this.pnlGehaltssteigerung.SuspendLayout();
            this.SuspendLayout();
            // 
            // neGehaltssteigerung
            // 
            this.neGehaltssteigerung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGehaltssteigerung.Appearance = appearance1;
            this.neGehaltssteigerung.AutoSize = false;
            this.neGehaltssteigerung.DataFilter = percentageDataFilter1;
            this.neGehaltssteigerung.Location = new System.Drawing.Point(423, 0);
            this.neGehaltssteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.neGehaltssteigerung.MaskInput = "nnn.nn\\%";
            this.neGehaltssteigerung.MaxValue = 10;
            this.neGehaltssteigerung.Name = "neGehaltssteigerung";
            this.neGehaltssteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGehaltssteigerung.PromptChar = ' ';
            this.neGehaltssteigerung.Size = new System.Drawing.Size(80, 22);
            this.neGehaltssteigerung.TabIndex = 2;
            this.neGehaltssteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGehaltssteigerung.Validated += new System.EventHandler(this.neGehaltssteigerung_Validated);
            // 
            // Label16
            // 
            this.Label16.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.Label16.Location = new System.Drawing.Point(8, 10);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(409, 20);
            this.Label16.TabIndex = 0;
            this.Label16.Text = "Bundesland";
            // 
            // Label8
            // 
            this.Label8.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.Label8.Location = new System.Drawing.Point(8, 0);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(382, 20);
            this.Label8.TabIndex = 2;
            this.Label8.Text = "Gehaltssteigerung pro Jahr";
            // 
            // neInflationsrate
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neInflationsrate.Appearance = appearance2;
            this.neInflationsrate.AutoSize = false;
            this.neInflationsrate.DataFilter = percentageDataFilter2;
            this.neInflationsrate.Location = new System.Drawing.Point(423, 0);
            this.neInflationsrate.Margin = new System.Windows.Forms.Padding(0);
            this.neInflationsrate.MaskInput = "nnn.nn\\%";
            this.neInflationsrate.MaxValue = 100;
            this.neInflationsrate.Name = "neInflationsrate";
            this.neInflationsrate.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neInflationsrate.PromptChar = ' ';
            this.neInflationsrate.Size = new System.Drawing.Size(80, 22);
            this.neInflationsrate.TabIndex = 4;
            this.neInflationsrate.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neInflationsrate.Validated += new System.EventHandler(this.neInflationsrate_Validated);
            // 
            // Label6
            // 
            this.Label6.Location = new System.Drawing.Point(8, 0);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(364, 20);
            this.Label6.TabIndex = 8;
            this.Label6.Text = "Inflationsrate pro Jahr";
            // 
            // cbBundeslaender
            // 
            this.cbBundeslaender.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbBundeslaender.DataSource = this.bindingBundesland;
            this.cbBundeslaender.DisplayMember = "Value";
            this.cbBundeslaender.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBundeslaender.Location = new System.Drawing.Point(423, 10);
            this.cbBundeslaender.Name = "cbBundeslaender";
            this.cbBundeslaender.Size = new System.Drawing.Size(251, 21);
            this.cbBundeslaender.TabIndex = 1;
            this.cbBundeslaender.ValueMember = "Key";
            this.cbBundeslaender.ValueChanged += new System.EventHandler(this.cbBundeslaender_SelectedIndexChanged);
            // 
            // bindingBundesland
            // 
            this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum,string>);
            // 
            // neSteigerungPrivateKV
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteigerungPrivateKV.Appearance = appearance3;
            this.neSteigerungPrivateKV.AutoSize = false;
            this.neSteigerungPrivateKV.DataFilter = percentageDataFilter3;
            this.neSteigerungPrivateKV.Location = new System.Drawing.Point(423, 0);
            this.neSteigerungPrivateKV.Margin = new System.Windows.Forms.Padding(0);
            this.neSteigerungPrivateKV.MaskInput = "nnn.nn\\%";
            this.neSteigerungPrivateKV.MaxValue = 7;
            this.neSteigerungPrivateKV.Name = "neSteigerungPrivateKV";
            this.neSteigerungPrivateKV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neSteigerungPrivateKV.PromptChar = ' ';
            this.neSteigerungPrivateKV.Size = new System.Drawing.Size(80, 22);
            this.neSteigerungPrivateKV.TabIndex = 3;
            this.neSteigerungPrivateKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteigerungPrivateKV.Validated += new System.EventHandler(this.neSteigerungPrivateKV_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(409, 20);
            this.label1.TabIndex = 6;
            this.label1.Text = "Steigerung privater Krankenversicherungsbeiträge pro Jahr";
            // 
            // neErwarteteRentensteigerungGRV
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neErwarteteRentensteigerungGRV.Appearance = appearance4;
            this.neErwarteteRentensteigerungGRV.AutoSize = false;
            this.neErwarteteRentensteigerungGRV.DataFilter = percentageDataFilter4;
            this.neErwarteteRentensteigerungGRV.Location = new System.Drawing.Point(423, 0);
            this.neErwarteteRentensteigerungGRV.Margin = new System.Windows.Forms.Padding(0);
            this.neErwarteteRentensteigerungGRV.MaskInput = "nnn.nn\\%";
            this.neErwarteteRentensteigerungGRV.MaxValue = 7;
            this.neErwarteteRentensteigerungGRV.Name = "neErwarteteRentensteigerungGRV";
            this.neErwarteteRentensteigerungGRV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neErwarteteRentensteigerungGRV.PromptChar = ' ';
            this.neErwarteteRentensteigerungGRV.Size = new System.Drawing.Size(80, 22);
            this.neErwarteteRentensteigerungGRV.TabIndex = 5;
            this.neErwarteteRentensteigerungGRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neErwarteteRentensteigerungGRV.Validated += new System.EventHandler(this.neErwarteteRentensteigerungGRV_Validated);
            // 
            // Label3
            // 
            this.Label3.Location = new System.Drawing.Point(8, 0);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(364, 20);
            this.Label3.TabIndex = 10;
            this.Label3.Text = "Erwartete Rentensteigerung der gesetzlichen Rente pro Jahr";
            // 
            // pnlRentensteigerung
            // 
            this.pnlRentensteigerung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlRentensteigerung.ClientArea
            // 
            this.pnlRentensteigerung.ClientArea.Controls.Add(this.btnDetailInfoRentensteigerung);
            this.pnlRentensteigerung.ClientArea.Controls.Add(this.Label3);
            this.pnlRentensteigerung.ClientArea.Controls.Add(this.neErwarteteRentensteigerungGRV);
            this.pnlRentensteigerung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.pnlRentensteigerung.Location = new System.Drawing.Point(0, 130);
            this.pnlRentensteigerung.Name = "pnlRentensteigerung";
            this.pnlRentensteigerung.Size = new System.Drawing.Size(519, 22);
            this.pnlRentensteigerung.TabIndex = 5;
            // 
            // btnDetailInfoRentensteigerung
            // 
            appearance11.BackColor = System.Drawing.Color.Red;
            appearance11.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoRentensteigerung.Appearance = appearance11;
            this.btnDetailInfoRentensteigerung.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoRentensteigerung.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoRentensteigerung.Location = new System.Drawing.Point(396, -1);
            this.btnDetailInfoRentensteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.btnDetailInfoRentensteigerung.Name = "btnDetailInfoRentensteigerung";
            this.btnDetailInfoRentensteigerung.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoRentensteigerung.TabIndex = 11;
            this.btnDetailInfoRentensteigerung.TabStop = false;
            this.btnDetailInfoRentensteigerung.Tag = "infoButton";
            this.btnDetailInfoRentensteigerung.Click += new System.EventHandler(this.btnDetailInfoRentensteigerung_Click);
            // 
            // pnlInflation
            // 
            this.pnlInflation.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlInflation.ClientArea
            // 
            this.pnlInflation.ClientArea.Controls.Add(this.btnDetailInfoInflation);
            this.pnlInflation.ClientArea.Controls.Add(this.Label6);
            this.pnlInflation.ClientArea.Controls.Add(this.neInflationsrate);
            this.pnlInflation.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.pnlInflation.Location = new System.Drawing.Point(0, 100);
            this.pnlInflation.Name = "pnlInflation";
            this.pnlInflation.Size = new System.Drawing.Size(519, 22);
            this.pnlInflation.TabIndex = 4;
            // 
            // btnDetailInfoInflation
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoInflation.Appearance = appearance12;
            this.btnDetailInfoInflation.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.Location = new System.Drawing.Point(396, 0);
            this.btnDetailInfoInflation.Name = "btnDetailInfoInflation";
            this.btnDetailInfoInflation.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoInflation.TabIndex = 11;
            this.btnDetailInfoInflation.TabStop = false;
            this.btnDetailInfoInflation.Tag = "infoButton";
            this.btnDetailInfoInflation.Click += new System.EventHandler(this.btnDetailInfoInflation_Click);
            // 
            // pnlSteigerungPrivateKV
            // 
            this.pnlSteigerungPrivateKV.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlSteigerungPrivateKV.ClientArea
            // 
            this.pnlSteigerungPrivateKV.ClientArea.Controls.Add(this.label1);
            this.pnlSteigerungPrivateKV.ClientArea.Controls.Add(this.neSteigerungPrivateKV);
            this.pnlSteigerungPrivateKV.Location = new System.Drawing.Point(0, 70);
            this.pnlSteigerungPrivateKV.Name = "pnlSteigerungPrivateKV";
            this.pnlSteigerungPrivateKV.Size = new System.Drawing.Size(519, 22);
            this.pnlSteigerungPrivateKV.TabIndex = 3;
            // 
            // btnDetailInfoGehaltssteigerung
            // 
            appearance13.BackColor = System.Drawing.Color.Red;
            appearance13.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoGehaltssteigerung.Appearance = appearance13;
            this.btnDetailInfoGehaltssteigerung.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoGehaltssteigerung.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoGehaltssteigerung.Location = new System.Drawing.Point(396, -1);
            this.btnDetailInfoGehaltssteigerung.Name = "btnDetailInfoGehaltssteigerung";
            this.btnDetailInfoGehaltssteigerung.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoGehaltssteigerung.TabIndex = 6;
            this.btnDetailInfoGehaltssteigerung.TabStop = false;
            this.btnDetailInfoGehaltssteigerung.Tag = "infoButton";
            this.btnDetailInfoGehaltssteigerung.Click += new System.EventHandler(this.btnDetailInfoGehaltssteigerung_Click);
            // 
            // pnlGehaltssteigerung
            // 
            this.pnlGehaltssteigerung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlGehaltssteigerung.ClientArea
            // 
            this.pnlGehaltssteigerung.ClientArea.Controls.Add(this.Label8);
            this.pnlGehaltssteigerung.ClientArea.Controls.Add(this.btnDetailInfoGehaltssteigerung);
            this.pnlGehaltssteigerung.ClientArea.Controls.Add(this.neGehaltssteigerung);
            this.pnlGehaltssteigerung.Location = new System.Drawing.Point(0, 40);
            this.pnlGehaltssteigerung.Name = "pnlGehaltssteigerung";
            this.pnlGehaltssteigerung.Size = new System.Drawing.Size(519, 22);
            this.pnlGehaltssteigerung.TabIndex = 2;
            // 
            // AllgemeineEinstellungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlGehaltssteigerung);
            this.Controls.Add(this.pnlSteigerungPrivateKV);
            this.Controls.Add(this.pnlInflation);
            this.Controls.Add(this.pnlRentensteigerung);
            this.Controls.Add(this.Label16);
            this.Controls.Add(this.cbBundeslaender);
            this.Name = "AllgemeineEinstellungen";
            this.Size = new System.Drawing.Size(717, 360);
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflationsrate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBundeslaender)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteigerungPrivateKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neErwarteteRentensteigerungGRV)).EndInit();
            this.pnlRentensteigerung.ClientArea.ResumeLayout(false);
            this.pnlRentensteigerung.ResumeLayout(false);
            this.pnlInflation.ClientArea.ResumeLayout(false);
            this.pnlInflation.ResumeLayout(false);
            this.pnlSteigerungPrivateKV.ClientArea.ResumeLayout(false);
            this.pnlSteigerungPrivateKV.ResumeLayout(false);
            this.pnlGehaltssteigerung.ClientArea.ResumeLayout(false);
            this.pnlGehaltssteigerung.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
 
		#endregion
	}
}
