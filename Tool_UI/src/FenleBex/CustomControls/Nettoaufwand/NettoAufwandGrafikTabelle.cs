/*
 * Builds the designer part of the control. It creates the single 3D pie chart, docks it to fill
 * the control, styles its axes and grid lines, and starts it hidden until fillGUI shows it.
 */
using System.ComponentModel;
using Common_Base.Application;
using Common_Base.Charting.PieChart3D;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Steuerersparnis.Output;
using Common_UI.ApplicationImplementation.Base;

namespace Tool_UI.FenleBex.CustomControls.Nettoaufwand
{
	public partial class NettoAufwandGrafikTabelle : UIBasisControl
	{
		private IContainer components;
		private PieChart3DNettoAufwand pieChart3DNettoAufwand1;

		#region IContainer Members

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}

			base.Dispose(disposing);
		}

		private void InitializeComponent()
        {
            this.pieChart3DNettoAufwand1 = new Common_Base.Charting.PieChart3D.PieChart3DNettoAufwand();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DNettoAufwand1)).BeginInit();
            this.SuspendLayout();
            // 
            // pieChart3DNettoAufwand1
            // 
            this.pieChart3DNettoAufwand1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.pieChart3DNettoAufwand1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DNettoAufwand1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.X.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.X2.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y2.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.ItemFormatString = "";
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.ItemFormatString = "";
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z2.Visible = false;
            this.pieChart3DNettoAufwand1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pieChart3DNettoAufwand1.ColorModel.AlphaLevel = ((byte)(150));
            this.pieChart3DNettoAufwand1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pieChart3DNettoAufwand1.Location = new System.Drawing.Point(0, 0);
            this.pieChart3DNettoAufwand1.Name = "pieChart3DNettoAufwand1";
            this.pieChart3DNettoAufwand1.Size = new System.Drawing.Size(254, 293);
            this.pieChart3DNettoAufwand1.TabIndex = 5;
            this.pieChart3DNettoAufwand1.Visible = false;
            // 
            // NettoAufwandGrafikTabelle
            // 
            this.Controls.Add(this.pieChart3DNettoAufwand1);
            this.Name = "NettoAufwandGrafikTabelle";
            this.Size = new System.Drawing.Size(254, 293);
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DNettoAufwand1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
