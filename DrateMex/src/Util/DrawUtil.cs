using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using Infragistics.Win.Layout;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Common_UI.Util;
using Common_Base_Calc.Util;

namespace DrateMex.Util
{
    public class DrawUtil
    {
        #region DrawString

        /// <summary>
        /// Zeichnet einen String in ein bestimmtes Rectangle, der zentriert und 
        /// ausgerichtet wird.
        /// 
        /// Wird die StringFormatFlags.DirectionVertical Eigenschaft benutzt, wird der Text um 180° gedreht. Sollen andere Drehungen vorgenommen werden, 
        /// muss dies über die Graphics Klasse geschehen. 
        /// </summary>
        /// <param name="g"></param>
        /// <param name="rect"></param>
        /// <param name="text"></param>
        /// <param name="font"></param>
        /// <param name="format"></param>
        /// <param name="c"></param>
        public static void DrawString(Graphics g, Rectangle rect, String text, Font font, StringFormat format, Color c)
        {
            // Centres the measured text size in rect; text wider than rect gives a negative offset
            // and spills over both sides equally.
            SizeF size = Common_UI.Util.StringUtil.GetTextSize(text, font, format);

            float xx = rect.X + ((float)rect.Width / 2 - size.Width / 2);
            float yy = rect.Y + ((float)rect.Height / 2 - size.Height / 2);

            // Only a flag set of exactly DirectionVertical takes this path; combined flags are
            // drawn unrotated.
            if (format.FormatFlags == StringFormatFlags.DirectionVertical)
            {
                // After a 180° rotation the point (x, y) lands at (-x, -y), so the origin is
                // negated and shifted by the text size to keep the text over rect.
                g.RotateTransform(180);
                g.DrawString(text, font, new SolidBrush(c), xx * -1 - size.Width, yy * -1 - size.Height, format);
                // ResetTransform discards every transform on g, including any the caller set
                // before the call.
                g.ResetTransform();
            }
            else
                g.DrawString(text, font, new SolidBrush(c), xx, yy, format);
        }

        #endregion

        #region DrawShadow

        /// <summary>
        /// Zeichnet einen Schatten gemäß der Bounds des rechteckigen Objektes "r".
        /// </summary>
        /// <param name="g"></param>
        /// <param name="r"></param>
        /// <param name="abstandX"></param>
        /// <param name="abstandY"></param>
        /// <param name="colorCenter"></param>
        /// <param name="colorSurround"></param>
        /// <param name="schattenstaerkeX">Ursprünglich: 1.05f</param>
        /// <param name="schattenstaerkeY">Ursprünglich: 1.2f</param>
        /// <returns></returns>
        public static void DrawShadow(Graphics g, Rectangle r, int abstandX, int abstandY, Color colorCenter, Color[] colorSurround, float schattenstaerkeX, float schattenstaerkeY)
        {
            // The shadow rectangle is r shifted by the offsets, e.g. r at (10,10) with offsets 3,4
            // gives (13,14), same size.
            Rectangle rNew = new Rectangle(r.X + abstandX, r.Y + abstandY, r.Width, r.Height);

            using (GraphicsPath graphicsPath = new GraphicsPath())
            {

                graphicsPath.AddRectangle(rNew);

                GraphicsPath graphicsPathSteuerfreierTeil = new GraphicsPath();
                graphicsPathSteuerfreierTeil.AddRectangle(r);

                Region regionSteuerfreierTeil = new Region(graphicsPathSteuerfreierTeil);
                //die Bereiche voneinander abziehen
                regionSteuerfreierTeil.Complement(rNew);

                using (PathGradientBrush s = new PathGradientBrush(graphicsPath))
                {
                    s.CenterColor = colorCenter;
                    s.SurroundColors = colorSurround;
                    // FocusScales above 1 widen the centre-colour area beyond the path, so the
                    // shadow's edges stay darker.
                    s.FocusScales = new PointF(schattenstaerkeX, schattenstaerkeY);
                    g.FillRegion(s, regionSteuerfreierTeil);
                }
            }
        }

        #endregion

        /// <summary>
        /// http://stackoverflow.com/questions/3973975/c-sharp-graphics-drawing-an-angled-line
        /// </summary>
        /// <param name="point1Start"></param>
        /// <param name="point1End"></param>
        /// <param name="point2Start"></param>
        /// <param name="point2End"></param>
        /// <returns></returns>
        public static PointF GetLineIntersection(PointF point1Start, PointF point1End,
            PointF point2Start, PointF point2End)
        {
            PointF intersection;
            // calculate the distance to intersection point
            float uA = ((point2End.X - point2Start.X) * (point1Start.Y - point2Start.Y) - (point2End.Y - point2Start.Y) * (point1Start.X - point2Start.X));
            float uB = ((point1End.X - point1Start.X) * (point1Start.Y - point2Start.Y) - (point1End.Y - point1Start.Y) * (point1Start.X - point2Start.X));

            // calculate the denominator
            float denominator = ((point2End.Y - point2Start.Y) * (point1End.X - point1Start.X) - (point2End.X - point2Start.X) * (point1End.Y - point1Start.Y));

            // test if lines are colinear or parallel
            if (denominator == 0) return PointF.Empty;

            uA = uA / denominator;
            uB = uB / denominator;

            // calculate intersection point
            if (uA >= 0 && uA <= 1 && uB >= 0 && uB <= 1)
            {
                intersection = new PointF();
                intersection.X = point1Start.X + (uA * (point1End.X - point1Start.X));
                intersection.Y = point1Start.Y + (uA * (point1End.Y - point1Start.Y));
                return intersection;
            }
            else
            {
                return PointF.Empty;
            }
        }

        public static Font ChangeFontStyle(Font f, FontStyle fontStyle)
        {
            return new Font(f.FontFamily, f.Size, fontStyle);
        }

        /// <summary>
        /// Darkens each channel by shadowfaktor and clamps at 0, e.g. (200,30,100) with 50 gives
        /// (150,0,50); alpha is kept. Negative factors above 255 would make FromArgb throw.
        /// </summary>
        public static Color GenerateShadowColor(Color c, int shadowfaktor)
        {
            return Color.FromArgb(c.A, (c.R - shadowfaktor) < 0 ? 0 : c.R - shadowfaktor, (c.G - shadowfaktor) < 0 ? 0 : c.G - shadowfaktor, (c.B - shadowfaktor) < 0 ? 0 : c.B - shadowfaktor);
        }

        public static double DegreeToRadian(double angle)
        {
            // Example: 180 gives π, 90 gives π/2.
            return Math.PI * angle / 180.0;
        }

        public static double RadianToDegree(double angle)
        {
            return (angle * (180.0 / Math.PI));
        }
    }
}
