/*
 * Builds TeeChart charts for print output: bar charts of yearly amounts, a two-bar comparison, and
 * line charts with one or three series or with a constant mean line. Each static method starts
 * from ChartFactory.createDefaultChart() and fills series from the passed data. While doing so it
 * tracks the smallest and largest value, then fixes the left axis range from those extremes
 * instead of leaving it to automatic scaling. The class has no fields, so calls depend on nothing
 * but their arguments and the base class helpers for colours and the default chart.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;
using Common_Base_Calc.Types.Finance;
using Common_Base.Charting.ChartUtil;
using EvraRia.Collection.Interfaces;
namespace Tool_Print.ELLEREL.Print
{
    /// <summary>
    /// Adds chart builders to ChartFactory, whose createDefaultChart and colour getters (getBlau,
    /// getWeinrot, getWuZrot, getGruen) every method here relies on.
    /// </summary>
    public class ChartFactoryELLEREL : ChartFactory
    {
        /// <summary>
        /// Plots one bar per entry at x = year, with height equal to the entry's amount divided by
        /// 12. The first entry is labelled "Heute", and later bars get a year label only when the
        /// year is a multiple of the label step chosen below. The left axis runs from 0 to the
        /// largest of those twelfths.
        /// </summary>
        public static Chart createBarChartNebenkostensteigerung(IListJN<BetragDatum> nebenkosten, String legendText)
        {
            Steema.TeeChart.Styles.Bar series = new Bar();
            series.Title = legendText;
            series.ShowInLegend = true;
            Chart retChart = ChartFactory.createDefaultChart();
            // An Area series with no points is added before the bar series and kept out of the
            // legend.
            Steema.TeeChart.Styles.Area area = new Area();
            area.ShowInLegend = false;
            retChart.Series.Add(area);
            // Starts far below zero so the first amount replaces it. With an empty list it stays
            // -4000, so the axis is set from 0 to -4000.
            decimal valueMax = -4000;
            int i = 0;
            int diff = 0;
            // Label step by entry count: more than 40 labels every 10th year, 31–40 every 5th,
            // 26–30 every 3rd, 21–25 every 2nd, otherwise every year. For example, 35 entries for
            // 2024–2058 label 2025, 2030 … 2055, plus the first bar.
            if (nebenkosten.size() > 40)
            {
                diff = 10;
            }
            else if (nebenkosten.size() > 30)
            {
                diff = 5;
            }
            else if (nebenkosten.size() > 25)
            {
                diff = 3;
            }
            else if (nebenkosten.size() > 20)
            {
                diff = 2;
            }
            else
            {
                diff = 1;
            }
            foreach (BetragDatum betragDatum in nebenkosten)
            {
                if (i == 0)
                {
                    // The first bar is always labelled "Heute", whatever its year. The cast
                    // happens before the division, so the twelfth is computed in double.
                    series.Add(betragDatum.getJahr(), (double)betragDatum.getBetragswert() / 12, "Heute");
                }
                else
                {
                    if (betragDatum.getJahr() % diff == 0)
                    {
                        series.Add((betragDatum.getJahr()), (double)betragDatum.getBetragswert() / 12, (betragDatum.getJahr()).ToString());
                    }
                    else
                    {
                        // Years off the label step are still plotted, just without a point label.
                        series.Add(betragDatum.getJahr(), (double)betragDatum.getBetragswert() / 12);
                    }
                }
                i++;
                // The maximum is compared and kept in decimal and only cast to double when it is
                // applied to the axis.
                if (betragDatum.getBetragswert() / 12 > valueMax)
                {
                    valueMax = betragDatum.getBetragswert() / 12;
                }
            }
            series.Brush.Color = getWeinrot();
            series.Marks.Visible = false;
            retChart.Series.Add(series);
            retChart.Legend.Visible = true;
            retChart.Legend.Alignment = LegendAlignments.Bottom;
            retChart.Walls.Back.Pen.Visible = false;
            retChart.Axes.Bottom.Increment = 1;
            retChart.Axes.Bottom.MinorTicks.Visible = false;
            retChart.Axes.Bottom.Labels.Items.Clear();
            retChart.Aspect.View3D = true;
            retChart.Axes.Left.Automatic = false;
            retChart.Axes.Left.AutomaticMaximum = false;
            retChart.Axes.Left.AutomaticMinimum = false;
            // With the range fixed at 0 to the largest twelfth, the tallest bar reaches exactly
            // the top. Negative twelfths fall below the axis minimum.
            retChart.Axes.Left.Minimum = 0;
            retChart.Axes.Left.Maximum = (double)valueMax;
            // Alpha 0 makes the panel background fully transparent despite the white RGB.
            retChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return retChart;
        }
        /// <summary>
        /// Plots the raw amount per year as blue bars with no label step and no division. The left
        /// axis maximum is fixed to the largest amount, while the minimum stays automatic, so
        /// negative refunds still fit.
        /// </summary>
        public static Chart createBarChartEntwicklungSteuererstattungbis2030(IListJN<BetragDatum> steuererstattung, String legendText)
        {
            // An empty list leaves this at -4000, which then becomes the axis maximum.
            decimal valueMax = -4000;
            Bar series = new Bar();
            Chart retChart = ChartFactory.createDefaultChart();
            foreach (BetragDatum betragDatum in steuererstattung)
            {
                series.Add(betragDatum.getJahr(), (double)betragDatum.getBetragswert());
                if (betragDatum.getBetragswert() > valueMax)
                {
                    valueMax = betragDatum.getBetragswert();
                }
            }
            series.Title = legendText;
            series.ShowInLegend = true;
            series.Marks.Visible = false;
            // Stacked mode is set on the data series; the empty Bar added below joins the same
            // chart.
            series.MultiBar = MultiBars.Stacked;
            series.Brush.Color = ChartFactory.getBlau();
            series.Marks.Visible = false;
            retChart.Series.Add(series);
            {
                Bar area = new Bar();
                area.ShowInLegend = false;
                retChart.Series.Add(area);
                retChart.Walls.Back.Pen.Visible = false;
                retChart.Axes.Bottom.Grid.Visible = false;
                retChart.Axes.Bottom.Increment = 1;
                // "###0" prints the year values without a thousands separator, so 2030 shows as
                // 2030, not 2,030.
                retChart.Axes.Bottom.Labels.ValueFormat = "###0";
                retChart.Axes.Bottom.MinorTicks.Visible = false;
                retChart.Axes.Bottom.Labels.Items.Clear();
                // The next line sets the grid visible again, so the left grid ends up shown.
                retChart.Axes.Left.Grid.Visible = false;
                retChart.Axes.Left.Grid.Visible = true;
                retChart.Axes.Left.Grid.Style = DashStyle.Solid;
                retChart.Axes.Left.Grid.Width = 1;
                retChart.Aspect.View3D = true;
                retChart.Axes.Left.Automatic = false;
                retChart.Axes.Left.AutomaticMaximum = false;
                retChart.Axes.Left.AutomaticMinimum = true;
                retChart.Axes.Left.Maximum = (double)valueMax;
                retChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
                return retChart;
            }
        }
        /// <summary>
        /// Compares two values as bars at x = 1 ("Heute") and x = 2 ("Später"). The axis top is set
        /// from spaeter alone, so a heute larger than spaeter rises past it.
        /// </summary>
        public static Chart createBarChartVerzoegerterAnsparbeginn(double heute, double spaeter)
        {
            Bar series = new Bar();
            Chart retChart = ChartFactory.createDefaultChart();
            double valueMax = spaeter;
            series.Add(1, heute, "Heute");
            series.Add(2, spaeter, "Später");
            series.Brush.Color = getBlau();
            // Index 1 is the second point, so the "Später" bar is drawn red while "Heute" keeps
            // the series blue.
            series[1].Color = Color.Red;
            series.Marks.Visible = false;
            retChart.Series.Add(series);
            // The legend is hidden, so the alignment set next has no visible effect.
            retChart.Legend.Visible = false;
            retChart.Legend.Alignment = LegendAlignments.Bottom;
            retChart.Walls.Back.Pen.Visible = false;
            retChart.Axes.Bottom.Grid.Visible = false;
            retChart.Axes.Bottom.Increment = 1;
            retChart.Axes.Bottom.MinorTicks.Visible = false;
            retChart.Axes.Bottom.Labels.Items.Clear();
            retChart.Axes.Left.Grid.Visible = false;
            retChart.Axes.Left.Grid.Visible = true;
            retChart.Axes.Left.Grid.Style = DashStyle.Solid;
            retChart.Axes.Left.Grid.Width = 1;
            retChart.Aspect.View3D = true;
            retChart.Axes.Left.Automatic = false;
            retChart.Axes.Left.AutomaticMaximum = false;
            retChart.Axes.Left.AutomaticMinimum = true;
            retChart.Axes.Left.Maximum = valueMax;
            retChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return retChart;
        }
        /// <summary>
        /// Draws one line of per-year values. Min and max both start at 0, so the left axis range
        /// always includes zero.
        /// </summary>
        public static Chart creatLineChartDetailInfo(String chartCaption, IListJN<BetragDatum> valuesLine1, bool isPercentValues)
        {
            Line line1 = new Line();
            Chart chart = ChartFactory.createDefaultChart();
            double valueMin = 0;
            double valueMax = 0;
            foreach (BetragDatum valuesDatum in valuesLine1)
            {
                line1.Add(valuesDatum.getJahr(),
                    (double)valuesDatum.getValue());
                if (valueMin > (double)valuesDatum.getValue())
                {
                    valueMin = (double)valuesDatum.getValue();
                }
                if (valueMax < (double)valuesDatum.getValue())
                {
                    valueMax = (double)valuesDatum.getValue();
                }
            }
            // Percent charts get one point of headroom above the maximum and, only when there are
            // negatives, one point below the minimum. For example, values -0.01 to 0.03 give an
            // axis from -0.02 to 0.04, and values 0.02 to 0.05 give 0 to 0.06.
            if (isPercentValues)
            {
                if (valueMin < 0)
                {
                    valueMin = valueMin - 0.01;
                }
                valueMax = valueMax + 0.01;
            }
            if (isPercentValues)
            {
                // The "%" format multiplies by 100, so 0.0274 is shown as "3%".
                line1.ValueFormat = "#0%";
            }
            line1.Brush.Color = ChartFactory.getBlau();
            line1.LinePen.Width = 3;
            // The legend shows this fixed title whatever data is passed in.
            line1.Title = "Nebenkostensteigerung: 2,74 %";
            chart.Series.Add(line1);
            chart.Aspect.View3D = false;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;

            chart.Header.Text = chartCaption;
            chart.Header.Font.Size = 14;
            chart.Header.Font.SizeFloat = 14;
            chart.Header.Font.Bold = true;
            chart.Header.Font.Color = Color.Black;
            chart.Header.Visible = true;
            chart.Header.CustomPosition = true;
            // Centres the header on the chart from the chart and header widths at the time of this
            // call, then shifts it 20 pixels right.
            chart.Header.Left = chart.Width / 2 - chart.Header.Width / 2 + 20;
            chart.Legend.TopLeftPos = 20;
            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Right;
            chart.Panel.MarginTop = 20;
            chart.Walls.Back.Pen.Visible = false;
            if (isPercentValues)
            {
                chart.Axes.Left.Labels.ValueFormat = "#0%";
            }
            chart.Axes.Left.Grid.Style = DashStyle.Solid;
            chart.Axes.Left.Grid.Visible = true;
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            // With 0.01 per step, percent charts get one gridline per percentage point.
            // Non-percent charts keep the default increment.
            if (isPercentValues)
            {
                chart.Axes.Left.Increment = 0.01;
            }

            chart.Axes.Left.Maximum = valueMax;
            chart.Axes.Left.Minimum = valueMin;
            return chart;
        }
        /// <summary>
        /// Draws wert against its index (x = 0, 1, …), labelled with the matching jahrString entry,
        /// plus a second line holding average at every index. wert must have at least as many
        /// entries as jahrString. An empty jahrString makes wert[-1] throw at the extra end point.
        /// </summary>
        public static Chart creatLineChartNebenkostenproQuadratmete(String chartCaption, String[] jahrString, decimal[] wert, decimal average)
        {
            Line lineChart = new Line();
            Line lineChart2 = new Line();
            Chart chart = ChartFactory.createDefaultChart();
            double valueMin = 0;
            double valueMax = 0;
            for (int i = 0; i < jahrString.Length; i++)
            {
                // The x value is the index, not a year; the year only appears as the point label.
                lineChart.Add(i, (double)wert[i], jahrString[i]);
                lineChart2.Add(i, (double)average);
                if (valueMin > (double)wert[i])
                {
                    valueMin = (double)wert[i];
                }
                if (valueMax < (double)wert[i])
                {
                    valueMax = (double)wert[i];
                }
            }
            lineChart.Add(jahrString.Length - 0.85, (double)wert[jahrString.Length - 1]);//append point to smooth chart end
            lineChart2.Add(jahrString.Length - 0.85, (double)average);//append point to smooth chart end
            lineChart.Brush.Color = ChartFactory.getBlau();
            lineChart.LinePen.Width = 3;

            // The mean line is drawn in the base class's getWuZrot colour to set it apart from the
            // blue values.
            lineChart2.Brush.Color = ChartFactory.getWuZrot();
            lineChart2.LinePen.Width = 3;
            lineChart.Title = "Nebenkosten pro Quadratmeter und Monat";
            lineChart2.Title = "Mittelwert";
            chart.Series.Add(lineChart);
            chart.Series.Add(lineChart2);
            chart.Aspect.View3D = false;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;

            chart.Header.Text = chartCaption;
            chart.Header.Font.Size = 14;
            chart.Header.Font.SizeFloat = 14;
            chart.Header.Font.Bold = true;
            chart.Header.Font.Color = Color.Black;
            chart.Header.Visible = true;
            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Bottom;
            chart.Walls.Back.Pen.Visible = false;
            chart.Axes.Left.Grid.Style = DashStyle.Solid;
            chart.Axes.Left.Grid.Visible = true;
            // Left gridlines and labels are spaced one unit apart.
            chart.Axes.Left.Increment = 1;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            // Only wert feeds min and max. The mean line is not considered, so an average above
            // max + 0.5 or below min lies outside the axis. Min starts at 0, so the axis never
            // begins above zero.
            chart.Axes.Left.Maximum = valueMax + 0.5;
            chart.Axes.Left.Minimum = valueMin;

            return chart;
        }
        /// <summary>
        /// Draws three lines from three year/value lists, with min and max taken across all of
        /// them, starting from 0. labels must hold at least three titles, in the same order as the
        /// lists.
        /// </summary>
        public static Chart creatAreaChartNebenkostenentwicklungDetail(String chartCaption, IListJN<BetragDatum> valuesArea1, IListJN<BetragDatum> valuesArea2, IListJN<BetragDatum> valuesArea3, IListJN<String> labels, bool isPercentValues)
        {
            Chart chart = ChartFactory.createDefaultChart();

            // The left axis title is fixed, so callers pass cumulative price-change rates.
            chart.Axes.Left.Title.Caption = "Preisänderungsrate kumuliert";
            chart.Axes.Left.Title.Font.Bold = true;

            Line line1 = new Line();
            Line line2 = new Line();
            Line line3 = new Line();
            double valueMin = 0;
            double valueMax = 0;

            foreach (BetragDatum valuesDatum in valuesArea1)
            {
                line1.Add(valuesDatum.getJahr(),
                    (double)valuesDatum.getValue());
                if (valueMin > (double)valuesDatum.getValue())
                {
                    valueMin = (double)valuesDatum.getValue();
                }
                if (valueMax < (double)valuesDatum.getValue())
                {
                    valueMax = (double)valuesDatum.getValue();
                }
            }

            foreach (BetragDatum valuesDatum in valuesArea2)
            {
                line2.Add(valuesDatum.getJahr(),
                    (double)valuesDatum.getValue());
                if (valueMin > (double)valuesDatum.getValue())
                {
                    valueMin = (double)valuesDatum.getValue();
                }
                if (valueMax < (double)valuesDatum.getValue())
                {
                    valueMax = (double)valuesDatum.getValue();
                }
            }

            foreach (BetragDatum valuesDatum in valuesArea3)
            {
                line3.Add(valuesDatum.getJahr(),
                    (double)valuesDatum.getValue());
                if (valueMin > (double)valuesDatum.getValue())
                {
                    valueMin = (double)valuesDatum.getValue();
                }
                if (valueMax < (double)valuesDatum.getValue())
                {
                    valueMax = (double)valuesDatum.getValue();
                }
            }
            // The percent padding is the same as in creatLineChartDetailInfo, applied to the
            // combined extremes of all three lines.
            if (isPercentValues)
            {
                if (valueMin < 0)
                {
                    valueMin = valueMin - 0.01;
                }
                valueMax = valueMax + 0.01;
            }
            if (isPercentValues)
            {
                line1.ValueFormat = "#0%";
                line2.ValueFormat = "#0%";
                line3.ValueFormat = "#0%";
            }

            // Each line gets its own base class colour in series order: blue, WuZrot, green.
            line1.Brush.Color = ChartFactory.getBlau();
            line2.Brush.Color = ChartFactory.getWuZrot();
            line3.Brush.Color = ChartFactory.getGruen();

            line1.LinePen.Width = 3;
            line2.LinePen.Width = 3;
            line3.LinePen.Width = 3;

            // Titles are taken by position, so labels.get(0) names the first list's line.
            line1.Title = labels.get(0);
            line2.Title = labels.get(1);
            line3.Title = labels.get(2);

            chart.Series.Add(line1);
            chart.Series.Add(line2);
            chart.Series.Add(line3);

            chart.Aspect.View3D = false;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;

            chart.Header.Text = chartCaption;
            chart.Header.Font.Size = 14;
            chart.Header.Font.SizeFloat = 14;
            chart.Header.Font.Bold = true;
            chart.Header.Font.Color = Color.Black;
            chart.Header.Visible = true;
            chart.Header.CustomPosition = true;
            chart.Header.Left = chart.Width / 2 - chart.Header.Width / 2 + 20;
            // The legend sits 10 pixels from the top here, compared with 20 in the single-line
            // chart.
            chart.Legend.TopLeftPos = 10;
            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Right;
            chart.Panel.MarginTop = 20;
            chart.Walls.Back.Pen.Visible = false;
            if (isPercentValues)
            {
                chart.Axes.Left.Labels.ValueFormat = "#0%";
            }
            chart.Axes.Left.Grid.Style = DashStyle.Solid;
            chart.Axes.Left.Grid.Visible = true;
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            if (isPercentValues)
            {
                chart.Axes.Left.Increment = 0.01;
            }

            // Both bounds are fixed, so the axis covers exactly the padded combined range of all
            // three lines.
            chart.Axes.Left.Maximum = valueMax;
            chart.Axes.Left.Minimum = valueMin;

            return chart;
        }
    }
}
