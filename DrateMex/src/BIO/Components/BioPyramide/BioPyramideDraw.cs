using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using EvraRia.Collection.Interfaces;
using EvnoTo.BIO.Types.Enum;
using DrateMex.Util;
using Common_UI.Util;

namespace DrateMex.BIO.Components.BioPyramide
{
    /// <summary>
    /// Zeichnet und verwaltet die Pyramidenauswertung
    /// </summary>
    public class BioPyramideDraw
    {
        //Anzahl der Schichten in of the Pyramide
        private const int ANZAHL_SCHICHTEN = 4;

        //Gibt den Abdunkelungs Faktor für den Tiefeneffekt an
        private const int SHADOWFAKTOR = 80;

        private const int FAKTOR_WINKEL = 8;

        /// <summary>
        /// Breite of the border
        /// </summary>
        private const int BREITE_RAND = 2;

        /// <summary>
        /// Faktor um den die Farbe der Kategorie heller dargestellt werden soll wenn sie makiert ist.
        /// </summary>
        private const int FAKTORMARKIERT = 30;


        private readonly ElementContainer[] elementContainer;

        /// <summary>
        /// Stellt die beiden Seiten the Pyramide dar
        /// </summary>
        private readonly PointF[] lineUntenRechts;

        /// <summary>
        /// Stellt die beiden Seiten the Pyramide dar
        /// </summary>
        private readonly PointF[] lineUntenLinks;

        /// <summary>
        /// Stellt die beiden Seiten the Pyramide dar
        /// </summary>
        private readonly PointF[] lineObenRechts;

        /// <summary>
        /// Stellt die beiden Seiten the Pyramide dar
        /// </summary>
        private readonly PointF[] lineObenLinks;

        /// <summary>
        /// Gibt an, ob die Pyramide im Ampelmodus oder grauem Modus dargestellt wird
        /// </summary>
        private Modus modus;

        /// <summary>
        /// Gesamtbreite of the Pyramide
        /// </summary>
        private int width;

        /// <summary>
        /// Gesamthöhe of the Pyramide
        /// </summary>
        private int height;

        /// <summary>
        /// X-Koordinate des Mittelpunkt-Pyramide
        /// </summary>
        private int mitte_x;

        /// <summary>
        /// Vertikaler Abstand zwischen zwei Schichten in of the Pyramide
        /// </summary>
        private int abstand_y;

        /// <summary>
        /// Vertikale Anzahl verfügbarer Pixel für die Höhe einer Schicht
        /// </summary>
        private int hoeheSchicht;

        /// <summary>
        /// Winkel der Seiten (beide Seiten sind abgedunkelt)
        /// </summary>
        private double winkel;

        /// <summary>
        /// Alle Elemente
        /// </summary>
        private Element[] elements;

        /// <summary>
        /// Schriftart der Elemente
        /// </summary>
        private Font fontElemente = new Font(FontFamily.GenericSansSerif, 10);

        /// <summary>
        /// Standardtextfarbe of the Modells
        /// </summary>
        private Color colorTexte = Color.White;

        /// <summary>
        /// Grüne Ampelfarbe of the Modells
        /// </summary>
        private Color colorGruen = Color.FromArgb(61, 175, 51);

        /// <summary>
        /// Gelbe Ampelfarbe of the Modells
        /// </summary>
        private Color colorGelb = Color.FromArgb(255, 221, 17);

        /// <summary>
        /// Rote Ampelfarbe of the Modells
        /// </summary>
        private Color colorRot = Color.FromArgb(228, 31, 31);

        /// <summary>
        /// Dunkelrote Ampelfarbe of the Modells
        /// </summary>
        private Color colorDunkelRot = Color.FromArgb(107, 1, 12);

        /// <summary>
        /// Graue Farbe of the Modells
        /// </summary>
        private Color colorGrau = Color.FromArgb(221, 213, 193);

        /// <summary>
        /// Markierte Farbe of the Modells
        /// </summary>
        private Color colorMarkiert = Color.FromArgb(228, 31, 31);



        /// <summary>
        /// Sets the Farbe <code>colorGruen</code>.
        /// </summary>
        /// <param name="value">the value to set colorGruen it to</param>
        public void setColorGruen(Color value)
        {
            colorGruen = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorGruen</code>.
        /// </summary>
        ///
        /// <returns>the colorGruen</returns>
        public Color getColorGruen()
        {
            return colorGruen;
        }

        /// <summary>
        /// Sets the Farbe <code>colorGelb</code>.
        /// </summary>
        /// <param name="value">the value to set colorGelb it to</param>
        public void setColorGelb(Color value)
        {
            colorGelb = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorGelb</code>.
        /// </summary>
        ///
        /// <returns>the colorGelb</returns>
        public Color getColorGelb()
        {
            return colorGelb;
        }

        /// <summary>
        /// Sets the Farbe <code>colorRot</code>.
        /// </summary>
        /// <param name="value">the value to set colorRot it to</param>
        public void setColorRot(Color value)
        {
            colorRot = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorRot</code>.
        /// </summary>
        ///
        /// <returns>the colorRot</returns>
        public Color getColorRot()
        {
            return colorRot;
        }

        /// <summary>
        /// Sets the Farbe <code>colorDunkelRot</code>.
        /// </summary>
        /// <param name="value">the value to set colorDunkelRot it to</param>
        public void setColorDunkelRot(Color value)
        {
            colorDunkelRot = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorDunkelRot</code>.
        /// </summary>
        ///
        /// <returns>the colorDunkelRot</returns>
        public Color getColorDunkelRot()
        {
            return colorDunkelRot;
        }

        /// <summary>
        /// Sets the Farbe <code>colorGrau</code>.
        /// </summary>
        /// <param name="value">the value to set colorGrau it to</param>
        public void setColorGrau(Color value)
        {
            colorGrau = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorGrau</code>.
        /// </summary>
        ///
        /// <returns>the colorGrau</returns>
        public Color getColorGrau()
        {
            return colorGrau;
        }

        /// <summary>
        /// Sets the <code>fontElemente</code>.
        /// <param name="value">the value to set fontElemente it to</param>
        public void setFontElemente(Font value)
        {
            fontElemente = value;
        }

        /// <summary>
        /// Gets the <code>fontElemente</code>.
        /// <returns>the fontElemente</returns>
        public Font getFontElemente()
        {
            return fontElemente;
        }

        /// <summary>
        /// Sets the <code>elements</code>.
        /// <param name="value">the value to set elements it to</param>
        public void setElements(Element[] value)
        {
            elements = value;
        }

        /// <summary>
        /// Gets the <code>elements</code>.
        /// <returns>the elements</returns>
        public Element[] getElements()
        {
            return elements;
        }

        /// <summary>
        /// Sets the <code>modus</code>.
        /// </summary>
        /// <param name="value">the value to set modus it to</param>
        public void setModus(Modus value)
        {
            modus = value;
            // Elemente müssen neu inittialisiert werden wenn der Modus geändert wird
            InitElements(modus);

            if (modus == Modus.GRAUERMODUS)
            {
                foreach (Element element in elements)
                {
                    element.getElementKategorien().get(0).setBackColor(getColorGrau());
                }
            }
        }

        /// <summary>
        /// Gets the <code>modus</code>.
        /// <returns>the modus</returns>
        public Modus getModus()
        {
            return modus;
        }

        /// <summary>
        /// Sets the Farbe <code>colorMarkiert</code>.
        /// <param name="value">the value to set colorMarkiert it to</param>
        public void setColorMarkiert(Color value)
        {
            colorMarkiert = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorMarkiert</code>.
        ///
        /// <returns>the colorMarkiert</returns>
        public Color getColorMarkiert()
        {
            return colorMarkiert;
        }

        /// <summary>
        /// Sets the Farbe <code>colorTexte</code>.
        /// <param name="value">the value to set colorText it to</param>
        public void setColorTexte(Color value)
        {
            colorTexte = value;
        }

        /// <summary>
        /// Gets the Farbe <code>colorTexte</code>.
        ///
        /// <returns>the colorText</returns>
        public Color getColorTexte()
        {
            return colorTexte;
        }

        /// <summary>
        /// Constructor
        /// </summary>
        public BioPyramideDraw()
        {
            // Three layers hold left/right pairs; the apex block is separate, so only
            // ANZAHL_SCHICHTEN - 1 containers are created.
            elementContainer = new ElementContainer[ANZAHL_SCHICHTEN - 1];
            lineUntenRechts = new PointF[2] {new PointF(), new PointF()};
            lineUntenLinks = new PointF[2] {new PointF(), new PointF()};
            lineObenRechts = new PointF[2] {new PointF(), new PointF()};
            lineObenLinks = new PointF[2] {new PointF(), new PointF()};
            // Six paired blocks plus the apex: indices 0..5 come from the containers and index 6
            // is the apex. SetElementColor and InitElements index this array by
            // EnumRisikoKategorie values, so the slot order must match the enum order.
            elements = new Element[ANZAHL_SCHICHTEN + 3];

            // InitVariablesOnce must run after the arrays above are allocated, because it fills
            // elements and then calls InitElements, which clears and refills the category lists.
            InitVariablesOnce();
        }

        /// <summary>
        /// Builds the apex polygon from the left and right outlines computed for the top layer.
        /// Point 2 and point 3 come from the left shape and points 0 and 1 come from the right
        /// shape. The result is one quadrilateral that spans both halves.
        /// </summary>
        private static void ElementContainerPointsToElement(Point[][] points, Element element)
        {
            var elementPoints = new Point[4];

            elementPoints[2] = points[0][2];
            elementPoints[3] = points[0][3];
            elementPoints[0] = points[1][1];
            elementPoints[1] = points[1][2];

            element.getElementKategorien().get(0).setPointsElement(elementPoints);
        }

        /// <summary>
        /// Hit-test order matters where shapes overlap: the first block whose face or depth path
        /// contains the point wins. Returns null for a point outside every block. The paths only
        /// exist after Draw has run at least once.
        /// </summary>
        public EnumRisikoKategorie? GetCurrentKategorie(int x, int y)
        {
            if (elements[6].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[6].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.RLS;
            }
            if (elements[4].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[4].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.PFLEGEFALL;
            }
            if (elements[5].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[5].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.KRANKENTAGEGELD;
            }
            if (elements[2].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[2].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN;
            }
            if (elements[3].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[3].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.BERUFSUNFAEHIGKEIT;
            }
            if (elements[0].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[0].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.SCHWEREKRANKHEITEN;
            }
            if (elements[1].getElementKategorien().get(0).getPathElement().IsVisible(x, y) ||
                elements[1].getPathTiefe().IsVisible(x, y))
            {
                return EnumRisikoKategorie.UNFALL;
            }
            return null;
        }

        /// <summary>
        /// Ruft einmalig beim Konstruktoren alle nötigen Initialisierungen auf
        /// </summary>
        private void InitVariablesOnce()
        {
            // Each container supplies a left and a right element. The assignments below depend on
            // the containers existing first.
            for (int i = 0; i < elementContainer.Length; i++)
            {
                elementContainer[i] = new ElementContainer();
            }

            elements[0] = elementContainer[0].getElementLinks();
            elements[1] = elementContainer[0].getElementRechts();
            elements[2] = elementContainer[1].getElementLinks();
            elements[3] = elementContainer[1].getElementRechts();
            elements[4] = elementContainer[2].getElementLinks();
            elements[5] = elementContainer[2].getElementRechts();

            // The apex has no container, so it gets its own Element. It never receives depth
            // points, so its pathTiefe stays empty for hit-testing.
            elements[6] = new Element();

            // modus is still its default value here, so the first category set follows that
            // default until setModus is called.
            InitElements(modus);
        }

        /// <summary>
        /// Sets the size of the Canvas in which the Pyramide is drawn
        /// </summary>
        /// <param Name="width1">Width of the Canvas</param>
        /// <param Name="height1">Height of the Canvas</param>
        public void InitVariables(int width1, int height1)
        {
            width = width1;
            height = height1;

            mitte_x = width / 2;
            abstand_y = (int)(height * 0.05);
            hoeheSchicht = (height - ((ANZAHL_SCHICHTEN - 1) * abstand_y)) / ANZAHL_SCHICHTEN;
            // Angle of the base slope in degrees. The slope rises width/FAKTOR_WINKEL over a run
            // of mitte_x. With width 400 this is atan(50/200) ≈ 14.04°. The labels are rotated by
            // this angle.
            winkel = DrawUtil.RadianToDegree(Math.Atan((width / (FAKTOR_WINKEL * 1d)) / (mitte_x * 1d)));

            lineUntenRechts[0].X = mitte_x;
            lineUntenRechts[0].Y = height;
            lineUntenRechts[1].X = width;
            // Integer division: the corner drop is truncated, so 405/8 gives 50.
            lineUntenRechts[1].Y = height - (width / FAKTOR_WINKEL);

            lineUntenLinks[0].X = mitte_x;
            lineUntenLinks[0].Y = height;
            lineUntenLinks[1].X = 0;
            lineUntenLinks[1].Y = height - (width / FAKTOR_WINKEL);

            lineObenLinks[0].X = 0;
            lineObenLinks[0].Y = height - (width / FAKTOR_WINKEL);
            lineObenLinks[1].X = mitte_x;
            lineObenLinks[1].Y = 0;

            lineObenRechts[0].X = width;
            lineObenRechts[0].Y = height - (width / FAKTOR_WINKEL);
            lineObenRechts[1].X = mitte_x;
            lineObenRechts[1].Y = 0;
        }

        /// <summary>
        /// Zeichnet the Pyramide
        /// </summary>
        /// <param Name="g">The Graphics object on which the Pyramide is drawn</param>
        public void Draw(Graphics g)
        {
            g.SmoothingMode = SmoothingMode.HighQuality;
            g.InterpolationMode = InterpolationMode.HighQualityBicubic;
            g.PixelOffsetMode = PixelOffsetMode.HighQuality;
            g.TextRenderingHint = TextRenderingHint.AntiAlias;

            // Block outlines are recalculated on every draw, so a size change from InitVariables
            // takes effect on the next call. GenerateTiefe must follow, because the depth faces
            // come from these points.
            for (int aktSchicht = 0; aktSchicht < ANZAHL_SCHICHTEN - 1; ++aktSchicht)
            {
                int anzahlElementKategorien = elementContainer[aktSchicht].getElementLinks().getElementKategorien().size();

                // The loop counts from 1 because the point helpers expect a 1-based category
                // index. The list index is therefore aktuelleElementKategorie - 1.
                for (int aktuelleElementKategorie = 1; aktuelleElementKategorie <= anzahlElementKategorien; ++aktuelleElementKategorie)
                {
                    elementContainer[aktSchicht].getElementLinks().getElementKategorien().get(aktuelleElementKategorie - 1).setPointsElement(BerechnePunkteLinkesElement(aktSchicht, anzahlElementKategorien, aktuelleElementKategorie));
                }

                anzahlElementKategorien = elementContainer[aktSchicht].getElementRechts().getElementKategorien().size();

                for (int aktuelleElementKategorie = 1; aktuelleElementKategorie <= anzahlElementKategorien; ++aktuelleElementKategorie)
                {
                    elementContainer[aktSchicht].getElementRechts().getElementKategorien().get(aktuelleElementKategorie - 1).setPointsElement(BerechnePunkteRechtesElement(aktSchicht, anzahlElementKategorien, aktuelleElementKategorie));
                }

                elementContainer[aktSchicht].GenerateTiefe();
            }

            // The apex uses layer index ANZAHL_SCHICHTEN - 1 with a single category, so it sits
            // directly above the three paired layers.
            Point[][] tmp = new Point[][] { BerechnePunkteLinkesElement(ANZAHL_SCHICHTEN - 1, 1, 1), BerechnePunkteRechtesElement(ANZAHL_SCHICHTEN - 1, 1, 1)};
            ElementContainerPointsToElement(tmp, elements[ANZAHL_SCHICHTEN + 3 - 1]);

            foreach (ElementContainer element in elementContainer)
            {
                // The faces are filled before the depth faces and outlines, so those are painted
                // over the face borders.
                DrawElementKategorien(element.getElementLinks().getElementKategorien(), g);
                DrawElementKategorien(element.getElementRechts().getElementKategorien(), g);


                //**************Linkes und Rechtes Element sind getauscht -> Schatten: true
                GraphicsPath linkerPath = new GraphicsPath();
                linkerPath.AddPolygon(new[] {element.getPointsTiefe()[1], element.getPointsTiefe()[0], element.getPointsTiefe()[3]});
                GraphicsPath rechterPath = new GraphicsPath();
                rechterPath.AddPolygon(new[] {element.getPointsTiefe()[1], element.getPointsTiefe()[2], element.getPointsTiefe()[3]});

                // The shadow colours are deliberately crossed. The right depth triangle takes its
                // colour from the left element's last category, and the left triangle takes it
                // from the right element.
                g.FillPath(new SolidBrush(DrawUtil.GenerateShadowColor(element.getElementLinks().getElementKategorien().get(element.getElementLinks().getElementKategorien().size() - 1).getBackColor(), SHADOWFAKTOR)), rechterPath);
                g.FillPath(new SolidBrush(DrawUtil.GenerateShadowColor(element.getElementRechts().getElementKategorien().get(element.getElementRechts().getElementKategorien().size() - 1).getBackColor(), SHADOWFAKTOR)), linkerPath);

                GraphicsPath path2 = new GraphicsPath();
                path2.AddPolygon(new[] { element.getPointsTiefe()[1], element.getPointsTiefe()[0], element.getPointsTiefe()[3], element.getPointsTiefe()[2] });

                g.DrawPath(new Pen(Brushes.Black, 1), path2);
                // Paints over the black diagonal of the outline in the shadow colour, so the depth
                // face reads as one surface.
                g.DrawLine(new Pen(DrawUtil.GenerateShadowColor(element.getElementLinks().getElementKategorien().get(element.getElementLinks().getElementKategorien().size()-1).getBackColor(), SHADOWFAKTOR), 1), element.getPointsTiefe()[3], element.getPointsTiefe()[1]);
            }

            DrawElementKategorien(elements[ANZAHL_SCHICHTEN + 2].getElementKategorien(), g);
            g.DrawLine(new Pen(Brushes.Black, BREITE_RAND), elements[ANZAHL_SCHICHTEN + 2].getElementKategorien().get(0).getPointsElement()[3], elements[ANZAHL_SCHICHTEN + 2].getElementKategorien().get(0).getPointsElement()[1]);

            // Labels are drawn last so that no fill covers them. The layer number passed in is
            // 1-based.
            for (int aktSchicht = 0; aktSchicht < ANZAHL_SCHICHTEN - 1; aktSchicht++)
            {
                DrawElementKategorieString(g, elementContainer[aktSchicht].getElementLinks(), aktSchicht + 1, true);
                DrawElementKategorieString(g, elementContainer[aktSchicht].getElementRechts(), aktSchicht + 1, false);
            }

            DrawElementKategorieString(g, elements[ANZAHL_SCHICHTEN + 3 - 1], ANZAHL_SCHICHTEN, true);
        }

        private void DrawElementKategorien(IEnumerable<ElementKategorie> elementKategorien, Graphics graphics)
        {
            foreach (ElementKategorie elementKategorie in elementKategorien)
            {
                graphics.FillPath(new SolidBrush(elementKategorie.getBackColor()), elementKategorie.getPathElement());
                graphics.DrawPath(new Pen(Brushes.Black, BREITE_RAND), elementKategorie.getPathElement());
            }
        }

        private void DrawElementKategorieString(Graphics graphics, Element element, int schicht, bool links)
        {
            int anzahlElementKategorien = element.getElementKategorien().size();

            for (int i = 0; i < anzahlElementKategorien; i++)
            {
                ElementKategorie currentElementKategorie = element.getElementKategorien().get(i);

                DrawString(graphics, schicht, i, anzahlElementKategorien, currentElementKategorie, links);
            }
        }

        private void DrawString(Graphics g, int schicht, int indexAktuelleElementKategorie, int anzahlElementKategorien, ElementKategorie e, bool links)
        {
            // The half-diagonal of the text box is used to move the rotated text so that it
            // centres on the target point.
            SizeF textSize = StringUtil.GetTextSize(e.getText(), e.getFont(), new StringFormat(StringFormatFlags.NoWrap));

            //Berechne the Länge der Hypotenuse
            int hypotenuse = (int)Math.Sqrt(((textSize.Width / 2) * (textSize.Width / 2) + (textSize.Height / 2) * (textSize.Height / 2)));

            double winkelRotation;
            if (links)
            {
                // Left and right labels use different fudge factors for the offset angle. Changing
                // either one moves every label on that side.
                winkelRotation = winkel * 1.2;
            }
            else
            {
                winkelRotation = winkel * -0.7;
            }

            //Berechnung der Translation of the Grafik
            double translate_x = Math.Cos(DrawUtil.DegreeToRadian(winkelRotation)) * hypotenuse;
            double translate_y = Math.Tan(DrawUtil.DegreeToRadian(winkelRotation)) * translate_x;

            //Hilfsvariable
            double hypotenuse2 = Math.Sqrt(((mitte_x) * (mitte_x) + ((width / FAKTOR_WINKEL) * (width / FAKTOR_WINKEL)))) / 2;
            double hilfSinus = Math.Cos(DrawUtil.DegreeToRadian(winkel)) * hypotenuse2;
            double hilfKosinus = Math.Sqrt((hypotenuse2 * hypotenuse2) - (hilfSinus * hilfSinus));

            // Integer division, so a layer with two categories gives each one half of
            // hoeheSchicht, rounded down.
            int hoeheElementKategorieString = hoeheSchicht / anzahlElementKategorien;

            //Berechnung des Schnittpunkts der Mittellinie (zum Pyramidenmittelpunkt gehend) mit der Schraegen Linie (links over)
            PointF schnittLinie;
            // The label anchor is where the line from the base-slope midpoint toward the apex
            // meets a line parallel to the base slope. That parallel line is set at the vertical
            // centre of this category, shifted up by 3 px.
            if (links)
            {
                schnittLinie = DrawUtil.GetLineIntersection(new PointF((float)(mitte_x - hilfSinus), (float)(height - hilfKosinus)), new PointF(mitte_x, 0),
                       new PointF(mitte_x, height - ((schicht - 1) * (hoeheSchicht + abstand_y)) - (hoeheElementKategorieString * indexAktuelleElementKategorie) - (hoeheElementKategorieString / 2) - 3),
                       new PointF(0, height - (width / FAKTOR_WINKEL) - ((schicht - 1) * (hoeheSchicht + abstand_y)) - (hoeheElementKategorieString * indexAktuelleElementKategorie) - (hoeheElementKategorieString / 2) - 3));
            }
            else
            {
                schnittLinie = DrawUtil.GetLineIntersection(new PointF((float)(mitte_x + hilfSinus), (float)(height - hilfKosinus)), new PointF(mitte_x, 0),
                       new PointF(mitte_x, height - ((schicht - 1) * (hoeheSchicht + abstand_y)) - (hoeheElementKategorieString * indexAktuelleElementKategorie) - (hoeheElementKategorieString / 2) - 3),
                       new PointF(width, height - (width / FAKTOR_WINKEL) - ((schicht - 1) * (hoeheSchicht + abstand_y)) - (hoeheElementKategorieString * indexAktuelleElementKategorie) - (hoeheElementKategorieString / 2) - 3));
            }

            int x = (int)(schnittLinie.X - translate_x);
            int y = (int)(schnittLinie.Y - translate_y);

            g.TranslateTransform(x, y);

            if (links)
            {
                g.RotateTransform((float)winkel);
            }
            else
            {
                g.RotateTransform((float)(winkel * -1));
            }

            // The text colour is fixed at white here, so colorTexte has no effect on the drawing.
            g.DrawString(e.getText(), e.getFont(), Brushes.White, 0, 0);
            // ResetTransform also clears any transform the caller had set on g before Draw.
            g.ResetTransform();
        }

        /// <summary>
        /// Die Methode berechnet die Koordinaten fuer die linken Elemente
        /// </summary>
        /// <param Name="aktSchicht">The currently drawn Schicht</param>
        /// <param Name="anzahlElementKatgeorien">The amount of elemnts to draw</param>
        /// <param Name="aktuelleElementKategorie">The currently drawn Element</param>
        /// <returns>The Points describing the Element</returns>
        private Point[] BerechnePunkteLinkesElement(int aktSchicht, int anzahlElementKatgeorien, int aktuelleElementKategorie)
        {
            Point[] punkte = new Point[4];

            int hoeheElementKategorie = hoeheSchicht / anzahlElementKatgeorien;

            punkte[1].X = mitte_x;
            // Example with height 300, layer 1 and category 1, with abstand_y 15 and hoeheSchicht
            // 63: 300 - 78 = 222.
            punkte[1].Y = height - (aktSchicht * (abstand_y + hoeheSchicht)) - ((aktuelleElementKategorie - 1) * hoeheElementKategorie);
            punkte[0].X = mitte_x;
            punkte[0].Y = punkte[1].Y - hoeheElementKategorie;

            //Berechnung der Koordinate des schraeg nach links gehenden Strahles zum Schnittpunkt of the Pyramide
            PointF punktZuPyramidenSpitze = new PointF(punkte[1].X, punkte[1].Y);
            // Second point of a ray parallel to the left base slope, which drops
            // width/FAKTOR_WINKEL across the half width.
            PointF punktZuLinieMitWinkel = new PointF(0, punkte[1].Y - (width / FAKTOR_WINKEL));

            PointF schnittpunkt1 = DrawUtil.GetLineIntersection(lineObenLinks[0], lineObenLinks[1], punktZuPyramidenSpitze, punktZuLinieMitWinkel);
            punkte[2].X = (int)schnittpunkt1.X;
            punkte[2].Y = (int)schnittpunkt1.Y;

            //Berechnung der Koordinate des schraeg nach links gehenden Strahles zum Schnittpunkt of the Pyramide
            PointF punktZuPyramidenSpitze2 = new PointF(punkte[0].X, punkte[0].Y);
            PointF punktZuLinieMitWinkel2 = new PointF(0, punkte[0].Y - (width / FAKTOR_WINKEL));

            PointF schnittpunkt2 = DrawUtil.GetLineIntersection(lineObenLinks[0], lineObenLinks[1], punktZuPyramidenSpitze2, punktZuLinieMitWinkel2);
            punkte[3].X = (int)schnittpunkt2.X;
            punkte[3].Y = (int)schnittpunkt2.Y;

            return punkte;
        }

        /// <summary>
        /// Die Methode berechnet die Koordinaten fuer die rechten Elemente
        /// </summary>
        /// <param Name="aktSchicht">The currently drawn Schicht</param>
        /// <param Name="anzahlElementKatgeorien">The amount of elemnts to draw</param>
        /// <param Name="aktuelleElementKategorie">The currently drawn Element</param>
        /// <returns>The Points describing the Element</returns>
        private Point[] BerechnePunkteRechtesElement(int aktSchicht, int anzahlElementKatgeorien, int aktuelleElementKategorie)
        {
            Point[] punkte = new Point[4];

            int hoeheElementKategorie = hoeheSchicht / anzahlElementKatgeorien;

            punkte[2].X = mitte_x;
            punkte[2].Y = height - (aktSchicht * (abstand_y + hoeheSchicht)) - ((aktuelleElementKategorie - 1) * hoeheElementKategorie);
            punkte[3].X = mitte_x;
            punkte[3].Y = punkte[2].Y - hoeheElementKategorie;

            //Berechnung der Koordinate des schraeg nach links gehenden Strahles zum Schnittpunkt of the Pyramide
            PointF punktZuPyramidenSpitze = new PointF(punkte[2].X, punkte[2].Y);
            PointF punktZuLinieMitWinkel = new PointF(width, punkte[2].Y - (width / FAKTOR_WINKEL));

            PointF schnittpunkt1 = DrawUtil.GetLineIntersection(lineObenRechts[0], lineObenRechts[1], punktZuPyramidenSpitze, punktZuLinieMitWinkel);
            punkte[1].X = (int)schnittpunkt1.X;
            punkte[1].Y = (int)schnittpunkt1.Y;

            //Berechnung der Koordinate des schraeg nach links gehenden Strahles zum Schnittpunkt of the Pyramide
            PointF punktZuPyramidenSpitze2 = new PointF(punkte[3].X, punkte[3].Y);
            PointF punktZuLinieMitWinkel2 = new PointF(width, punkte[3].Y - (width / FAKTOR_WINKEL));

            PointF schnittpunkt2 = DrawUtil.GetLineIntersection(lineObenRechts[0], lineObenRechts[1], punktZuPyramidenSpitze2, punktZuLinieMitWinkel2);
            punkte[0].X = (int)schnittpunkt2.X;
            punkte[0].Y = (int)schnittpunkt2.Y;
            return punkte;
        }

        /// <summary>
        /// Setzt the Farbe of the Ampelfarbe of the gegebenen Elements
        /// </summary>
        /// <param Name="e">Das Element dessen Ampelselement geaendert werden soll</param>
        /// <param Name="ampel">The Ampelfarbe die of the Elements gesetzt werden soll</param>
        public void SetAmpel(Enum e, Ampel ampel)
        {
            SetElementColor(e, ampel);
        }

        /// <summary>
        /// Unknown Ampel values keep the grey default. Enums other than EnumRisikoKategorie and
        /// EnumPflegestufe are ignored.
        /// </summary>
        private void SetElementColor(Enum e, Ampel a)
        {
            Color c = getColorGrau();
            switch (a)
            {
                case Ampel.Gruen:
                    c = getColorGruen();
                    break;
                case Ampel.Gelb:
                    c = getColorGelb();
                    break;
                case Ampel.Rot:
                    c = getColorRot();
                    break;
                case Ampel.DunkelRot:
                    c = getColorDunkelRot();
                    break;
                case Ampel.Grau:
                    c = getColorGrau();
                    break;
            }

            if (e.GetType().Equals(typeof(EnumRisikoKategorie)))
            {
                EnumRisikoKategorie k = (EnumRisikoKategorie)e;

                ElementKategorie elementKategorie;
                // In the multi-layer mode the occupational block has two categories. Its own
                // rating colours the second category, and ERWERBSUNFAEHIGKEIT colours the first.
                // This needs the two-entry list that InitElements creates for that mode.
                if (modus == Modus.AMPELMODUSMEHRSCHICHTIG)
                {
                    switch (k)
                    {
                        case EnumRisikoKategorie.BERUFSUNFAEHIGKEIT:
                            elementKategorie = elements[(int)k].getElementKategorien().get(1);
                            break;
                        case EnumRisikoKategorie.ERWERBSUNFAEHIGKEIT:
                            elementKategorie = elements[(int)EnumRisikoKategorie.BERUFSUNFAEHIGKEIT].getElementKategorien().get(0);
                           break;
                        default:
                            elementKategorie = elements[(int)k].getElementKategorien().get(0);
                            break;
                    }
                }
                else
                {
                    elementKategorie = elements[(int)k].getElementKategorien().get(0);
                }


                elementKategorie.setBackColor(c);
            }
            else if (e.GetType().Equals(typeof(EnumPflegestufe)))
            {
                EnumPflegestufe p = (EnumPflegestufe)e;

                // Only PflegeStufeI recolours the care block. Every other care level
                // leaves it unchanged.
                if (p != EnumPflegestufe.PflegeStufeI)
                {
                    return;
                }

                elements[(int)EnumRisikoKategorie.PFLEGEFALL].getElementKategorien().get(0).setBackColor(c);
            }
        }

        /// <summary>
        /// previousKategorie is compared with the element index, so -1 or any out-of-range value
        /// means there was no previous selection. In the traffic-light modes the selected block is
        /// darkened by FAKTORMARKIERT and the previous one is lightened again. Selecting the same
        /// block twice in a row therefore darkens it twice.
        /// </summary>
        public void ChangeSelectedElement(EnumRisikoKategorie? k, int previousKategorie)
        {
            for (int index = 0; index < elements.Length; index++)
            {
                Element element = elements[index];

                if (k.HasValue && index == (int)k)
                {
                    element.getElementKategorien().get(0).setFont(DrawUtil.ChangeFontStyle(element.getElementKategorien().get(0).getFont(), FontStyle.Bold));
                }
                else
                {
                    element.getElementKategorien().get(0).setFont(DrawUtil.ChangeFontStyle(element.getElementKategorien().get(0).getFont(), FontStyle.Regular));
                }


                if (modus == Modus.GRAUERMODUS)
                {
                    if (k.HasValue && index == (int)k)
                    {
                        element.getElementKategorien().get(0).setBackColor(getColorMarkiert());
                    }
                    else
                    {
                        element.getElementKategorien().get(0).setBackColor(getColorGrau());
                    }
                }
                else
                {
                    if (k.HasValue && index == (int)k)
                    {
                        // Only the first category changes colour. In the multi-layer mode the
                        // second category of the occupational block is not highlighted.
                        element.getElementKategorien().get(0).setBackColor(GenerateColorSelectedElement(element.getElementKategorien().get(0).getBackColor(), false));
                    }
                    else if (index == previousKategorie)
                    {
                        element.getElementKategorien().get(0).setBackColor(GenerateColorSelectedElement(element.getElementKategorien().get(0).getBackColor(), true));
                    }
                }
            }
        }

        /// <summary>
        /// Passing false darkens each channel by 30, and true brightens it by 30. Both clamp to
        /// 0..255, so a channel that was clipped does not return exactly to its old value. For
        /// example, 20 darkens to 0 and then brightens back to 30.
        /// </summary>
        private Color GenerateColorSelectedElement(Color c, bool resetColor)
        {
            Color colorTmp;

            if (resetColor)
            {
                colorTmp = Color.FromArgb(c.R + FAKTORMARKIERT > 255 ? 255 : c.R + FAKTORMARKIERT, c.G + FAKTORMARKIERT > 255 ? 255 : c.G + FAKTORMARKIERT, c.B + FAKTORMARKIERT > 255 ? 255 : c.B + FAKTORMARKIERT);
            }
            else
            {
                colorTmp = Color.FromArgb(c.R - FAKTORMARKIERT < 0 ? 0 : c.R - FAKTORMARKIERT, c.G - FAKTORMARKIERT < 0 ? 0 : c.G - FAKTORMARKIERT, c.B - FAKTORMARKIERT < 0 ? 0 : c.B - FAKTORMARKIERT);
            }

            return colorTmp;
        }

        /// <summary>
        /// Liefert das Image of the Pyramide
        /// </summary>
        /// <returns>Image of the Pyramide</returns>
        public Image GetPyramideAsImage()
        {
            // Uses the size from the last InitVariables call. Bitmap throws if width or height is
            // still zero.
            Image ret = new Bitmap(width, height);
            Graphics gr = Graphics.FromImage(ret);

            // Fills the bitmap white first, because a new bitmap starts transparent.
            gr.FillRectangle(Brushes.White, 0, 0, width, height);
            Draw(gr);

            return ret;
        }

        /// <summary>
        /// Initialisiert the Elements
        /// </summary>
        private void InitElements(Modus modus1)
        {
            IListJN<ElementKategorie> elementKategorieUnfall = elements[1].getElementKategorien();
            IListJN<ElementKategorie> elementKategorieGrundfaehigkeit = elements[2].getElementKategorien();
            IListJN<ElementKategorie> elementKategorieSchwereKrankheit = elements[0].getElementKategorien();
            IListJN<ElementKategorie> elementKategorieBerufUnfae = elements[(int)EnumRisikoKategorie.BERUFSUNFAEHIGKEIT].getElementKategorien();
            IListJN<ElementKategorie> elementKategoriePflege = elements[(int)EnumRisikoKategorie.PFLEGEFALL].getElementKategorien();
            IListJN<ElementKategorie> elementKategorieKrankentagegeld = elements[(int)EnumRisikoKategorie.KRANKENTAGEGELD].getElementKategorien();
            IListJN<ElementKategorie> elementKategorieTod = elements[(int)EnumRisikoKategorie.RLS].getElementKategorien();

            elementKategorieUnfall.clear();
            elementKategorieGrundfaehigkeit.clear();
            elementKategorieSchwereKrankheit.clear();
            elementKategorieKrankentagegeld.clear();
            elementKategorieTod.clear();
            elementKategorieBerufUnfae.clear();
            elementKategoriePflege.clear();
            
            ElementKategorie elementKategorieLeer = new ElementKategorie();
            elementKategorieLeer.setText("Schwere Krankheiten");
            ElementKategorie elementKategorieLeer1 = new ElementKategorie();
            elementKategorieLeer1.setText("Unfall");
            ElementKategorie elementKategorieLeer2 = new ElementKategorie();
            elementKategorieLeer2.setText("Verlust von Grundfähigkeiten");
            ElementKategorie elementKategorieLeer4 = new ElementKategorie();
            elementKategorieLeer4.setText("Krankentagegeld");
            ElementKategorie elementKategorieLeer5 = new ElementKategorie();
            elementKategorieLeer5.setText("Tod");

            elementKategorieSchwereKrankheit.add(elementKategorieLeer);
            elementKategorieUnfall.add(elementKategorieLeer1);
            elementKategorieGrundfaehigkeit.add(elementKategorieLeer2);
            elementKategorieKrankentagegeld.add(elementKategorieLeer4);
            elementKategorieTod.add(elementKategorieLeer5);

            ElementKategorie elementKategoriePfle = new ElementKategorie();
            elementKategoriePfle.setText("Pflegefall");

            elementKategoriePflege.add(elementKategoriePfle);

            // The multi-layer mode splits the occupational block into two stacked categories.
            // Every other mode uses a single category.
            switch (modus1)
            {
                case Modus.AMPELMODUSMEHRSCHICHTIG:
                    ElementKategorie elementKategorieBerufsunfaehigkeit = new ElementKategorie();
                    elementKategorieBerufsunfaehigkeit.setText("Erwerbsunfähigkeit");
                    ElementKategorie elementKategorieErwerbsunfaehigkeit = new ElementKategorie();
                    elementKategorieErwerbsunfaehigkeit.setText("Berufsunfähigkeit");

                    elementKategorieBerufUnfae.add(elementKategorieBerufsunfaehigkeit);
                    elementKategorieBerufUnfae.add(elementKategorieErwerbsunfaehigkeit);
                    break;
                default:
                    ElementKategorie elementKategorieUnfaelle = new ElementKategorie();
                    elementKategorieUnfaelle.setText("Berufs-/Erwerbsunfähigkeit");

                    elementKategorieBerufUnfae.add(elementKategorieUnfaelle);
                    break;
            }
        }
    }
}
