/*
 * Shows a recommendation screen that puts an annuity loan panel and an interest-only loan with
 * pension insurance panel side by side above a comparison chart. The constructor builds the
 * layout, applies the visual style and key handling, and then prepares the chart. DataUpdated
 * fetches the customer's scenario and hands it to both panels before each one fills itself. It
 * then runs validation and passes the two discounted net cost sums, the savings, a comparison flag
 * and the loan amount to the chart. A boolean flag keeps DataUpdated from running inside itself.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Security;
using System.Windows.Forms;

using Common_Core;

using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;


using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Model.SzenarioDaten;


namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
    /// <summary>
    /// Handling der Empfehlung
    /// </summary>
    public class Empfehlung : UIBasis
    {
        /// <summary>
        /// True while DataUpdated is running, and used as its re-entry guard.
        /// </summary>
        private bool updating;

        public Empfehlung()
        {
            // Creates the panels and the chart and nests them in their group boxes, so every
            // control field used below is null until this runs.
            InitializeComponent();
            this.setVisualStyle();
            registerKeyEventHandler(this);
            
            // The chart field is created inside InitializeComponent, so this call must stay after
            // it or it would hit a null reference.
            cylinderStackColumnChart3DFinanzierungsvergleich1.setChart();
        }

        /// <summary>
        /// Daten in den Controls updaten
        /// </summary>
        public override void DataUpdated()
        {
            if (updating == true) return; //verhindern das diese Methode nochmals bei sich selber aufruft
            // The flag is set before the panels are filled, so any call that arrives while the
            // panels and chart are being filled returns at once and is not run again afterwards.
            updating = true;

            // The cast throws if the customer's scenario is not a BRASANORSzenarioSyraNor.
            BRASANORSzenarioSyraNor szenario = (BRASANORSzenarioSyraNor)base.Kunde.getSzenario();

            // Both panels read the same scenario object. The designer leaves Szenario null, so it
            // must be assigned before fillGUI is called.
            this.annuitaetendarlehen.Szenario = szenario;
            this.festdarlehen.Szenario = szenario;
            // Each panel fills its own fields from the scenario assigned just above.
            this.annuitaetendarlehen.fillGUI();
            this.festdarlehen.fillGUI();

            // The chart receives the absolute value of the savings, so -12000 and 12000 draw the
            // same height. The flag passed before the loan amount is true only when the discounted
            // net cost of the interest-only loan with insurance is strictly higher than the
            // annuity loan's; equal sums give false.
            this.checkValidation();

            // Vergleich der Finanzierungsalternativen

            this.cylinderStackColumnChart3DFinanzierungsvergleich1.setData(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwandAbdiskontiert(),
                                                                            szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwandAbdiskontiert(),
                                                                            Math.Abs(szenario.getFestDarlehenUndVersicherung().getSummeMinderaufwand()),
                                                                            (szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwandAbdiskontiert() > szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwandAbdiskontiert()),
                                                                            szenario.getDarlehensangaben().getDarlehensbetrag()
                                                                           );
            // This line is reached only if every step above finished. An exception above leaves
            // the flag set, and later calls then return at once.
            updating = false;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // Components are released only on an explicit Dispose call, not from the finalizer
            // path.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpAnnuitaetenDarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.annuitaetendarlehen = new BRASANOR_UI_CustSyraNor.CustomControls.Empfehlung.AnnuitaetendarlehenEmpfehlung();
            this.grpFestdarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.festdarlehen = new BRASANOR_UI_CustSyraNor.CustomControls.Empfehlung.FestdarlehenEmpfehlung();
            this.grpVergleichFinanzalternativen = new Infragistics.Win.Misc.UltraGroupBox();
            this.cylinderStackColumnChart3DFinanzierungsvergleich1 = new Common_Base.Charting.CylinderStackColumnChart3D.CylinderStackColumnChart3DFinanzierungsvergleich();
            this.grpAnnuitaetenDarlehen.SuspendLayout();
            this.grpFestdarlehen.SuspendLayout();
            this.grpVergleichFinanzalternativen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DFinanzierungsvergleich1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpAnnuitaetenDarlehen
            // 
            this.grpAnnuitaetenDarlehen.Controls.Add(this.annuitaetendarlehen);
            this.grpAnnuitaetenDarlehen.Location = new System.Drawing.Point(9, 14);
            this.grpAnnuitaetenDarlehen.Name = "grpAnnuitaetenDarlehen";
            this.grpAnnuitaetenDarlehen.Size = new System.Drawing.Size(383, 270);
            this.grpAnnuitaetenDarlehen.TabIndex = 1;
            this.grpAnnuitaetenDarlehen.TabStop = false;
            this.grpAnnuitaetenDarlehen.Text = "Annuitätendarlehen";
            // 
            // annuitaetendarlehen
            // 
            this.annuitaetendarlehen.Location = new System.Drawing.Point(6, 19);
            this.annuitaetendarlehen.Name = "annuitaetendarlehen";
            this.annuitaetendarlehen.Size = new System.Drawing.Size(367, 183);
            this.annuitaetendarlehen.Szenario = null;
            this.annuitaetendarlehen.TabIndex = 2;
            // 
            // grpFestdarlehen
            // 
            this.grpFestdarlehen.Controls.Add(this.festdarlehen);
            this.grpFestdarlehen.Location = new System.Drawing.Point(407, 14);
            this.grpFestdarlehen.Name = "grpFestdarlehen";
            this.grpFestdarlehen.Size = new System.Drawing.Size(383, 270);
            this.grpFestdarlehen.TabIndex = 3;
            this.grpFestdarlehen.TabStop = false;
            this.grpFestdarlehen.Text = "Festdarlehen mit Rentenversicherung";
            // 
            // festdarlehen
            // 
            this.festdarlehen.Location = new System.Drawing.Point(5, 19);
            this.festdarlehen.Name = "festdarlehen";
            this.festdarlehen.Size = new System.Drawing.Size(372, 241);
            this.festdarlehen.Szenario = null;
            this.festdarlehen.TabIndex = 0;
            // 
            // grpVergleichFinanzalternativen
            // 
            this.grpVergleichFinanzalternativen.Controls.Add(this.cylinderStackColumnChart3DFinanzierungsvergleich1);
            this.grpVergleichFinanzalternativen.Location = new System.Drawing.Point(9, 290);
            this.grpVergleichFinanzalternativen.Name = "grpVergleichFinanzalternativen";
            this.grpVergleichFinanzalternativen.Size = new System.Drawing.Size(781, 273);
            this.grpVergleichFinanzalternativen.TabIndex = 4;
            this.grpVergleichFinanzalternativen.TabStop = false;
            this.grpVergleichFinanzalternativen.Text = "Vergleich der Finanzierungsalternativen ";
            // 
            // cylinderStackColumnChart3DFinanzierungsvergleich1
            // 
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Labels.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.X2.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Labels.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Y2.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Labels.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Axis.Z2.Visible = false;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Location = new System.Drawing.Point(12, 19);
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Name = "cylinderStackColumnChart3DFinanzierungsvergleich1";
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.Size = new System.Drawing.Size(763, 247);
            this.cylinderStackColumnChart3DFinanzierungsvergleich1.TabIndex = 11;
            // 
            // Empfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpVergleichFinanzalternativen);
            this.Controls.Add(this.grpFestdarlehen);
            this.Controls.Add(this.grpAnnuitaetenDarlehen);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(800, 589);
            this.grpAnnuitaetenDarlehen.ResumeLayout(false);
            this.grpFestdarlehen.ResumeLayout(false);
            this.grpVergleichFinanzalternativen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DFinanzierungsvergleich1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpAnnuitaetenDarlehen;
        /// <summary>
        /// Annuity loan panel. DataUpdated gives it the scenario and calls fillGUI.
        /// </summary>
        private CustomControls.Empfehlung.AnnuitaetendarlehenEmpfehlung annuitaetendarlehen;
        private Infragistics.Win.Misc.UltraGroupBox grpFestdarlehen;
        /// <summary>
        /// Interest-only loan panel, filled the same way right after the annuity panel.
        /// </summary>
        private CustomControls.Empfehlung.FestdarlehenEmpfehlung festdarlehen;
        private Infragistics.Win.Misc.UltraGroupBox grpVergleichFinanzalternativen;
        /// <summary>
        /// Comparison chart. setChart runs once in the constructor, and setData runs on each
        /// DataUpdated.
        /// </summary>
        private Common_Base.Charting.CylinderStackColumnChart3D.CylinderStackColumnChart3DFinanzierungsvergleich cylinderStackColumnChart3DFinanzierungsvergleich1;

    }
}
