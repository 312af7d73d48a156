namespace Common_UI.Versorgungssituation
{
    partial class AuswahlVersorgungsweg
    {
        private System.ComponentModel.IContainer components;
        private Common_UI.Components.Grids.MainGrid fgAuswahl;

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand( "", -1 );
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
            this.fgAuswahl = new Common_UI.Components.Grids.MainGrid();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ( (System.ComponentModel.ISupportInitialize)( this.fgAuswahl ) ).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size( 412, 32 );
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size( 75, 14 );
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point( 221, 284 );
            this.btnAbbrechen.Click += new System.EventHandler( this.btnAbbrechen_Click );
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point( 106, 284 );
            this.btnOk.Click += new System.EventHandler( this.btnOk_Click );
            // 
            // fgAuswahl
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgAuswahl.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.fgAuswahl.DisplayLayout.BandsSerializer.Add( ultraGridBand1 );
            this.fgAuswahl.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAuswahl.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.fgAuswahl.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAuswahl.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAuswahl.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.fgAuswahl.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAuswahl.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAuswahl.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.fgAuswahl.DisplayLayout.MaxColScrollRegions = 1;
            this.fgAuswahl.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAuswahl.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAuswahl.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.fgAuswahl.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgAuswahl.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgAuswahl.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgAuswahl.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgAuswahl.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgAuswahl.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgAuswahl.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgAuswahl.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.fgAuswahl.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgAuswahl.DisplayLayout.Override.CellAppearance = appearance11;
            this.fgAuswahl.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgAuswahl.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.fgAuswahl.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.fgAuswahl.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.fgAuswahl.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAuswahl.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.fgAuswahl.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.fgAuswahl.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgAuswahl.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgAuswahl.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.fgAuswahl.DisplayLayout.Override.RowAppearance = appearance16;
            this.fgAuswahl.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgAuswahl.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAuswahl.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAuswahl.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgAuswahl.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.fgAuswahl.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgAuswahl.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgAuswahl.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgAuswahl.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgAuswahl.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgAuswahl.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgAuswahl.Location = new System.Drawing.Point( 4, 35 );
            this.fgAuswahl.Name = "fgAuswahl";
            this.fgAuswahl.ShowContextMenuExportToExcel = false;
            this.fgAuswahl.ShowContextMenuExportToPdf = false;
            this.fgAuswahl.Size = new System.Drawing.Size( 404, 241 );
            this.fgAuswahl.TabIndex = 32;
            this.fgAuswahl.Text = "mainGrid1";
            this.fgAuswahl.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgAuswahl.UseOwnExport = false;
            this.fgAuswahl.DoubleClick += new System.EventHandler( this.btnOk_Click );
            // 
            // AuswahlVersorgungsweg
            // 
            this.ClientSize = new System.Drawing.Size( 412, 314 );
            this.Controls.Add( this.fgAuswahl );
            this.Name = "AuswahlVersorgungsweg";
            this.Controls.SetChildIndex( this.btnOk, 0 );
            this.Controls.SetChildIndex( this.btnAbbrechen, 0 );
            this.Controls.SetChildIndex( this.pnlHeader, 0 );
            this.Controls.SetChildIndex( this.fgAuswahl, 0 );
            this.pnlHeader.ClientArea.ResumeLayout( false );
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout( false );
            ( (System.ComponentModel.ISupportInitialize)( this.fgAuswahl ) ).EndInit();
            this.ResumeLayout( false );
        }
    }
}
