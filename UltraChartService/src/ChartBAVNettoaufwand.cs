/*
 * Configures a flat column chart of euro amounts that shows series labels instead of item labels
 * on the X axis, puts the legend at the bottom and fills columns from a two-entry skin of
 * horizontal gradients. It builds on ColumnChart.setChart, which has already chosen the column
 * type and hidden every grid line, and then turns only the Y major grid lines back on.
 */
namespace UltraChartService.Factory {
    using System.Drawing;

    using UltraChartService.Factory.Charts.SpecificCharts;
    using ChartingFactory.Interfaces.InputInterfaces;
    using Common_Base.Config;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Resources;
    using Infragistics.UltraChart.Shared.Events;
    using Infragistics.UltraChart.Shared.Styles;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Collection;

    public class ChartBAVNettoaufwand : ColumnChart, IChartBAVNettoaufwand {
        public override void setChart() {
            base.setChart();
            this.Axis.X.Labels.Visible = false;
            this.Axis.X.Labels.SeriesLabels.Visible = true;
            this.Axis.X.Extent = 40;
            this.Axis.Y.Labels.ItemFormatString= "<DATA_VALUE: #,##0.00 €>";
            this.Axis.Y.Extent = 60;
            this.Legend.Location= LegendLocation.Bottom;
            this.Legend.SpanPercentage = 20;
            this.Legend.Margins.Left= 130;
            this.ColorModel.ModelStyle = ColorModels.CustomSkin;
            // When the two fills differ, getImage(false) turns these gradients into solid black
            // and grey 127 (step 255 / 2).
            this.ColorModel.Skin.ApplyRowWise = false;
            this.ColorModel.Skin.PEs.Add(new PaintElement {
                Fill = (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(),
                FillStopColor = Color.LightGray,
                FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.HorizontalCenter,
                ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient });
            this.ColorModel.Skin.PEs.Add(new PaintElement {
                Fill = Color.FromArgb(23, 51, 81),
                FillStopColor = Color.LightGray,
                FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.HorizontalCenter,
                ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient });
            this.Axis.Y2.Extent = 0;
            // These effects, like the paint elements above, are added to collections, so each
            // further setChart run adds them again.
            this.Effects.Add(new StrokeEffect { StrokeWidth = 0 });
            this.Effects.Add(new ThreeDEffect());

            this.Axis.X.MajorGridLines.Visible = false;
            this.Axis.X.MajorGridLines.Thickness = 1;
            // Set2DSettings hid every grid line; only the Y major lines are shown again here, the
            // X lines stay hidden.
            this.Axis.Y.MajorGridLines.Visible = true;
            this.Axis.Y.MajorGridLines.Thickness = 1;

         }
    }
}
