using Infragistics.Win;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Common_UI.Components.Grids;

using System.ComponentModel;


namespace Common_UI.Kinder
{
	partial class KinderUebersicht
    {
        private IContainer components = null;

        private void InitializeComponent()
        {
        	this.components = new System.ComponentModel.Container();
        	Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
        	Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
        	Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
        	Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
        	Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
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
        	Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
        	Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
        	Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
        	this.btnNeu = new Infragistics.Win.Misc.UltraButton();
        	this.btnLoeschen = new Infragistics.Win.Misc.UltraButton();
        	this.btnBearbeiten = new Infragistics.Win.Misc.UltraButton();
        	this.panel1 = new Infragistics.Win.Misc.UltraPanel();
        	this.flexKinder = new Common_UI.Components.Grids.MainGrid();
        	this.panel1.ClientArea.SuspendLayout();
        	this.panel1.SuspendLayout();
        	((System.ComponentModel.ISupportInitialize)(this.flexKinder)).BeginInit();
        	this.SuspendLayout();
        	//
        	// btnNeu
        	//
        	this.btnNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
        	appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
        	this.btnNeu.Appearance = appearance1;
        	this.btnNeu.BackColorInternal = System.Drawing.Color.White;
        	this.btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
        	this.btnNeu.ForeColor = System.Drawing.Color.MidnightBlue;
        	this.btnNeu.Location = new System.Drawing.Point(5, 4);
        	this.btnNeu.Margin = new System.Windows.Forms.Padding(0);
        	this.btnNeu.Name = "btnNeu";
        	this.btnNeu.Size = new System.Drawing.Size(96, 25);
        	this.btnNeu.TabIndex = 9;
        	this.btnNeu.Tag = "buttonDefault";
        	this.btnNeu.Text = "Neu";
        	this.btnNeu.Click += new System.EventHandler(this.btnNeu_Click);
        	//
        	// btnLoeschen
        	//
        	this.btnLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
        	appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
        	this.btnLoeschen.Appearance = appearance2;
        	this.btnLoeschen.BackColorInternal = System.Drawing.Color.White;
        	this.btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
        	this.btnLoeschen.ForeColor = System.Drawing.Color.MidnightBlue;
        	this.btnLoeschen.Location = new System.Drawing.Point(253, 4);
        	this.btnLoeschen.Margin = new System.Windows.Forms.Padding(0);
        	this.btnLoeschen.Name = "btnLoeschen";
        	this.btnLoeschen.Size = new System.Drawing.Size(96, 25);
        	this.btnLoeschen.TabIndex = 11;
        	this.btnLoeschen.Tag = "buttonDefault";
        	this.btnLoeschen.Text = "Löschen";
        	this.btnLoeschen.Click += new System.EventHandler(this.btnLoeschen_Click);
        	//
        	// btnBearbeiten
        	//
        	this.btnBearbeiten.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)
        	            | System.Windows.Forms.AnchorStyles.Right)));
        	appearance3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
        	this.btnBearbeiten.Appearance = appearance3;
        	this.btnBearbeiten.BackColorInternal = System.Drawing.Color.White;
        	this.btnBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
        	this.btnBearbeiten.ForeColor = System.Drawing.Color.MidnightBlue;
        	this.btnBearbeiten.Location = new System.Drawing.Point(121, 4);
        	this.btnBearbeiten.Margin = new System.Windows.Forms.Padding(0);
        	this.btnBearbeiten.Name = "btnBearbeiten";
        	this.btnBearbeiten.Size = new System.Drawing.Size(111, 25);
        	this.btnBearbeiten.TabIndex = 10;
        	this.btnBearbeiten.Tag = "buttonDefault";
        	this.btnBearbeiten.Text = "Bearbeiten";
        	this.btnBearbeiten.Click += new System.EventHandler(this.btnBearbeiten_Click);
        	//
        	// panel1
        	//
        	//
        	// panel1.ClientArea
        	//
        	this.panel1.ClientArea.Controls.Add(this.btnLoeschen);
        	this.panel1.ClientArea.Controls.Add(this.btnBearbeiten);
        	this.panel1.ClientArea.Controls.Add(this.btnNeu);
        	this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
        	this.panel1.Location = new System.Drawing.Point(0, 99);
        	this.panel1.Name = "panel1";
        	this.panel1.Size = new System.Drawing.Size(363, 34);
        	this.panel1.TabIndex = 14;
        	//
        	// flexKinder
        	//
        	this.flexKinder.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
        	            | System.Windows.Forms.AnchorStyles.Right)));
        	appearance4.BackColor = System.Drawing.SystemColors.Window;
        	appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption;
        	this.flexKinder.DisplayLayout.Appearance = appearance4;
        	ultraGridBand1.Expandable = false;
        	appearance5.BackColor = System.Drawing.Color.White;
        	ultraGridBand1.Header.Appearance = appearance5;
        	appearance6.BackColor = System.Drawing.Color.White;
        	ultraGridBand1.Override.FixedRowAppearance = appearance6;
        	this.flexKinder.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
        	this.flexKinder.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
        	this.flexKinder.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
        	this.flexKinder.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
        	appearance7.BackColor = System.Drawing.Color.White;
        	this.flexKinder.DisplayLayout.EmptyRowSettings.CellAppearance = appearance7;
        	appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder;
        	appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark;
        	appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
        	appearance8.BorderColor = System.Drawing.SystemColors.Window;
        	this.flexKinder.DisplayLayout.GroupByBox.Appearance = appearance8;
        	appearance9.ForeColor = System.Drawing.SystemColors.GrayText;
        	this.flexKinder.DisplayLayout.GroupByBox.BandLabelAppearance = appearance9;
        	this.flexKinder.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
        	this.flexKinder.DisplayLayout.GroupByBox.Hidden = true;
        	appearance10.BackColor = System.Drawing.SystemColors.ControlLightLight;
        	appearance10.BackColor2 = System.Drawing.SystemColors.Control;
        	appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
        	appearance10.ForeColor = System.Drawing.SystemColors.GrayText;
        	this.flexKinder.DisplayLayout.GroupByBox.PromptAppearance = appearance10;
        	this.flexKinder.DisplayLayout.MaxColScrollRegions = 1;
        	this.flexKinder.DisplayLayout.MaxRowScrollRegions = 1;
        	appearance11.BackColor = System.Drawing.SystemColors.Window;
        	appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
        	this.flexKinder.DisplayLayout.Override.ActiveCellAppearance = appearance11;
        	appearance12.BackColor = System.Drawing.SystemColors.Window;
        	appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
        	this.flexKinder.DisplayLayout.Override.ActiveRowAppearance = appearance12;
        	this.flexKinder.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
        	this.flexKinder.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
        	this.flexKinder.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
        	this.flexKinder.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
        	this.flexKinder.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
        	this.flexKinder.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
        	this.flexKinder.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
        	this.flexKinder.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
        	this.flexKinder.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
        	this.flexKinder.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
        	this.flexKinder.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
        	appearance13.BackColor = System.Drawing.SystemColors.Window;
        	this.flexKinder.DisplayLayout.Override.CardAreaAppearance = appearance13;
        	appearance14.BorderColor = System.Drawing.Color.Silver;
        	appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
        	this.flexKinder.DisplayLayout.Override.CellAppearance = appearance14;
        	this.flexKinder.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
        	this.flexKinder.DisplayLayout.Override.CellPadding = 0;
        	appearance15.BackColor = System.Drawing.Color.White;
        	this.flexKinder.DisplayLayout.Override.FixedHeaderAppearance = appearance15;
        	appearance16.BackColor = System.Drawing.Color.White;
        	this.flexKinder.DisplayLayout.Override.FixedRowAppearance = appearance16;
        	this.flexKinder.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
        	appearance17.BackColor = System.Drawing.SystemColors.Control;
        	appearance17.BackColor2 = System.Drawing.SystemColors.ControlDark;
        	appearance17.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
        	appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
        	appearance17.BorderColor = System.Drawing.SystemColors.Window;
        	this.flexKinder.DisplayLayout.Override.GroupByRowAppearance = appearance17;
        	appearance18.TextHAlignAsString = "Left";
        	this.flexKinder.DisplayLayout.Override.HeaderAppearance = appearance18;
        	this.flexKinder.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
        	this.flexKinder.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
        	this.flexKinder.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
        	appearance19.BackColor = System.Drawing.SystemColors.Window;
        	appearance19.BorderColor = System.Drawing.Color.Silver;
        	this.flexKinder.DisplayLayout.Override.RowAppearance = appearance19;
        	this.flexKinder.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
        	this.flexKinder.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
        	this.flexKinder.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
        	this.flexKinder.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
        	this.flexKinder.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
        	appearance20.BackColor = System.Drawing.SystemColors.ControlLight;
        	this.flexKinder.DisplayLayout.Override.TemplateAddRowAppearance = appearance20;
        	this.flexKinder.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
        	this.flexKinder.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
        	this.flexKinder.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
        	this.flexKinder.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
        	this.flexKinder.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
        	this.flexKinder.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
        	this.flexKinder.Location = new System.Drawing.Point(5, 5);
        	this.flexKinder.Name = "flexKinder";
        	this.flexKinder.ShowContextMenuExportToExcel = false;
        	this.flexKinder.ShowContextMenuExportToPdf = false;
        	this.flexKinder.Size = new System.Drawing.Size(353, 92);
        	this.flexKinder.TabIndex = 15;
        	this.flexKinder.Tag = "transparent";
        	this.flexKinder.Text = "mainGrid1";
        	this.flexKinder.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
        	this.flexKinder.UseOwnExport = false;
        	//
        	// KinderUebersicht
        	//
        	this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
        	this.Controls.Add(this.flexKinder);
        	this.Controls.Add(this.panel1);
        	this.Name = "KinderUebersicht";
        	this.Size = new System.Drawing.Size(363, 133);
        	this.panel1.ClientArea.ResumeLayout(false);
        	this.panel1.ResumeLayout(false);
        	((System.ComponentModel.ISupportInitialize)(this.flexKinder)).EndInit();
        	this.ResumeLayout(false);
        }

        private MainGrid flexKinder;

        protected UltraButton btnLoeschen;
        protected UltraButton btnNeu;
        protected UltraButton btnBearbeiten;
        private UltraPanel panel1;
    }
}
