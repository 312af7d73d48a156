/*
 * Holds one polygon's corner points and the GraphicsPath built from them, along with a text, font
 * and background colour.
 */
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DrateMex.BIO.Components.BioPyramide
{
    internal class ElementKategorie
    {
        private readonly GraphicsPath pathElement;
        private Font font;
        private string text;
        private Color backColor;
        private Point[] pointsElement;

        public GraphicsPath getPathElement()
        {
            return pathElement;
        }

        /// <summary>
        /// The path is reset and rebuilt on each call. The array is stored rather than copied, so
        /// later edits to its elements do not reach the path.
        /// </summary>
        public void setPointsElement(Point[] value)
        {
            pointsElement = value;
            pathElement.Reset();
            pathElement.AddPolygon(pointsElement);
        }

        public Point[] getPointsElement() { return pointsElement; }

        public void setText(string value) { text = value; }
        public string getText() { return text; }
        public void setBackColor(Color value) { backColor = value; }
        public Color getBackColor() { return backColor; }
        public void setFont(Font value) { font = value; }
        public Font getFont() { return font; }

        public ElementKategorie()
        {
            pathElement = new GraphicsPath();
            font = new Font("Arial", 12, FontStyle.Regular);
            backColor = Color.Gray;
            // Until setPointsElement runs, all four corners sit at the origin and pathElement
            // stays empty.
            pointsElement = new[] { new Point(), new Point(), new Point(), new Point() };
        }
    }
}
