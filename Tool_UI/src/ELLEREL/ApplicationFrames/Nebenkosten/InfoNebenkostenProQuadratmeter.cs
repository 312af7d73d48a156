/*
 * Shows one line chart of running costs per square metre and month by building age, with two fixed
 * text labels and a close button. The constructor first builds the layout in InitializeComponent,
 * then applies the base class's visual style and key handling, and last swaps in a chart from
 * ChartFactoryELLEREL filled by three getters of the scenario's ELLEREL data.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Print.ELLEREL.Print;

namespace Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten
{
    /// <summary>
    /// Read-only info dialog. The scenario is read once in the constructor and not kept.
    /// </summary>
    public class InfoNebenkostenProQuadratmeter : UIDetailmasken
    {
        #region Fields (2) 

        /// <summary>
        /// Stays null, because InitializeComponent adds nothing to it; Dispose checks for null
        /// before using it.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Created and configured by InitializeComponent; the constructor then replaces its Chart
        /// object.
        /// </summary>
        private Steema.TeeChart.TChart tChartNebenkostenProQuadratmeter;
        /// <summary>
        /// Fixed average text below the chart, set only in InitializeComponent.
        /// </summary>
        private UltraLabel label1;
        private UltraLabel label2;
        #endregion Fields 

        #region Constructors (1) 

        public InfoNebenkostenProQuadratmeter(ELLERELSzenario szenario)
        {
            // This must run first because it creates the chart control that is assigned below.
            this.InitializeComponent();

            // Both base-class calls run after InitializeComponent, so every control is already on
            // the form when styling and key handling are applied.
            setVisualStyle();
            // Key handling is registered on the form itself.
            this.registerKeyEventHandler(this);

            // Years, values and average come from the scenario's ELLEREL data. The chart built here
            // replaces the one set up in InitializeComponent.
            this.tChartNebenkostenProQuadratmeter.Chart = ChartFactoryELLEREL.creatLineChartNebenkostenproQuadratmete("Nebenkosten pro Quadratmeter und Monat nach Baualter", szenario.getELLERELDaten().getNebenKostenJeQMJahre(), szenario.getELLERELDaten().getNebenKostenJeQMWerte(), szenario.getELLERELDaten().getNebenKostenJeQMAVG());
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
            // Wired to btnOk.Click in InitializeComponent; btnAbbrechen is hidden there, so this
            // is the dialog's only close button.
            Close();
        }

        /// <summary>
        /// Each SetChildIndex(…, 0) call moves a control to the front, so label2, moved last, ends
        /// up topmost.
        /// </summary>
        private void InitializeComponent()
        {
            this.tChartNebenkostenProQuadratmeter = new Steema.TeeChart.TChart();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            //
            // pnlHeader
            //
            this.pnlHeader.Size = new System.Drawing.Size(809, 32);
            this.lblTitel.Size = new System.Drawing.Size(119, 13);
            this.lblTitel.Text = "Übersicht Nebenkosten";
            //
            // btnAbbrechen
            //
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(420, 315);
            this.btnAbbrechen.Visible = false;
            //
            // btnOk
            //
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(358, 315);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            //
            // tChartNebenkostenProQuadratmeter
            //
            // 
            // Aspect
            // 
            this.tChartNebenkostenProQuadratmeter.Aspect.ElevationFloat = 345;
            this.tChartNebenkostenProQuadratmeter.Aspect.RotationFloat = 345;
            this.tChartNebenkostenProQuadratmeter.Axes.Bottom.Automatic = true;
            this.tChartNebenkostenProQuadratmeter.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenProQuadratmeter.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChartNebenkostenProQuadratmeter.Axes.Depth.Automatic = true;
            this.tChartNebenkostenProQuadratmeter.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenProQuadratmeter.Axes.Depth.Grid.ZPosition = 0D;
            this.tChartNebenkostenProQuadratmeter.Axes.DepthTop.Automatic = true;
            this.tChartNebenkostenProQuadratmeter.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenProQuadratmeter.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChartNebenkostenProQuadratmeter.Axes.Left.Automatic = true;
            this.tChartNebenkostenProQuadratmeter.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenProQuadratmeter.Axes.Left.Grid.ZPosition = 0D;
            this.tChartNebenkostenProQuadratmeter.Axes.Right.Automatic = true;
            this.tChartNebenkostenProQuadratmeter.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenProQuadratmeter.Axes.Right.Grid.ZPosition = 0D;
            this.tChartNebenkostenProQuadratmeter.Axes.Top.Automatic = true;
            this.tChartNebenkostenProQuadratmeter.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostenProQuadratmeter.Axes.Top.Grid.ZPosition = 0D;
            this.tChartNebenkostenProQuadratmeter.Header.Lines = new string[] {
        "TeeChart"};
            this.tChartNebenkostenProQuadratmeter.Legend.Shadow.Visible = true;
            this.tChartNebenkostenProQuadratmeter.Legend.Title.Font.Bold = true;
            this.tChartNebenkostenProQuadratmeter.Legend.Title.Pen.Visible = false;
            this.tChartNebenkostenProQuadratmeter.Location = new System.Drawing.Point(12, 38);
            this.tChartNebenkostenProQuadratmeter.Name = "tChartNebenkostenProQuadratmeter";
            this.tChartNebenkostenProQuadratmeter.Size = new System.Drawing.Size(785, 213);
            this.tChartNebenkostenProQuadratmeter.TabIndex = 328;
            this.tChartNebenkostenProQuadratmeter.Walls.Back.AutoHide = false;
            this.tChartNebenkostenProQuadratmeter.Walls.Bottom.AutoHide = false;
            this.tChartNebenkostenProQuadratmeter.Walls.Left.AutoHide = false;
            this.tChartNebenkostenProQuadratmeter.Walls.Right.AutoHide = false;
            //
            // label1
            //
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(360, 283);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(88, 13);
            this.label1.TabIndex = 329;
            this.label1.Text = "Mittelwert: 2,22 €";
            //
            // label2
            //
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(617, 255);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(161, 13);
            this.label2.TabIndex = 330;
            this.label2.Text = "Quelle: Berliner Mieterverein e.V.";
            //
            // InfoNebenkostenProQuadratmeter
            //
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(809, 344);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.tChartNebenkostenProQuadratmeter);
            this.Name = "InfoNebenkostenProQuadratmeter";
            this.Text = "InfoNebenkostenProQuadratmeter";
            this.Titel = "Übersicht Nebenkosten";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.tChartNebenkostenProQuadratmeter, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion Methods 
    }
}
