// Stand-in for the Steema TeeChart chart and TChart control: holds series and settings, draws them plainly through ZedGraph and exports PNG/JPEG/GIF.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Steema.TeeChart.Export;
using Steema.TeeChart.Styles;
using ZedGraph;
using Bar = Steema.TeeChart.Styles.Bar;
using Line = Steema.TeeChart.Styles.Line;

namespace Steema.TeeChart
{
    public class SeriesCollection : Collection<Series>
    {
        private readonly Chart chart;

        internal SeriesCollection(Chart chart) { this.chart = chart; }

        protected override void InsertItem(int index, Series item)
        {
            item.Chart = chart;
            base.InsertItem(index, item);
        }
    }

    /// <summary>The chart itself, without a window; a TChart shows one.</summary>
    public class Chart
    {
        private static readonly Color[] DefaultPalette =
        {
            Color.Red, Color.Green, Color.Yellow, Color.Blue, Color.White, Color.Gray, Color.Fuchsia, Color.Teal
        };

        /// <summary>What was drawn last, to find the series and point under the mouse.</summary>
        private GraphPane lastPane;
        private readonly Dictionary<CurveItem, Series> drawnSeries = new Dictionary<CurveItem, Series>();
        private List<double> drawnCategories = new List<double>();

        public Chart()
        {
            Series = new SeriesCollection(this);
            Export = new Exports(this);
        }

        public SeriesCollection Series { get; }
        public Axes Axes { get; } = new Axes();
        public Legend Legend { get; } = new Legend();
        public Title Header { get; } = new Title();
        public Title SubHeader { get; } = new Title { Visible = false };
        public Title Footer { get; } = new Title { Visible = false };
        public Title SubFooter { get; } = new Title { Visible = false };
        public Walls Walls { get; } = new Walls();
        public ChartPanel Panel { get; } = new ChartPanel();
        public Scroll Panning { get; } = new Scroll();
        public Aspect Aspect { get; } = new Aspect();
        public Zoom Zoom { get; } = new Zoom();
        public Exports Export { get; }

        public int Width { get; set; } = 400;
        internal int Height { get; set; } = 250;

        /// <summary>Draws the chart into a new bitmap of the given size.</summary>
        internal Bitmap ToBitmap(int width, int height)
        {
            Bitmap bmp = new Bitmap(width > 0 ? width : Width, height > 0 ? height : Height);
            using (Graphics g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                Draw(g, new Rectangle(0, 0, bmp.Width, bmp.Height));
            }
            return bmp;
        }

        // A horizontal bar holds its length in the x values and its place in the y values.
        private static double CategoryOf(Series s, int i) { return s is HorizBar ? s.YValues[i] : s.XValues[i]; }
        private static double ValueOf(Series s, int i) { return s is HorizBar ? s.XValues[i] : s.YValues[i]; }

        internal void Draw(Graphics g, Rectangle rect)
        {
            if (rect.Width < 10 || rect.Height < 10)
                return;
            Color back = Panel.Brush.Color.A == 0 ? Color.White : Panel.Brush.Color;
            // Only Header, Legend, Axes and the panel colour reach the drawing. SubHeader, Footer,
            // SubFooter, Walls, Aspect, Zoom and Panning are stored but never drawn or applied,
            // whereas TeeChart shows visible footers and walls and draws in 3D when the aspect
            // asks for it.
            GraphPane pane = new GraphPane(rect, Header.Visible ? Header.Text : "", "", "");
            pane.Title.IsVisible = Header.Visible && Header.Text.Length > 0;
            pane.Border.IsVisible = false;
            pane.Fill = new Fill(back);
            pane.Chart.Fill = new Fill(back);
            pane.Legend.IsVisible = Legend.Visible && Series.Count > 0;
            pane.Legend.Border.IsVisible = false;
            pane.Legend.Position = Legend.Alignment == LegendAlignments.Left ? LegendPos.Left
                : Legend.Alignment == LegendAlignments.Top ? LegendPos.Top
                : Legend.Alignment == LegendAlignments.Bottom ? LegendPos.Bottom : LegendPos.Right;
            drawnSeries.Clear();

            List<Series> shown = Series.ToList();
            Series pie = shown.FirstOrDefault(s => s is Pie);
            // When any series is a pie, only the first pie is drawn and every other series is left
            // out. Its slices are not entered in drawnSeries, so SeriesAt never finds them and
            // hovering a pie raises no mouse events, unlike TeeChart, which raises them for pie
            // series too.
            if (pie != null)
            {
                pane.XAxis.IsVisible = pane.YAxis.IsVisible = false;
                for (int i = 0; i < pie.Count; i++)
                {
                    Color c = pie.PointColors[i].IsEmpty ? DefaultPalette[i % DefaultPalette.Length] : pie.PointColors[i];
                    pane.AddPieSlice(Math.Max(0, pie.YValues[i]), c, 0, pie.PointLabels[i] ?? "").LabelType = PieLabelType.Percent;
                }
            }
            else
            {
                bool horizontal = shown.Any(s => s is HorizBar);
                Axis categorySettings = horizontal ? Axes.Left : Axes.Bottom, valueSettings = horizontal ? Axes.Bottom : Axes.Left;
                // Every distinct category value becomes one slot, labelled by the axis items, else the point labels.
                drawnCategories = shown.SelectMany(s => Enumerable.Range(0, s.Count).Select(i => CategoryOf(s, i))).Distinct().OrderBy(x => x).ToList();
                ZedGraph.Axis category = horizontal ? (ZedGraph.Axis)pane.YAxis : pane.XAxis;
                ZedGraph.Axis value = horizontal ? (ZedGraph.Axis)pane.XAxis : pane.YAxis;
                category.Type = AxisType.Text;
                category.Scale.TextLabels = drawnCategories.Select(x => LabelFor(x, categorySettings)).ToArray();
                category.IsVisible = Axes.Visible && categorySettings.Visible;
                value.IsVisible = Axes.Visible && valueSettings.Visible;
                value.MajorGrid.IsVisible = true;
                value.MajorGrid.Color = Color.Gainsboro;
                value.Scale.Format = valueSettings.Labels.ValueFormat;
                if (!valueSettings.Automatic && valueSettings.Maximum > valueSettings.Minimum)
                {
                    value.Scale.Min = valueSettings.Minimum;
                    value.Scale.Max = valueSettings.Maximum;
                }
                pane.BarSettings.Base = horizontal ? BarBase.Y : BarBase.X;
                // Stacked100 is drawn as a plain stack, so bars keep their raw sums instead of
                // each stack being scaled to 100 per cent as in TeeChart.
                pane.BarSettings.Type = shown.OfType<Bar>().Any(b => b.MultiBar == MultiBars.Stacked || b.MultiBar == MultiBars.Stacked100)
                    ? BarType.Stack : BarType.Cluster;
                // Categories sit at evenly spaced slots 1, 2, 3 whatever their values, so x values
                // 1, 2 and 10 are drawn equally far apart, whereas TeeChart places points at their
                // x values.
                double[] pos = Enumerable.Range(1, drawnCategories.Count).Select(i => (double)i).ToArray();
                for (int s = 0; s < shown.Count; s++)
                {
                    Series series = shown[s];
                    Color color = Color.FromArgb(255, series.Color.IsEmpty ? DefaultPalette[s % DefaultPalette.Length] : series.Color);
                    // Points of one series that share a category are summed into one bar or line
                    // point. For example, two points at x 3 with values 2 and 5 draw a single 7,
                    // while TeeChart draws each point.
                    double[] ys = drawnCategories.Select(x => Sum(series, x)).ToArray();
                    CurveItem curve;
                    if (series is Bar)
                    {
                        // In stacked bars, points with a colour of their own become one layer per colour.
                        Color[] slotColors = drawnCategories.Select(x => PointColor(series, x, color)).ToArray();
                        Color[] layers = pane.BarSettings.Type == BarType.Stack && slotColors.Length > 0 ? slotColors.Distinct().ToArray() : new[] { color };
                        curve = null;
                        foreach (Color layer in layers)
                        {
                            double[] part = layers.Length == 1 ? ys : ys.Select((y, k) => slotColors[k] == layer ? y : 0).ToArray();
                            BarItem bar = horizontal ? pane.AddBar(curve == null ? series.Title : "", part, pos, layer)
                                : pane.AddBar(curve == null ? series.Title : "", pos, part, layer);
                            bar.Bar.Fill = new Fill(layer);
                            if (curve == null)
                                curve = bar;
                            else
                            {
                                bar.Label.IsVisible = false;
                                drawnSeries[bar] = series;
                            }
                        }
                    }
                    else
                    {
                        LineItem line = pane.AddCurve(series.Title, pos, ys, color, SymbolType.None);
                        line.Line.Width = series is Line ? Math.Max(1, ((Line)series).LinePen.Width) : 1;
                        if (series is Area)
                            line.Line.Fill = new Fill(color);
                        curve = line;
                    }
                    curve.Label.IsVisible = series.ShowInLegend && !string.IsNullOrEmpty(series.Title);
                    drawnSeries[curve] = series;
                }
            }
            pane.AxisChange(g);
            pane.Draw(g);
            lastPane = pane;
        }

        private static double Sum(Series series, double category)
        {
            double sum = 0;
            for (int i = 0; i < series.Count; i++)
                if (CategoryOf(series, i) == category)
                    sum += ValueOf(series, i);
            return sum;
        }

        private static Color PointColor(Series series, double category, Color seriesColor)
        {
            Color c = seriesColor;
            for (int i = 0; i < series.Count; i++)
                if (CategoryOf(series, i) == category && !series.PointColors[i].IsEmpty)
                    c = Color.FromArgb(255, series.PointColors[i]);
            return c;
        }

        private string LabelFor(double x, Axis axis)
        {
            AxisLabelItem item = axis.Labels.Items.FirstOrDefault(i => i.Value == x);
            if (item != null)
                return item.Text;
            foreach (Series s in Series)
                for (int i = 0; i < s.Count; i++)
                    if (CategoryOf(s, i) == x && !string.IsNullOrEmpty(s.PointLabels[i]))
                        return s.PointLabels[i];
            return x.ToString("0.##");
        }

        /// <summary>The series drawn at a point of the last drawing, and the index of its point there (-1: none).</summary>
        internal Series SeriesAt(PointF p, out int index)
        {
            index = -1;
            CurveItem curve;
            int slot;
            if (lastPane == null || !lastPane.FindNearestPoint(p, out curve, out slot) || curve == null || !drawnSeries.ContainsKey(curve))
                return null;
            Series series = drawnSeries[curve];
            if (slot >= 0 && slot < drawnCategories.Count)
                for (int i = 0; i < series.Count; i++)
                    if (CategoryOf(series, i) == drawnCategories[slot])
                        index = i;
            return series;
        }
    }

    /// <summary>The TeeChart window: shows its Chart and hands its settings on to it.</summary>
    public class TChart : Control, System.ComponentModel.ISupportInitialize
    {
        private Chart chart = new Chart();
        private Series hovered;

        public TChart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw
                | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
        }

        public Chart Chart
        {
            get { return chart; }
            set
            {
                chart = value ?? new Chart();
                chart.Width = Width;
                chart.Height = Height;
                Invalidate();
            }
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            chart.Width = Width;
            chart.Height = Height;
        }

        public SeriesCollection Series { get { return chart.Series; } }
        public Axes Axes { get { return chart.Axes; } }
        public Legend Legend { get { return chart.Legend; } }
        public Title Header { get { return chart.Header; } }
        public Title SubHeader { get { return chart.SubHeader; } }
        public Title Footer { get { return chart.Footer; } }
        public Title SubFooter { get { return chart.SubFooter; } }
        public Walls Walls { get { return chart.Walls; } }
        public ChartPanel Panel { get { return chart.Panel; } }
        public Scroll Panning { get { return chart.Panning; } }
        public Aspect Aspect { get { return chart.Aspect; } }
        public Zoom Zoom { get { return chart.Zoom; } }
        public Exports Export { get { return chart.Export; } }

        /// <summary>Removes all series.</summary>
        public void Clear()
        {
            chart.Series.Clear();
            Invalidate();
        }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            chart.Draw(e.Graphics, ClientRectangle);
        }

        /// <summary>Tells a series when the mouse comes onto it or leaves it.</summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            int index;
            Series over = chart.SeriesAt(e.Location, out index);
            if (over == hovered)
                return;
            hovered?.OnMouseLeave();
            hovered = over;
            hovered?.OnMouseEnter();
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            hovered?.OnMouseLeave();
            hovered = null;
        }
    }
}

namespace Steema.TeeChart.Export
{
    /// <summary>One image format of the export: size, grey scale and saving.</summary>
    public class ImageFormatExport
    {
        private readonly Chart chart;
        private readonly ImageFormat format;

        internal ImageFormatExport(Chart chart, ImageFormat format)
        {
            this.chart = chart;
            this.format = format;
        }

        public int Width { get; set; }
        public int Height { get; set; }
        public bool GrayScale { get; set; }

        public void Save(string fileName)
        {
            using (FileStream stream = File.Create(fileName))
                Save(stream);
        }

        public void Save(Stream stream)
        {
            using (Bitmap bmp = chart.ToBitmap(Width, Height))
            {
                if (GrayScale)
                    ToGray(bmp);
                bmp.Save(stream, format);
            }
        }

        private static void ToGray(Bitmap bmp)
        {
            for (int y = 0; y < bmp.Height; y++)
                for (int x = 0; x < bmp.Width; x++)
                {
                    Color c = bmp.GetPixel(x, y);
                    int l = (int)(0.3 * c.R + 0.59 * c.G + 0.11 * c.B);
                    bmp.SetPixel(x, y, Color.FromArgb(c.A, l, l, l));
                }
        }
    }

    public class ImageExports
    {
        internal ImageExports(Chart chart)
        {
            PNG = new ImageFormatExport(chart, ImageFormat.Png);
            JPEG = new ImageFormatExport(chart, ImageFormat.Jpeg);
            GIF = new ImageFormatExport(chart, ImageFormat.Gif);
        }

        public ImageFormatExport PNG { get; }
        public ImageFormatExport JPEG { get; }
        public ImageFormatExport GIF { get; }
    }

    public class Exports
    {
        internal Exports(Chart chart)
        {
            Image = new ImageExports(chart);
        }

        public ImageExports Image { get; }
    }
}
