namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    partial class SteuernAnsparphase
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;



        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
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
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            this.pnltop = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbProJahr = new System.Windows.Forms.RadioButton();
            this.rdbProMonat = new System.Windows.Forms.RadioButton();
            this.fgBeitraege = new Common_UI.Components.Grids.MainGrid();
            this.fgBeitraegeSummen = new Common_UI.Components.Grids.MainGrid();
            this.pnltop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgBeitraege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgBeitraegeSummen)).BeginInit();
            this.SuspendLayout();
            // 
            // pnltop
            // 
            this.pnltop.BackColor = System.Drawing.Color.Transparent;
            // 
            // pnltop.ClientArea
            // 
            this.pnltop.ClientArea.Controls.Add(this.label1);
            this.pnltop.ClientArea.Controls.Add(this.rdbProJahr);
            this.pnltop.ClientArea.Controls.Add(this.rdbProMonat);
            this.pnltop.Location = new System.Drawing.Point(2, 0);
            this.pnltop.Name = "pnltop";
            this.pnltop.Size = new System.Drawing.Size(272, 25);
            this.pnltop.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(1, 3);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(106, 19);
            this.label1.TabIndex = 0;
            this.label1.Tag = "transparent";
            this.label1.Text = "Anzeige der Werte";
            // 
            // rdbProJahr
            // 
            this.rdbProJahr.AutoSize = true;
            this.rdbProJahr.BackColor = System.Drawing.Color.Transparent;
            this.rdbProJahr.Enabled = false;
            this.rdbProJahr.Location = new System.Drawing.Point(196, 3);
            this.rdbProJahr.Name = "rdbProJahr";
            this.rdbProJahr.Size = new System.Drawing.Size(63, 17);
            this.rdbProJahr.TabIndex = 2;
            this.rdbProJahr.TabStop = true;
            this.rdbProJahr.Tag = "transparent";
            this.rdbProJahr.Text = "pro Jahr";
            // 
            // rdbProMonat
            // 
            this.rdbProMonat.AutoSize = true;
            this.rdbProMonat.BackColor = System.Drawing.Color.Transparent;
            this.rdbProMonat.Enabled = false;
            this.rdbProMonat.Location = new System.Drawing.Point(109, 3);
            this.rdbProMonat.Name = "rdbProMonat";
            this.rdbProMonat.Size = new System.Drawing.Size(73, 17);
            this.rdbProMonat.TabIndex = 1;
            this.rdbProMonat.TabStop = true;
            this.rdbProMonat.Tag = "transparent";
            this.rdbProMonat.Text = "pro Monat";
            this.rdbProMonat.CheckedChanged += new System.EventHandler(this.rdbProMonat_CheckedChanged);
            // 
            // fgBeitraege
            // 
            this.fgBeitraege.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance46.BackColor = System.Drawing.SystemColors.Window;
            appearance46.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgBeitraege.DisplayLayout.Appearance = appearance46;
            ultraGridBand1.Expandable = false;
            appearance47.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance47;
            appearance6.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance6;
            this.fgBeitraege.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.fgBeitraege.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgBeitraege.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraege.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance48.BackColor = System.Drawing.Color.White;
            this.fgBeitraege.DisplayLayout.EmptyRowSettings.CellAppearance = appearance48;
            appearance49.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance49.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance49.BorderColor = System.Drawing.SystemColors.Window;
            this.fgBeitraege.DisplayLayout.GroupByBox.Appearance = appearance49;
            appearance50.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgBeitraege.DisplayLayout.GroupByBox.BandLabelAppearance = appearance50;
            this.fgBeitraege.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgBeitraege.DisplayLayout.GroupByBox.Hidden = true;
            appearance57.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance57.BackColor2 = System.Drawing.SystemColors.Control;
            appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance57.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgBeitraege.DisplayLayout.GroupByBox.PromptAppearance = appearance57;
            this.fgBeitraege.DisplayLayout.MaxColScrollRegions = 1;
            this.fgBeitraege.DisplayLayout.MaxRowScrollRegions = 1;
            appearance58.BackColor = System.Drawing.SystemColors.Window;
            appearance58.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgBeitraege.DisplayLayout.Override.ActiveCellAppearance = appearance58;
            appearance59.BackColor = System.Drawing.SystemColors.Window;
            appearance59.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgBeitraege.DisplayLayout.Override.ActiveRowAppearance = appearance59;
            this.fgBeitraege.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgBeitraege.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgBeitraege.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgBeitraege.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgBeitraege.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraege.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraege.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraege.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True;
            this.fgBeitraege.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgBeitraege.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgBeitraege.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance61.BackColor = System.Drawing.SystemColors.Window;
            this.fgBeitraege.DisplayLayout.Override.CardAreaAppearance = appearance61;
            appearance63.BorderColor = System.Drawing.Color.Silver;
            appearance63.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgBeitraege.DisplayLayout.Override.CellAppearance = appearance63;
            this.fgBeitraege.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgBeitraege.DisplayLayout.Override.CellPadding = 0;
            appearance67.BackColor = System.Drawing.Color.White;
            this.fgBeitraege.DisplayLayout.Override.FixedHeaderAppearance = appearance67;
            appearance69.BackColor = System.Drawing.Color.White;
            this.fgBeitraege.DisplayLayout.Override.FixedRowAppearance = appearance69;
            this.fgBeitraege.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance71.BackColor = System.Drawing.SystemColors.Control;
            appearance71.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance71.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance71.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance71.BorderColor = System.Drawing.SystemColors.Window;
            this.fgBeitraege.DisplayLayout.Override.GroupByRowAppearance = appearance71;
            appearance73.TextHAlignAsString = "Left";
            this.fgBeitraege.DisplayLayout.Override.HeaderAppearance = appearance73;
            this.fgBeitraege.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgBeitraege.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgBeitraege.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance75.BackColor = System.Drawing.SystemColors.Window;
            appearance75.BorderColor = System.Drawing.Color.Silver;
            this.fgBeitraege.DisplayLayout.Override.RowAppearance = appearance75;
            this.fgBeitraege.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraege.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgBeitraege.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgBeitraege.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgBeitraege.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance1.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgBeitraege.DisplayLayout.Override.TemplateAddRowAppearance = appearance1;
            this.fgBeitraege.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgBeitraege.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgBeitraege.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgBeitraege.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgBeitraege.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgBeitraege.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgBeitraege.Location = new System.Drawing.Point(6, 31);
            this.fgBeitraege.Name = "fgBeitraege";
            this.fgBeitraege.ShowContextMenuExportToExcel = false;
            this.fgBeitraege.ShowContextMenuExportToPdf = false;
            this.fgBeitraege.Size = new System.Drawing.Size(854, 326);
            this.fgBeitraege.TabIndex = 2;
            this.fgBeitraege.Text = "mainGrid1";
            this.fgBeitraege.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgBeitraege.UseOwnExport = false;
            // 
            // fgBeitraegeSummen
            // 
            appearance2.BackColor = System.Drawing.SystemColors.Window;
            appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgBeitraegeSummen.DisplayLayout.Appearance = appearance2;
            ultraGridBand2.Expandable = false;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Header.Appearance = appearance3;
            appearance7.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Override.FixedRowAppearance = appearance7;
            this.fgBeitraegeSummen.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.fgBeitraegeSummen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgBeitraegeSummen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraegeSummen.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance8.BackColor = System.Drawing.Color.White;
            this.fgBeitraegeSummen.DisplayLayout.EmptyRowSettings.CellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.fgBeitraegeSummen.DisplayLayout.GroupByBox.Appearance = appearance9;
            appearance10.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgBeitraegeSummen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance10;
            this.fgBeitraegeSummen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgBeitraegeSummen.DisplayLayout.GroupByBox.Hidden = true;
            appearance11.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance11.BackColor2 = System.Drawing.SystemColors.Control;
            appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance11.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgBeitraegeSummen.DisplayLayout.GroupByBox.PromptAppearance = appearance11;
            this.fgBeitraegeSummen.DisplayLayout.MaxColScrollRegions = 1;
            this.fgBeitraegeSummen.DisplayLayout.MaxRowScrollRegions = 1;
            appearance12.BackColor = System.Drawing.SystemColors.Window;
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgBeitraegeSummen.DisplayLayout.Override.ActiveCellAppearance = appearance12;
            appearance13.BackColor = System.Drawing.SystemColors.Window;
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgBeitraegeSummen.DisplayLayout.Override.ActiveRowAppearance = appearance13;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True;
            this.fgBeitraegeSummen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgBeitraegeSummen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgBeitraegeSummen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            this.fgBeitraegeSummen.DisplayLayout.Override.CardAreaAppearance = appearance14;
            appearance15.BorderColor = System.Drawing.Color.Silver;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgBeitraegeSummen.DisplayLayout.Override.CellAppearance = appearance15;
            this.fgBeitraegeSummen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgBeitraegeSummen.DisplayLayout.Override.CellPadding = 0;
            appearance16.BackColor = System.Drawing.Color.White;
            this.fgBeitraegeSummen.DisplayLayout.Override.FixedHeaderAppearance = appearance16;
            appearance17.BackColor = System.Drawing.Color.White;
            this.fgBeitraegeSummen.DisplayLayout.Override.FixedRowAppearance = appearance17;
            this.fgBeitraegeSummen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance18.BackColor = System.Drawing.SystemColors.Control;
            appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance18.BorderColor = System.Drawing.SystemColors.Window;
            this.fgBeitraegeSummen.DisplayLayout.Override.GroupByRowAppearance = appearance18;
            appearance19.TextHAlignAsString = "Left";
            this.fgBeitraegeSummen.DisplayLayout.Override.HeaderAppearance = appearance19;
            this.fgBeitraegeSummen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgBeitraegeSummen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgBeitraegeSummen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.Color.Silver;
            this.fgBeitraegeSummen.DisplayLayout.Override.RowAppearance = appearance20;
            this.fgBeitraegeSummen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgBeitraegeSummen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgBeitraegeSummen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgBeitraegeSummen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgBeitraegeSummen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance21.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgBeitraegeSummen.DisplayLayout.Override.TemplateAddRowAppearance = appearance21;
            this.fgBeitraegeSummen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgBeitraegeSummen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgBeitraegeSummen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgBeitraegeSummen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgBeitraegeSummen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgBeitraegeSummen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgBeitraegeSummen.Location = new System.Drawing.Point(6, 363);
            this.fgBeitraegeSummen.Name = "fgBeitraegeSummen";
            this.fgBeitraegeSummen.ShowContextMenuExportToExcel = false;
            this.fgBeitraegeSummen.ShowContextMenuExportToPdf = false;
            this.fgBeitraegeSummen.Size = new System.Drawing.Size(832, 20);
            this.fgBeitraegeSummen.TabIndex = 3;
            this.fgBeitraegeSummen.Text = "mainGrid2";
            this.fgBeitraegeSummen.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgBeitraegeSummen.UseOwnExport = false;
            // 
            // SteuernAnsparphase
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.fgBeitraegeSummen);
            this.Controls.Add(this.fgBeitraege);
            this.Controls.Add(this.pnltop);
            this.Name = "SteuernAnsparphase";
            this.Size = new System.Drawing.Size(903, 388);
            this.pnltop.ResumeLayout(false);
            this.pnltop.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgBeitraege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgBeitraegeSummen)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel pnltop;
        private Infragistics.Win.Misc.UltraLabel label1;
        private System.Windows.Forms.RadioButton rdbProJahr;
        private System.Windows.Forms.RadioButton rdbProMonat;
        private Components.Grids.MainGrid fgBeitraege;
        private Components.Grids.MainGrid fgBeitraegeSummen;




    }
}
