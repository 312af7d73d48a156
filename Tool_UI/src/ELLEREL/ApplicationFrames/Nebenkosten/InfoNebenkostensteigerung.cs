/*
 * Shows cost growth on two tabs: an area chart that splits the trend into household energy, flat
 * running costs and net rent, and a line chart of the overall increase. InitializeComponent builds
 * both tab pages, each holding a chart and a source label, and wires the close button. The
 * constructor then applies the base-class styling and key handling and replaces each chart's Chart
 * with one that ChartFactoryELLEREL builds from lists in the scenario's ELLEREL data. The average
 * percentages in the area chart's legend are fixed strings, not values read from the scenario.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Finance;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Print.ELLEREL.Print;

namespace Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten
{
    /// <summary>
    /// Read-only info dialog with two tabbed charts. The scenario is read only in the constructor.
    /// </summary>
    public class InfoNebenkostensteigerung : UIDetailmasken
    {
        #region Fields (2) 

        /// <summary>
        /// Stays null, because InitializeComponent adds nothing to it; Dispose checks for null.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Line chart on the second tab (ultraTabPageControl2).
        /// </summary>
        private Steema.TeeChart.TChart tChartNebenkostensteigerung;
        /// <summary>
        /// Source label on the second tab.
        /// </summary>
        private UltraLabel label2;
        /// <summary>
        /// Area chart on the first tab (ultraTabPageControl1).
        /// </summary>
        private Steema.TeeChart.TChart tChartNebenkostenentwicklungDetail;
        /// <summary>
        /// Source label on the first tab.
        /// </summary>
        private UltraLabel label3;
        /// <summary>
        /// Holds both tab pages and the shared page.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        /// <summary>
        /// Shared page set as SharedControlsPage; nothing is added to it, and it sits at
        /// -10000,-10000.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        /// <summary>
        /// Page for ultraTab1, holding the area chart and label3.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        /// <summary>
        /// Page for ultraTab2, holding the line chart and label2.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;




        #endregion Fields 

        #region Constructors (1) 

        /// <summary>
        /// szenario and its ELLEREL data must not be null, since both are dereferenced without a
        /// check.
        /// </summary>
        public InfoNebenkostensteigerung(ELLERELSzenario szenario)
        {
            // This must run first because it creates both chart controls that are assigned below.
            this.InitializeComponent();

            // These base-class calls run after InitializeComponent, so both tabs and charts
            // already exist.
            setVisualStyle();
            // Key handling is registered on the form itself.
            this.registerKeyEventHandler(this);

            // Fills the second tab's line chart from the single increase list.
            this.tChartNebenkostensteigerung.Chart = ChartFactoryELLEREL.creatLineChartDetailInfo("Überblick Nebenkostensteigerung", szenario.getELLERELDaten().getListNebenKostenSteigerung(), true);

            // The three fixed legend texts follow the order of the three lists: household energy,
            // flat running costs, net rent. Reordering one without the other mislabels the series.
            tChartNebenkostenentwicklungDetail.Chart = ChartFactoryELLEREL.creatAreaChartNebenkostenentwicklungDetail("Nebenkostenentwicklung im Zeitverlauf", szenario.getELLERELDaten().getListNebenkostenHaushaltsenergie(), szenario.getELLERELDaten().getListNebenkostenWohnung(), szenario.getELLERELDaten().getListNebenkostenNettokaltmiete(),
                new ListJN<string>() { "Ø Entwicklung Haushaltsenergie: 3,38 %", 
                                       "Ø Entwicklung Wohnungsnebenkosten: 1,77 %", 
                                       "Ø Entwicklung Nettokaltmiete: 1,33 %" 
                },
                true);
        }

        #endregion Constructors 

        #region Methods (3) 

        // Protected Methods (1) 

        protected override void Dispose(bool disposing)
        {
            // When disposing is false (finalizer path), managed objects must not be touched, so
            // only the base call runs.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Runs in both cases so the base classes release their own resources.
            base.Dispose(disposing);
        }

        // Private Methods (2) 

        private void btnOk_Click(object sender, EventArgs e)
        {
            // The cancel button is hidden, so this is the dialog's only close button.
            Close();
        }

        /// <summary>
        /// Tab order follows the AddRange call, so the area chart tab comes first.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.tChartNebenkostenentwicklungDetail = new Steema.TeeChart.TChart();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.tChartNebenkostensteigerung = new Steema.TeeChart.TChart();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            //
            // pnlHeader
            //
            this.pnlHeader.Size = new System.Drawing.Size(955, 32);
            this.lblTitel.Size = new System.Drawing.Size(413, 13);
            this.lblTitel.Text = "Entwicklung der Nebenkostensteigerung in der Bundesrepublik Deutschland seit 1995";
            //
            // btnAbbrechen
            //
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(493, 369);
            this.btnAbbrechen.Visible = false;
            //
            // btnOk
            //
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(431, 369);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            //
            // ultraTabPageControl1
            //
            this.ultraTabPageControl1.Controls.Add(this.label3);
            this.ultraTabPageControl1.Controls.Add(this.tChartNebenkostenentwicklungDetail);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(933, 299);
            //
            // label3
            //
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(493, 255);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(357, 13);
            this.label3.TabIndex = 335;
            this.label3.Text = "Quelle: Statistisches Bundesamt, Verbraucherpreisindizes für Deutschland ";
            //
            // tChartNebenkostenentwicklungDetail
            //
            this.tChartNebenkostenentwicklungDetail.Aspect.ElevationFloat = 345;
            this.tChartNebenkostenentwicklungDetail.Aspect.RotationFloat = 345;
            this.tChartNebenkostenentwicklungDetail.Axes.Bottom.Automatic = true;
            this.tChartNebenkostenentwicklungDetail.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenentwicklungDetail.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChartNebenkostenentwicklungDetail.Axes.Depth.Automatic = true;
            this.tChartNebenkostenentwicklungDetail.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenentwicklungDetail.Axes.Depth.Grid.ZPosition = 0D;
            this.tChartNebenkostenentwicklungDetail.Axes.DepthTop.Automatic = true;
            this.tChartNebenkostenentwicklungDetail.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenentwicklungDetail.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChartNebenkostenentwicklungDetail.Axes.Left.Automatic = true;
            this.tChartNebenkostenentwicklungDetail.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenentwicklungDetail.Axes.Left.Grid.ZPosition = 0D;
            this.tChartNebenkostenentwicklungDetail.Axes.Right.Automatic = true;
            this.tChartNebenkostenentwicklungDetail.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenentwicklungDetail.Axes.Right.Grid.ZPosition = 0D;
            this.tChartNebenkostenentwicklungDetail.Axes.Top.Automatic = true;
            this.tChartNebenkostenentwicklungDetail.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenentwicklungDetail.Axes.Top.Grid.ZPosition = 0D;
            this.tChartNebenkostenentwicklungDetail.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(249)))), ((int)(((byte)(249)))), ((int)(((byte)(249)))));
            this.tChartNebenkostenentwicklungDetail.Header.Lines = new string[] {
        "TeeChart"};
            this.tChartNebenkostenentwicklungDetail.Legend.Shadow.Visible = true;
            this.tChartNebenkostenentwicklungDetail.Legend.Title.Font.Bold = true;
            this.tChartNebenkostenentwicklungDetail.Legend.Title.Pen.Visible = false;
            this.tChartNebenkostenentwicklungDetail.Location = new System.Drawing.Point(6, 6);
            this.tChartNebenkostenentwicklungDetail.Name = "tChartNebenkostenentwicklungDetail";
            this.tChartNebenkostenentwicklungDetail.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(249)))), ((int)(((byte)(249)))), ((int)(((byte)(249)))));
            this.tChartNebenkostenentwicklungDetail.Size = new System.Drawing.Size(917, 246);
            this.tChartNebenkostenentwicklungDetail.TabIndex = 334;
            this.tChartNebenkostenentwicklungDetail.Walls.Back.AutoHide = false;
            this.tChartNebenkostenentwicklungDetail.Walls.Bottom.AutoHide = false;
            this.tChartNebenkostenentwicklungDetail.Walls.Left.AutoHide = false;
            this.tChartNebenkostenentwicklungDetail.Walls.Right.AutoHide = false;
            //
            // ultraTabPageControl2
            //
            this.ultraTabPageControl2.Controls.Add(this.tChartNebenkostensteigerung);
            this.ultraTabPageControl2.Controls.Add(this.label2);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(933, 299);
            //
            // tChartNebenkostensteigerung
            //
            // 
            // Aspect
            // 
            this.tChartNebenkostensteigerung.Aspect.ElevationFloat = 345;
            this.tChartNebenkostensteigerung.Aspect.RotationFloat = 345;
            this.tChartNebenkostensteigerung.Axes.Bottom.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Depth.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Depth.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.DepthTop.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Left.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Left.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Right.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Right.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Top.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Top.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(249)))), ((int)(((byte)(249)))), ((int)(((byte)(249)))));
            this.tChartNebenkostensteigerung.Header.Lines = new string[] {
        "TeeChart"};
            this.tChartNebenkostensteigerung.Legend.Shadow.Visible = true;
            this.tChartNebenkostensteigerung.Legend.Title.Font.Bold = true;
            this.tChartNebenkostensteigerung.Legend.Title.Pen.Visible = false;
            this.tChartNebenkostensteigerung.Location = new System.Drawing.Point(6, 6);
            this.tChartNebenkostensteigerung.Name = "tChartNebenkostensteigerung";
            this.tChartNebenkostensteigerung.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(249)))), ((int)(((byte)(249)))), ((int)(((byte)(249)))));
            this.tChartNebenkostensteigerung.Size = new System.Drawing.Size(917, 213);
            this.tChartNebenkostensteigerung.TabIndex = 333;
            this.tChartNebenkostensteigerung.Walls.Back.AutoHide = false;
            this.tChartNebenkostensteigerung.Walls.Bottom.AutoHide = false;
            this.tChartNebenkostensteigerung.Walls.Left.AutoHide = false;
            this.tChartNebenkostensteigerung.Walls.Right.AutoHide = false;
            //
            // label2
            //
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(738, 232);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(158, 13);
            this.label2.TabIndex = 334;
            this.label2.Text = "Quelle: Statistisches Bundesamt";
            //
            // ultraTabControl1
            //
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(12, 38);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(937, 325);
            this.ultraTabControl1.TabIndex = 334;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Haushaltsenergie, Wohnungsnebenkosten, Kaltmieten";
            ultraTab2.TabPage = this.ultraTabPageControl2;	
            ultraTab2.Text = "Überblick Nebenkostensteigerung";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            //
            // ultraTabSharedControlsPage1
            //
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(933, 299);
            //
            // InfoNebenkostensteigerung
            //
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(955, 398);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "InfoNebenkostensteigerung";
            this.Text = "Entwicklung der Nebenkostensteigerung in der Bundesrepublik Deutschland seit 1995";
            this.Titel = "Entwicklung der Nebenkostensteigerung in der Bundesrepublik Deutschland seit 1995";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl1.PerformLayout();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion Methods 
    }

}
