// Stand-in for the Steema TeeChart drawing settings (brush, pen, font, bevel, shadow): plain holders.
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Steema.TeeChart.Drawing
{
    public enum BevelStyles { None, Lowered, Raised }

    public class ChartBrush
    {
        public Color Color { get; set; } = Color.Empty;
        public Color ForegroundColor { get; set; }
        public HatchStyle Style { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class ChartPen
    {
        public Color Color { get; set; } = Color.Black;
        public int Width { get; set; } = 1;
        public bool Visible { get; set; } = true;
        public DashStyle Style { get; set; }
    }

    /// <summary>The pen of an axis grid.</summary>
    public class GridPen : ChartPen
    {
        public bool Centered { get; set; }
        public double ZPosition { get; set; }
    }

    public class Shadow
    {
        public bool Visible { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }
    }

    public class ChartFont
    {
        public string Name { get; set; } = "Arial";
        public int Size { get { return (int)SizeFloat; } set { SizeFloat = value; } }
        public float SizeFloat { get; set; } = 8;
        public bool Bold { get; set; }
        public Color Color { get; set; } = Color.Black;
        public GraphicsUnit Unit { get; set; } = GraphicsUnit.Point;
        public Shadow Shadow { get; } = new Shadow();
        public ChartBrush Brush { get; } = new ChartBrush();
    }

    public class Bevel
    {
        public BevelStyles Outer { get; set; } = BevelStyles.Raised;
        public Color ColorOne { get; set; } = Color.White;
        public Color ColorTwo { get; set; } = Color.Gray;
    }
}
