/*
 * Draws a "house" chart of five stacked, coloured levels, each with an oblique side face for
 * depth, topped by a peaked roof, with dividing lines and three layer labels in a left column. It
 * also keeps the drawn shapes so a point can be hit-tested against them. initVariables derives
 * every size from the target width and height and must run before draw; getAsImage does both on a
 * fresh bitmap. draw rebuilds each level's front and depth GraphicsPath on every call and fills
 * them, then drawLines reads their points back to stroke the edges. getCurrentVorsorgeProdukt
 * tests a point against those same paths, so it reflects only the most recent draw; level index 0
 * is the bottom level and index 4 the top one under the roof.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;

namespace Common_Print.Components.VorsorgeHaus
{
    // Diese Klasse zeichnet das Vorsorgehaus. 
    public class VorsorgeHausDraw
    {
        /// <summary>
        /// Roof container: its front path holds the two roof slopes as open lines, and its depth
        /// path holds the two slanted faces behind them.
        /// </summary>
        private readonly EbenenContainer dach = new EbenenContainer();
        /// <summary>
        /// One container per level, bottom to top; setEignung and getCurrentVorsorgeProdukt cast
        /// EnumVorsorgeprodukt values to indices here, so the order and the count of five must
        /// match that enum.
        /// </summary>
        private readonly EbenenContainer[] ebenenContainer = { new EbenenContainer(), new EbenenContainer(), new EbenenContainer(), new EbenenContainer(), new EbenenContainer() };

        /// <summary>
        /// Shared font for the layer labels and for all text measurement; setEbenenFont also hands
        /// it to every level that is not highlighted.
        /// </summary>
        private Font fontText = new Font(new FontFamily("Arial"), 16f, FontStyle.Regular, GraphicsUnit.Pixel);
        /// <summary>
        /// Colour of the text inside the levels; the layer labels use black regardless.
        /// </summary>
        private Color colorFont = Color.White;

        /// <summary>
        /// Three labels drawn in the left column; initVariables stores their widest measured width
        /// in breiteSchichtenTexte.
        /// </summary>
        private readonly string[] schichtenTexte;

        /// <summary>
        /// Geometry in pixels, all computed by initVariables from the requested size and used
        /// unchanged by every draw step.
        /// </summary>
        private int breiteHaus;
        private int breiteSchichtenTexte;
        private int breiteUeberhang;
        private int hoeheStufe;
        private int tiefe;
        private int height;

        /// <summary>
        /// Width of solid edges and the roof outline; drawDashLine narrows dashed lines to 1.
        /// </summary>
        private const Int32 WidthPen = 2;

        public VorsorgeHausDraw()
        {
            schichtenTexte = new String[3];

            schichtenTexte[0] = "1. Schicht";
            schichtenTexte[1] = "2. Schicht";
            schichtenTexte[2] = "3. Schicht";

            // Index muss mit der Enumaration von EnumVorsorgeprodukt übereinstimmen
            getEbenenContainer()[0].setText("Gesetzliche Rente");
            getEbenenContainer()[1].setText("Basisrente");
            getEbenenContainer()[2].setText("Betriebliche Altersversorgung");
            getEbenenContainer()[3].setText("Riester-Rente");
            getEbenenContainer()[4].setText("Private Versorgung");
        }

        public EbenenContainer getDach()
        {
            return dach;
        }

        public void setFontText(Font value)
        {
            fontText = value;
        }
        public Font getFontText()
        {
            return fontText;
        }

        public void setColorFont(Color value)
        {
            colorFont = value;
        }
        public Color getColorFont()
        {
            return colorFont;
        }

        public EbenenContainer[] getEbenenContainer()
        {
            return ebenenContainer;
        }

        /// <summary>
        /// Uses the enum value directly as an array index, so a value outside 0..4 throws
        /// IndexOutOfRangeException.
        /// </summary>
        public void setEignung(Eignung eignung, EnumVorsorgeprodukt vorsorgeprodukt)
        {
            getEbenenContainer()[(int)vorsorgeprodukt].setEignung(eignung);
        }

        /// <summary>
        /// Changes only the bottom level's label; any value other than the two named cases restores
        /// the default text that the constructor also sets.
        /// </summary>
        public void setGesetzlicheRenteText(Pflichtversorgung pflichtversorgung)
        {
            string value;

            if (pflichtversorgung == Pflichtversorgung.Versorgungswerk)
            {
                value = "Versorgungswerkrente";
            }
            else if (pflichtversorgung == Pflichtversorgung.Landwirtschaftlich)
            {
                value = "Landwirtschaftliche Rente";
            }
            else
            {
                value = "Gesetzliche Rente";
            }

            getEbenenContainer()[0].setText(value);
        }

        /// <summary>
        /// Worked example, assuming labels 90 px wide: width 600 and height 400 give overhang 30,
        /// depth (400 - 150) / 8 = 31, house width 600 - 150 - 31 = 419 and level height (400 - 31)
        /// / 6 = 61. Six level heights (five levels plus the roof) and the depth then fit into the
        /// height. Integer division truncates at each step.
        /// </summary>
        public void initVariables(Int32 width, Int32 height1)
        {
            height = height1;

            // The label width depends on fontText, so a font set later takes effect here only on
            // the next call to initVariables.
            breiteSchichtenTexte = getMaxStringLength(schichtenTexte);
            breiteUeberhang = (Int32)(width * 0.05);

            tiefe = (height - (breiteSchichtenTexte + breiteUeberhang * 2)) / 8;
            breiteHaus = width - (breiteSchichtenTexte + breiteUeberhang * 2) - tiefe;
            hoeheStufe = ((height - tiefe) / 6);

            // No level has index -1, so every level gets the regular shared font and any bold
            // highlight is cleared.
            setEbenenFont(-1);
        }

        /// <summary>
        /// Returns the largest width that TextRenderer.MeasureText reports for the strings in the
        /// shared font, or 0 for an empty sequence.
        /// </summary>
        private int getMaxStringLength(IEnumerable<String> text)
        {
            var textSize = new Size(0, 0);

            foreach (var t in text)
            {
                var s = TextRenderer.MeasureText(t, getFontText());

                if (s.Width > textSize.Width)
                {
                    textSize = s;
                }
            }

            return textSize.Width;
        }

        /// <summary>
        /// Order matters. Paths are reset first because AddPolygon appends to them. The four lower
        /// levels are painted before the roof and the top level. Edges are stroked after all fills
        /// so they lie on top. The roof depth comes last so it paints over the top of the top
        /// level's side face.
        /// </summary>
        public void draw(Graphics g)
        {
            // Graphic Paths zurücksetzen
            resetGraphicPaths();

            g.SmoothingMode = SmoothingMode.AntiAlias;

            // Vordere Ebenen speichern
            for (int i = 1; i <= 4; i++)
            {
                // Level i-1 rests with its bottom edge at height - (i - 1) * hoeheStufe; with the
                // numbers from initVariables, level 0 spans y 338 to 400.
                var rectAnglePoints = getRectAnglePoints(breiteSchichtenTexte + breiteUeberhang, height - (i * hoeheStufe));

                // The point order (top-left, top-right, bottom-right, bottom-left) fixes the
                // PathPoints indices that drawLines reads.
                getEbenenContainer()[i - 1].getPathEbene().AddPolygon(rectAnglePoints);

                g.FillPath(new SolidBrush(getEbenenContainer()[i - 1].getColor()), getEbenenContainer()[i - 1].getPathEbene());
                drawTextInRectAngle(g, getEbenenContainer()[i - 1].getText(), getEbenenContainer()[i - 1].getFontText(), rectAnglePoints);

                // Tiefe speichern
                var rectTiefe = getTiefePoints(rectAnglePoints[1], rectAnglePoints[2]);

                // The side face is built on the right edge of the front rectangle and filled with
                // a darker shade of the level colour.
                getEbenenContainer()[i - 1].getPathTiefe().AddPolygon(rectTiefe);

                g.FillPath(new SolidBrush(generateShadowColor(getEbenenContainer()[i - 1].getColor())), getEbenenContainer()[i - 1].getPathTiefe());
            }

            // Dach einzeichen
            var rectDach = getDachPoints(new Point(breiteSchichtenTexte + breiteUeberhang, height - (hoeheStufe * 5))
                                                  , new Point(breiteSchichtenTexte + breiteUeberhang + (breiteHaus / 2), height - (hoeheStufe * 6)));

            // Point a is the top-left corner of the top level, and the apex lies one level height
            // above the middle of the house; the roof is stroked as two open lines, not as a
            // closed shape.
            dach.getPathEbene().AddLine(rectDach[0], rectDach[1]);
            dach.getPathEbene().AddLine(rectDach[1], rectDach[2]);

            g.DrawPath(new Pen(Brushes.Black, WidthPen), dach.getPathEbene());

            // Oberste Schicht mit Tiefe speichern
            var rectAnglePointsOberste = getRectAnglePoints(breiteSchichtenTexte + breiteUeberhang, height - (5 * hoeheStufe));

            var rectTiefeOberste = getTiefePoints(rectAnglePointsOberste[1], rectAnglePointsOberste[2]);

            // The top level's depth and front both derive from the same rectangle at height - 5 *
            // hoeheStufe.
            getEbenenContainer()[4].getPathTiefe().AddPolygon(rectTiefeOberste);

            g.FillPath(new SolidBrush(generateShadowColor(getEbenenContainer()[4].getColor())), getEbenenContainer()[4].getPathTiefe());

            // The front of the top level is its rectangle extended by the triangle up to the roof
            // apex, so it fills the gable under the roof.
            var rectAnglePointsObersteDreieck = getObersteSchichtMitDreieck(rectAnglePointsOberste, rectDach[1]);

            getEbenenContainer()[4].getPathEbene().AddPolygon(rectAnglePointsObersteDreieck);
            g.FillPath(new SolidBrush(getEbenenContainer()[4].getColor()), getEbenenContainer()[4].getPathEbene());

            drawTextInObersterSchichtMitDreieck(g, getEbenenContainer()[4].getText(), getEbenenContainer()[4].getFontText(), rectAnglePointsObersteDreieck);

            // drawLines reads the path points built above, so it has to run after all five levels
            // exist.
            drawLines(g);

            // Tiefe für das Dach zeichnen
            dach.getPathTiefe().AddPolygon(getTiefePoints(rectDach[0], rectDach[1]));
            // Each roof slope gets its own depth face; these faces can overlap the top level's
            // side face, which getCurrentVorsorgeProdukt accounts for.
            dach.getPathTiefe().AddPolygon(getTiefePoints(rectDach[1], rectDach[2]));

            g.FillPath(new SolidBrush(generateShadowColor(dach.getColor())), dach.getPathTiefe());

            g.DrawPath(new Pen(Brushes.Black, WidthPen), dach.getPathTiefe());

            // Labels go last, at x = 0, in the column that breiteSchichtenTexte reserves to the
            // left of the overhang.
            drawSchichtenTexte(g);
        }

        /// <summary>
        /// y is the top edge of the level, moved up one pixel so each level reaches one pixel into
        /// the level above instead of meeting it exactly.
        /// </summary>
        private Point[] getRectAnglePoints(int x, int y)
        {
            var rectAngle = new Point[4];

            rectAngle[0] = new Point(x, y - 1);
            rectAngle[1] = new Point(x + breiteHaus, y - 1);
            rectAngle[2] = new Point(x + breiteHaus, y + hoeheStufe);
            rectAngle[3] = new Point(x, y + hoeheStufe);

            return rectAngle;
        }

        /// <summary>
        /// Points run bottom-left, top-left, apex, top-right, bottom-right; drawLines and
        /// drawTextInObersterSchichtMitDreieck rely on these indices.
        /// </summary>
        private static Point[] getObersteSchichtMitDreieck(Point[] obersteEbene, Point pointDachSpitze)
        {
            var rectAngle = new Point[5];

            rectAngle[0] = obersteEbene[3];
            rectAngle[1] = obersteEbene[0];
            rectAngle[2] = pointDachSpitze;
            rectAngle[3] = obersteEbene[1];
            rectAngle[4] = obersteEbene[2];

            return rectAngle;
        }

        /// <summary>
        /// Extends the line from apex c through a by breiteUeberhang horizontally to find the left
        /// eave, then mirrors it to the right. Example with level height 61, house width 419 and
        /// overhang 30: slope 209 / 61 ≈ 3.43, roof half-width 239, drop (int)(239 / 3.43) = 69.
        /// The eaves therefore sit 69 px below the apex, 8 px below the top of the top level.
        /// </summary>
        private Point[] getDachPoints(Point a, Point c)
        {
            var points = new Point[3];

            int delta_y = a.Y - c.Y;   // Y-Abstand der Linksspitze des Daches vom Aufsetzpunkt des Daches
            int delta_x = c.X - a.X;   // X-Abstand der Linksspitze des Daches vom Aufsetzpunkt des Daches

            double slope = (double)delta_x / delta_y;

            int dackbreite = delta_x + breiteUeberhang;
            int deltaY2 = (int)(dackbreite / slope);
            int LinkerX = a.X - breiteUeberhang;

            int LinkerY = c.Y + deltaY2;

            points[0] = new Point(LinkerX, LinkerY);
            points[1] = c;
            // The right eave mirrors the left one: breiteUeberhang past the right wall, at the
            // same height.
            points[2] = new Point(LinkerX + (breiteUeberhang * 2) + breiteHaus, LinkerY);

            return points;
        }

        /// <summary>
        /// Builds a parallelogram from the given edge to a copy of it shifted tiefe right and tiefe
        /// up, in the order start, shifted start, shifted end, end.
        /// </summary>
        private Point[] getTiefePoints(Point pointLinksOben, Point pointLinksUnten)
        {
            var points = new Point[4];

            points[0] = pointLinksOben;
            points[1] = new Point(pointLinksOben.X + tiefe, pointLinksOben.Y - tiefe);
            points[2] = new Point(pointLinksUnten.X + tiefe, pointLinksUnten.Y - tiefe);
            points[3] = pointLinksUnten;

            return points;
        }

        /// <summary>
        /// Each label is vertically centred on height - k * hoeheStufe for k = 1, 3, 5. These are
        /// the boundary between levels 0 and 1, the boundary between levels 2 and 3, and the top
        /// edge of the top level's rectangle.
        /// </summary>
        private void drawSchichtenTexte(Graphics g)
        {
            // Schichten Texte                
            var fontText = getFontText();

            g.DrawString(schichtenTexte[0], fontText, new SolidBrush(Color.Black), 0, height - hoeheStufe - (TextRenderer.MeasureText(schichtenTexte[0], fontText).Height / 2));
            g.DrawString(schichtenTexte[1], fontText, new SolidBrush(Color.Black), 0, (height - 3 * hoeheStufe - (TextRenderer.MeasureText(schichtenTexte[1], fontText).Height / 2)));
            g.DrawString(schichtenTexte[2], fontText, new SolidBrush(Color.Black), 0, (height - 5 * hoeheStufe - (TextRenderer.MeasureText(schichtenTexte[2], fontText).Height / 2)));
        }

        /// <summary>
        /// Centres the text on half the house width and half a level height from the rectangle's
        /// top-left point; the offset uses the size in the shared font, while the text is drawn in
        /// the level's own font.
        /// </summary>
        private void drawTextInRectAngle(Graphics g, string text, Font font, Point[] points)
        {
            var size = TextRenderer.MeasureText(text, getFontText());

            // Text mittig in der Ebene
            g.DrawString(text, font, new SolidBrush(getColorFont()), points[0].X + (breiteHaus / 2) - size.Width / 2, points[0].Y + (hoeheStufe / 2) - size.Height / 2);
        }

        /// <summary>
        /// Centres vertically between the apex and the bottom edge: with the apex at y 34 and the
        /// bottom at 156, the text centres on y 95.
        /// </summary>
        private void drawTextInObersterSchichtMitDreieck(Graphics g, string text, Font font, Point[] points)
        {
            var size = TextRenderer.MeasureText(text, getFontText());
            var y_Wert = points[2].Y + (points[0].Y - points[2].Y) / 2 - size.Height / 2;

            // Text mittig in der Ebene
            g.DrawString(text, font, new SolidBrush(getColorFont()), points[1].X + (breiteHaus / 2) - size.Width / 2, y_Wert);
        }
        #region GraphicsCopy
        /// <summary>
        /// Tests levels bottom to top against the front or side-face paths from the last draw call,
        /// returning the first level that contains the point or null if none does.
        /// </summary>
        public EnumVorsorgeprodukt? getCurrentVorsorgeProdukt(int x, int y)
        {
            if (getEbenenContainer()[(int)EnumVorsorgeprodukt.GesetzlicheRente].getPathEbene().IsVisible(x, y) || getEbenenContainer()[(int)EnumVorsorgeprodukt.GesetzlicheRente].getPathTiefe().IsVisible(x, y))
            {
                return EnumVorsorgeprodukt.GesetzlicheRente;
            }

            if (getEbenenContainer()[(int)EnumVorsorgeprodukt.Basisrente].getPathEbene().IsVisible(x, y) || getEbenenContainer()[(int)EnumVorsorgeprodukt.Basisrente].getPathTiefe().IsVisible(x, y))
            {
                return EnumVorsorgeprodukt.Basisrente;
            }

            if (getEbenenContainer()[(int)EnumVorsorgeprodukt.BetrieblicheAltersversorgung].getPathEbene().IsVisible(x, y) || getEbenenContainer()[(int)EnumVorsorgeprodukt.BetrieblicheAltersversorgung].getPathTiefe().IsVisible(x, y))
            {
                return EnumVorsorgeprodukt.BetrieblicheAltersversorgung;
            }

            if (getEbenenContainer()[(int)EnumVorsorgeprodukt.RiesterRente].getPathEbene().IsVisible(x, y) || getEbenenContainer()[(int)EnumVorsorgeprodukt.RiesterRente].getPathTiefe().IsVisible(x, y))
            {
                return EnumVorsorgeprodukt.RiesterRente;
            }

            // For the top level, a point on its side face counts only outside the roof depth,
            // because the roof's faces are painted over that area.
            if (getEbenenContainer()[(int)EnumVorsorgeprodukt.PrivateVersorgung].getPathEbene().IsVisible(x, y)
                || (getEbenenContainer()[(int)EnumVorsorgeprodukt.PrivateVersorgung].getPathTiefe().IsVisible(x, y) && !dach.getPathTiefe().IsVisible(x, y)))
            {
                return EnumVorsorgeprodukt.PrivateVersorgung;
            }
            return null;
        }
        /// <summary>
        /// Clears every path so draw can add fresh polygons; without this, AddPolygon would append,
        /// and the indices in drawLines would keep pointing at the first figure.
        /// </summary>
        private void resetGraphicPaths()
        {
            for (int i = 0; i < 5; i++)
            {
                getEbenenContainer()[i].getPathEbene().Reset();
                getEbenenContainer()[i].getPathTiefe().Reset();
            }

            dach.getPathEbene().Reset();
            dach.getPathTiefe().Reset();
        }

        /// <summary>
        /// When dashed, switches to a 1 px pen with segments of 5 on and 3 off.
        /// </summary>
        private static void drawDashLine(Graphics g, Point p1, Point p2, bool dashed)
        {
            var dashLinePen = new Pen(Brushes.Black, WidthPen);

            if (dashed)
            {
                dashLinePen.Width = 1;
                dashLinePen.DashStyle = DashStyle.Custom;
                dashLinePen.DashPattern = new float[] { 5, 3, 5, 3 };
            }

            g.DrawLine(dashLinePen, p1, p2);
        }

        /// <summary>
        /// Darkens each RGB channel by 80, clamped at 0, and keeps alpha; for example, (200, 50,
        /// 120) becomes (120, 0, 40).
        /// </summary>
        private static Color generateShadowColor(Color c)
        {
            return Color.FromArgb(c.A, c.R - 80 < 0 ? 0 : c.R - 80, c.G - 80 < 0 ? 0 : c.G - 80, c.B - 80 < 0 ? 0 : c.B - 80);
        }

        /// <summary>
        /// The level at index gets a bold copy of its current font, and every other level gets the
        /// shared font; -1 or any out-of-range index therefore clears the highlight.
        /// </summary>
        public void setEbenenFont(Int32 index)
        {
            for (int i = 0; i < getEbenenContainer().Length; i++)
            {
                if (i == index)
                {
                    var f = getEbenenContainer()[i].getFontText();

                    getEbenenContainer()[i].setFontText(new Font(f.FontFamily, f.Size, FontStyle.Bold, f.Unit));
                }
                else
                {
                    getEbenenContainer()[i].setFontText(getFontText());
                }
            }
        }

        /// <summary>
        /// Strokes the visible edges from the stored path points. For levels 0 to 3 these are the
        /// left, right and bottom edges of the front, plus the back and bottom edges of the side
        /// face. The top of each level is drawn as the bottom of the next one.
        /// </summary>
        private void drawLines(Graphics g)
        {
            var start = new Point();
            var ziel = new Point();

            for (var i = 0; i < getEbenenContainer().Length - 1; i++)
            {
                start.X = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(0)].X;
                start.Y = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(0)].Y;
                ziel.X = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(3)].X;
                ziel.Y = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(3)].Y;

                drawDashLine(g, start, ziel, false);

                start.X = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(0)].X;
                start.Y = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(0)].Y;
                ziel.X = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(3)].X;
                ziel.Y = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(3)].Y;

                drawDashLine(g, start, ziel, false);

                start.X = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(1)].X;
                start.Y = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(1)].Y;
                ziel.X = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(2)].X;
                ziel.Y = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(2)].Y;

                drawDashLine(g, start, ziel, false);

                start.X = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(1)].X;
                start.Y = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(1)].Y;
                ziel.X = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(2)].X;
                ziel.Y = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(2)].Y;

                drawDashLine(g, start, ziel, false);

                start.X = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(3)].X;
                start.Y = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(3)].Y;
                ziel.X = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(2)].X;
                ziel.Y = (int)getEbenenContainer()[i].getPathEbene().PathPoints[(2)].Y;

                // Bottom edges of levels 1 and 3 are dashed and those of levels 0 and 2 solid; the
                // dashed ones lie at the heights where the first two layer labels are centred.
                if (i % 2 == 0)
                {
                    drawDashLine(g, start, ziel, false);
                }
                else
                {
                    drawDashLine(g, start, ziel, true);
                }

                start.X = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(3)].X;
                start.Y = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(3)].Y;
                ziel.X = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(2)].X;
                ziel.Y = (int)getEbenenContainer()[i].getPathTiefe().PathPoints[(2)].Y;

                if (i % 2 == 0)
                {
                    drawDashLine(g, start, ziel, false);
                }
                else
                {
                    drawDashLine(g, start, ziel, true);
                }
            }

            // The top level uses its pentagon indices: bottom edge 0 to 4, left wall 1 to 0, right
            // wall 3 to 4; its slanted edges are left to the roof outline.
            start.X = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(0)].X;
            start.Y = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(0)].Y;
            ziel.X = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(4)].X;
            ziel.Y = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(4)].Y;

            drawDashLine(g, start, ziel, false);

            start.X = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(1)].X;
            start.Y = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(1)].Y;
            ziel.X = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(0)].X;
            ziel.Y = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(0)].Y;

            drawDashLine(g, start, ziel, false);

            start.X = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(3)].X;
            start.Y = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(3)].Y;
            ziel.X = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(4)].X;
            ziel.Y = (int)getEbenenContainer()[4].getPathEbene().PathPoints[(4)].Y;

            drawDashLine(g, start, ziel, false);

            // Only the bottom and back edges of the top side face are stroked; its top lies under
            // the roof depth.
            start.X = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(3)].X;
            start.Y = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(3)].Y;
            ziel.X = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(2)].X;
            ziel.Y = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(2)].Y;

            drawDashLine(g, start, ziel, false);

            start.X = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(1)].X;
            start.Y = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(1)].Y;
            ziel.X = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(2)].X;
            ziel.Y = (int)getEbenenContainer()[4].getPathTiefe().PathPoints[(2)].Y;

            drawDashLine(g, start, ziel, false);
        }
        #endregion
        #region WithOutControl

        /// <summary>
        /// Renders the house onto a new bitmap of the given size over a white background, and the
        /// caller owns the returned image. initVariables here replaces the geometry and clears any
        /// bold highlight, so later hit tests match this image's size.
        /// </summary>
        public Image getAsImage(int width, int height1)
        {
            Image img = new Bitmap(width, height1);
            Graphics g = Graphics.FromImage(img);

            g.FillRectangle(Brushes.White, 0, 0, width, height1);

            initVariables(width, height1);
            draw(g);

            return img;
        }

        #endregion
    }
}
