using System.ComponentModel;
using System.Windows.Forms;
using Common_UI.Components.Grids;
using Infragistics.Win.Misc;
namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    partial class RentenLeistungsphase
    {
        private IContainer components;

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
            components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.pnltop = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbProJahr = new System.Windows.Forms.RadioButton();
            this.rdbProMonat = new System.Windows.Forms.RadioButton();
            this.pnlTabelle = new Infragistics.Win.Misc.UltraPanel();
            this.fgRenten = new Common_UI.Components.Grids.MainGrid();
            this.pnlInteressentEhepartner = new Infragistics.Win.Misc.UltraPanel();
            this.rdbGesamt = new System.Windows.Forms.RadioButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbEhepartner = new System.Windows.Forms.RadioButton();
            this.rdbInteressent = new System.Windows.Forms.RadioButton();
            this.pnltop.ClientArea.SuspendLayout();
            this.pnltop.SuspendLayout();
            this.pnlTabelle.ClientArea.SuspendLayout();
            this.pnlTabelle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgRenten)).BeginInit();
            this.pnlInteressentEhepartner.ClientArea.SuspendLayout();
            this.pnlInteressentEhepartner.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnltop
            // 
            // 
            // pnltop.ClientArea
            // 
            this.pnltop.ClientArea.Controls.Add(this.label1);
            this.pnltop.ClientArea.Controls.Add(this.rdbProJahr);
            this.pnltop.ClientArea.Controls.Add(this.rdbProMonat);
            this.pnltop.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnltop.Location = new System.Drawing.Point(0, 27);
            this.pnltop.Name = "pnltop";
            this.pnltop.Size = new System.Drawing.Size(898, 25);
            this.pnltop.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColorInternal = System.Drawing.Color.Transparent;
            this.label1.Location = new System.Drawing.Point(6, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(98, 14);
            this.label1.TabIndex = 0;
            this.label1.Tag = "transparent";
            this.label1.Text = "Anzeige der Werte";
            // 
            // rdbProJahr
            // 
            this.rdbProJahr.AutoSize = true;
            this.rdbProJahr.BackColor = System.Drawing.Color.Transparent;
            this.rdbProJahr.Location = new System.Drawing.Point(208, 6);
            this.rdbProJahr.Name = "rdbProJahr";
            this.rdbProJahr.Size = new System.Drawing.Size(63, 17);
            this.rdbProJahr.TabIndex = 2;
            this.rdbProJahr.TabStop = true;
            this.rdbProJahr.Tag = "transparent";
            this.rdbProJahr.Text = "pro Jahr";
            this.rdbProJahr.UseVisualStyleBackColor = false;
            // 
            // rdbProMonat
            // 
            this.rdbProMonat.AutoSize = true;
            this.rdbProMonat.BackColor = System.Drawing.Color.Transparent;
            this.rdbProMonat.Location = new System.Drawing.Point(120, 6);
            this.rdbProMonat.Name = "rdbProMonat";
            this.rdbProMonat.Size = new System.Drawing.Size(73, 17);
            this.rdbProMonat.TabIndex = 1;
            this.rdbProMonat.TabStop = true;
            this.rdbProMonat.Tag = "transparent";
            this.rdbProMonat.Text = "pro Monat";
            this.rdbProMonat.UseVisualStyleBackColor = false;
            this.rdbProMonat.CheckedChanged += new System.EventHandler(this.rdbProMonat_CheckedChanged);
            // 
            // pnlTabelle
            // 
            // 
            // pnlTabelle.ClientArea
            // 
            this.pnlTabelle.ClientArea.Controls.Add(this.fgRenten);
            this.pnlTabelle.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlTabelle.Location = new System.Drawing.Point(0, 52);
            this.pnlTabelle.Name = "pnlTabelle";
            this.pnlTabelle.Padding = new System.Windows.Forms.Padding(5);
            this.pnlTabelle.Size = new System.Drawing.Size(898, 320);
            this.pnlTabelle.TabIndex = 2;
            // 
            // fgRenten
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgRenten.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance4.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance4;
            appearance7.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance7;
            this.fgRenten.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.fgRenten.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgRenten.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgRenten.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance19.BackColor = System.Drawing.Color.White;
            this.fgRenten.DisplayLayout.EmptyRowSettings.CellAppearance = appearance19;
            appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance11.BorderColor = System.Drawing.SystemColors.Window;
            this.fgRenten.DisplayLayout.GroupByBox.Appearance = appearance11;
            appearance12.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgRenten.DisplayLayout.GroupByBox.BandLabelAppearance = appearance12;
            this.fgRenten.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgRenten.DisplayLayout.GroupByBox.Hidden = true;
            appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance13.BackColor2 = System.Drawing.SystemColors.Control;
            appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance13.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgRenten.DisplayLayout.GroupByBox.PromptAppearance = appearance13;
            this.fgRenten.DisplayLayout.MaxColScrollRegions = 1;
            this.fgRenten.DisplayLayout.MaxRowScrollRegions = 1;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgRenten.DisplayLayout.Override.ActiveCellAppearance = appearance14;
            appearance15.BackColor = System.Drawing.SystemColors.Window;
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgRenten.DisplayLayout.Override.ActiveRowAppearance = appearance15;
            this.fgRenten.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgRenten.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgRenten.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgRenten.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgRenten.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgRenten.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgRenten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgRenten.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgRenten.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgRenten.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgRenten.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            this.fgRenten.DisplayLayout.Override.CardAreaAppearance = appearance16;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgRenten.DisplayLayout.Override.CellAppearance = appearance17;
            this.fgRenten.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgRenten.DisplayLayout.Override.CellPadding = 0;
            appearance18.BackColor = System.Drawing.Color.White;
            this.fgRenten.DisplayLayout.Override.FixedHeaderAppearance = appearance18;
            appearance20.BackColor = System.Drawing.Color.White;
            this.fgRenten.DisplayLayout.Override.FixedRowAppearance = appearance20;
            this.fgRenten.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance21.BackColor = System.Drawing.SystemColors.Control;
            appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance21.BorderColor = System.Drawing.SystemColors.Window;
            this.fgRenten.DisplayLayout.Override.GroupByRowAppearance = appearance21;
            appearance22.TextHAlignAsString = "Left";
            this.fgRenten.DisplayLayout.Override.HeaderAppearance = appearance22;
            this.fgRenten.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgRenten.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgRenten.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance2.BackColor = System.Drawing.SystemColors.Window;
            appearance2.BorderColor = System.Drawing.Color.Silver;
            this.fgRenten.DisplayLayout.Override.RowAppearance = appearance2;
            this.fgRenten.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgRenten.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgRenten.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgRenten.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgRenten.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance3.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgRenten.DisplayLayout.Override.TemplateAddRowAppearance = appearance3;
            this.fgRenten.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgRenten.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgRenten.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.fgRenten.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgRenten.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgRenten.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgRenten.Location = new System.Drawing.Point(5, 5);
            this.fgRenten.Name = "fgRenten";
            this.fgRenten.ShowContextMenuExportToExcel = false;
            this.fgRenten.ShowContextMenuExportToPdf = false;
            this.fgRenten.Size = new System.Drawing.Size(890, 310);
            this.fgRenten.TabIndex = 0;
            this.fgRenten.Text = "mainGrid1";
            this.fgRenten.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgRenten.UseOwnExport = false;
            // 
            // pnlInteressentEhepartner
            // 
            // 
            // pnlInteressentEhepartner.ClientArea
            // 
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbGesamt);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.label2);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbEhepartner);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbInteressent);
            this.pnlInteressentEhepartner.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlInteressentEhepartner.Location = new System.Drawing.Point(0, 0);
            this.pnlInteressentEhepartner.Name = "pnlInteressentEhepartner";
            this.pnlInteressentEhepartner.Size = new System.Drawing.Size(898, 27);
            this.pnlInteressentEhepartner.TabIndex = 4;
            // 
            // rdbGesamt
            // 
            this.rdbGesamt.AutoSize = true;
            this.rdbGesamt.BackColor = System.Drawing.Color.Transparent;
            this.rdbGesamt.Location = new System.Drawing.Point(298, 10);
            this.rdbGesamt.Name = "rdbGesamt";
            this.rdbGesamt.Size = new System.Drawing.Size(61, 17);
            this.rdbGesamt.TabIndex = 6;
            this.rdbGesamt.Tag = "transparent";
            this.rdbGesamt.Text = "Gesamt";
            this.rdbGesamt.UseVisualStyleBackColor = false;
            this.rdbGesamt.CheckedChanged += new System.EventHandler(this.rdbGesamt_CheckedChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 12);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(98, 14);
            this.label2.TabIndex = 3;
            this.label2.Tag = "transparent";
            this.label2.Text = "Anzeige der Werte";
            // 
            // rdbEhepartner
            // 
            this.rdbEhepartner.AutoSize = true;
            this.rdbEhepartner.BackColor = System.Drawing.Color.Transparent;
            this.rdbEhepartner.Location = new System.Drawing.Point(208, 10);
            this.rdbEhepartner.Name = "rdbEhepartner";
            this.rdbEhepartner.Size = new System.Drawing.Size(59, 17);
            this.rdbEhepartner.TabIndex = 5;
            this.rdbEhepartner.Tag = "transparent";
            this.rdbEhepartner.Text = "Partner";
            this.rdbEhepartner.UseVisualStyleBackColor = false;
            this.rdbEhepartner.CheckedChanged += new System.EventHandler(this.rdbEhepartner_CheckedChanged);
            // 
            // rdbInteressent
            // 
            this.rdbInteressent.AutoSize = true;
            this.rdbInteressent.BackColor = System.Drawing.Color.Transparent;
            this.rdbInteressent.Checked = true;
            this.rdbInteressent.Location = new System.Drawing.Point(120, 10);
            this.rdbInteressent.Name = "rdbInteressent";
            this.rdbInteressent.Size = new System.Drawing.Size(77, 17);
            this.rdbInteressent.TabIndex = 4;
            this.rdbInteressent.TabStop = true;
            this.rdbInteressent.Tag = "transparent";
            this.rdbInteressent.Text = "Interessent";
            this.rdbInteressent.UseVisualStyleBackColor = false;
            this.rdbInteressent.CheckedChanged += new System.EventHandler(this.rdbInteressent_CheckedChanged);
            // 
            // RentenLeistungsphase
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlTabelle);
            this.Controls.Add(this.pnltop);
            this.Controls.Add(this.pnlInteressentEhepartner);
            this.Name = "RentenLeistungsphase";
            this.Size = new System.Drawing.Size(898, 372);
            this.pnltop.ClientArea.ResumeLayout(false);
            this.pnltop.ClientArea.PerformLayout();
            this.pnltop.ResumeLayout(false);
            this.pnlTabelle.ClientArea.ResumeLayout(false);
            this.pnlTabelle.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.fgRenten)).EndInit();
            this.pnlInteressentEhepartner.ClientArea.ResumeLayout(false);
            this.pnlInteressentEhepartner.ClientArea.PerformLayout();
            this.pnlInteressentEhepartner.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion
        private UltraPanel pnltop;
        private UltraPanel pnlTabelle;
        private UltraLabel label1;
        private RadioButton rdbProJahr;
        private RadioButton rdbProMonat;
        private MainGrid fgRenten;
        private UltraPanel pnlInteressentEhepartner;
        private UltraLabel label2;
        private RadioButton rdbEhepartner;
        private RadioButton rdbInteressent;
        private RadioButton rdbGesamt;
    }
}
