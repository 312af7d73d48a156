// Stand-in for the Infragistics UltraChart control: holds the data and settings it is given and draws them plainly through ZedGraph.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Shared.Styles;
using ZedGraph;
using ZAxis = ZedGraph.Axis;

namespace Infragistics.Win.UltraWinChart
{
    public class UltraChart : UserControl, ISupportInitialize
    {
        private static readonly Color[] DefaultPalette =
        {
            Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Gray
        };

        public UltraChart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw
                | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            BackColor = Color.White;
        }

        public ChartType ChartType { get; set; }
        public object DataSource { get; set; }
        public AxesAppearance Axis { get; } = new AxesAppearance();
        public LegendAppearance Legend { get; } = new LegendAppearance();
        public TooltipsAppearance Tooltips { get; } = new TooltipsAppearance();
        public TitleAppearance TitleTop { get; } = new TitleAppearance();
        public TitleAppearance TitleLeft { get; } = new TitleAppearance();
        public TitleAppearance TitleRight { get; } = new TitleAppearance();
        public TitleAppearance TitleBottom { get; } = new TitleAppearance();
        public ColorAppearance ColorModel { get; } = new ColorAppearance();
        public DataAppearance Data { get; } = new DataAppearance();
        public View3DAppearance Transform3D { get; set; } = new View3DAppearance();
        public BorderAppearance Border { get; } = new BorderAppearance();
        public EffectsAppearance Effects { get; } = new EffectsAppearance();
        public ColumnChartAppearance ColumnChart { get; } = new ColumnChart3DAppearance();
        public ColumnChart3DAppearance ColumnChart3D { get; } = new ColumnChart3DAppearance();
        public BarChartAppearance BarChart { get; } = new BarChartAppearance();
        public LineChartAppearance LineChart { get; } = new LineChartAppearance();
        public AreaChartAppearance AreaChart { get; } = new AreaChartAppearance();
        public PieChartAppearance PieChart { get; set; } = new PieChartAppearance();
        public PieChartAppearance PieChart3D { get; set; } = new PieChartAppearance();
        public CompositeChartAppearance CompositeChart { get; } = new CompositeChartAppearance();
        public AnnotationsAppearance Annotations { get; } = new AnnotationsAppearance();

        public event ChartDataInvalidEventHandler InvalidDataReceived;

        /// <summary>The chart drawn at its current size (400 x 300 while it has none).</summary>
        public Image Image
        {
            get
            {
                int w = Width > 0 ? Width : 400, h = Height > 0 ? Height : 300;
                Bitmap bmp = new Bitmap(w, h);
                using (Graphics g = Graphics.FromImage(bmp))
                {
                    g.Clear(BackColor.A == 0 ? Color.White : BackColor);
                    Render(g, new Rectangle(0, 0, w, h));
                }
                return bmp;
            }
        }

        public void DataBind()
        {
            Invalidate();
        }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Render(e.Graphics, ClientRectangle);
        }

        private class Row
        {
            public string Name;
            public double[] Values;
            public ChartType Type;
        }

        private void Render(Graphics g, Rectangle rect)
        {
            if (rect.Width < 10 || rect.Height < 10)
                return;
            string[] labels;
            List<Row> series = ChartType == ChartType.Composite ? CompositeSeries(out labels) : TableSeries(out labels);
            if (series.Count == 0 || labels.Length == 0)
            {
                ChartDataInvalidEventArgs args = new ChartDataInvalidEventArgs { Text = "Data Not Available" };
                InvalidDataReceived?.Invoke(this, args);
                if (!string.IsNullOrEmpty(args.Text))
                    g.DrawString(args.Text, Font, Brushes.Gray, rect.X + 4, rect.Y + 4);
                return;
            }

            // Tooltips, Effects, Transform3D, the axis label, gridline and margin settings, and
            // every title but TitleTop are never read while drawing, so they change nothing here,
            // unlike in UltraChart.
            GraphPane pane = new GraphPane(rect, TitleTop.Text ?? "", "", "");
            pane.Title.IsVisible = !string.IsNullOrEmpty(TitleTop.Text);
            pane.Border.IsVisible = Border.Thickness > 0;
            pane.Border.Color = Border.Color;
            pane.Fill = new Fill(BackColor.A == 0 ? Color.White : BackColor);
            pane.Chart.Fill = new Fill(Axis.BackColor.A == 0 ? Color.White : Axis.BackColor);
            pane.Legend.IsVisible = Legend.Visible;
            pane.Legend.Border.IsVisible = false;
            pane.Legend.Position = Legend.Location == LegendLocation.Left ? LegendPos.Left
                : Legend.Location == LegendLocation.Top ? LegendPos.Top
                : Legend.Location == LegendLocation.Bottom ? LegendPos.Bottom : LegendPos.Right;

            bool horizontal = ChartType == ChartType.BarChart || ChartType == ChartType.BarChart3D
                || ChartType == ChartType.CylinderBar3D || ChartType == ChartType.CylinderBar;
            bool pie = ChartType == ChartType.PieChart || ChartType == ChartType.PieChart3D
                || ChartType == ChartType.DoughnutChart || ChartType == ChartType.DoughnutChart3D;
            string valueFormat = DataValueFormat(Axis.Y.Labels.ItemFormatString);

            // Doughnut types are drawn as full pies from the first series only, while UltraChart
            // leaves a hole in a doughnut's middle.
            if (pie)
            {
                pane.XAxis.IsVisible = pane.YAxis.IsVisible = false;
                Row row = series[0];
                for (int i = 0; i < labels.Length && i < row.Values.Length; i++)
                {
                    PieItem slice = pane.AddPieSlice(Math.Max(0, row.Values[i]), ColorAt(i), 0, labels[i]);
                    slice.LabelType = PieLabelType.Name_Percent;
                }
            }
            else
            {
                ZAxis category = horizontal ? (ZAxis)pane.YAxis : pane.XAxis;
                ZAxis value = horizontal ? (ZAxis)pane.XAxis : pane.YAxis;
                category.Type = AxisType.Text;
                category.Scale.TextLabels = labels;
                category.IsVisible = horizontal ? Axis.Y.Visible : Axis.X.Visible;
                value.IsVisible = horizontal ? Axis.X.Visible : Axis.Y.Visible;
                value.MajorGrid.IsVisible = true;
                value.MajorGrid.Color = Color.Gainsboro;
                if (valueFormat != null)
                    value.Scale.Format = valueFormat;
                // The Y axis range is applied to the value axis even for bar charts, where
                // UltraChart puts the values on the X axis and would use that axis's range.
                if (Axis.Y.RangeType == AxisRangeType.Custom && Axis.Y.RangeMax > Axis.Y.RangeMin)
                {
                    value.Scale.Min = Axis.Y.RangeMin;
                    value.Scale.Max = Axis.Y.RangeMax;
                }
                pane.BarSettings.Base = horizontal ? BarBase.Y : BarBase.X;
                pane.BarSettings.Type = IsStacked(ChartType) ? BarType.Stack : BarType.Cluster;
                for (int s = 0; s < series.Count; s++)
                {
                    Row row = series[s];
                    double[] pos = Enumerable.Range(1, row.Values.Length).Select(i => (double)i).ToArray();
                    Color color = ColorAt(s);
                    if (IsLine(row.Type))
                    {
                        LineItem line = pane.AddCurve(row.Name, pos, row.Values, color, SymbolType.None);
                        line.Line.Width = Math.Max(1, LineChart.Thickness);
                        if (row.Type == ChartType.AreaChart || row.Type == ChartType.StackAreaChart || row.Type == ChartType.SplineAreaChart3D)
                            line.Line.Fill = new Fill(color);
                    }
                    else if (horizontal)
                        pane.AddBar(row.Name, row.Values, pos, color).Bar.Fill = new Fill(color);
                    else
                        pane.AddBar(row.Name, pos, row.Values, color).Bar.Fill = new Fill(color);
                }
            }
            pane.AxisChange(g);
            pane.Draw(g);
            // Only box annotations placed in pixels are shown, and only as plain text at that
            // offset; UltraChart also draws the box with its FillColor and honours the other
            // location types.
            foreach (BoxAnnotation note in Annotations.Annotations.OfType<BoxAnnotation>())
            {
                if (note.Location.Type == LocationType.Pixels && !string.IsNullOrEmpty(note.Text))
                    g.DrawString(note.Text, Font, Brushes.Black, rect.X + (float)note.Location.LocationX, rect.Y + (float)note.Location.LocationY);
            }
        }

        private static bool IsStacked(ChartType type)
        {
            return type == ChartType.StackColumnChart || type == ChartType.Stack3DColumnChart || type == ChartType.CylinderStackColumnChart
                || type == ChartType.CylinderStackColumnChart3D || type == ChartType.StackAreaChart;
        }

        private static bool IsLine(ChartType type)
        {
            return type == ChartType.LineChart || type == ChartType.LineChart3D || type == ChartType.AreaChart
                || type == ChartType.StackAreaChart || type == ChartType.SplineAreaChart3D;
        }

        /// <summary>The number format inside an item format such as "&lt;DATA_VALUE:#,##0 €&gt;".</summary>
        private static string DataValueFormat(string itemFormat)
        {
            Match m = Regex.Match(itemFormat ?? "", "<DATA_VALUE:([^>]*)>");
            return m.Success && m.Groups[1].Value.Trim().Length > 0 ? m.Groups[1].Value.Trim() : null;
        }

        private Color ColorAt(int index)
        {
            Color c;
            List<PaintElement> pes = ColorModel.Skin.PEs;
            if (ColorModel.ModelStyle == ColorModels.CustomSkin && pes.Count > 0)
                c = pes[index % pes.Count].Fill;
            else if (ColorModel.CustomPalette != null && ColorModel.CustomPalette.Length > 0)
                c = ColorModel.CustomPalette[index % ColorModel.CustomPalette.Length];
            else
                c = DefaultPalette[index % DefaultPalette.Length];
            // The palette's alpha is not applied: grey report palettes are built with alpha 0.
            return Color.FromArgb(255, c);
        }

        private List<Row> CompositeSeries(out string[] labels)
        {
            List<Row> rows = new List<Row>();
            List<string> names = new List<string>();
            // Every layer is drawn into one shared pane: chart area bounds, layer axes and
            // composite legends are ignored, whereas UltraChart places each layer in its own area.
            foreach (ChartLayerAppearance layer in CompositeChart.ChartLayers.Distinct())
            {
                foreach (NumericSeries s in layer.Series)
                {
                    rows.Add(new Row { Name = s.Key ?? "", Type = layer.ChartType, Values = s.Points.Select(p => p.Value).ToArray() });
                    for (int i = 0; i < s.Points.Count; i++)
                    {
                        if (names.Count <= i)
                            names.Add("");
                        if (!string.IsNullOrEmpty(s.Points[i].Label))
                            names[i] = s.Points[i].Label;
                    }
                }
            }
            labels = names.ToArray();
            return rows;
        }

        private List<Row> TableSeries(out string[] labels)
        {
            labels = new string[0];
            // Only a DataTable, a DataView or the first table of a DataSet is read; any other
            // DataSource gives no data here, though UltraChart also binds arrays and lists.
            DataTable table = DataSource as DataTable ?? (DataSource as DataView)?.ToTable() ?? (DataSource as DataSet)?.Tables.Cast<DataTable>().FirstOrDefault();
            List<Row> rows = new List<Row>();
            if (table == null || table.Rows.Count == 0)
                return rows;
            DataColumn labelColumn = table.Columns.Cast<DataColumn>().FirstOrDefault(c => !IsNumeric(c.DataType));
            List<DataColumn> valueColumns = table.Columns.Cast<DataColumn>().Where(c => IsNumeric(c.DataType)).ToList();
            string[] rowNames = table.Rows.Cast<DataRow>().Select((r, i) => labelColumn != null ? Convert.ToString(r[labelColumn]) : (i + 1).ToString()).ToArray();
            if (Data.RowLabels != null)
                for (int i = 0; i < rowNames.Length && i < Data.RowLabels.Length; i++)
                    rowNames[i] = Data.RowLabels[i];
            double[][] values = table.Rows.Cast<DataRow>()
                .Select(r => valueColumns.Select(c => r[c] == DBNull.Value ? 0.0 : Convert.ToDouble(r[c])).ToArray()).ToArray();
            if (valueColumns.Count == 0)
                return rows;
            if (Data.SwapRowsAndColumns)
            {
                labels = valueColumns.Select(c => c.Caption).ToArray();
                for (int r = 0; r < values.Length; r++)
                    rows.Add(new Row { Name = rowNames[r], Type = ChartType, Values = values[r] });
            }
            else
            {
                labels = rowNames;
                for (int c = 0; c < valueColumns.Count; c++)
                    rows.Add(new Row { Name = valueColumns[c].Caption, Type = ChartType, Values = values.Select(v => v[c]).ToArray() });
            }
            return rows;
        }

        private static bool IsNumeric(Type t)
        {
            return t == typeof(double) || t == typeof(decimal) || t == typeof(float) || t == typeof(int) || t == typeof(long) || t == typeof(short);
        }
    }
}
