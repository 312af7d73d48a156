using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;

namespace Common_UI.CustomControls.Versorgungsluecke
{
    partial class TabelleVersorgungslueckeNachUmsetzung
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
            this.components = new System.ComponentModel.Container();
            Appearance appearance1 = new Appearance();
            UltraGridBand ultraGridBand1 = new UltraGridBand("", -1);
            Appearance appearance2 = new Appearance();
            Appearance appearance3 = new Appearance();
            Appearance appearance4 = new Appearance();
            Appearance appearance5 = new Appearance();
            Appearance appearance6 = new Appearance();
            Appearance appearance7 = new Appearance();
            Appearance appearance8 = new Appearance();
            Appearance appearance9 = new Appearance();
            Appearance appearance10 = new Appearance();
            Appearance appearance11 = new Appearance();
            Appearance appearance12 = new Appearance();
            Appearance appearance13 = new Appearance();
            Appearance appearance14 = new Appearance();
            Appearance appearance15 = new Appearance();
            Appearance appearance16 = new Appearance();
            Appearance appearance17 = new Appearance();
            flexVersorgungslueckeNachUmsetzung = new Components.Grids.MainGrid();
            ((System.ComponentModel.ISupportInitialize)(this.flexVersorgungslueckeNachUmsetzung)).BeginInit();
            this.SuspendLayout();
            // 
            // flexVersorgungslueckeNachUmsetzung
            // 
            this.flexVersorgungslueckeNachUmsetzung.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.BorderStyle = UIElementBorderStyle.Solid;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.GroupByBox.BorderStyle = UIElementBorderStyle.Solid;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.MaxColScrollRegions = 1;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowAddNew = AllowAddNew.No;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowColMoving = AllowColMoving.NotAllowed;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowColSizing = AllowColSizing.None;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowColSwapping = AllowColSwapping.NotAllowed;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowDelete = DefaultableBoolean.False;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowGroupBy = DefaultableBoolean.False;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.False;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.False;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.Dotted;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = TextTrimming.EllipsisCharacter;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.CellAppearance = appearance11;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortMulti;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.RowAppearance = appearance16;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.RowSizing = RowSizing.Fixed;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.SelectTypeCol = SelectType.None;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.SelectTypeRow = SelectType.None;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.SummaryDisplayArea = SummaryDisplayAreas.None;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.ScrollBounds = ScrollBounds.ScrollToFill;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.ScrollStyle = ScrollStyle.Immediate;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.ViewStyle = ViewStyle.SingleBand;
            this.flexVersorgungslueckeNachUmsetzung.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy;
            this.flexVersorgungslueckeNachUmsetzung.Location = new System.Drawing.Point(3, 0);
            this.flexVersorgungslueckeNachUmsetzung.Name = "flexVersorgungslueckeNachUmsetzung";
            this.flexVersorgungslueckeNachUmsetzung.ShowContextMenuExportToExcel = false;
            this.flexVersorgungslueckeNachUmsetzung.ShowContextMenuExportToPdf = false;
            this.flexVersorgungslueckeNachUmsetzung.Size = new System.Drawing.Size(691, 124);
            this.flexVersorgungslueckeNachUmsetzung.TabIndex = 0;
            this.flexVersorgungslueckeNachUmsetzung.Text = "mainGrid1";
            this.flexVersorgungslueckeNachUmsetzung.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.flexVersorgungslueckeNachUmsetzung.UseOwnExport = false;
            // 
            // TabelleVersorgungslueckeNachUmsetzung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flexVersorgungslueckeNachUmsetzung);
            this.Name = "TabelleVersorgungslueckeNachUmsetzung";
            this.Size = new System.Drawing.Size(692, 124);
            ((System.ComponentModel.ISupportInitialize)(this.flexVersorgungslueckeNachUmsetzung)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Common_UI.Components.Grids.MainGrid flexVersorgungslueckeNachUmsetzung;
    }
}
