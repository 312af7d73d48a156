namespace Common_UI.ApplicationFrames.Rechentools
{
    partial class Darlehen
    {
        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGrid1 = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.cbZahlungsweise = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingZahlungsweise = new System.Windows.Forms.BindingSource(this.components);
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblLaufzeit = new Infragistics.Win.Misc.UltraLabel();
            this.lblKapital = new Infragistics.Win.Misc.UltraLabel();
            this.lblZins = new Infragistics.Win.Misc.UltraLabel();
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.nelaufzeit = new Common_UI.Components.Input.IntegerInput();
            this.neZins = new Common_UI.Components.Input.PercentageInput();
            this.neKapital = new Common_UI.Components.Input.CurrencyInput();
            this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbZahlungsweise)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nelaufzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZins)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(564, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(75, 14);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(431, 484);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(227, 483);
            this.btnOk.Size = new System.Drawing.Size(110, 23);
            this.btnOk.TabIndex = 20;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.chartingContainer1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(545, 233);
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ultraGrid1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(545, 233);
            // 
            // ultraGrid1
            // 
            appearance1.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            this.ultraGrid1.DisplayLayout.GroupByBox.Hidden = true;
            this.ultraGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.ultraGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance5.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance5;
            appearance6.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedRowAppearance = appearance6;
            this.ultraGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            this.ultraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ultraGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            this.ultraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.ultraGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.ultraGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ultraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.ultraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultraGrid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraGrid1.Location = new System.Drawing.Point(0, 0);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new System.Drawing.Size(545, 233);
            this.ultraGrid1.TabIndex = 37;
            this.ultraGrid1.Text = "ultraGrid2";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(3, 206);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(549, 259);
            this.ultraTabControl1.TabIndex = 36;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Grafik";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Ergebnis";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.ultraTabControl1.TabStop = false;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(545, 233);
            // 
            // cbZahlungsweise
            // 
            this.cbZahlungsweise.DataSource = this.bindingZahlungsweise;
            this.cbZahlungsweise.DisplayMember = "Value";
            this.cbZahlungsweise.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbZahlungsweise.Location = new System.Drawing.Point(179, 132);
            this.cbZahlungsweise.Name = "cbZahlungsweise";
            this.cbZahlungsweise.Size = new System.Drawing.Size(143, 21);
            this.cbZahlungsweise.TabIndex = 3;
            this.cbZahlungsweise.ValueMember = "Key";
            this.cbZahlungsweise.ValueChanged += new System.EventHandler(this.cbZahlungsweise_SelectedIndexChanged);
            // 
            // bindingZahlungsweise
            // 
            this.bindingZahlungsweise.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(24, 132);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(151, 22);
            this.label1.TabIndex = 45;
            this.label1.Text = "Zahlungsweise (Zins)";
            // 
            // lblLaufzeit
            // 
            this.lblLaufzeit.Location = new System.Drawing.Point(24, 168);
            this.lblLaufzeit.Name = "lblLaufzeit";
            this.lblLaufzeit.Size = new System.Drawing.Size(151, 22);
            this.lblLaufzeit.TabIndex = 43;
            this.lblLaufzeit.Text = "Laufzeit";
            // 
            // lblKapital
            // 
            this.lblKapital.Location = new System.Drawing.Point(24, 60);
            this.lblKapital.Name = "lblKapital";
            this.lblKapital.Size = new System.Drawing.Size(151, 22);
            this.lblKapital.TabIndex = 41;
            this.lblKapital.Text = "Kapital";
            // 
            // lblZins
            // 
            this.lblZins.Location = new System.Drawing.Point(24, 96);
            this.lblZins.Name = "lblZins";
            this.lblZins.Size = new System.Drawing.Size(151, 22);
            this.lblZins.TabIndex = 42;
            this.lblZins.Text = "Zins";
            // 
            // lblJahre
            // 
            this.lblJahre.Location = new System.Drawing.Point(284, 168);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(77, 22);
            this.lblJahre.TabIndex = 44;
            this.lblJahre.Text = "Jahre";
            // 
            // nelaufzeit
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.nelaufzeit.Appearance = appearance7;
            this.nelaufzeit.AutoSize = false;
            this.nelaufzeit.Location = new System.Drawing.Point(179, 168);
            this.nelaufzeit.MaxValue = 50;
            this.nelaufzeit.Name = "nelaufzeit";
            this.nelaufzeit.PromptChar = ' ';
            this.nelaufzeit.Size = new System.Drawing.Size(100, 22);
            this.nelaufzeit.TabIndex = 4;
            this.nelaufzeit.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.nelaufzeit.Value = 1;
            this.nelaufzeit.Validated += new System.EventHandler(this.nelaufzeit_Validated);
            // 
            // neZins
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZins.Appearance = appearance8;
            this.neZins.AutoSize = false;
            this.neZins.DataFilter = percentageDataFilter1;
            this.neZins.Location = new System.Drawing.Point(179, 96);
            this.neZins.Margin = new System.Windows.Forms.Padding(0);
            this.neZins.MaskInput = "nnn.nn\\%";
            this.neZins.MaxValue = 50;
            this.neZins.Name = "neZins";
            this.neZins.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neZins.PromptChar = ' ';
            this.neZins.Size = new System.Drawing.Size(100, 22);
            this.neZins.TabIndex = 2;
            this.neZins.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neZins.Validated += new System.EventHandler(this.neZins_Validated);
            // 
            // neKapital
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKapital.Appearance = appearance9;
            this.neKapital.AutoSize = false;
            this.neKapital.Location = new System.Drawing.Point(179, 60);
            this.neKapital.MaxValue = new decimal(new int[] {
            1410065408,
            2,
            0,
            0});
            this.neKapital.Name = "neKapital";
            this.neKapital.PromptChar = ' ';
            this.neKapital.Size = new System.Drawing.Size(100, 22);
            this.neKapital.TabIndex = 1;
            this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
            // 
            // chartingContainer1
            // 
            this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.UltraChart;
            this.chartingContainer1.Location = new System.Drawing.Point(0, 0);
            this.chartingContainer1.Name = "chartingContainer1";
            this.chartingContainer1.Size = new System.Drawing.Size(545, 233);
            this.chartingContainer1.TabIndex = 2;
            // 
            // Darlehen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(564, 509);
            this.Controls.Add(this.cbZahlungsweise);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblLaufzeit);
            this.Controls.Add(this.lblKapital);
            this.Controls.Add(this.lblZins);
            this.Controls.Add(this.lblJahre);
            this.Controls.Add(this.nelaufzeit);
            this.Controls.Add(this.neZins);
            this.Controls.Add(this.neKapital);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Darlehen";
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.neKapital, 0);
            this.Controls.SetChildIndex(this.neZins, 0);
            this.Controls.SetChildIndex(this.nelaufzeit, 0);
            this.Controls.SetChildIndex(this.lblJahre, 0);
            this.Controls.SetChildIndex(this.lblZins, 0);
            this.Controls.SetChildIndex(this.lblKapital, 0);
            this.Controls.SetChildIndex(this.lblLaufzeit, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.cbZahlungsweise, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbZahlungsweise)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nelaufzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZins)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid1;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbZahlungsweise;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeit;
        private Infragistics.Win.Misc.UltraLabel lblKapital;
        private Infragistics.Win.Misc.UltraLabel lblZins;
        private Infragistics.Win.Misc.UltraLabel lblJahre;
        private Common_UI.Components.Input.IntegerInput nelaufzeit;
        private Common_UI.Components.Input.PercentageInput neZins;
        private Common_UI.Components.Input.CurrencyInput neKapital;
        private System.Windows.Forms.BindingSource bindingZahlungsweise;
        private Common_UI.Components.Charting.ChartingContainer chartingContainer1;
    }
}
