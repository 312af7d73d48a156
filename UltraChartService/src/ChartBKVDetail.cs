/*
 * Configures a 2D column chart titled as the yearly bKV expense sum. Rows and columns are swapped,
 * the Y labels are in euros, the X labels are vertical with no series labels, and the X axis line
 * is transparent. Colours come from a custom skin of two gradient paint elements, and the legend
 * is hidden. All settings follow base.setChart, so they override its defaults.
 */
using System.Drawing;
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.Charts.SpecificCharts;
using Common_Base.Config;
using Infragistics.UltraChart.Resources.Appearance;

namespace UltraChartService.Factory
{
    /// <summary>
    /// Beschreibung für ChartBKVDetail.
    /// </summary>
    public class ChartBKVDetail : ColumnChart, IChartBKVDetail
    {
        public override void setChart()
        {
            base.setChart();

            base.ColumnChart.ColumnSpacing = 1;

            base.Data.SwapRowsAndColumns = true;

            // Both X margins are set to 10, which keeps the first and last columns away from the
            // chart edges.
            base.Axis.X.Margin.Near.Value = 10;
            base.Axis.X.Margin.Far.Value = 10;
            base.Axis.X.Labels.Orientation = TextOrientation.VerticalLeftFacing;

            base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            base.Axis.X.LineColor = Color.Transparent;

            base.Axis.X.Labels.SeriesLabels.Visible = false;

            base.TitleTop.Text = "Aufwand bKV Summe pro Jahr";
            base.TitleTop.Margins.Left = 50;
            base.TitleTop.HorizontalAlign = StringAlignment.Center;
            // With CustomSkin, the fill comes from Skin.PEs and not from a palette. ApplyRowWise
            // false makes the paint elements go by column.
            base.ColorModel.ModelStyle = ColorModels.CustomSkin;
            // An alpha level of 150 out of 255 makes the columns partly transparent.
            base.ColorModel.AlphaLevel = 150;
            base.ColorModel.Skin.ApplyRowWise = false;

            // The skin is cleared before the two elements are added, so repeated setChart calls
            // still leave exactly two paint elements. Each one fades diagonally from a configured
            // colour to white and has no outline.
            base.ColorModel.Skin.PEs.Clear();
            base.ColorModel.Skin.PEs.Add(new PaintElement()
                            {
                                ElementType = PaintElementType.Gradient,
                                Fill = ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                                FillGradientStyle = GradientStyle.BackwardDiagonal,
                                FillStopColor = Color.White,
                                Stroke = Color.Transparent
                            });

            base.ColorModel.Skin.PEs.Add(new PaintElement()
            {
                ElementType = PaintElementType.Gradient,
                Fill = ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(),
                FillGradientStyle = GradientStyle.BackwardDiagonal,
                FillStopColor = Color.White,
                Stroke = Color.Transparent
            });

            base.Legend.Visible = false;
        }

    }
}
