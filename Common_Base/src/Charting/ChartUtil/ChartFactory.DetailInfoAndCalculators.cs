/*
 * Builds the Steema TeeChart charts used in detail views and calculators: a 3D pie from
 * caller-supplied slices, paired bars with a computed value axis, stacked yearly bars for capital
 * and loan tools, and a two-slice pie. Each builder starts from createDefaultChart, adds its
 * series, sets layout and colours, and returns the chart for the caller to place. Colour fields
 * are read from the ConfigManager visual style once, during static initialisation, while the bar
 * builders get their colours from getBlau, getWeinrot and getGruen. The calculator builders walk
 * parallel lists by index, so the year list and the value lists must line up entry by entry. A
 * separate path recolours an Infragistics UltraChart into greys, and two static handlers pass
 * mouse enter and leave on to subscriber events.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Data;

using Infragistics.UltraChart.Resources.Appearance;




using Infragistics.Win;

using EvraRia.Collection.Interfaces;
using Common_Base.Types.Charting;

using EvraRia.Collection;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;

namespace Common_Base.Charting.ChartUtil
{
    public partial class ChartFactory
    {
        /// <summary>
        /// Each colour is fetched once, when the class's static fields are initialised, so a later
        /// change to the visual style does not reach these fields.
        /// </summary>
        private static readonly Color BLAU = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
        private static readonly Color GELB = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorGELB();
        private static readonly Color WEINROT = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT();
        private static readonly Color GRUEN = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN();

        //für Pies
        private static readonly Color WuZGRUEN = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN();
        private static readonly Color WuZGELB = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZGELB();
        private static readonly Color WuZROT = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT();
        private static readonly Color WuZGRAU = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU();

        //für Pies zusätzlich
        private static readonly Color GELB_ORANGE = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE();
        private static readonly Color UMGESETZTE_RentenProdukte = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_RentenProdukte();
        private static readonly Color BESTEHENDE_BU_VERSORGUNG = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBESTEHENDE_BU_VERSORGUNG();
        private static readonly Color UMGESETZTE_KapitalProdukte = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte();
        private static readonly Color REALBEITRAG = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorREALBEITRAG();
        private static readonly Color STEUERERSPARNIS = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS();
        /// <summary>
        /// LEBENSERWARTUNG is read through the BLAU getter, so it always holds the same colour as
        /// BLAU.
        /// </summary>
        private static readonly Color LEBENSERWARTUNG = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();

        /// <summary>
        /// Builds a 3D pie with one slice per entry, in list order, captioned with chartCaption and
        /// with a legend on the right; an empty list gives a captioned chart with no slices.
        /// </summary>
        public static Chart createPieChartDetailInfo(string chartCaption, IListJN<ZusatzInfoPieChartData> piechartdata)
        {
            Chart a = createDefaultChart();
            Pie p = new Pie();
            foreach (ZusatzInfoPieChartData z in piechartdata)
            {
                // The slice value sets the slice size and getPieSlice supplies its label, which
                // the legend shows.
                p.Add(z.getSliceValue(), z.getPieSlice());
            }

            // Tilts the pie by Elevation 315 with no perspective and a depth of 35 percent; each
            // Float property repeats its integer twin so both forms agree.
            a.Aspect.Chart3DPercent = 35;
            a.Aspect.Elevation = 315;
            a.Aspect.ElevationFloat = 315.0;
            a.Aspect.Orthogonal = false;
            a.Aspect.Perspective = 0;
            a.Aspect.Rotation = 360;
            a.Aspect.RotationFloat = 360.0;
            a.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            a.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;
            a.Aspect.Zoom = 95;
            a.Aspect.ClipPoints = false;

            a.Axes.Bottom.Automatic = true;
            a.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            a.Axes.Bottom.Grid.ZPosition = 0.0;
            // Shadows are turned off and World font units are set on every text element, including
            // axes the pie does not draw, so all text renders flat and at the same scale.
            a.Axes.Bottom.Labels.Font.Shadow.Visible = false;
            a.Axes.Bottom.Labels.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Axes.Bottom.Labels.Shadow.Visible = false;
            a.Axes.Bottom.Title.Font.Shadow.Visible = false;
            a.Axes.Bottom.Title.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Axes.Bottom.Title.Shadow.Visible = false;

            a.Axes.Depth.Automatic = true;
            a.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            a.Axes.Depth.Grid.ZPosition = 0.0;
            a.Axes.Depth.Labels.Font.Shadow.Visible = false;
            a.Axes.Depth.Labels.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Axes.Depth.Labels.Shadow.Visible = false;
            a.Axes.Depth.Title.Font.Shadow.Visible = false;
            a.Axes.Depth.Title.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Axes.Depth.Title.Shadow.Visible = false;

            a.Axes.DepthTop.Automatic = true;
            a.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            a.Axes.DepthTop.Grid.ZPosition = 0.0;
            a.Axes.DepthTop.Labels.Font.Shadow.Visible = false;
            a.Axes.DepthTop.Labels.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Axes.DepthTop.Labels.Shadow.Visible = false;
            a.Axes.DepthTop.Title.Font.Shadow.Visible = false;
            a.Axes.DepthTop.Title.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Axes.DepthTop.Title.Shadow.Visible = false;

            a.Footer.Font.Shadow.Visible = false;
            a.Footer.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Footer.Shadow.Visible = false;

            a.Header.Font.Shadow.Visible = false;
            a.Header.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Header.Text = chartCaption;
            a.Header.Font.Size = 14;
            a.Header.Font.SizeFloat = 14.0f;
            a.Header.Font.Bold = true;
            a.Header.Font.Color = Color.Black;
            a.Header.Visible = true;

            a.Legend.Alignment = LegendAlignments.Right;
            a.Legend.Font.Size = 10;
            a.Legend.Font.SizeFloat = 10.0f;
            a.Legend.Font.Shadow.Visible = false;
            a.Legend.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Legend.TextStyle = LegendTextStyles.Plain;
            a.Legend.Title.Font.Bold = true;
            a.Legend.Title.Font.Shadow.Visible = false;
            a.Legend.Title.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.Legend.Title.Pen.Visible = false;
            a.Legend.Title.Shadow.Visible = false;

            a.Panel.Bevel.Outer = BevelStyles.None;
            // Alpha 0 makes the panel fully transparent, so the host's background shows through;
            // the white RGB has no visible effect.
            a.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            a.Panel.Shadow.Visible = false;

            // Marks show each slice's share of the total, not its raw value: slices of 30 and 10
            // are labelled 75% and 25%.
            p.Marks.Style = MarksStyles.Percent;
            p.Marks.Callout.Draw3D = false;
            p.Marks.Font.Size = 10;
            p.Marks.Font.SizeFloat = 10.0f;

            a.Series.Add(p);

            a.SubFooter.Font.Shadow.Visible = false;
            a.SubFooter.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.SubFooter.Shadow.Visible = false;

            a.SubHeader.Font.Shadow.Visible = false;
            a.SubHeader.Font.Unit = System.Drawing.GraphicsUnit.World;
            a.SubHeader.Shadow.Visible = false;

            a.Walls.Back.AutoHide = false;
            a.Walls.Back.Shadow.Visible = false;

            a.Walls.Bottom.AutoHide = false;
            a.Walls.Bottom.Shadow.Visible = false;

            a.Walls.Left.AutoHide = false;
            a.Walls.Left.Shadow.Visible = false;

            a.Walls.Right.AutoHide = false;
            a.Walls.Right.Shadow.Visible = false;

            // Repeats the transparent panel brush set above, leaving the same final state.
            a.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

            return a;
        }

        /// <summary>
        /// Draws two bar series, keyed by x value, on one shared left axis whose range is computed
        /// from both series; isPercentValues switches on fraction-as-percent formatting, padding
        /// and tick spacing.
        /// </summary>
        public static Chart createBarChartDetailInfoInflationRentensteigerung(string chartCaption, IListJN<KeyValuePairJN<decimal, decimal>> valuesBar1, IListJN<KeyValuePairJN<decimal, decimal>> valuesBar2, string nameBar1, string nameBar2, bool isPercentValues, string textXAxes)
        {

            Bar b1 = new Bar();
            Bar b2 = new Bar();
            Chart a = createDefaultChart();
            // Both limits start at zero, so the axis always includes zero: values from 0.02 to
            // 0.03 keep minValue at 0.
            double minValue = 0;
            double maxValue = 0;

            foreach (KeyValuePairJN<decimal, decimal> kvp in valuesBar1)
            {
                b1.Add((double) kvp.Key, (double) kvp.Value);
                if (minValue > (double) kvp.Value)
                {
                    minValue = (double) kvp.Value;
                }
                if (maxValue < (double) kvp.Value)
                {
                    maxValue = (double) kvp.Value;
                }
            }

            // The second series updates the same limits, so both series share one scale.
            foreach (KeyValuePairJN<decimal, decimal> kvp in valuesBar2)
            {
                b2.Add((double) kvp.Key, (double) kvp.Value);
                if (minValue > (double) kvp.Value)
                {
                    minValue = (double) kvp.Value;
                }
                if (maxValue < (double) kvp.Value)
                {
                    maxValue = (double) kvp.Value;
                }
            }

            // Percent values are fractions (0.025 means 2.5%), so 0.01 pads one percentage point:
            // a largest value of 0.035 gives a maximum of 0.045. The minimum is padded only when
            // it is below zero, otherwise it stays at 0.
            if (isPercentValues)
            {
                if (minValue < 0)
                {
                    minValue -= 0.01;
                }
                maxValue += 0.01;
            }

            b1.Title = nameBar1;
            if (isPercentValues)
            {
                // The % in the format multiplies by 100, so 0.025 is shown as 2.5%.
                b1.ValueFormat = "#0.0%";
            }
            b1.Brush.Color = getBlau();

            b2.Title = nameBar2;
            if (isPercentValues)
            {
                b2.ValueFormat = "#0.0%";
            }
            b2.Brush.Color = getWeinrot();

            a.Series.Add(b1);
            a.Series.Add(b2);

            a.Aspect.View3D = false;
            a.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;

            a.Header.Text = chartCaption;
            a.Header.Font.Size = 14;
            a.Header.Font.SizeFloat = 14.0f;
            a.Header.Font.Bold = true;
            a.Header.Font.Color = Color.Black;
            a.Header.Visible = true;

            a.Legend.Visible = true;
            a.Legend.LegendStyle = LegendStyles.Series;
            a.Legend.Alignment = LegendAlignments.Bottom;

            a.Walls.Back.Pen.Visible = false;

            if (isPercentValues)
            {
                a.Axes.Left.Labels.ValueFormat = "#0%";
            }
            a.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            a.Axes.Left.Grid.Visible = true;
            // Automatic scaling is switched off so the computed minValue and maxValue set the axis
            // range.
            a.Axes.Left.Automatic = false;
            a.Axes.Left.AutomaticMaximum = false;
            a.Axes.Left.AutomaticMinimum = false;
            if (isPercentValues)
            {
                // One gridline per percentage point; without percent values the increment is left
                // as it was.
                a.Axes.Left.Increment = 0.01;
            }
            a.Axes.Left.Maximum = maxValue;
            a.Axes.Left.Minimum = minValue;

            a.Axes.Bottom.Title.Text = textXAxes;
            // Bottom axis ticks step by 10 key units, and the axis is inverted so larger keys
            // appear to the left.
            a.Axes.Bottom.Increment = 10;
            a.Axes.Bottom.Inverted = true;

            return a;
        }

        /// <summary>
        /// Forwards chart mouse-enter to the RaiseMouseEnter listeners, keeping the chart as
        /// sender. The null check skips the call when nobody has subscribed.
        /// </summary>
        private static void MouseEnter(Object sender, System.EventArgs e)
        {
            if (_RaiseMouseEnterEvent != null)
            {
                _RaiseMouseEnterEvent(sender, e);
            }
        }

        /// <summary>
        /// Same relay as MouseEnter, for mouse-leave and the RaiseMouseLeave listeners.
        /// </summary>
        private static void MouseLeave(Object sender, System.EventArgs e)
        {
            if (_RaiseMouseLeaveEvent != null)
            {
                _RaiseMouseLeaveEvent(sender, e);
            }
        }

        /// <summary>
        /// Builds one stacked column per year, capital plus interest; kapitalList sets the count,
        /// and zinsList and jahreslist are read at the same index, so each must have at least as
        /// many entries.
        /// </summary>
        public static Chart createBarChartRechentools(IListJN<double> kapitalList, IListJN<double> zinsList, IListJN<int> jahreslist)
        {
            Bar b = new Bar();
            Bar b1 = new Bar();
            Chart a = ChartFactory.createDefaultChart();
            
            for (int i = 0; i < kapitalList.size(); i++)
            {
            	// The year is the x value, so columns sit at their year positions.
            	double jahr = jahreslist.get(i);
                b.Add(jahr, kapitalList.get(i));
                b1.Add(jahr, zinsList.get(i));
                // The titles are set on every pass; if kapitalList is empty they are never set.
                b.Title = "Kapital";
                b1.Title = "Zinsen p.a.";
            }
            // With both series stacked, each year's column is as tall as capital plus interest.
            b.MultiBar = MultiBars.Stacked;
            b.Brush.Color = getBlau();
            b.Marks.Visible = false;

            b1.MultiBar = MultiBars.Stacked;
            b1.Brush.Color = getWeinrot();
            b1.Marks.Visible = false;

            a.Series.Add(b);
            a.Series.Add(b1);

            a.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return a;
        }

        /// <summary>
        /// Builds two columns per year from parallel lists indexed by the length of darlehenList:
        /// remaining debt on its own, and repayment plus interest stacked together.
        /// </summary>
        public static Chart createBarChartRechentoolsDarlehen(IListJN<double> darlehenList, IListJN<double> zinsList, IListJN<double> tilgungList, IListJN<int> jahreslist)
        {
            Bar darlehenBalken = new Bar();
            Bar zinsBalken = new Bar();
            Bar tilgungBalken = new Bar();
            Chart a = ChartFactory.createDefaultChart();

            for (int i = 0; i < darlehenList.size(); i++)
            {
                double jahr = jahreslist.get(i);
                
                darlehenBalken.Add(jahr, darlehenList.get(i));
                zinsBalken.Add(jahr, zinsList.get(i));
                tilgungBalken.Add(jahr, tilgungList.get(i));
                darlehenBalken.Title = "Restschuld";
                tilgungBalken.Title = "Tilgung p.a.";
                zinsBalken.Title = "Zinsen p.a.";
            }

            darlehenBalken.MultiBar = MultiBars.Stacked;
            darlehenBalken.Brush.Color = getBlau();
            darlehenBalken.Marks.Visible = false;
            // Stack group 0 keeps the remaining debt on its own, while group 1 stacks repayment
            // and interest: Restschuld 8000, Tilgung 1000 and Zinsen 400 give one bar of 8000 and
            // one of 1400.
            darlehenBalken.StackGroup = 0;

            zinsBalken.MultiBar = MultiBars.Stacked;
            zinsBalken.Brush.Color = getWeinrot();
            zinsBalken.Marks.Visible = false;
            zinsBalken.StackGroup = 1;

            tilgungBalken.MultiBar = MultiBars.Stacked;
            tilgungBalken.Brush.Color = getGruen();
            tilgungBalken.Marks.Visible = false;
            tilgungBalken.StackGroup = 1;

            a.Series.Add(darlehenBalken);
            // Repayment is added before interest, which sets their order in the legend and in
            // group 1.
            a.Series.Add(tilgungBalken);
            a.Series.Add(zinsBalken);

            a.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return a;
        }

        /// <summary>
        /// Builds a flat two-slice pie that splits a total into interest and price, with fixed
        /// labels and colours.
        /// </summary>
        public static Chart createPieChartLeibrente(decimal zins, decimal preis)
        {
            Chart a = createDefaultChart();

            Pie p = new Pie();
            // Marks show shares, so an interest of 25 and a price of 75 are labelled 25% and 75%.
            p.Add((double) zins, "Zinsen", ChartFactory.getGelb());
            p.Add((double) preis, "Preis", ChartFactory.getBlau());
            // Circled keeps the pie round whatever the chart's width-to-height ratio.
            p.Circled = true;

            p.Marks.Style = MarksStyles.Percent;
            p.Marks.Callout.Draw3D = false;
            // Mark text is set to 6 points, well below the 10 points used by the detail pie.
            p.Marks.Font.Size = 6;
            p.Marks.Font.SizeFloat = 6.0f;

            a.Legend.TextStyle = LegendTextStyles.Plain;
            a.Legend.Symbol.Squared = true;

            a.Series.Add(p);

            a.Axes.Bottom.Increment = 1;

            a.Aspect.View3D = false;
            a.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            a.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;           

            a.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return a;
        }


        /// <summary>
        /// Turns the palette and skin colours of a bound chart into greys of the same brightness,
        /// for black-and-white print.
        /// </summary>
        public static void SetChartColorBlackWhite(UltraChart chart)
        {
            // Without a custom palette this step is skipped, but the skin colours below are still
            // converted.
            Color[] palette = chart.ColorModel.CustomPalette;
            if (palette != null)
            {
                Color[] grey = new Color[palette.Length];
                for (int i = 0; i < palette.Length; i++)
                {
                    grey[i] = toGrey(palette[i]);
                }
                chart.ColorModel.CustomPalette = grey;
            }
            // Both the fill and the gradient stop colour are converted, so gradient fills become
            // grey-to-grey.
            foreach (PaintElement pe in chart.ColorModel.Skin.PEs)
            {
                pe.Fill = toGrey(pe.Fill);
                pe.FillStopColor = toGrey(pe.FillStopColor);
            }
        }

        /// <summary>
        /// Maps a colour to a grey of the same perceived brightness and keeps its alpha.
        /// </summary>
        private static Color toGrey(Color color)
        {
            // Empty stays empty; converting it would give FromArgb(0, 0, 0, 0), which is no longer
            // IsEmpty and would count as a set colour.
            if (color.IsEmpty)
            {
                return color;
            }
            // The weights add up to 1.0, so the result stays within 0 to 255: white stays 255, and
            // pure red (255, 0, 0) becomes 76.
            int value = (int)Math.Round(0.299 * color.R + 0.587 * color.G + 0.114 * color.B);
            return Color.FromArgb(color.A, value, value, value);
        }
    }

}
