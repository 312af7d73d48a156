/*
 * Builds TeeChart charts from chart description objects and turns them into image bytes. Each
 * chart method starts from the base settings in createDefaultChart. It then adds one Bar series
 * per Y index, placed side by side or stacked, or a single Donut series for pies. After that it
 * applies the description's dimension, label angle and legend settings. The matching Img method
 * casts that result back to Chart and passes it to TeeChartUtil.exportChart with the description's
 * width, height, legend placement and image format. A new Chart is built on every call, so nothing
 * is shared between calls.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Windows.Forms;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charts.Interfaces;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;

namespace TeeChartService.Service
{
    /// <summary>
    /// Implements IChartService. The chart methods return object so callers stay independent of
    /// TeeChart types, and the Img methods cast the result back to Chart.
    /// </summary>
    public class TeeChartService : IChartService
    {
        /// <summary>
        /// Builds a grouped bar chart with one series per Y index, where each series holds one
        /// point per X position. The first getSizeY() items must exist, and each must have at least
        /// getSizeX() values.
        /// </summary>
        public object getBarChart(ChartDescriptionBar chartDescription)
        {
            var teeChart = createDefaultChart();

            // The series are kept in an array so that all of them are created and styled before
            // any points are added.
            var barChart = new Bar[chartDescription.getSizeY()];

            for (int j = 0; j < chartDescription.getSizeY(); j++)
            {
                barChart[j] = new Bar();
                barChart[j].Title = chartDescription.getItems().get(j).getLabel();
                // MultiBars.Side draws the bars of different series next to each other at the same
                // X value instead of on top of each other.
                barChart[j].MultiBar = MultiBars.Side;
                barChart[j].Brush.Color = chartDescription.getItems().get(j).getColor().toColor();
                barChart[j].Marks.Visible = false;
            }
            // The outer loop walks X positions and the inner loop walks series, so each series
            // receives its points in ascending X order.
            for (int xValuePos = 0; xValuePos < chartDescription.getSizeX(); xValuePos++)
            {
                for (int j = 0; j < chartDescription.getSizeY(); j++)
                {
                    // The X value comes from converting the X label to a double, so labels must be
                    // numeric: a label "3" becomes 3.0. The Y value is the item's value at the
                    // same position, cast to double.
                    barChart[j].Add(
                        Convert.ToDouble(chartDescription.getLabelsX().get(xValuePos)),
                        (double)chartDescription.getItems().get(j).getValuesX()[xValuePos]);
                }
            }

            // Series are added to the chart only after they are filled.
            for (int j = 0; j < chartDescription.getSizeY(); j++)
            {
                teeChart.Series.Add(barChart[j]);
            }

            if ((chartDescription.getStyle().getChartDimension() == ChartDimension.TWO_DIMENSIONAL))
            {
                teeChart.Aspect.View3D = false;
            }
            // Only VERTICAL (90°) and DIAGONAL (45°) change the bottom label angle. Any other
            // value keeps the library's default angle.
            if ((chartDescription.getStyle().getLabelsDegX() == LabelsDegree.VERTICAL))
            {
                teeChart.Axes.Bottom.Labels.Angle = 90;
            }
            else if ((chartDescription.getStyle().getLabelsDegX() == LabelsDegree.DIAGONAL))
            {
                teeChart.Axes.Bottom.Labels.Angle = 45;
            }

            // The left axis scales to the data, and MaximumOffset adds 25 pixels of headroom above
            // the tallest bar.
            teeChart.Axes.Left.Automatic = true;
            teeChart.Axes.Left.MaximumOffset = 25;
            // Alpha 0 makes the panel fully transparent, so the exported image shows whatever is
            // behind it.
            teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            // Replaces the Bottom alignment from createDefaultChart with the placement converted
            // from the description's legend settings.
            teeChart.Legend.Alignment = TeeChartUtil.convertLegendPlacement(chartDescription.getLegend().getLegendPlacement())
                .Value;
            // LegendStyles.Series shows one legend entry per series, which means one per item
            // rather than one per bar.
            teeChart.Legend.LegendStyle = LegendStyles.Series;

            return teeChart;
        }

        /// <summary>
        /// Builds the grouped bar chart and exports it at the description's width, height and image
        /// format.
        /// </summary>
        public byte[] getBarChartImg(ChartDescriptionBar chartDescription)
        {
            var chart = (Chart)getBarChart(chartDescription);
            var imgBytes = TeeChartUtil.exportChart(chart, chartDescription.getWidth(),
                chartDescription.getHeight(),
                chartDescription.getLegend().getLegendPlacement(), true, chartDescription.getStyle().getImageFormat());
            return imgBytes;
        }

        /// <summary>
        /// Works like getBarChart, but it stacks the series and uses X positions instead of numeric
        /// labels.
        /// </summary>
        public object getStackedBarChart(ChartDescriptionBar chartDescription)
        {
            var teeChart = createDefaultChart();
            var barChart = new Bar[chartDescription.getSizeY()];
            for (int j = 0; j < chartDescription.getSizeY(); j++)
            {
                barChart[j] = new Bar();
                barChart[j].Title = chartDescription.getItems().get(j).getLabel();
                // Stacked puts each series' bar on top of the previous series' bar at the same X,
                // so each column shows the sum across all items.
                barChart[j].MultiBar = MultiBars.Stacked;
                barChart[j].Brush.Color = chartDescription.getItems().get(j).getColor().toColor();
                barChart[j].Marks.Visible = false;
            }
            for (int xValuePos = 0; xValuePos < chartDescription.getSizeX(); xValuePos++)
            {
                for (int j = 0; j < chartDescription.getSizeY(); j++)
                {
                    // Uses the position index as the X value and passes the label as point text,
                    // so labels here need not be numeric. For example, with labels "A","B", the
                    // point at X=1 is shown as "B". Each point also gets the item's colour.
                    barChart[j].Add(xValuePos,
                        (double)chartDescription.getItems().get(j).getValuesX()[xValuePos],
                        chartDescription.getLabelsX().get(xValuePos),
                        chartDescription.getItems().get(j).getColor().toColor());
                }
            }

            for (int j = 0; j < chartDescription.getSizeY(); j++)
            {
                teeChart.Series.Add(barChart[j]);
            }

            // In 2D mode this method also styles the axes and legend: a left grid, a dashed bottom
            // grid, 1-pixel grey bottom axis, a hidden left axis line, no minor ticks, and a
            // legend without shadow or frame.
            if (chartDescription.getStyle().getChartDimension() == ChartDimension.TWO_DIMENSIONAL)
            {
                teeChart.Aspect.View3D = false;
                teeChart.Axes.Left.Grid.Visible = true;
                teeChart.Axes.Bottom.Grid.Style = DashStyle.Dash;
                teeChart.Axes.Bottom.Grid.ZPosition = 0;
                teeChart.Axes.Bottom.AxisPen.Width = 1;
                teeChart.Axes.Bottom.MinorTicks.Visible = false;
                // 0x80 on each channel gives a medium grey.
                teeChart.Axes.Bottom.AxisPen.Color = Color.FromArgb(0x80, 0x80, 0x80);
                teeChart.Axes.Left.AxisPen.Width = 1;
                teeChart.Axes.Left.AxisPen.Visible = false;
                teeChart.Axes.Left.MinorTicks.Visible = false;
                teeChart.Legend.Shadow.Visible = false;
                teeChart.Legend.Pen.Visible = false;
            }

            // The label angle rule matches getBarChart: 90° for VERTICAL, 45° for DIAGONAL,
            // otherwise the default.
            if (chartDescription.getStyle().getLabelsDegX() == LabelsDegree.VERTICAL)
            {
                teeChart.Axes.Bottom.Labels.Angle = 90;
            }
            else if (chartDescription.getStyle().getLabelsDegX() == LabelsDegree.DIAGONAL)
            {
                teeChart.Axes.Bottom.Labels.Angle = 45;
            }

            teeChart.Axes.Left.Automatic = true;
            teeChart.Axes.Left.MaximumOffset = 25;

            teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

            // The legend alignment from createDefaultChart is replaced here as well, using the
            // description's placement.
            teeChart.Legend.Alignment = TeeChartUtil.convertLegendPlacement(chartDescription.getLegend().getLegendPlacement())
                .Value;
            teeChart.Legend.LegendStyle = LegendStyles.Series;

            return teeChart;
        }

        /// <summary>
        /// Builds the stacked chart and exports it with the same parameters as the grouped bar
        /// export.
        /// </summary>
        public byte[] getStackedBarChartImg(ChartDescriptionBar chartDescription)
        {
            var chart = (Chart)getStackedBarChart(chartDescription);
            var imgBytes = TeeChartUtil.exportChart(chart, chartDescription.getWidth(),
                chartDescription.getHeight(),
                chartDescription.getLegend().getLegendPlacement(), true, chartDescription.getStyle().getImageFormat());
            return imgBytes;
        }

        /// <summary>
        /// Returns null for every description.
        /// </summary>
        public object getBarLineChart(ChartDescriptionBarLine chartDescription)
        {
            return null;
        }

        public byte[] getBarLineChartImg(ChartDescriptionBarLine chartDescription)
        {
            var chart = (Chart)getBarLineChart(chartDescription);
            var imgBytes = TeeChartUtil.exportChart(chart, chartDescription.getWidth(),
                chartDescription.getHeight(),
                chartDescription.getLegend().getLegendPlacement(), true, chartDescription.getStyle().getImageFormat());

            return imgBytes;
        }

        /// <summary>
        /// Builds a donut chart from the description's items. It adds one slice per item, then
        /// applies a fixed set of 3D angles, shadow removal and font-unit settings to every chart
        /// part.
        /// </summary>
        public object getPieChart(ChartDescriptionPie chartDescription)
        {
            var teeChart = createDefaultChart();
            // Donut is a pie series with a hole in the middle. Each item becomes one slice.
            var pieChart = new Donut(); // asume as chart type 2(doughnut with a hole)

            for (int i = 0; i < chartDescription.getItems().size(); i++)
            {
                // Each slice takes the item's value as its size, along with its label and its
                // colour, which is cast directly to Color.
                pieChart.Add(chartDescription.getItems().get(i).getValue(),
                    chartDescription.getItems().get(i).getLabel(),
                    (Color)chartDescription.getItems().get(i).getColor());
            }

            // Circled keeps the donut round, even when the chart area is not square.
            pieChart.Circled = true;

            // Slice patterns are set only in grayscale mode. In colour mode the series keeps its
            // default setting.
            if (chartDescription.getStyle().getGraphicsColor() == GraphicsColor.GRAYSCALE)
                pieChart.UsePatterns = chartDescription.getStyle().isUsePatterns();

            teeChart.Series.Add(pieChart);
            // The headline is stored as the first header line, followed by an empty second line.
            teeChart.Header.Lines = new[] { chartDescription.getHeadLine(), string.Empty };

            // In 2D mode 3D is switched off and the legend loses its shadow and frame.
            if (chartDescription.getStyle().getChartDimension() == ChartDimension.TWO_DIMENSIONAL)
            {
                teeChart.Aspect.View3D = false;
                teeChart.Legend.Shadow.Visible = false;
                teeChart.Legend.Pen.Visible = false;
                teeChart.Aspect.Elevation = 315;
                teeChart.Aspect.ElevationFloat = 315;
                teeChart.Aspect.Orthogonal = false;
                teeChart.Aspect.Perspective = 0;
                teeChart.Aspect.Rotation = 360;
                teeChart.Aspect.RotationFloat = 360;
            }

            // Sonstige Einstellungen
            teeChart.Aspect.Chart3DPercent = 35;
            // These angle values are applied in both modes. Elevation 315 tilts the view, Rotation
            // 360 is a full turn back to the start, Perspective 0 keeps the projection flat, and
            // Chart3DPercent sets the depth when 3D is on.
            teeChart.Aspect.Elevation = 315;
            teeChart.Aspect.ElevationFloat = 315;
            teeChart.Aspect.Orthogonal = false;
            teeChart.Aspect.Perspective = 0;
            teeChart.Aspect.Rotation = 360;
            teeChart.Aspect.RotationFloat = 360;
            teeChart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            teeChart.Aspect.TextRenderingHint = TextRenderingHint.ClearTypeGridFit;
            // Zoom 95 draws the chart at 95 percent of its area, which leaves a small margin
            // around the donut.
            teeChart.Aspect.Zoom = 95;
            teeChart.Aspect.ClipPoints = false;
            // For each of the six axes, the next lines set automatic scaling, dashed grids,
            // world-unit fonts and no shadows on labels and titles.
            teeChart.Axes.Bottom.Automatic = true;
            teeChart.Axes.Bottom.Grid.Style = DashStyle.Dash;
            teeChart.Axes.Bottom.Grid.ZPosition = 0;
            teeChart.Axes.Bottom.Labels.Font.Shadow.Visible = false;
            teeChart.Axes.Bottom.Labels.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Bottom.Labels.Shadow.Visible = false;
            teeChart.Axes.Bottom.Title.Font.Shadow.Visible = false;
            teeChart.Axes.Bottom.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Bottom.Title.Shadow.Visible = false;
            teeChart.Axes.Depth.Automatic = true;
            teeChart.Axes.Depth.Grid.Style = DashStyle.Dash;
            teeChart.Axes.Depth.Grid.ZPosition = 0;
            teeChart.Axes.Depth.Labels.Font.Shadow.Visible = false;
            teeChart.Axes.Depth.Labels.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Depth.Labels.Shadow.Visible = false;
            teeChart.Axes.Depth.Title.Font.Shadow.Visible = false;
            teeChart.Axes.Depth.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Depth.Title.Shadow.Visible = false;
            teeChart.Axes.DepthTop.Automatic = true;
            teeChart.Axes.DepthTop.Grid.Style = DashStyle.Dash;
            teeChart.Axes.DepthTop.Grid.ZPosition = 0;
            teeChart.Axes.DepthTop.Labels.Font.Shadow.Visible = false;
            teeChart.Axes.DepthTop.Labels.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.DepthTop.Labels.Shadow.Visible = false;
            teeChart.Axes.DepthTop.Title.Font.Shadow.Visible = false;
            teeChart.Axes.DepthTop.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.DepthTop.Title.Shadow.Visible = false;
            teeChart.Axes.Left.Automatic = true;
            teeChart.Axes.Left.Grid.Style = DashStyle.Dash;
            teeChart.Axes.Left.Grid.ZPosition = 0;
            teeChart.Axes.Left.Labels.Font.Shadow.Visible = false;
            teeChart.Axes.Left.Labels.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Left.Labels.Shadow.Visible = false;
            teeChart.Axes.Left.Title.Font.Shadow.Visible = false;
            teeChart.Axes.Left.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Left.Title.Shadow.Visible = false;
            // The left axis is hidden because a donut has no value axis.
            teeChart.Axes.Left.Visible = false;
            teeChart.Axes.Right.Automatic = true;
            teeChart.Axes.Right.Grid.Style = DashStyle.Dash;
            teeChart.Axes.Right.Grid.ZPosition = 0;
            teeChart.Axes.Right.Labels.Font.Shadow.Visible = false;
            teeChart.Axes.Right.Labels.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Right.Labels.Shadow.Visible = false;
            teeChart.Axes.Right.Title.Font.Shadow.Visible = false;
            teeChart.Axes.Right.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Right.Title.Shadow.Visible = false;
            teeChart.Axes.Top.Automatic = true;
            teeChart.Axes.Top.Grid.Style = DashStyle.Dash;
            teeChart.Axes.Top.Grid.ZPosition = 0;
            teeChart.Axes.Top.Labels.Font.Shadow.Visible = false;
            teeChart.Axes.Top.Labels.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Top.Labels.Shadow.Visible = false;
            teeChart.Axes.Top.Title.Font.Shadow.Visible = false;
            teeChart.Axes.Top.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Axes.Top.Title.Shadow.Visible = false;
            teeChart.Footer.Font.Shadow.Visible = false;
            teeChart.Footer.Font.Unit = GraphicsUnit.World;
            teeChart.Footer.Shadow.Visible = false;
            teeChart.Header.Font.Shadow.Visible = false;
            teeChart.Header.Font.Unit = GraphicsUnit.World;
            teeChart.Header.Shadow.Visible = false;
            teeChart.Header.Visible = false;
            // The legend is always placed at the bottom here, whatever placement the description
            // gives. The placement is still passed on to exportChart.
            teeChart.Legend.Alignment = LegendAlignments.Bottom;
            teeChart.Legend.Font.Shadow.Visible = false;
            teeChart.Legend.Font.Unit = GraphicsUnit.World;
            // Plain text style shows only each slice's label in the legend, without its value.
            teeChart.Legend.TextStyle = LegendTextStyles.Plain;
            teeChart.Legend.Title.Font.Bold = true;
            teeChart.Legend.Title.Font.Shadow.Visible = false;
            teeChart.Legend.Title.Font.Unit = GraphicsUnit.World;
            teeChart.Legend.Title.Pen.Visible = false;
            teeChart.Legend.Title.Shadow.Visible = false;
            // The panel gets no bevel, a transparent background and no shadow, matching the bar
            // charts.
            teeChart.Panel.Bevel.Outer = BevelStyles.None;
            teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            teeChart.Panel.Shadow.Visible = false;
            teeChart.SubFooter.Font.Shadow.Visible = false;
            teeChart.SubFooter.Font.Unit = GraphicsUnit.World;
            teeChart.SubFooter.Shadow.Visible = false;
            teeChart.SubHeader.Font.Shadow.Visible = false;
            teeChart.SubHeader.Font.Unit = GraphicsUnit.World;
            teeChart.SubHeader.Shadow.Visible = false;
            // AutoHide false keeps each wall visible.
            teeChart.Walls.Back.AutoHide = false;
            teeChart.Walls.Back.Shadow.Visible = false;
            teeChart.Walls.Bottom.AutoHide = false;
            teeChart.Walls.Bottom.Shadow.Visible = false;
            teeChart.Walls.Left.AutoHide = false;
            teeChart.Walls.Left.Shadow.Visible = false;
            teeChart.Walls.Right.AutoHide = false;
            teeChart.Walls.Right.Shadow.Visible = false;
            return teeChart;
        }

        /// <summary>
        /// Builds the donut chart and exports it with the description's size, legend placement and
        /// image format.
        /// </summary>
        public byte[] getPieChartImg(ChartDescriptionPie chartDescription)
        {
            var chart = (Chart)getPieChart(chartDescription);
            var imgBytes = TeeChartUtil.exportChart(chart, chartDescription.getWidth(),
                chartDescription.getHeight(),
                chartDescription.getLegend().getLegendPlacement(), true, chartDescription.getStyle().getImageFormat());

            return imgBytes;
        }

        /// <summary>
        /// Creates the base chart that every chart method builds on. Callers change some of these
        /// settings afterwards, such as legend alignment and 3D view.
        /// </summary>
        private static Chart createDefaultChart()
        {
            var teeChart = new Chart();
            // Hides the back wall's border, removes the panel bevel and shadow, and makes the
            // panel background transparent.
            teeChart.Walls.Back.Pen.Visible = false;
            teeChart.Panel.Bevel.Outer = BevelStyles.None;
            teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            teeChart.Panel.Shadow.Visible = false;
            teeChart.Legend.Alignment = LegendAlignments.Bottom;
            teeChart.Legend.Font.Size = 9;
            teeChart.Legend.Font.SizeFloat = 9F;
            teeChart.Header.Visible = false;
            teeChart.SubHeader.Visible = false;
            // Increment 1 sets the bottom axis labels to steps of one X unit, so each X value can
            // get its own label.
            teeChart.Axes.Bottom.Increment = 1;
            // Left axis values are shown as whole numbers without group separators, followed by a
            // euro sign. For example, 1250.4 is shown as "1250 €".
            teeChart.Axes.Left.Labels.ValueFormat = "###0 €";
            teeChart.Axes.Left.Labels.Font.Size = 9;
            teeChart.Axes.Left.Labels.Font.SizeFloat = 9F;
            teeChart.Axes.Left.Grid.Visible = false;
            teeChart.Axes.Left.Title.Font.Size = 9;
            teeChart.Axes.Left.Title.Font.SizeFloat = 9.25F;
            // Bottom axis values are shown as whole numbers without separators.
            teeChart.Axes.Bottom.Labels.ValueFormat = "###0";
            teeChart.Axes.Bottom.Labels.Font.Size = 9;
            teeChart.Axes.Bottom.Labels.Font.SizeFloat = 9F;
            teeChart.Axes.Bottom.Title.Font.Size = 9;
            teeChart.Axes.Bottom.Title.Font.SizeFloat = 9.25F;
            teeChart.Axes.Bottom.Grid.Visible = false;
            teeChart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            // 3D is on by default. The chart methods switch it off when the description asks for
            // two dimensions.
            teeChart.Aspect.View3D = true;
            // Zooming and panning are turned off.
            teeChart.Zoom.Allow = false;
            teeChart.Panning.Allow = ScrollModes.None;
            return teeChart;
        }
    }
}
