/*
 * A WinForms user control shows net contribution amounts per year in a two-column grid and in a
 * bar chart, with radio buttons to switch between monthly and yearly figures. Callers hand in the
 * data through setVersorgungswegRente, which runs fillGUI behind a reentrancy guard. Toggling the
 * monthly button calls fillGUI directly. In monthly mode the grid divides each amount by 12, while
 * the chart factory gets the undivided values plus the monthly flag.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_UI.CustomControls.Nettobeitrag
{
    public class NettobeitragGrafikTabelle : UIBasisControl
    {

        #region DATAFIELDS

        /// <summary>
        /// True while DataUpdated is filling, so a nested DataUpdated call returns at once instead
        /// of filling again.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Source of every displayed value, set by setVersorgungswegRente; fillGUI reads it without
        /// a null check.
        /// </summary>
        private VersorgungswegRente versorgungswegRente;

        #endregion

        #region CONTROLS
        private Steema.TeeChart.TChart chartNettobeitraege;
        private RadioButton rdbMonatswerte;
        private RadioButton rdbJahreswerte;
        private MainGrid fgTabelleJahre;
        private System.ComponentModel.IContainer components;
        #endregion


        public NettobeitragGrafikTabelle()
        {
            InitializeComponent();
        }



        public void setVersorgungswegRente(VersorgungswegRente versorgungswegRente1)
        {
            versorgungswegRente = versorgungswegRente1;
            DataUpdated();
        }

        private void DataUpdated()
        {
            if (updating)
            {
                return;
            }
            updating = true;
            fillGUI();
            updating = false;
        }

		/**
		 * Daten werden in GUI übertragen und Tabelle bzw. Grafik befüllt
		 */
		public override void fillGUI()
		{
			// Becomes the header suffix, e.g. "Ersparnis pro Monat".
			var field1 = rdbMonatswerte.Checked ? "Monat" : "Jahr";

			// if monthly display is selected, the values needs to be divided by 12
			int divideBy = 1;
			if (rdbMonatswerte.Checked)
			{
				divideBy = 12; //Monatsdarstellung
			}

			IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
			columns.add(new GridColumnDescription("Jahr", typeof(int), 48, string.Empty, true, null, false));
			columns.add(new GridColumnDescription("Ersparnis pro " + field1, typeof(decimal), 124, "C2", true, null, false));

			IListJN<object[]> data = new ListJN<object[]>();
			foreach (BetragDatum betragDatum in versorgungswegRente.getNettobeitragAlleJahre())
			{
				// Example: a stored amount of 1200 shows as 100 in monthly mode and 1200 in yearly
				// mode.
				data.add(new object[] { betragDatum.getJahr(), (betragDatum.getBetragswert()/divideBy) });
			}

			// Tabelle befüllen
			fgTabelleJahre.setData(columns, data);


			// Grafische Darstellung
			chartNettobeitraege.Chart = ChartFactory.createBarChartNettobeitraege(versorgungswegRente.getNettobeitragAlleJahre(), versorgungswegRente.getSchnittNettobeitrag(), rdbMonatswerte.Checked);
			chartNettobeitraege.BackColor = Color.Transparent;
			chartNettobeitraege.Refresh();
		}

		/**
		 * Grafik und Tabelle für Übergang von Monats- auf Jahresdarstellung entsprechend aktualisieren
		 */
		private void rdbMonatswerte_CheckedChanged(object sender, EventArgs e)
		{	
			// Only this button has a handler, but unchecking it also raises CheckedChanged, so
			// switching in either direction refreshes once.
			fillGUI();
		}


		#region Component Designer generated code

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
			Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
			this.chartNettobeitraege = new Steema.TeeChart.TChart();
			this.rdbMonatswerte = new System.Windows.Forms.RadioButton();
			this.rdbJahreswerte = new System.Windows.Forms.RadioButton();
			this.fgTabelleJahre = new Common_UI.Components.Grids.MainGrid();
			((System.ComponentModel.ISupportInitialize)(this.fgTabelleJahre)).BeginInit();
			this.SuspendLayout();
			// 
			// chartNettobeitraege
			// 
			this.chartNettobeitraege.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
						| System.Windows.Forms.AnchorStyles.Left)
						| System.Windows.Forms.AnchorStyles.Right)));
			// 
			// chartNettobeitraege.Aspect
			// 
			this.chartNettobeitraege.Aspect.ElevationFloat = 345;
			this.chartNettobeitraege.Aspect.RotationFloat = 345;
			// 
			// chartNettobeitraege.Axes.Bottom
			// 
			this.chartNettobeitraege.Axes.Bottom.Automatic = true;
			this.chartNettobeitraege.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.chartNettobeitraege.Axes.Bottom.Grid.ZPosition = 0;
			// 
			// chartNettobeitraege.Axes.Depth
			// 
			this.chartNettobeitraege.Axes.Depth.Automatic = true;
			this.chartNettobeitraege.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.chartNettobeitraege.Axes.Depth.Grid.ZPosition = 0;
			// 
			// chartNettobeitraege.Axes.DepthTop
			// 
			this.chartNettobeitraege.Axes.DepthTop.Automatic = true;
			this.chartNettobeitraege.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.chartNettobeitraege.Axes.DepthTop.Grid.ZPosition = 0;
			// 
			// chartNettobeitraege.Axes.Left
			// 
			this.chartNettobeitraege.Axes.Left.Automatic = true;
			this.chartNettobeitraege.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.chartNettobeitraege.Axes.Left.Grid.ZPosition = 0;
			// 
			// chartNettobeitraege.Axes.Right
			// 
			this.chartNettobeitraege.Axes.Right.Automatic = true;
			this.chartNettobeitraege.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.chartNettobeitraege.Axes.Right.Grid.ZPosition = 0;
			// 
			// chartNettobeitraege.Axes.Top
			// 
			this.chartNettobeitraege.Axes.Top.Automatic = true;
			this.chartNettobeitraege.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.chartNettobeitraege.Axes.Top.Grid.ZPosition = 0;
			this.chartNettobeitraege.BackColor = System.Drawing.Color.Transparent;
			// 
			// chartNettobeitraege.Header
			// 
			this.chartNettobeitraege.Header.Lines = new string[] {
        "TeeChart"};
			// 
			// chartNettobeitraege.Legend
			// 
			this.chartNettobeitraege.Legend.Shadow.Visible = true;
			this.chartNettobeitraege.Legend.Title.Font.Bold = true;
			this.chartNettobeitraege.Legend.Title.Pen.Visible = false;
			this.chartNettobeitraege.Location = new System.Drawing.Point(223, -2);
			this.chartNettobeitraege.Name = "chartNettobeitraege";
			this.chartNettobeitraege.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
			this.chartNettobeitraege.Size = new System.Drawing.Size(418, 290);
			this.chartNettobeitraege.TabIndex = 3;
			this.chartNettobeitraege.TabStop = false;
			// 
			// chartNettobeitraege.Walls.Back
			// 
			this.chartNettobeitraege.Walls.Back.AutoHide = false;
			// 
			// chartNettobeitraege.Walls.Bottom
			// 
			this.chartNettobeitraege.Walls.Bottom.AutoHide = false;
			// 
			// chartNettobeitraege.Walls.Left
			// 
			this.chartNettobeitraege.Walls.Left.AutoHide = false;
			// 
			// chartNettobeitraege.Walls.Right
			// 
			this.chartNettobeitraege.Walls.Right.AutoHide = false;
			// 
			// rdbMonatswerte
			// 
			this.rdbMonatswerte.AutoSize = true;
			this.rdbMonatswerte.Checked = true;
			this.rdbMonatswerte.Location = new System.Drawing.Point(3, 4);
			this.rdbMonatswerte.Name = "rdbMonatswerte";
			this.rdbMonatswerte.Size = new System.Drawing.Size(73, 17);
			this.rdbMonatswerte.TabIndex = 4;
			this.rdbMonatswerte.TabStop = true;
			this.rdbMonatswerte.Text = "pro Monat";
			this.rdbMonatswerte.CheckedChanged += new System.EventHandler(this.rdbMonatswerte_CheckedChanged);
			// 
			// rdbJahreswerte
			// 
			this.rdbJahreswerte.AutoSize = true;
			this.rdbJahreswerte.Location = new System.Drawing.Point(109, 4);
			this.rdbJahreswerte.Name = "rdbJahreswerte";
			this.rdbJahreswerte.Size = new System.Drawing.Size(63, 17);
			this.rdbJahreswerte.TabIndex = 5;
			this.rdbJahreswerte.TabStop = true;
			this.rdbJahreswerte.Text = "pro Jahr";
			// 
			// fgTabelleJahre
			// 
			this.fgTabelleJahre.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
						| System.Windows.Forms.AnchorStyles.Left)));
			appearance22.BackColor = System.Drawing.SystemColors.Window;
			appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption;
			this.fgTabelleJahre.DisplayLayout.Appearance = appearance22;
			ultraGridBand2.Expandable = false;
			appearance23.BackColor = System.Drawing.Color.White;
			ultraGridBand2.Header.Appearance = appearance23;
			appearance24.BackColor = System.Drawing.Color.White;
			ultraGridBand2.Override.FixedRowAppearance = appearance24;
			this.fgTabelleJahre.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
			this.fgTabelleJahre.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.fgTabelleJahre.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
			this.fgTabelleJahre.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
			appearance25.BackColor = System.Drawing.Color.White;
			this.fgTabelleJahre.DisplayLayout.EmptyRowSettings.CellAppearance = appearance25;
			appearance26.BackColor = System.Drawing.SystemColors.ActiveBorder;
			appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance26.BorderColor = System.Drawing.SystemColors.Window;
			this.fgTabelleJahre.DisplayLayout.GroupByBox.Appearance = appearance26;
			appearance27.ForeColor = System.Drawing.SystemColors.GrayText;
			this.fgTabelleJahre.DisplayLayout.GroupByBox.BandLabelAppearance = appearance27;
			this.fgTabelleJahre.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.fgTabelleJahre.DisplayLayout.GroupByBox.Hidden = true;
			appearance28.BackColor = System.Drawing.SystemColors.ControlLightLight;
			appearance28.BackColor2 = System.Drawing.SystemColors.Control;
			appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance28.ForeColor = System.Drawing.SystemColors.GrayText;
			this.fgTabelleJahre.DisplayLayout.GroupByBox.PromptAppearance = appearance28;
			this.fgTabelleJahre.DisplayLayout.MaxColScrollRegions = 1;
			this.fgTabelleJahre.DisplayLayout.MaxRowScrollRegions = 1;
			appearance29.BackColor = System.Drawing.SystemColors.Window;
			appearance29.ForeColor = System.Drawing.SystemColors.ControlText;
			this.fgTabelleJahre.DisplayLayout.Override.ActiveCellAppearance = appearance29;
			appearance30.BackColor = System.Drawing.SystemColors.Window;
			appearance30.ForeColor = System.Drawing.SystemColors.ControlText;
			this.fgTabelleJahre.DisplayLayout.Override.ActiveRowAppearance = appearance30;
			this.fgTabelleJahre.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
			this.fgTabelleJahre.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
			this.fgTabelleJahre.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
			this.fgTabelleJahre.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
			this.fgTabelleJahre.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.fgTabelleJahre.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
			this.fgTabelleJahre.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			this.fgTabelleJahre.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
			this.fgTabelleJahre.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
			this.fgTabelleJahre.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
			this.fgTabelleJahre.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
			appearance31.BackColor = System.Drawing.SystemColors.Window;
			this.fgTabelleJahre.DisplayLayout.Override.CardAreaAppearance = appearance31;
			appearance32.BorderColor = System.Drawing.Color.Silver;
			appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.fgTabelleJahre.DisplayLayout.Override.CellAppearance = appearance32;
			this.fgTabelleJahre.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect;
			this.fgTabelleJahre.DisplayLayout.Override.CellPadding = 0;
			appearance33.BackColor = System.Drawing.Color.White;
			this.fgTabelleJahre.DisplayLayout.Override.FixedHeaderAppearance = appearance33;
			appearance35.BackColor = System.Drawing.Color.White;
			this.fgTabelleJahre.DisplayLayout.Override.FixedRowAppearance = appearance35;
			this.fgTabelleJahre.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
			appearance36.BackColor = System.Drawing.SystemColors.Control;
			appearance36.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance36.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
			appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance36.BorderColor = System.Drawing.SystemColors.Window;
			this.fgTabelleJahre.DisplayLayout.Override.GroupByRowAppearance = appearance36;
			appearance34.TextHAlignAsString = "Left";
			this.fgTabelleJahre.DisplayLayout.Override.HeaderAppearance = appearance34;
			this.fgTabelleJahre.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
			this.fgTabelleJahre.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
			this.fgTabelleJahre.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
			appearance37.BackColor = System.Drawing.SystemColors.Window;
			appearance37.BorderColor = System.Drawing.Color.Silver;
			this.fgTabelleJahre.DisplayLayout.Override.RowAppearance = appearance37;
			this.fgTabelleJahre.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			this.fgTabelleJahre.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
			this.fgTabelleJahre.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.fgTabelleJahre.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.fgTabelleJahre.DisplayLayout.Override.SummaryDisplayArea = ((Infragistics.Win.UltraWinGrid.SummaryDisplayAreas)(Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None));
			appearance38.BackColor = System.Drawing.SystemColors.ControlLight;
			this.fgTabelleJahre.DisplayLayout.Override.TemplateAddRowAppearance = appearance38;
			this.fgTabelleJahre.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
			this.fgTabelleJahre.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
			this.fgTabelleJahre.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
			this.fgTabelleJahre.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.fgTabelleJahre.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
			this.fgTabelleJahre.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
			this.fgTabelleJahre.Location = new System.Drawing.Point(1, 29);
			this.fgTabelleJahre.Name = "fgTabelleJahre";
			this.fgTabelleJahre.ShowContextMenuExportToExcel = false;
			this.fgTabelleJahre.ShowContextMenuExportToPdf = false;
			this.fgTabelleJahre.Size = new System.Drawing.Size(233, 259);
			this.fgTabelleJahre.TabIndex = 6;
			this.fgTabelleJahre.Text = "mainGrid1";
			this.fgTabelleJahre.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
			this.fgTabelleJahre.UseOwnExport = false;
			// 
			// NettobeitragGrafikTabelle
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.fgTabelleJahre);
			this.Controls.Add(this.rdbJahreswerte);
			this.Controls.Add(this.rdbMonatswerte);
			this.Controls.Add(this.chartNettobeitraege);
			this.Name = "NettobeitragGrafikTabelle";
			this.Size = new System.Drawing.Size(644, 291);
			((System.ComponentModel.ISupportInitialize)(this.fgTabelleJahre)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion
	}
}
