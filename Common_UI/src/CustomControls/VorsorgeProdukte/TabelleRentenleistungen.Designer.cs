namespace Common_UI.CustomControls.VorsorgeProdukte
{
    partial class TabelleRentenleistungen
    {
        private System.ComponentModel.IContainer components;

        private Common_UI.Components.Grids.MainGrid flexRentenProdukte;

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
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.flexRentenProdukte = new Common_UI.Components.Grids.MainGrid();
            ((System.ComponentModel.ISupportInitialize)(this.flexRentenProdukte)).BeginInit();
            this.SuspendLayout();
            // 
            // flexRentenProdukte
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            appearance1.FontData.Name = "Microsoft Sans Serif";
            appearance1.FontData.SizeInPoints = 8.25F;
            this.flexRentenProdukte.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.flexRentenProdukte.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flexRentenProdukte.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexRentenProdukte.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.flexRentenProdukte.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.flexRentenProdukte.DisplayLayout.MaxColScrollRegions = 1;
            this.flexRentenProdukte.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexRentenProdukte.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexRentenProdukte.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.flexRentenProdukte.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.flexRentenProdukte.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.flexRentenProdukte.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.flexRentenProdukte.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.flexRentenProdukte.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.flexRentenProdukte.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flexRentenProdukte.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.flexRentenProdukte.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.flexRentenProdukte.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.flexRentenProdukte.DisplayLayout.Override.CellAppearance = appearance11;
            this.flexRentenProdukte.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flexRentenProdukte.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.flexRentenProdukte.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.flexRentenProdukte.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.flexRentenProdukte.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.flexRentenProdukte.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.flexRentenProdukte.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.flexRentenProdukte.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flexRentenProdukte.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flexRentenProdukte.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.flexRentenProdukte.DisplayLayout.Override.RowAppearance = appearance16;
            this.flexRentenProdukte.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flexRentenProdukte.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexRentenProdukte.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexRentenProdukte.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flexRentenProdukte.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.flexRentenProdukte.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flexRentenProdukte.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flexRentenProdukte.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.flexRentenProdukte.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.flexRentenProdukte.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.flexRentenProdukte.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.flexRentenProdukte.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flexRentenProdukte.Location = new System.Drawing.Point(0, 0);
            this.flexRentenProdukte.Name = "flexRentenProdukte";
            this.flexRentenProdukte.ShowContextMenuExportToExcel = false;
            this.flexRentenProdukte.ShowContextMenuExportToPdf = false;
            this.flexRentenProdukte.Size = new System.Drawing.Size(702, 124);
            this.flexRentenProdukte.TabIndex = 0;
            this.flexRentenProdukte.Tag = "ignore";
            this.flexRentenProdukte.Text = "mainGrid1";
            this.flexRentenProdukte.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.flexRentenProdukte.UseOwnExport = false;
            this.flexRentenProdukte.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.flexRentenProdukte_ClickCell);
            // 
            // TabelleRentenleistungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.flexRentenProdukte);
            this.Name = "TabelleRentenleistungen";
            this.Size = new System.Drawing.Size(702, 124);
            this.Tag = "ignore";
            ((System.ComponentModel.ISupportInitialize)(this.flexRentenProdukte)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
