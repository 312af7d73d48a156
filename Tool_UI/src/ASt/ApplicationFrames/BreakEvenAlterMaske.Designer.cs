using Tool_UI.ASt.ApplicationFrames;

using System.ComponentModel;
namespace Tool_UI.ASt.ApplicationFrames { 

partial class BreakEvenAlterMaske 
{
    /// <summary> 
    /// Erforderliche Designervariable.
    /// </summary>
    private IContainer components = null; 

    #region Vom Windows Form-Designer generierter Code

    /// <summary> 
    /// Erforderliche Methode für die Designerunterstützung. 
    /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    /// </summary>
    private void InitializeComponent() 
    {
            this.components = new Container();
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
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabAnsparphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.steuernAnsparphase1 = new Common_UI.CustomControls.DetailAnalyseRentenprodukte.SteuernAnsparphase();
            this.utabLeistungsphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.fgLeistungsphase = new Common_UI.Components.Grids.MainGrid();
            this.uTabGrafik = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.tChart1 = new Steema.TeeChart.TChart();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.utabTabelle = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.utabAnsparphase.SuspendLayout();
            this.utabLeistungsphase.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgLeistungsphase)).BeginInit();
            this.uTabGrafik.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.utabTabelle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl2)).BeginInit();
            this.ultraTabControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            //
            // pnlHeader
            //
            this.pnlHeader.Size = new System.Drawing.Size(979, 32);
            this.pnlHeader.TabIndex = 0;
            //
            // lblTitel
            //
            this.lblTitel.Size = new System.Drawing.Size(90, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Break-Even-Alter";
            //
            // btnAbbrechen
            //
            this.btnAbbrechen.Location = new System.Drawing.Point(842, 542);
            this.btnAbbrechen.TabIndex = 11;
            this.btnAbbrechen.Visible = false;
            //
            // btnOk
            //
            this.btnOk.Location = new System.Drawing.Point(462, 542);
            this.btnOk.Size = new System.Drawing.Size(119, 25);
            this.btnOk.TabIndex = 10;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            //
            // utabAnsparphase
            //
            this.utabAnsparphase.Controls.Add(this.steuernAnsparphase1);
            this.utabAnsparphase.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAnsparphase.Name = "utabAnsparphase";
            this.utabAnsparphase.Size = new System.Drawing.Size(937, 423);
            //
            // steuernAnsparphase1
            //
            this.steuernAnsparphase1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.steuernAnsparphase1.Location = new System.Drawing.Point(6, 6);
            this.steuernAnsparphase1.Name = "steuernAnsparphase1";
            this.steuernAnsparphase1.Size = new System.Drawing.Size(903, 393);
            this.steuernAnsparphase1.Style = null;
            this.steuernAnsparphase1.TabIndex = 0;
            this.steuernAnsparphase1.VersorgungswegFondswechsel = null;
            this.steuernAnsparphase1.VersorgungswegKapital = null;
            //
            // utabLeistungsphase
            //
            this.utabLeistungsphase.Controls.Add(this.fgLeistungsphase);
            this.utabLeistungsphase.Location = new System.Drawing.Point(1, 23);
            this.utabLeistungsphase.Name = "utabLeistungsphase";
            this.utabLeistungsphase.Size = new System.Drawing.Size(937, 423);
            //
            // fgLeistungsphase
            //
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgLeistungsphase.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.fgLeistungsphase.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.fgLeistungsphase.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgLeistungsphase.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgLeistungsphase.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.fgLeistungsphase.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.fgLeistungsphase.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgLeistungsphase.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.fgLeistungsphase.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgLeistungsphase.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgLeistungsphase.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.fgLeistungsphase.DisplayLayout.MaxColScrollRegions = 1;
            this.fgLeistungsphase.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgLeistungsphase.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgLeistungsphase.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.fgLeistungsphase.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgLeistungsphase.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgLeistungsphase.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgLeistungsphase.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgLeistungsphase.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgLeistungsphase.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgLeistungsphase.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgLeistungsphase.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgLeistungsphase.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgLeistungsphase.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgLeistungsphase.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.fgLeistungsphase.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgLeistungsphase.DisplayLayout.Override.CellAppearance = appearance11;
            this.fgLeistungsphase.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgLeistungsphase.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.fgLeistungsphase.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.fgLeistungsphase.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.fgLeistungsphase.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.fgLeistungsphase.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.fgLeistungsphase.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.fgLeistungsphase.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgLeistungsphase.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgLeistungsphase.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.fgLeistungsphase.DisplayLayout.Override.RowAppearance = appearance16;
            this.fgLeistungsphase.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgLeistungsphase.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgLeistungsphase.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgLeistungsphase.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgLeistungsphase.DisplayLayout.Override.SummaryDisplayArea = ((Infragistics.Win.UltraWinGrid.SummaryDisplayAreas)(Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None));
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgLeistungsphase.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.fgLeistungsphase.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgLeistungsphase.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgLeistungsphase.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgLeistungsphase.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgLeistungsphase.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgLeistungsphase.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgLeistungsphase.Location = new System.Drawing.Point(6, 6);
            this.fgLeistungsphase.Name = "fgLeistungsphase";
            this.fgLeistungsphase.ShowContextMenuExportToExcel = false;
            this.fgLeistungsphase.ShowContextMenuExportToPdf = false;
            this.fgLeistungsphase.Size = new System.Drawing.Size(824, 379);
            this.fgLeistungsphase.TabIndex = 0;
            this.fgLeistungsphase.Text = "mainGrid1";
            this.fgLeistungsphase.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgLeistungsphase.UseOwnExport = false;
            //
            // uTabGrafik
            //
            this.uTabGrafik.Controls.Add(this.groupBox1);
            this.uTabGrafik.Controls.Add(this.label1);
            this.uTabGrafik.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabGrafik.Name = "uTabGrafik";
            this.uTabGrafik.Size = new System.Drawing.Size(951, 464);
            //
            // groupBox1
            //
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.tChart1);
            this.groupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.groupBox1.Location = new System.Drawing.Point(15, 52);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(920, 403);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.Text = "Vergleich Rentenphase";
            //
            // label3
            //
            this.label3.Location = new System.Drawing.Point(12, 358);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(901, 36);
            this.label3.TabIndex = 2;
            this.label3.Text = "Anmerkung zur Fondslösung: In der Ansparphase wird ein <varInvestmentfonds> besp" +
                "art, in der Rentenphase wird das angesparte Kapital in einem Rentenfonds platz" +
                "iert.";
            //
            // tChart1
            //
            this.tChart1.Aspect.ElevationFloat = 345D;
            this.tChart1.Aspect.RotationFloat = 345D;
            this.tChart1.Axes.Bottom.Automatic = true;
            this.tChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChart1.Axes.Bottom.Title.Font.Size = 9;
            this.tChart1.Axes.Bottom.Title.Font.SizeFloat = 9.25F;
            this.tChart1.Axes.Depth.Automatic = true;
            this.tChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Depth.Grid.ZPosition = 0D;
            this.tChart1.Axes.DepthTop.Automatic = true;
            this.tChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChart1.Axes.Left.Automatic = true;
            this.tChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Left.Grid.ZPosition = 0D;
            this.tChart1.Axes.Right.Automatic = true;
            this.tChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Right.Grid.ZPosition = 0D;
            this.tChart1.Axes.Top.Automatic = true;
            this.tChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Top.Grid.ZPosition = 0D;
            this.tChart1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(201)))), ((int)(((byte)(201)))), ((int)(((byte)(201)))));
            this.tChart1.Header.Lines = new string[] {
        "TeeChart"};
            this.tChart1.Legend.Shadow.Visible = true;
            this.tChart1.Legend.Title.Font.Bold = true;
            this.tChart1.Legend.Title.Pen.Visible = false;
            this.tChart1.Location = new System.Drawing.Point(5, 20);
            this.tChart1.Name = "tChart1";
            this.tChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(201)))), ((int)(((byte)(201)))), ((int)(((byte)(201)))));
            this.tChart1.Size = new System.Drawing.Size(908, 335);
            this.tChart1.TabIndex = 1;
            this.tChart1.Walls.Back.AutoHide = false;
            this.tChart1.Walls.Bottom.AutoHide = false;
            this.tChart1.Walls.Left.AutoHide = false;
            this.tChart1.Walls.Right.AutoHide = false;
            //
            // label1
            //
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label1.Location = new System.Drawing.Point(12, 6);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(932, 43);
            this.label1.TabIndex = 0;
            this.label1.Text = "Bei identischen Nettobeiträgen und identischen Nettorenten, verglichen mit einer" +
                " <varRentenprodukt>, ist Ihr Kapital zum <varAlterKapitalwertLeistungsphaseNull" +
                ">. Lebensjahr komplett aufgebraucht.";
            //
            // utabTabelle
            //
            this.utabTabelle.Controls.Add(this.ultraTabControl2);
            this.utabTabelle.Location = new System.Drawing.Point(1, 23);
            this.utabTabelle.Name = "utabTabelle";
            this.utabTabelle.Size = new System.Drawing.Size(951, 464);
            //
            // ultraTabControl2
            //
            this.ultraTabControl2.Controls.Add(this.ultraTabSharedControlsPage2);
            this.ultraTabControl2.Controls.Add(this.utabAnsparphase);
            this.ultraTabControl2.Controls.Add(this.utabLeistungsphase);
            this.ultraTabControl2.Location = new System.Drawing.Point(3, 6);
            this.ultraTabControl2.Name = "ultraTabControl2";
            this.ultraTabControl2.SharedControlsPage = this.ultraTabSharedControlsPage2;
            this.ultraTabControl2.Size = new System.Drawing.Size(941, 449);
            this.ultraTabControl2.TabIndex = 1;
            ultraTab1.Key = "utabAnsparphase";
            ultraTab1.TabPage = this.utabAnsparphase;
            ultraTab1.Text = "Ansparphase";
            ultraTab2.Key = "utabLeistungsphase";
            ultraTab2.TabPage = this.utabLeistungsphase;
            ultraTab2.Text = "Leistungsphase";
            this.ultraTabControl2.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            //
            // ultraTabSharedControlsPage2
            //
            this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
            this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(937, 423);
            //
            // ultraTabControl1
            //
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.uTabGrafik);
            this.ultraTabControl1.Controls.Add(this.utabTabelle);
            this.ultraTabControl1.Location = new System.Drawing.Point(15, 43);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(955, 490);
            this.ultraTabControl1.TabIndex = 13;
            ultraTab3.Key = "uTabGrafik";
            ultraTab3.TabPage = this.uTabGrafik;
            ultraTab3.Text = "Grafik";
            ultraTab4.Key = "utabTabelle";
            ultraTab4.TabPage = this.utabTabelle;
            ultraTab4.Text = "Tabellen";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab3,
            ultraTab4});
            //
            // ultraTabSharedControlsPage1
            //
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(951, 464);
            //
            // BreakEvenAlterMaske
            //
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(979, 571);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "BreakEvenAlterMaske";
            this.Text = "BreakEvenAlter";
            this.Titel = "Break-Even-Alter";
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.utabAnsparphase.ResumeLayout(false);
            this.utabLeistungsphase.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.fgLeistungsphase)).EndInit();
            this.uTabGrafik.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.utabTabelle.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl2)).EndInit();
            this.ultraTabControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

    }

    #endregion

    private readonly Common_Core.Model.SzenarioDaten.VersorgungswegRente rente;
    private readonly Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel kapital;
    private readonly Tool_Core.ASt.Model.SzenarioDaten.AStRechnerSzenario szenario;

    private Steema.TeeChart.TChart tChart1;
    private Infragistics.Win.Misc.UltraLabel label1;
    private Common_UI.CustomControls.DetailAnalyseRentenprodukte.SteuernAnsparphase steuernAnsparphase1;
    private Infragistics.Win.Misc.UltraGroupBox groupBox1;
    private Infragistics.Win.Misc.UltraLabel label3;
    private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
    private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabGrafik;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabTabelle;
    private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl2;
    private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage2;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAnsparphase;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabLeistungsphase;
    private Common_UI.Components.Grids.MainGrid fgLeistungsphase;
    }
}
