/*
 * Draws an interactive pyramid made of a tip and six lower parts, each labelled with one risk,
 * with a shaded 3D right face, and reports which part the mouse is over. InitVars turns the
 * control size into a grid of eight rectangles plus two corner masks. DrawIt fills the rectangles,
 * paints the masks in the back color so only the triangle remains, then adds the side face. Mouse
 * moves and clicks hit-test against the same paths and store the hovered index and risk in shared
 * fields. Click events carry that risk, and grid indexes 0 and 4 always count as one tip part.
 */
namespace DrateMex.BIO.CustomControls {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Windows.Forms;
    using EvnoTo.BIO.Types.Enum;
    using Common_Core.Util;
    using Infragistics.Win.UltraWinEditors;
    using Brushes = System.Drawing.Brushes;

    /// <summary>
    ///   <para>Representation of the Pyramid.</para>
    /// </summary>
    public class BioRisikoDreieck : UltraPictureBox {
        /// <summary>
        /// diff of the shadow depth
        /// </summary>
        private const short SHADOW_FAKTOR = 40; 

        /// <summary>
        /// Enum for Showing the existing Insurance
        /// </summary>
        public enum Modus {
            /// <summary>
            /// BiometricRisks
            /// </summary>
            BIOMETRISCHERISIKEN, 

            /// <summary>
            /// Trafic lights
            /// </summary>
            AMPELMODUS
        }

        #region Constants

        /// <summary>
        ///   <para>alignment Shadow</para>
        /// </summary>
        private const int WITH3D = 30;
        #endregion

        #region Fields

        /// <summary>
        /// Height
        /// </summary>
        private int height;

        /// <summary>
        /// width
        /// </summary>
        private int width;

        /// <summary>
        /// Middle
        /// </summary>
        private int middle;

        /// <summary>
        /// height one part
        /// </summary>
        private int partHeight;

        /// <summary>
        /// One rectangle path per grid cell. InitVars fills them so that index = column * 4 + row:
        /// 0–3 is the left column and 4–7 the right column, each from the top row to the bottom
        /// row.
        /// </summary>
        private readonly GraphicsPath[] graphicsPathRectangle = new GraphicsPath[8];

        /// <summary>
        /// Covers the area left of the pyramid's left slope. It is painted in the back color to
        /// hide rectangle corners and is excluded from hit testing.
        /// </summary>
        private readonly GraphicsPath graphicsPathTriangleLeft = new GraphicsPath();

        /// <summary>
        /// Covers everything right of the right slope out to the control's edges, and is used the
        /// same way as the left mask.
        /// </summary>
        private readonly GraphicsPath graphicsPathTriangleRight = new GraphicsPath();

        /// <summary>
        /// Corner points of the left mask; points 0 and 1 are reused by DrawIt to draw the left
        /// slope line in black.
        /// </summary>
        private Point[] triangleLeft;

        /// <summary>
        /// Corner points of the right mask; points 0 and 1 are reused by DrawIt to draw the right
        /// slope line.
        /// </summary>
        private Point[] triangleRight;

        /// <summary>
        /// Risk of the last hit part. SetSelectedRectangleIdx changes it only on a hit, so it keeps
        /// its previous value while the pointer is outside all parts.
        /// </summary>
        private BioRisiko risiko;

        /// <summary>
        /// Index of the hovered grid cell, or -1 when none. It drives the highlight, bold labels,
        /// face shading and whether click events are raised.
        /// </summary>
        private int activeRectIdx = -1;

        /// <summary>
        /// Label sizes in the normal font, cached per index by SetStringSizes so DrawStrings can
        /// center labels without measuring during paint.
        /// </summary>
        private readonly Size[] stringSizes = new Size[8];

        /// <summary>
        /// Label sizes in the hover font, cached the same way for the bold label of the hovered
        /// part.
        /// </summary>
        private readonly Size[] stringSizesBold = new Size[8];

        private Modus modus;

        /// <summary>
        /// frist backgroundcolor for mode Modus.BIOMETRISCHERISIKEN
        /// </summary>
        private Color partBackgroundColor = Color.FromArgb(153, 140, 126);

        /// <summary>
        /// second backgroundcolor for mode Modus.BIOMETRISCHERISIKEN
        /// </summary>
        private Color partBackgroundColorActive = Color.FromArgb(228, 31, 31);

        /// <summary>
        /// Highlight colors for a hovered part in AMPELMODUS, chosen by GetAmpelfarbeActive from
        /// that part's Ampel state.
        /// </summary>
        private readonly Color farbeGuenActive = Color.FromArgb(68, 141, 46);

        private readonly Color farbeGelbActive = Color.FromArgb(201, 190, 58);

        private readonly Color farbeRotActive = Color.FromArgb(177, 24, 24);

        private readonly Color farbeGrauActive = Color.FromArgb(221, 213, 193);

        /// <summary>
        /// Fill used for every part in BIOMETRISCHERISIKEN mode, rebuilt from PartBackgroundColor
        /// each time InitVars runs.
        /// </summary>
        private Brush rectBackgroundDefault;

        /// <summary>
        /// Fills for the Ampel states in AMPELMODUS; the color properties replace these brushes
        /// instead of changing them.
        /// </summary>
        private SolidBrush farbeGuen = new SolidBrush(Color.FromArgb(61, 175, 51));

        private SolidBrush farbeGelb = new SolidBrush(Color.FromArgb(255, 221, 17));

        private SolidBrush farbeRot = new SolidBrush(Color.FromArgb(221, 46, 46));

        private SolidBrush farbeGrau = new SolidBrush(Color.FromArgb(221, 213, 193));

        private SolidBrush fontColorText = new SolidBrush(Color.White);

        private Font textFont = new Font(FontFamily.GenericSansSerif, 10);

        private Font textFontHover = new Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold);

        /// <summary>
        /// One label per grid index. Index 4 is the right half of the tip and is never drawn,
        /// because the tip shows the label at index 0 across both halves.
        /// </summary>
        private string[] texte = new[] { " Todesfall", " Pflegefall", " Verlust von Grundfähigkeiten", " Schwere Krankheiten", " Dummy für Idx 4", " Krankentagegeld", " Berufs-/Erwerbsunfähigkeit", " Unfall" };

        /// <summary>
        /// Ampel state per grid index; key 4 is never read, because every lookup maps index 4 to 0.
        /// </summary>
        private IDictionary<int, Ampel> ampelWerte = new Dictionary<int, Ampel>(8);

        /// <summary>
        /// Existing cover per grid index; HatVorgesorgt also maps index 4 to 0.
        /// </summary>
        private IDictionary<int, bool> bestehendeAbsicherung = new Dictionary<int, bool>(8);

        /// <summary>
        /// show vorgesorgt
        /// </summary>
        private bool showVorgesorgt;

        /// <summary>
        /// When false, hover highlighting, cursor changes, mouse-leave handling and the control's
        /// click events are all suppressed.
        /// </summary>
        private bool showMouseOver = true;

        /// <summary>
        /// Gets or sets indication if mouseover 
        /// </summary>
        [Description("zeigt ob MouseOver")]
        [DefaultValue(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        public bool ShowMouseOver
        {
            get { return this.showMouseOver; }
            // Only stores the flag; no repaint is requested.
            set { this.showMouseOver = value; }
        }

        #endregion

        /// <summary>
        /// Constructor
        /// </summary>
        public BioRisikoDreieck() {
            // Creates the designer container before any geometry is built.
            InitializeComponent();

            // Creates one path per cell and gives both dictionaries a key for every index 0–7, so
            // later indexer reads find an entry.
            for (var i = 0; i < graphicsPathRectangle.Length; i++) {
                graphicsPathRectangle[i] = new GraphicsPath();
                AmpelWerte.Add(i, Ampel.Gruen);
                BestehendeAbsicherung.Add(i, false);
            }
            // Default states: part 1 red, part 6 yellow, and parts 5 and 6 marked as covered;
            // every other part is green and uncovered.
            AmpelWerte[1] = Ampel.Rot;
            AmpelWerte[6] = Ampel.Gelb;
            bestehendeAbsicherung[5]  = true;
            bestehendeAbsicherung[6] = true;

            // InitVars needs the paths created above. SetStringSizes needs Texte and both fonts,
            // which the field initializers have already set.
            InitVars();
            SetStringSizes();
        }

        #region Properties

        /// <summary>
        ///   <para> background colorpart of the Pyramid</para>
        /// </summary>
        /// <value>The part background color.</value>
        [Description("Einstellung für die Hintergrundfarbe der Pyramide im BIOMETRISCHERISIKEN Modus")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        public Color PartBackgroundColor {
            get { return partBackgroundColor; }
            set { 
                partBackgroundColor = value;
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para> background color of the hovered part of the Pyramid</para>
        /// </summary>
        /// <value>The active part background color.</value>
        [Description("Einstellung für die Hintergrundfarbe des gehoverten Bausteins der Pyramide im BIOMETRISCHERISIKEN Modus")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        public Color PartBackgroundColorActive {
            get { return partBackgroundColorActive; }
            set { 
                // GetAmpelfarbeActive reads this field directly on every paint, so invalidating is
                // enough for the change to appear.
                partBackgroundColorActive = value;
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para> font for text part of the pyramid up</para>
        /// </summary>
        /// <value>The text font up.</value>
        [Description("Schriftart der Texte im Normaluzstand")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        public Font TextFont {
            get { return textFont; }
            set
            {
                textFont = value;
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para> font for text part of the pyramid down</para>
        /// </summary>
        /// <value>The text font down.</value>
        [Description("Schriftart der Texte im gehoverten Zustand")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        public Font TextFontHover {
            get { return textFontHover; }
            set
            {
                textFontHover = value;
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para>Texts of the eight pyramid parts; the entry at index 4 is not shown.</para> 
        /// </summary>
        /// <value>The texte.</value>
        [Category("BioRisikoDreieck")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public string[] Texte
        {
            get { return texte; }
            set
            {
                // Exactly eight entries are required, because SetStringSizes and DrawStrings index
                // every grid cell; entry 4 must exist even though it is never drawn.
                if (value.Length != 8)
                {
                    throw new Exception("Die Texte müssen die Länge 8 haben! Der 4. Eintrag wird jedoch ignoriert!");
                }
                texte = value;
                // Sizes are measured again before the repaint, because DrawStrings centers each
                // label using the cached sizes.
                SetStringSizes();
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para>Gets or sets which mode is shown</para>
        /// </summary>
        /// <value>
        /// BIOMETRISCHERISIKEN or AMPELMODUS
        /// </value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Anzeigemodus Pyramide")]
        [Category("BioRisikoDreieck")]
        public Modus DisplayModus {
            get { return modus; }
            set {
                // Switching mode changes which brushes GetBGBrush, GetAmpelfarbeActive and
                // DrawShadow pick.
                modus = value;
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para> Green Color for the diagram Am pelmodus</para>
        /// </summary>
        /// <value>The green color.</value>
        [Description("Einstellung für grüne Farbe im Ampel Modus")]
        [Category("BioRisikoDreieck")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color FarbeGuen {
            get { return farbeGuen.Color; }
            set {
                // The getter reads the color back from the brush, so the brush itself is the
                // stored state; the other Ampel color properties work the same way.
                farbeGuen = new SolidBrush(value);
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para> yellow color for the ampel mode</para>
        /// </summary>
        /// <value>The color of the Gelb.</value>
        [Description("Einstellung für gelbe Farbe im Ampel Modus")]
        [Category("BioRisikoDreieck")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color FarbeGelb {
            get { return farbeGelb.Color; }
            set {
                farbeGelb = new SolidBrush(value);
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para>red color for the ampel mode</para>
        /// </summary>
        /// <value>The color of the rot.</value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Einstellung für rote Farbe im Ampel Modus")]
        [Category("BioRisikoDreieck")]
        public Color FarbeRot {
            get { return farbeRot.Color; }
            set {
                farbeRot = new SolidBrush(value);
                NeuZeichnen();
            }
        }

        /// <summary>
        ///   <para> gray color for the ampel mode</para>
        /// </summary>
        /// <value>The color of the grau.</value>
        [Description("Einstellung für graue Farbe im Ampel Modus")]
        [Category("BioRisikoDreieck")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color FarbeGrau {
            get { return farbeGrau.Color; }
            set {
                farbeGrau = new SolidBrush(value);
                NeuZeichnen();
            }
        }

        /// <summary>
        /// list with color which rectangle
        /// </summary>
        /// <value>The ampel werte.</value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public IDictionary<int, Ampel> AmpelWerte {
            get { return ampelWerte; }
            // Replacing the dictionary does not repaint. In AMPELMODUS painting reads keys 0, 1,
            // 2, 3, 5, 6 and 7 by indexer, so a replacement needs those keys.
            set { ampelWerte = value; }
        }

        /// <summary>
        ///   <para>colores the write in pyramid</para>
        /// </summary>
        /// <value>The color of the font.</value>
        [Description("Schriftfarbe im Dreieck")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        public Color FontColorText {
            get { return fontColorText.Color; }
            set {
                fontColorText = new SolidBrush(value);
                NeuZeichnen();
            }
        }

        /// <summary>
        /// <para>shows an OK mark in the ampel mode for each part with an existing insurance</para>
        /// </summary>
        /// <value><c>true</c> if [show vorgesorgt]; otherwise, <c>false</c>.</value>
        [Description("zeigt OK häkchen, wenn ein Vorsorgeprodukt eingegeben wurde")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("BioRisikoDreieck")]
        [DefaultValue(false)]
        public bool ShowVorgesorgt {
            get { return showVorgesorgt; }
            // Only stores the flag; the check marks appear or vanish on the next repaint.
            set { showVorgesorgt = value; }
        }

        /// <summary>
        /// existing insurance per part
        /// </summary>
        /// <value>The bestehende absicherung.</value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public IDictionary<int, bool> BestehendeAbsicherung {
            get { return bestehendeAbsicherung; }
            // When check marks are shown in AMPELMODUS, HatVorgesorgt reads keys 0–3 and 5–7, so a
            // replacement needs those keys.
            set { bestehendeAbsicherung = value; }
        }

        #endregion

        #region Statischen Methoden

        /// <summary>
        ///   <para>returns a Shadow prime</para>
        /// </summary>
        /// <param name="baseColor">The base color.</param>
        /// <param name="shadowDepth">Depth of the shadow.</param>
        /// <returns>Color.</returns>
        private static Color GetShadowColor(Color baseColor, short shadowDepth) {
            // Darkens each channel by shadowDepth, clamping at 0, and returns an opaque color
            // because alpha is not passed on. For example, (228, 31, 31) with depth 40 gives (188,
            // 0, 0).
            return Color.FromArgb(baseColor.R > shadowDepth ? baseColor.R - shadowDepth : 0, baseColor.G > shadowDepth ? baseColor.G - shadowDepth : 0, baseColor.B > shadowDepth ? baseColor.B - shadowDepth : 0);
        }

        #endregion

        /// <summary>
        /// Initializes the vars.
        /// </summary>
        private void InitVars() {

            rectBackgroundDefault = new SolidBrush(PartBackgroundColor);
            
            //Set The Height Like he can the 4 * be divided
            var tempHeight = Height - 2;
            // Steps the usable height (control height minus 2) down to a multiple of 4 so the four
            // rows get equal whole-pixel heights. A height of 103 gives 100 and partHeight 25; a
            // height of 2 or less stops at 0 or below.
            for (; tempHeight > 0 && tempHeight % 4 != 0; tempHeight--) {}
            height = tempHeight;

            //Set The Width Like he can the 8 * be divided
            var tempWidth = Width - 2 - WITH3D;
            // Does the same for the width after reserving WITH3D for the side face, using a
            // multiple of 8 so middle divides by 4 and the per-row slope step middle / 4 is exact.
            // A width of 200 gives 168, middle 84 and a step of 21.
            for (; tempWidth > 0 && tempWidth % 8 != 0; tempWidth--) {}
            width = tempWidth;

            middle = width / 2;
            partHeight = height / 4;

            // Builds the grid column by column, so the left column gets indexes 0–3 and the right
            // column 4–7; each cell is middle wide and partHeight tall. Reset lets the same paths
            // be rebuilt on every resize.
            var i = 0;
            for (var x = 0; x <= 1; x++) {
                for (var y = 0; y < 4; y++) {
                    graphicsPathRectangle[i].Reset();
                    graphicsPathRectangle[i].AddRectangle(new Rectangle(x * middle, y * partHeight, middle, partHeight));
                    i++;
                }
            }

            // The left mask runs from the apex down the left slope to the bottom-left corner, then
            // back up to the top-left corner.
            triangleLeft = new[] {
                                new Point(middle, 0),
                                new Point(0, 4 * partHeight),
                                new Point(0, 0),
                            };

            // The right mask runs down the right slope, then out to the control's bottom-right and
            // top-right corners, so it also covers the side face area. DrawIt paints the face
            // after the masks.
            triangleRight = new[] {
                                new Point(middle, 0),
                                new Point(middle * 2, 4 * partHeight),
                                new Point(Width, Height),
                                new Point(Width, 0),
                            };

            // The paths are reset and refilled rather than replaced, because they are readonly and
            // are shared with hit testing.
            graphicsPathTriangleLeft.Reset();
            graphicsPathTriangleLeft.AddPolygon(triangleLeft);
            graphicsPathTriangleRight.Reset();
            graphicsPathTriangleRight.AddPolygon(triangleRight);


        }

        /// <summary>
        /// Sets the size of the string.
        /// </summary>
        private void SetStringSizes() {
            for (var i = 0; i < graphicsPathRectangle.Length; i++) {
                // Both sizes are kept for every index, so DrawStrings can center a label in either
                // font.
                stringSizes[i] = TextRenderer.MeasureText(Texte[i], TextFont);
                stringSizesBold[i] = TextRenderer.MeasureText(Texte[i], TextFontHover);
            }
        }

        /// <summary>
        /// Sets the index of the selected rectangle.
        /// </summary>
        /// <param name="x">The x.</param>
        /// <param name="y">The y.</param>
        private void SetSelectedRectangleIdx(int x, int y) {

            // Starts from "no hit". A point counts only when it lies inside a cell and outside
            // both masks; if several cells report the point, the highest index is kept.
            activeRectIdx = -1;
            for (var i = 0; i < graphicsPathRectangle.Length; i++) {
                if (
                    graphicsPathRectangle[i].IsVisible(x, y) &&
                    !graphicsPathTriangleLeft.IsVisible(x, y) &&
                    !graphicsPathTriangleRight.IsVisible(x, y)
                ) {
                    activeRectIdx = i;
                }
            }

            // Zur Vereinfachung zusammengeführt: Dummiy wird wie 0 behandelt
            if (activeRectIdx > -1)
            {
                // Both tip halves map to TODESFALL. Every other index is cast directly, so it
                // becomes the BioRisiko with the same numeric value.
                if (activeRectIdx == 0 || activeRectIdx == 4)
                    risiko = BioRisiko.TODESFALL;
                else
                {
                    risiko = (BioRisiko) activeRectIdx;
                }
            }
        }

        /// <summary>
        /// Draws it.
        /// </summary>
        /// <param name="g">The g.</param>
        /// <param name="controlBackColor">Color of the control back.</param>
        private void DrawIt(Graphics g, Color controlBackColor) {

            // Highlight color for the hovered part; it is not used when nothing is hovered.
            var aktiveGebraucht = GetAmpelfarbeActive(activeRectIdx, AmpelWerte);
            var brushActive = new SolidBrush(aktiveGebraucht);

            g.SmoothingMode = SmoothingMode.AntiAlias;

            // True when the tip is hovered, so halves 0 and 4 are highlighted together and their
            // divider is hidden.
            var joinMM = activeRectIdx == 0 || activeRectIdx == 4;

            //Diagramm Backgroundfarben Default Rechtecke einfärben
            for (var i = 0; i < graphicsPathRectangle.Length; i++) {
                // The first pass gives every cell its normal color; the hovered part is painted
                // over it next.
                g.FillPath(GetBGBrush(i), graphicsPathRectangle[i]);
            }

            if (activeRectIdx == 0 || activeRectIdx == 4) {
                g.FillPath(brushActive, graphicsPathRectangle[0]);
                g.FillPath(brushActive, graphicsPathRectangle[4]);
            } else if (activeRectIdx > -1) {
                g.FillPath(brushActive, graphicsPathRectangle[activeRectIdx]);
            }

            // Cell borders are drawn after the fills so the highlight never covers them.
            foreach (var gpRectangle in graphicsPathRectangle) {
                
                g.DrawPath(Pens.Black, gpRectangle);
            }

            // Repaints the vertical border between cells 0 and 4 in the tip's fill color so the
            // tip reads as one part. The line stops one pixel above the row border.
            if (joinMM) {
                g.DrawLine(new Pen(brushActive), middle, 0, middle, partHeight - 1);
            } else {
                g.DrawLine(new Pen(GetBGBrush(0)), middle, 0, middle, partHeight - 1);
            }

            // Labels are drawn before the masks, so any text reaching past a slope is cut off by
            // the mask fill.
            DrawStrings(g);

            // Painting the masks in the given back color removes the rectangle corners outside the
            // triangle. GetPyramideAsImage passes white to match its bitmap background.
            g.FillPath(new SolidBrush(controlBackColor), graphicsPathTriangleLeft);
            g.FillPath(new SolidBrush(controlBackColor), graphicsPathTriangleRight);

            g.DrawPath(new Pen(controlBackColor), graphicsPathTriangleLeft);
            g.DrawPath(new Pen(controlBackColor), graphicsPathTriangleRight);

            // Redraws both slopes in black, because the mask outlines were just drawn in the back
            // color.
            g.DrawLine(Pens.Black, triangleLeft[0], triangleLeft[1]);
            g.DrawLine(Pens.Black, triangleRight[0], triangleRight[1]);

            //Draw Shadow
            g.FillPolygon(new SolidBrush(Color.FromArgb(68, 68, 68)), new[] {
                                                                                new Point(middle, 0),
                                                                                new Point(middle * 2, 4 * partHeight),
                                                                                new Point(middle * 2 + WITH3D, 4 * partHeight - WITH3D)
                                                      });

            // The colored face segments are laid over the dark gray face drawn just above, and
            // outlined afterwards.
            DrawShadow(g, brushActive);


            // Outlines the side face: the right slope, then the bottom corner shifted WITH3D right
            // and up, then back to the apex.
            g.DrawPolygon(Pens.Black, new[] {
                                                new Point(middle, 0),
                                                new Point(middle * 2, 4 * partHeight),
                                                new Point(middle * 2 + WITH3D, 4 * partHeight - WITH3D)
                                      });

            // Draws the row borders on the side face. Each starts where a row boundary meets the
            // slope, at middle + i * (middle / 4), and runs WITH3D up and right. With middle 84
            // and partHeight 25, row 1 runs from (105, 25) to (135, -5).
            for (var i = 1; i <= 3; i++) {
                g.DrawLine(Pens.Black,
                           middle + i * (middle / 4),
                           i * partHeight,
                           middle + i * (middle / 4) + WITH3D,
                           i * partHeight - WITH3D);
                
            }

            // Fills the wedge between the top edge and the face's upper edge with the back color,
            // so nothing drawn there earlier stays visible.
            g.FillPolygon(new SolidBrush(controlBackColor), new[] {
                                                                                new Point(middle + 1, 0),
                                                                                new Point(middle * 2 + WITH3D + 1, 4 * partHeight - WITH3D),
                                                                                new Point(middle * 2, 0)
                                                          });
        }

        /// <summary>
        /// Draws the shadow.
        /// </summary>
        /// <param name="g">The g.</param>
        /// <param name="brushActive">The brush active.</param>
        private void DrawShadow(Graphics g, SolidBrush brushActive) {
            // In BIOMETRISCHERISIKEN mode only a hovered tip or right-column part (cells 5–7) gets
            // a face segment, shaded from the highlight color. Left cells have no face segment.
            if (modus == Modus.BIOMETRISCHERISIKEN) {
                if (
                    activeRectIdx == 0 ||
                    activeRectIdx == 4 ||
                    activeRectIdx == 5 ||
                    activeRectIdx == 6 ||
                    activeRectIdx == 7) {

                    // The darkened brush is created for this paint only and disposed below.
                    var brushActiveShadow = new SolidBrush(GetShadowColor(brushActive.Color, SHADOW_FAKTOR));

                    if (activeRectIdx == 0 || activeRectIdx == 4) {

                        // The tip's face segment is the triangle from the apex to the first row
                        // border on the slope, plus that point's WITH3D offset. With middle 84 and
                        // partHeight 25 this gives (84, 0), (105, 25) and (135, -5).
                        var ptMM1 = new Point(middle, 0);
                        var ptMM2 = new Point(middle + middle / 4, partHeight);
                        var ptMM3 = new Point(ptMM2.X + WITH3D, ptMM2.Y - WITH3D);

                        g.FillPolygon(brushActiveShadow, new[] { ptMM1, ptMM2, ptMM3 });
                    } else if (activeRectIdx > -1) {
                        // Cell i (5–7) sits in row i - 4, so its segment spans the slope from row
                        // boundary i - 4 to i - 3. For i = 6 with middle 84 and partHeight 25,
                        // that is (126, 50) to (147, 75), offset to (177, 45) and (156, 20).
                        var ptLeft1 = new Point(middle + middle / 4 * (activeRectIdx - 3 - 1), partHeight * (activeRectIdx - 3 - 1));
                        var ptLeft2 = new Point(middle + middle / 4 * (activeRectIdx - 3), partHeight * (activeRectIdx - 3));

                        var ptRight1 = new Point(ptLeft2.X + WITH3D, ptLeft2.Y - WITH3D);
                        var ptRight2 = new Point(ptLeft1.X + WITH3D, ptLeft1.Y - WITH3D);

                        g.FillPolygon(brushActiveShadow, new[] {
                                                                   ptLeft1,
                                                                   ptLeft2,
                                                                   
                                                                   ptRight1,
                                                                   ptRight2
                                                               });
                    }

                    brushActiveShadow.Dispose();
                }
            } else {
                // In AMPELMODUS the whole face is segmented regardless of hover. The tip and cells
                // 5–7 each get the darkened color of their own Ampel state.
                var ptMM1 = new Point(middle, 0);
                var ptMM2 = new Point(middle + middle / 4, partHeight);
                var ptMM3 = new Point(ptMM2.X + WITH3D, ptMM2.Y - WITH3D);

                g.FillPolygon(new SolidBrush(GetShadowColor(GetAmpelfarbe(0, ampelWerte).Color, SHADOW_FAKTOR)), new[] { ptMM1, ptMM2, ptMM3 });

                // Uses the same segment geometry as the hovered case above, once for each
                // right-column cell.
                for (var i = 5; i <= 7; i++) {
                    var ptLeft1 = new Point(middle + middle / 4 * (i - 3 - 1), partHeight * (i - 3 - 1));
                    var ptLeft2 = new Point(middle + middle / 4 * (i - 3), partHeight * (i - 3));

                    var ptRight1 = new Point(ptLeft2.X + WITH3D, ptLeft2.Y - WITH3D);
                    var ptRight2 = new Point(ptLeft1.X + WITH3D, ptLeft1.Y - WITH3D);


                    g.FillPolygon(new SolidBrush(GetShadowColor(GetAmpelfarbe(i, ampelWerte).Color, SHADOW_FAKTOR)), new[] {
                                                                                ptLeft1,
                                                                                ptLeft2,

                                                                                ptRight1,
                                                                                ptRight2
                                                                            });
                }
            }
        }

        /// <summary>
        /// Draws the strings.
        /// </summary>
        /// <param name="g">The g.</param>
        private void DrawStrings(Graphics g) {
            // A quarter of middle: how far the slope moves horizontally per row.
            var halfMMFreiRecht = middle / 4;
            for (var i = 0; i < Texte.Length; i++) {
                int x, y;
                Font brush;

                // The tip's label at index 0 turns bold when either tip half is hovered.
                if ((i == 0 && (activeRectIdx == 0 || activeRectIdx == 4)) || i == activeRectIdx) {
                    x = stringSizesBold[i].Width;
                    y = stringSizesBold[i].Height;
                    brush = TextFontHover;
                } else {
                    x = stringSizes[i].Width;
                    y = stringSizes[i].Height;
                    brush = TextFont;
                }

                // Index 4 is the right half of the tip and has no label of its own.
                if (i != 4) { //Dummy für i == 4
                    // The check-mark image is looked up by resource name for each drawn label.
                    var imgResourceName1 = "OK24.png";
                    var imgOK = ResourceHelper.getResourceImage(imgResourceName1);

                    // The tip label is centered on the middle line. stepMM = 4 * (middle / 4),
                    // which equals middle, so restMM = -x / 2 and posMM = middle - x / 2.
                    if (i == 0 || i == 4) {
                        var stepMM = halfMMFreiRecht + (3 - i) * halfMMFreiRecht;
                        var restMM = (middle - stepMM - x) / 2;
                        var posMM = stepMM + restMM;
                        // Vertically centered in its row: half the row height minus half the text
                        // height, plus the row's top offset.
                        var height2MM = partHeight / 2 - y / 2 + partHeight * (i);

                        g.DrawString(Texte[i], brush, GetFontColorText(), posMM, height2MM);

                        if (modus == Modus.AMPELMODUS && showVorgesorgt && HatVorgesorgt(i))
                        {
                            // The check mark sits 5 pixels below the label, centered on the middle
                            // line.
                            g.DrawImage(imgOK, middle - imgOK.Width / 2, height2MM + y + 5);
                        }
                    } else if (i < 4) {
                        // stepLeft is where the left slope crosses the middle of row i, (3.5 - i)
                        // steps from the left edge, and the label is centered between that point
                        // and middle. With step 21, i = 2 and a 50-pixel label: stepLeft = 10 + 21
                        // = 31, restLeft = 1, posLeft = 32.
                        var stepLeft = halfMMFreiRecht / 2 + (3 - i) * halfMMFreiRecht;
                        var restLeft = (middle - stepLeft - x) / 2;
                        var posLeft = stepLeft + restLeft;
                        var heightLeft2 = partHeight / 2 - y / 2 + partHeight * (i);

                        g.DrawString(Texte[i], brush, GetFontColorText(), posLeft, heightLeft2);

                        if (modus == Modus.AMPELMODUS && showVorgesorgt && HatVorgesorgt(i))
                        {
                            g.DrawImage(imgOK, stepLeft + (middle - stepLeft - imgOK.Width) / 2, heightLeft2 + y + 5);
                        }
                    } else {
                        // Right-column labels mirror the left ones. Row i - 4 uses the same slope
                        // distance, and the label is centered between middle and the mirrored
                        // slope point.
                        var stepRight1 = halfMMFreiRecht / 2 + (3 - (i - 4)) * halfMMFreiRecht;
                        var restRight1 = (middle - stepRight1 - x) / 2;
                        var posRight1 = middle + restRight1;
                        var heightRight1 = partHeight / 2 - y / 2 + partHeight * (i - 4);

                        g.DrawString(Texte[i], brush, GetFontColorText(), posRight1, heightRight1);

                        if (modus == Modus.AMPELMODUS && showVorgesorgt && HatVorgesorgt(i))
                        {
                            // The check mark is centered over the same span as the label, 5 pixels
                            // below it.
                            g.DrawImage(imgOK, middle + (middle - stepRight1 - imgOK.Width) / 2, heightRight1 + y + 5);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Gets the color of the font text.
        /// </summary>
        /// <returns>Brush.</returns>
        private Brush GetFontColorText() {
            // Returns the stored brush itself, which every label reuses.
            return fontColorText;
        }

        /// <summary>
        /// Indication if Vorgesorgt
        /// </summary>
        /// <param name="index">The index.</param>
        /// <returns><c>true</c> if [has vorgesorgt] [the specified index]; otherwise, <c>false</c>.</returns>
        private bool HatVorgesorgt(int index) {
            // The right tip half shares the tip's cover flag at index 0.
            if (index == 4) {
                index = 0;
            }
            // Uses the indexer, so with a standard Dictionary a missing key throws rather than
            // counting as uncovered.
            return bestehendeAbsicherung[index];
        }

        /// <summary>
        /// Gets the BG brush.
        /// </summary>
        /// <param name="index">The index.</param>
        /// <returns>Brush.</returns>
        private Brush GetBGBrush(int index) {
            // AMPELMODUS colors each cell by its Ampel state; the other mode uses the single
            // default brush for all cells.
            if (modus == Modus.AMPELMODUS) {
                return GetAmpelfarbe(index, AmpelWerte);
            }
            return rectBackgroundDefault;
        }

        /// <summary>
        /// Gets the color of the ampelfarbe active.
        /// </summary>
        /// <param name="index">The index.</param>
        /// <param name="dictionary">The Dictionary.</param>
        /// <returns>Color.</returns>
        private Color GetAmpelfarbeActive(int index, IDictionary<int, Ampel> dictionary) {
            // Nothing hovered (-1) and BIOMETRISCHERISIKEN mode both yield
            // partBackgroundColorActive; only a hovered part in AMPELMODUS uses its Ampel state.
            if (index != -1) {
                if (modus == Modus.BIOMETRISCHERISIKEN) {
                    return partBackgroundColorActive;
                }
                if (index == 4) {
                    index = 0;
                }
                // Gruen, and any state not listed, falls through to the green highlight.
                switch (dictionary[index]) {
                    case Ampel.Grau:
                        return farbeGrauActive;
                    case Ampel.Rot:
                        return farbeRotActive;
                    case Ampel.Gelb:
                        return farbeGelbActive;
                    default:
                        return farbeGuenActive;
                }
            }
            return partBackgroundColorActive;
        }

        /// <summary>
        /// Gets the color of the ampelfarbe.
        /// </summary>
        /// <param name="index">The index.</param>
        /// <param name="dictionary">The Dictionary.</param>
        /// <returns>SolidBrush.</returns>
        private SolidBrush GetAmpelfarbe(int index, IDictionary<int, Ampel> dictionary) {
            // Index 4 reads the tip's state at 0, so both tip halves always share one color.
            if (index == 4) {
                index = 0;
            }
            // Returns the stored brushes themselves; anything other than Grau, Rot or Gelb is
            // drawn green.
            switch (dictionary[index]) {
                case Ampel.Grau:
                    return farbeGrau;
                case Ampel.Rot:
                    return farbeRot;
                case Ampel.Gelb:
                    return farbeGelb;
                default:
                    return farbeGuen;
            }
        }

        #region Events / Methoden

        /// <summary>
        /// Neus the zeichnen.
        /// </summary>
        private void NeuZeichnen() {
            // Invalidate only queues a repaint, so several property changes in a row can be
            // combined into one OnPaint.
            Invalidate();
        }

        /// <summary>
        ///   <para>Get triangle as an image</para>
        /// </summary>
        /// <returns>Image.</returns>
        public Image GetPyramideAsImage() {
            // Renders the current state, including any hover highlight, into a new bitmap of the
            // control's size; the caller owns the returned image.
            Image img = new Bitmap(Width, Height);
            Graphics g = Graphics.FromImage(img);

            // The white fill comes first, so the masks, which DrawIt paints white here, blend into
            // the bitmap background.
            g.FillRectangle(Brushes.White, 0, 0, Width, Height);

            DrawIt(g, Color.White);

            return img;
        }

        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Control.CreateControl" /> event.
        /// </summary>
        protected override void OnCreateControl() {
            // Geometry is rebuilt here because the control's final size may differ from its size
            // at construction.
            base.OnCreateControl();

            InitVars();
        }

        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Control.SizeChanged" /> event.
        /// </summary>
        /// <param name="e">A <see cref="T:System.EventArgs" /> that contains the event data.</param>
        protected override void OnSizeChanged(EventArgs e) {
            base.OnSizeChanged(e);

            // Recomputes the grid, masks and points for the new size before repainting, because
            // every drawing and hit test reads them.
            InitVars();

            NeuZeichnen();
        }

        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Control.Paint" /> event.
        /// </summary>
        /// <param name="e">A <see cref="T:System.Windows.Forms.PaintEventArgs" /> that contains the event data.</param>
        protected override void OnPaint(PaintEventArgs e) {
            // Base painting runs first and the pyramid is drawn on top, with the control's
            // BackColor used for the masks.
            base.OnPaint(e);

            DrawIt(e.Graphics, BackColor);
        }

        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Control.MouseMove" /> event.
        /// </summary>
        /// <param name="e">A <see cref="T:System.Windows.Forms.MouseEventArgs" /> that contains the event data.</param>
        protected override void OnMouseMove(MouseEventArgs e) {
            // With mouse-over off, neither the hit test nor the base handler runs, so the
            // MouseMove event is not raised either.
            if (showMouseOver)
            {
                base.OnMouseMove(e);

                // Updates activeRectIdx and risiko, which OnClick later relies on.
                SetSelectedRectangleIdx(e.X, e.Y);

                if (activeRectIdx > -1)
                {
                    Cursor = Cursors.Hand;
                }
                else
                {
                    Cursor = Cursors.Default;
                }
                // Repaints on every move, even when the hovered part has not changed.
                NeuZeichnen();
            }
        }

        /// <summary>
        /// Raises the <see cref="E:Click" /> event.
        /// </summary>
        /// <param name="e">An <see cref="T:System.EventArgs" /> that contains the event data.</param>
        protected override void OnClick(EventArgs e) {
            // Uses the part found by the last mouse move. The raised args carry its risk in place
            // of the incoming args.
            if (showMouseOver && activeRectIdx > -1)
            {
                base.OnClick(new BioRisikoDreieckClickEvent(risiko));
                NeuZeichnen();
            }
        }

        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Control.MouseClick" /> event.
        /// </summary>
        /// <param name="e">A <see cref="T:System.Windows.Forms.MouseEventArgs" /> that contains the event data.</param>
        protected override void OnMouseClick(MouseEventArgs e) {
            if (showMouseOver)
            {
                // Hit-tests the click point itself, so the reported risk matches where the click
                // happened; a click outside every part raises no MouseClick.
                SetSelectedRectangleIdx(e.X, e.Y);

                if (activeRectIdx > -1)
                {
                    base.OnMouseClick(new BioRisikoDreieckMouseEvent(e, risiko));
                    NeuZeichnen();
                }
            }
        }

        /// <summary>
        /// MouseEventArgs that copies button, click count, position and wheel delta from the
        /// incoming args and adds the risk of the clicked part.
        /// </summary>
        public class BioRisikoDreieckMouseEvent : MouseEventArgs {
            private readonly BioRisiko bioRisiko;

            public BioRisikoDreieckMouseEvent(MouseEventArgs eventArgs, BioRisiko bioRisiko) : base(eventArgs.Button, eventArgs.Clicks, eventArgs.X, eventArgs.Y, eventArgs.Delta) {
                this.bioRisiko = bioRisiko;
            }

            public BioRisiko BioRisiko {
                get { return bioRisiko; }
            }
        }

        /// <summary>
        /// Click event args that carry the risk of the part hovered at click time.
        /// </summary>
        public class BioRisikoDreieckClickEvent : EventArgs {
            private readonly BioRisiko bioRisiko;

            public BioRisikoDreieckClickEvent(BioRisiko bioRisiko) {
                this.bioRisiko = bioRisiko;
            }

            public BioRisiko BioRisiko {
                get { return bioRisiko; }
            }
        }



        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Control.MouseLeave" /> event.
        /// </summary>
        /// <param name="e">A <see cref="T:System.EventArgs" /> that contains the event data.</param>
        protected override void OnMouseLeave(EventArgs e) {
            if (showMouseOver)
            {
                base.OnMouseLeave(e);

                Cursor = Cursors.Default;
                // Clearing the index removes the highlight on repaint and keeps OnClick from
                // firing until the pointer enters a part again.
                activeRectIdx = -1;
                NeuZeichnen();
            }
        }

#endregion

        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Only the designer container is disposed here; base.Dispose runs either way.
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
        
        /// <summary>
        /// Designer container, created in InitializeComponent.
        /// </summary>
        private IContainer components;

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();

        }
		#endregion
		#endregion

    }
}
