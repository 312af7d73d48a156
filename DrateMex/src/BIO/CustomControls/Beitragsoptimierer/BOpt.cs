/*
 * Draws a vertical cylinder whose filled height shows the current contribution of a
 * BeitragLeistungData object, and lets the user change that value by dragging the fill's top
 * ellipse, typing into the text boxes, or running a calculation dialog. SetBeitrag attaches the
 * data and InitializeRange sets the scale; every input path then goes through SetValue, which
 * clamps the value, raises ValueChangedEvent and sometimes StopMovingEvent, repaints, and rewrites
 * the text boxes via SetTextBoxes. OnPaint stores the shapes (backRegion, the top-ellipse path,
 * the pixel height) that the mouse handlers hit-test against, so dragging can only start after a
 * paint that drew the fill. suspendTextBoxValidated keeps SetTextBoxes' own writes from feeding
 * back into SetValue or the Umsetzung logic. SetBeitrag must run before the control is created,
 * since OnCreateControl and SetValue read the data object.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO;
using EvnoTo.BIO.Types.Enum;

namespace DrateMex.BIO.CustomControls.Beitragsoptimierer
{ 
    public partial class BOpt : UIBasisControl
    {

        /// <summary>
        /// Raised by SetValue when the requested value differs from the previous one; newValue is
        /// the stored value after clamping, so it can equal oldValue when the request was clamped
        /// back.
        /// </summary>
        public delegate void ValueChangedEventHandler(BOpt sender, decimal oldValue, decimal newValue);
        public event ValueChangedEventHandler ValueChangedEvent;

        /// <summary>
        /// Raised through OnStopMovingEvents when a drag ends, after a typed value is accepted, and
        /// after the calculation dialog closes with OK; SetTextBoxes runs after the handlers.
        /// </summary>
        public delegate void StopMovingEventHandler(BOpt sender);
        public event StopMovingEventHandler StopMovingEvent;

        /// <summary>
        /// Raised only when the user toggles chkUmsetzen, not when SetTextBoxes sets the box during
        /// a refresh.
        /// </summary>
        public delegate void UmsetzungChangedEventHandler(BOpt sender);
        public event UmsetzungChangedEventHandler UmsetzungChangedEvent;

        /// <summary>
        /// Scale of the drawing, set by InitializeRange: a value equal to cylinderMaxValue fills
        /// the whole body. The default of 1000 gives OnPaint and the percent conversion a nonzero
        /// divisor before InitializeRange is called.
        /// </summary>
        private decimal cylinderMinValue;
        private decimal cylinderMaxValue = 1000m;

        /// <summary>
        /// Pixel height of the cylinder body from the last paint; OnMouseMove divides by it to turn
        /// a drag distance into a value.
        /// </summary>
        private int cylinderMaxValueInPixel;

        /// <summary>
        /// Top ellipse of the filled part, used as the drag handle and for hover; null until a
        /// paint has drawn the fill, and kept from the last such paint otherwise.
        /// </summary>
        private System.Drawing.Drawing2D.GraphicsPath graphicsPathCurrValueEllipseTop = null;
        /// <summary>
        /// Outline of the whole cylinder (body plus both ellipses); drag steps are applied only
        /// while the pointer is inside it.
        /// </summary>
        private Region backRegion;
        private bool mouseHover = false;
        private bool lockHidden = false;

        private BeitragLeistungData cylinderBeitrag = null;

        /// <summary>
        /// Drag start point and the value at that moment; each move computes the new value from
        /// these, not from the previous step.
        /// </summary>
        private Point moveStartMouseLocation;
        private decimal moveStartCurrentValue;
        private bool moving = false;
        /// <summary>
        /// True while SetTextBoxes writes into the controls, so the Validated and CheckStateChanged
        /// handlers ignore those programmatic changes.
        /// </summary>
        private bool suspendTextBoxValidated;
        /// <summary>
        /// Upper cap applied only while dragging. With the default 0, a drag is first capped to 0
        /// and then raised to the data's MinValue, so the value stays at MinValue until the
        /// property is set.
        /// </summary>
        private decimal maxZuVerteilen = 0;
        private int mouseDiffY = 0;
        /// <summary>
        /// Set by InitializeRange; enables the two gap fields, their labels and the taller bottom
        /// panel.
        /// </summary>
        private bool showLuecke = false;
        /// <summary>
        /// OnPaint returns immediately while this is set; chkUmsetzen_CheckStateChanged sets it
        /// while it replaces the limits and the Umsetzung flag.
        /// </summary>
        private bool stopOnPaint = false;
        private bool disableBeitrag = false;
        public BOpt()
        {
            InitializeComponent();

            // OnPaint redraws the whole cylinder on every drag step, so double buffering avoids
            // visible flicker.
            DoubleBuffered = true;

        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            // Fills the text boxes as soon as the control exists; cylinderBeitrag must already be
            // set because SetTextBoxes reads it.
            SetTextBoxes();
        }

        /// <summary>
        /// Stores the flag and applies it at once; passing false does not undo a read-only grey
        /// state applied earlier.
        /// </summary>
        public void SetDiasableBeitrag(bool value)
        {
            disableBeitrag = value;
            SetDisableBeitrag();
            Invalidate();
        }

        /// <summary>
        /// Also called at the end of every SetTextBoxes, so the read-only grey state is reapplied
        /// after each refresh.
        /// </summary>
        private void SetDisableBeitrag()
        {
            if (disableBeitrag)
            {
                txtRente.ReadOnly = true;
                txtRente.Appearance.BackColor = Color.LightGray;
                txtRente.Appearance.BackColor2 = Color.LightGray;
                txtBeitrag.ReadOnly = true;
                txtBeitrag.Appearance.BackColor = Color.LightGray;
                txtBeitrag.Appearance.BackColor2 = Color.LightGray;
            }
        }

        /// <summary>
        /// Painting order: empty cylinder, its shading, the coloured fill with shading and handle,
        /// then the lid and the dashed markers for gap, maximum and minimum on top.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            if (stopOnPaint)
                return;

            if (BeitragLeistungData == null)
                return;

            Graphics g = e.Graphics;
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality;
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias;

            int topHeight = pnlTop.Height;
            // With the designer sizes (pnlTop 74, pnlBottom 77) this gives bottomHeight = 77 - 74
            // + 30 = 33; with showLuecke the panel is 132 high and bottomHeight becomes 88.
            int bottomHeight = pnlBottom.Height - topHeight + 30;
            // 40 pixels left margin and 20 right; for a width of 262 the cylinder is 202 wide.
            int sizeX = Width - 40 - 20;

            Pen p1 = Pens.LightGray;
            SolidBrush sb0 = new SolidBrush(Color.FromArgb(239, 246, 255));

            
            // Nothing is drawn when the control is too small. Example at 262x408 with bottomHeight
            // 33: 74 + 33 + 40 = 147 < 408, top ellipse at Y 94, bottom ellipse at Y 408 - 33 - 74
            // - 20 = 281, body height 187.
            if (topHeight + bottomHeight + 40 < Height && 60 < Width)
            {
                //Den Zylinder zeichnen
                Point bottomLocation = new Point(40, Height - bottomHeight - topHeight - 20);
                Point topLocation = new Point(40, topHeight + 20);
                // The body starts 20 pixels below the top ellipse's bounding box, i.e. at the
                // centre line of the 40-pixel-high ellipse.
                Point bodyLocation = new Point(topLocation.X, topLocation.Y + 20);
                int cylinderHeight = bottomLocation.Y - topLocation.Y;

                Pen p2 = new Pen(Color.Gray);
                p2.Width = 0.5f;
                p2.DashCap = System.Drawing.Drawing2D.DashCap.Round;
                p2.DashPattern = new float[] { 4, 4 };

                // The body height in pixels maps to the full scale cylinderMaxValue.
                cylinderMaxValueInPixel = cylinderHeight;

                //Den Stehzylinder zeichnen
                System.Drawing.Drawing2D.GraphicsPath graphicsPathTopEllipse = new System.Drawing.Drawing2D.GraphicsPath();
                graphicsPathTopEllipse.AddEllipse(new Rectangle(topLocation, new Size(sizeX, 40)));

                System.Drawing.Drawing2D.GraphicsPath graphicsPathBottomEllipse = new System.Drawing.Drawing2D.GraphicsPath();
                graphicsPathBottomEllipse.AddEllipse(new Rectangle(bottomLocation, new Size(sizeX, 40)));

                System.Drawing.Drawing2D.GraphicsPath graphicsPathBackCylinder = new System.Drawing.Drawing2D.GraphicsPath();
                graphicsPathBackCylinder.AddRectangle(new Rectangle(bodyLocation, new Size(sizeX, cylinderHeight)));
                backRegion = new Region(graphicsPathBackCylinder);
                backRegion.Union(graphicsPathTopEllipse);
                backRegion.Union(graphicsPathBottomEllipse);

                g.DrawPath(p1, graphicsPathBottomEllipse);
                g.DrawPath(p1, graphicsPathBackCylinder);
                g.FillRegion(sb0, backRegion);

                //Schatten
                Color shaddowColor = Color.FromArgb(200, 200, 200);
                // Left shadow: a band as wide as the cylinder centred on its left edge, clipped to
                // the outline and fading from grey to transparent; the right shadow reuses the
                // rectangle moved sizeX + 10 to the right with the gradient turned 180 degrees.
                Region shaddowRegionLeft = new Region(backRegion.GetRegionData());
                int shaddowWidth = sizeX;
                Rectangle shaddowRectLeft = new Rectangle(40 - shaddowWidth / 2, topHeight, shaddowWidth, Height - topHeight - bottomHeight);
                shaddowRegionLeft.Intersect(shaddowRectLeft);
                System.Drawing.Drawing2D.LinearGradientBrush shaddowGradientBrushLeft = new System.Drawing.Drawing2D.LinearGradientBrush(shaddowRectLeft, shaddowColor, Color.Transparent, 0f);
                g.FillRegion(shaddowGradientBrushLeft, shaddowRegionLeft);
                shaddowGradientBrushLeft.Dispose();

                Region shaddowRegionRight = new Region(backRegion.GetRegionData());
                shaddowRectLeft.X += sizeX + 10;
                shaddowRegionRight.Intersect(shaddowRectLeft);
                System.Drawing.Drawing2D.LinearGradientBrush shaddowGradientBrushRight = new System.Drawing.Drawing2D.LinearGradientBrush(shaddowRectLeft, shaddowColor, Color.Transparent, 180f);
                g.FillRegion(shaddowGradientBrushRight, shaddowRegionRight);
                shaddowGradientBrushRight.Dispose();

                //Den Beitrag
                if (cylinderBeitrag != null && cylinderBeitrag.AktuellerBeitrag > 0 && cylinderBeitrag.AktuellerBeitrag <= cylinderMaxValue && cylinderMaxValue > 0)
                {
                    System.Drawing.Drawing2D.GraphicsPath graphicsPathCylinderBottom = new System.Drawing.Drawing2D.GraphicsPath();
                    Rectangle cylinderBottomRect = new Rectangle(bottomLocation, new Size(sizeX, 40));
                    graphicsPathCylinderBottom.AddEllipse(cylinderBottomRect);

                    System.Drawing.Drawing2D.GraphicsPath graphicsPathMiddleCurr = new System.Drawing.Drawing2D.GraphicsPath();

                    // Distance from the top of the body to the fill level, truncated to whole
                    // pixels. Example: height 187, value 250, scale 1000: 187 * 0.25 = 46.75, cast
                    // to 46, so the level lies 141 pixels down and the filled body is 46 pixels
                    // tall.
                    int valueLocationY = cylinderHeight - (int)(cylinderHeight * (cylinderBeitrag.AktuellerBeitrag / cylinderMaxValue));

                    Point bodyCurrValueLocation = new Point(40, topLocation.Y + 20 + valueLocationY);
                    graphicsPathCurrValueEllipseTop = new System.Drawing.Drawing2D.GraphicsPath();
                    Rectangle valueCurTopEllipseRect = new Rectangle(new Point(40, topLocation.Y + valueLocationY), new Size(sizeX, 40));
                    if (moving)
                        valueCurTopEllipseRect.Y += mouseDiffY;
                    graphicsPathCurrValueEllipseTop.AddEllipse(valueCurTopEllipseRect);

                    System.Drawing.Drawing2D.GraphicsPath graphicsPathCylinderCurr = new System.Drawing.Drawing2D.GraphicsPath();
                    Rectangle bodyCurrValueRect = new Rectangle(bodyCurrValueLocation, new Size(sizeX, cylinderHeight - valueLocationY));
                    if (moving)
                    {
                        bodyCurrValueRect.Y += mouseDiffY;
                        bodyCurrValueRect.Height -= mouseDiffY;
                    }
                    graphicsPathCylinderCurr.AddRectangle(bodyCurrValueRect);

                    Region regionCurr = new Region(graphicsPathCylinderCurr);
                    regionCurr.Union(graphicsPathCurrValueEllipseTop);
                    regionCurr.Union(graphicsPathCylinderBottom);

                    SolidBrush sb1;
                    // Falls back to red when the data carries no colour.
                    if (cylinderBeitrag.Color != null)
                        sb1 = new SolidBrush((Color)cylinderBeitrag.Color);
                    else
                        sb1 = new SolidBrush(Color.Red);

                    g.FillRegion(sb1, regionCurr);
                    {
                        Pen p = new Pen(sb1);
                        g.DrawPath(p, graphicsPathCylinderBottom);
                        p.Dispose();
                        sb1.Dispose();

                    }

                    //Fake Tonne
                    if (BeitragLeistungData.FakeTonneWert > 0)
                    {
                        int fakeTonneWert = cylinderHeight - (int)(cylinderHeight * (cylinderBeitrag.FakeTonneWert / cylinderMaxValue));

                        Point fakeTonneTopLocation = new Point(40, topLocation.Y + 20 + fakeTonneWert);
                        // Stehzylinder für den FakeTonne zeichnen
                        System.Drawing.Drawing2D.GraphicsPath graphicsPathTopFakeTonneEllipse = new System.Drawing.Drawing2D.GraphicsPath();
                        Rectangle fakeTonneTopRect = new Rectangle(new Point(40, topLocation.Y + fakeTonneWert), new Size(sizeX, 40));
                        graphicsPathTopFakeTonneEllipse.AddEllipse(fakeTonneTopRect);

                        System.Drawing.Drawing2D.GraphicsPath graphicsPathFakeTonneCylinder = new System.Drawing.Drawing2D.GraphicsPath();
                        Rectangle bodyFakeTonneRect = new Rectangle(fakeTonneTopLocation, new Size(sizeX, cylinderHeight - fakeTonneWert));
                        graphicsPathFakeTonneCylinder.AddRectangle(bodyFakeTonneRect);

                        // The region is the body rectangle plus bottom ellipse minus its own top
                        // ellipse, so the fill's surface stays visible above it; the two arcs from
                        // 0 to 180 degrees draw only the lower, front halves of the ellipses.
                        Region regionFakeTonne = new Region(bodyFakeTonneRect);
                        regionFakeTonne.Union(graphicsPathCylinderBottom);
                        regionFakeTonne.Exclude(graphicsPathTopFakeTonneEllipse);

                        SolidBrush sbFakeTonne = new SolidBrush((Color)BeitragLeistungData.FakeTonneFarbe);
                        Pen pf = new Pen(sbFakeTonne);
                        g.FillRegion(sbFakeTonne, regionFakeTonne);
                        g.DrawArc(pf, cylinderBottomRect, 0, 180);
                        g.DrawArc(pf, fakeTonneTopRect, 0, 180);
                        sbFakeTonne.Dispose();
                        pf.Dispose();

                    }

                    //Schatten
                    if (cylinderBeitrag.AktuellerBeitrag > cylinderMinValue && bodyCurrValueRect.Height > 0 && bodyCurrValueRect.Width > 0)
                    {
                        {
                            Region shaddowCurrentRegionLeft = new Region(regionCurr.GetRegionData());
                            // Shadow bands are two thirds of the width, e.g. 202 / 3 * 2 = 134
                            // with integer division, centred on each side edge of the fill and
                            // fading from black.
                            int shaddowCurrentWidth = sizeX / 3 * 2;
                            Rectangle shaddowCurrentRectLeft = new Rectangle(bodyCurrValueRect.X - (shaddowCurrentWidth / 2), bodyCurrValueRect.Y,
                                                            shaddowCurrentWidth, bodyCurrValueRect.Height + 40);
                            shaddowCurrentRegionLeft.Intersect(shaddowCurrentRectLeft);
                            System.Drawing.Drawing2D.LinearGradientBrush shaddowCurrentGradientBrushLeft = new System.Drawing.Drawing2D.LinearGradientBrush(shaddowCurrentRectLeft, Color.Black, Color.Transparent, 0f);
                            g.FillRegion(shaddowCurrentGradientBrushLeft, shaddowCurrentRegionLeft);
                            shaddowCurrentGradientBrushLeft.Dispose();

                            Region shaddowCurrentRegionRight = new Region(regionCurr.GetRegionData());
                            shaddowCurrentRectLeft.X += sizeX + 10;
                            shaddowCurrentRegionRight.Intersect(shaddowCurrentRectLeft);
                            System.Drawing.Drawing2D.LinearGradientBrush shaddowCurrentGradientBrushRight = new System.Drawing.Drawing2D.LinearGradientBrush(shaddowCurrentRectLeft, Color.Black, Color.Transparent, 180f);
                            g.FillRegion(shaddowCurrentGradientBrushRight, shaddowCurrentRegionRight);
                            shaddowCurrentGradientBrushRight.Dispose();
                        }

                        {
                            Region highLightCurrentRegionLeft = new Region(regionCurr.GetRegionData());
                            // Two 10-pixel strips just right of centre (for width 202: X 151 to
                            // 161 and 161 to 171) fade to white and back, giving a highlight line.
                            Rectangle highLightCurrentRectLeft = new Rectangle(bodyCurrValueRect.X + (sizeX / 2)+10, bodyCurrValueRect.Y, 
                                                            10, bodyCurrValueRect.Height + 40);
                            highLightCurrentRegionLeft.Intersect(highLightCurrentRectLeft);
                            System.Drawing.Drawing2D.LinearGradientBrush highLightCurrentGradientBrushLeft = new System.Drawing.Drawing2D.LinearGradientBrush(highLightCurrentRectLeft, Color.Transparent, Color.White, 0f);
                            g.FillRegion(highLightCurrentGradientBrushLeft, highLightCurrentRegionLeft);
                            highLightCurrentGradientBrushLeft.Dispose();

                            highLightCurrentRectLeft.X += highLightCurrentRectLeft.Width;
                            Region highLightCurrentRegionRight = new Region(regionCurr.GetRegionData());
                            highLightCurrentRegionRight.Intersect(highLightCurrentRectLeft);
                            System.Drawing.Drawing2D.LinearGradientBrush highLightCurrentGradientBrushRight = new System.Drawing.Drawing2D.LinearGradientBrush(highLightCurrentRectLeft, Color.Transparent, Color.White, 180f);
                            g.FillRegion(highLightCurrentGradientBrushRight, highLightCurrentRegionRight);
                            highLightCurrentGradientBrushRight.Dispose();
                        }

                        // The handle ellipse gets a darker shade of the fill colour; the hover
                        // fill below is painted after it, so hover wins.
                        SolidBrush topGeradientBru = new SolidBrush(GetFarbeAbgedunkelt((Color)cylinderBeitrag.Color));
                        g.FillPath(topGeradientBru, graphicsPathCurrValueEllipseTop);
                        topGeradientBru.Dispose();
                    }
                    if (mouseHover)
                    {
                        SolidBrush topGeradientBru = new SolidBrush(GetFarbeAufgehellt((Color)cylinderBeitrag.Color));
                        g.FillPath(topGeradientBru, graphicsPathCurrValueEllipseTop);
                        topGeradientBru.Dispose();
                    }
                    g.DrawPath(p1, graphicsPathCurrValueEllipseTop);
                }

                //Den Zylinder nachzeichnen
                SolidBrush geradientBru = new SolidBrush(Color.FromArgb(100, 255, 255, 255));
                g.FillPath(geradientBru, graphicsPathTopEllipse);
                g.DrawPath(p1, graphicsPathTopEllipse);
                geradientBru.Dispose();

                // Red dashed marker at FakeLueckeWert: a full ellipse when the fill is at or below
                // it, otherwise only the front arc, since the fill covers its back half.
                if (cylinderBeitrag.FakeLueckeWert > 0)
                {
                    p2.Color = Color.Red;
                    int valueLuckeLocation = cylinderHeight - (int)(cylinderHeight * (cylinderBeitrag.FakeLueckeWert / cylinderMaxValue));
                    Point valueLuckeEllipseLocation = new Point(40, topLocation.Y + valueLuckeLocation);

                    Rectangle valueLuckeEllipseRect = new Rectangle(valueLuckeEllipseLocation, new Size()
                    {
                        Height = 40,
                        Width = sizeX - 1
                    });
                    if (cylinderBeitrag.AktuellerBeitrag <= cylinderBeitrag.FakeLueckeWert)
                        g.DrawEllipse(p2, valueLuckeEllipseRect);
                    else
                        g.DrawArc(p2, valueLuckeEllipseRect, 0, 180);
                }

                // Brownish dashed ring for the data's MaxValue, drawn only when it lies below the
                // top of the scale.
                if (cylinderMaxValue > 0 && BeitragLeistungData.MaxValue < cylinderMaxValue)
                {
                    p2.Color = Color.FromArgb(141, 132, 121);
                    int valueMaxLocation = cylinderHeight - (int)(cylinderHeight * (cylinderBeitrag.MaxValue / cylinderMaxValue));
                    Point valueMaxEllipseLocation = new Point(40, topLocation.Y + valueMaxLocation);
                    g.DrawEllipse(p2, new Rectangle(valueMaxEllipseLocation, new Size()
                    {
                        Height = 40,
                        Width = sizeX - 1
                    }));
                }

                // Black dashed marker for the data's MinValue, drawn only when it is positive and
                // within the scale; full ellipse when the fill is at or below it, else only the
                // front arc.
                if (cylinderMaxValue > 0 && BeitragLeistungData.MinValue > 0 && BeitragLeistungData.MinValue <= cylinderMaxValue)
                {
                    p2.Color = Color.Black;
                    int valueMinLocation = cylinderHeight - (int)(cylinderHeight * (cylinderBeitrag.MinValue / cylinderMaxValue));
                    Point valueMinEllipseLocation = new Point(40, topLocation.Y + valueMinLocation);
                    Rectangle valueMinEllipseRect = new Rectangle(valueMinEllipseLocation, new Size()
                    {
                        Height = 40,
                        Width = sizeX - 1
                    });
                    if (cylinderBeitrag.AktuellerBeitrag <= cylinderBeitrag.MinValue)
                        g.DrawEllipse(p2, valueMinEllipseRect);
                    else
                        g.DrawArc(p2, valueMinEllipseRect, 0, 180);
                }

                p2.Dispose();

            }

            base.OnPaint(e);
        }

        /// <summary>
        /// Lowers each channel by 30, floored at 0, and returns an opaque colour; e.g. (200, 20,
        /// 100) becomes (170, 0, 70).
        /// </summary>
        private Color GetFarbeAbgedunkelt(Color farbe)
        {
            int newRed = farbe.R > 30 ? farbe.R - 30 : 0;
            int newGreen = farbe.G > 30 ? farbe.G - 30 : 0;
            int newBlue = farbe.B > 30 ? farbe.B - 30 : 0;
            return Color.FromArgb(newRed, newGreen, newBlue);
        }

        /// <summary>
        /// Raises each channel by 30, capped at 255, and returns an opaque colour; e.g. 240 becomes
        /// 255.
        /// </summary>
        private Color GetFarbeAufgehellt(Color farbe)
        {
            int newRed = farbe.R + 30 < 255 ? farbe.R + 30 : 255;
            int newGreen = farbe.G + 30 < 255 ? farbe.G + 30 : 255;
            int newBlue = farbe.B + 30 < 255 ? farbe.B + 30 : 255;
            return Color.FromArgb(newRed, newGreen, newBlue);
        }


        /// <summary>
        /// Sets the scale and centres the inputs; equal bounds are allowed, a larger minimum
        /// throws. Example: width 262 and text box width 100 put the text box at X 81 and the calc
        /// button at 81 - 28 = 53.
        /// </summary>
        internal void InitializeRange(decimal minValue, decimal maxValue, bool showLuecke)
        {
            this.showLuecke = showLuecke;

            if (minValue > maxValue)
            {
                throw new ArgumentException("MinValue ist größer maxValue!", "minValue");
            }

            cylinderMinValue = minValue;
            cylinderMaxValue = maxValue;

            txtBeitrag.Left = Width / 2 - txtBeitrag.Width / 2;
            txtRente.Left = txtBeitrag.Left;
            calcButton.Left = txtBeitrag.Left - (calcButton.Width+6);
            chkLock.Left = txtBeitrag.Left;
            chkUmsetzen.Left = txtBeitrag.Left;

            if (this.showLuecke)
            {
                txtLueckeNachUmsetzung.Left = txtBeitrag.Left;
                txtLueckeVorUmsetzung.Left = txtBeitrag.Left;
                // SetTextBoxes later sets this panel to 132.
                pnlBottom.Height = 129;
            }

            Invalidate();
        }

        /// <summary>
        /// Keeps values from going below the data's MinValue.
        /// </summary>
        public void SetValue(decimal currentValue, bool simulateMouseMoved)
        {
            SetValue(currentValue, simulateMouseMoved, false);
        }

        /// <summary>
        /// Clamps in this order, later steps winning: cylinderMinValue, then the data's MinValue
        /// unless allowMinNull, then the data's MaxValue. Example with MinValue 50 and MaxValue
        /// 400: 500 gives 400, 20 gives 50, or 20 with allowMinNull. Values above the scale but
        /// under MaxValue are stored as given, and OnPaint then draws no fill.
        /// </summary>
        public void SetValue(decimal currentValue, bool simulateMouseMoved, bool allowMinNull)
        {
            decimal oldValue = cylinderBeitrag.AktuellerBeitrag;
            if (currentValue != oldValue)
            {
                cylinderBeitrag.AktuellerBeitrag = currentValue;
            }

            if (currentValue >= 0 && currentValue <= cylinderMaxValue)
            {
                cylinderBeitrag.AktuellerBeitrag = currentValue;
            }

            if (currentValue < cylinderMinValue)
            {
                cylinderBeitrag.AktuellerBeitrag = cylinderMinValue;
            }

            if (currentValue < cylinderBeitrag.MinValue && !allowMinNull)
            {
                cylinderBeitrag.AktuellerBeitrag = cylinderBeitrag.MinValue;
            }

            if (currentValue > cylinderBeitrag.MaxValue)
            {
                cylinderBeitrag.AktuellerBeitrag = cylinderBeitrag.MaxValue;
            }

            // Compares against the requested value, not the clamped one; Refresh repaints at once
            // rather than waiting for the next paint message.
            if (oldValue != currentValue)
            {
                if (ValueChangedEvent != null)
                    ValueChangedEvent(this, oldValue, cylinderBeitrag.AktuellerBeitrag);

                // Text entry and the calc dialog pass true to run the StopMovingEvent handlers as
                // after a drag; drags pass false because StopMoving raises the event on release.
                if (simulateMouseMoved && StopMovingEvent != null)
                    OnStopMovingEvents();

                Refresh();
            }

            // Runs on every call, even when nothing changed, so the text boxes always show the
            // clamped value.
            SetTextBoxes();
        }

        /// <summary>
        /// Writes the data into the controls under suspendTextBoxValidated; also called after
        /// StopMovingEvent handlers have updated the data.
        /// </summary>
        internal void SetTextBoxes()
        {
            suspendTextBoxValidated = true;
            txtBeitrag.Value = cylinderBeitrag.AktuellerBeitrag;
            // Stored as a fraction of the scale (250 of 1000 gives 0.25);
            // txtBeitragPercent_Validated multiplies it back.
            txtBeitragPercent.Value = cylinderMaxValue > 0 ? cylinderBeitrag.AktuellerBeitrag / cylinderMaxValue : 0;
            if (cylinderBeitrag.DisplayMode == DisplayModeBOPT.Absolute)
            {
                txtBeitrag.Visible = true;
                txtBeitragPercent.Visible = false;
            }
            else
            {
                txtBeitrag.Visible = false;
                txtBeitragPercent.Visible = true;
            }

            txtRente.Value = cylinderBeitrag.AktuelleLeistung;
            txtBeitrag.Left = Width / 2 - txtBeitrag.Width / 2;
            txtBeitragPercent.Left = Width / 2 - txtBeitragPercent.Width / 2;
            txtRente.Left = txtBeitrag.Left;
            chkLock.Left = txtBeitrag.Left;
            chkUmsetzen.Left = txtBeitrag.Left;
            calcButton.Left = txtBeitrag.Left - (calcButton.Width + 6); 


            // The calc button is usable only when Umsetzung is on and the data is not locked.
            calcButton.Enabled = (BeitragLeistungData.Umsetzung == true && BeitragLeistungData.Locked==false);

            var topAlignment = cylinderBeitrag.TextAlignmentTop;
            label1.Text = cylinderBeitrag.Text;
            // Setting this fires chkUmsetzen_CheckStateChanged, which takes its initialization
            // branch because the suspend flag is set.
            chkUmsetzen.Checked = cylinderBeitrag.Umsetzung;
            // The lock box follows the Umsetzung box unless hideLock was called.
            if (lockHidden)
                chkLock.Visible = false;
            else
                chkLock.Visible = chkUmsetzen.Checked;
            // Places the unit label 5 pixels right of the text box, e.g. 81 + 100 + 5 = 186.
            lblPM1.Left = txtBeitrag.Left + txtBeitrag.Width+5;
            // The extra unit labels are only ever switched on here, not off.
            if (cylinderBeitrag.IstLeistungMonatswert)
            {
                lblPM2.Left = lblPM1.Left;
                lblPM2.Visible = true;
                lblPM3.Visible = true;
                lblPM4.Visible = true;
            }

            // The calc button shows only when a dialog type is configured.
            calcButton.Visible = BeitragLeistungData.CalcButtonForm != null;
            if (showLuecke)
            {
                txtLueckeVorUmsetzung.Value = BeitragLeistungData.OffeneAbsicherung;
                txtLueckeNachUmsetzung.Value = BeitragLeistungData.LueckeNachUmsetzung;
                txtLueckeNachUmsetzung.Left = txtBeitrag.Left;
                txtLueckeVorUmsetzung.Left = txtBeitrag.Left;
                pnlBottom.Height = 132;
                lblPM3.Left = lblPM1.Left;
                lblPM4.Left = lblPM1.Left;
                vfBUS.Left = txtLueckeNachUmsetzung.Left - vfBUS.Width - 5;
                vfBUS.setLegendenFarbe(BeitragLeistungData.AmpelNachUmsetzung);
            }

            SetDisableBeitrag();
            suspendTextBoxValidated = false;
        }


        /// <summary>
        /// Starts a drag only when the press hits the painted handle ellipse and the data is not
        /// locked.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (graphicsPathCurrValueEllipseTop == null || !graphicsPathCurrValueEllipseTop.IsVisible(e.Location) || cylinderBeitrag.Locked == true)
                return;
            moveStartMouseLocation = e.Location;
            moveStartCurrentValue = cylinderBeitrag.AktuellerBeitrag;
            moving = true;
        }

        /// <summary>
        /// While dragging inside the cylinder, maps the vertical distance from the start point to a
        /// value; outside it, only hover and cursor are updated and the drag stays active until
        /// release or leaving the control.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (moving && backRegion.IsVisible(e.Location))
            {
                // Upward movement is positive because screen Y grows downward.
                decimal diff = moveStartMouseLocation.Y - e.Y;
                // Example: 47 pixels up with scale 1000 and body 187 pixels gives 47 * 1000 / 187
                // ≈ 251.3.
                decimal diffValue = diff * cylinderMaxValue / cylinderMaxValueInPixel;
                decimal newValue = moveStartCurrentValue + diffValue;
                // Clamps in order MaxZuVerteilen, MinValue, MaxValue, 0; later checks win, so
                // MinValue overrides a smaller MaxZuVerteilen and 0 is the final floor.
                if (newValue > MaxZuVerteilen)
                {
                    newValue = MaxZuVerteilen;
                }

                if (newValue < cylinderBeitrag.MinValue)
                {
                    newValue = cylinderBeitrag.MinValue;
                }

                if (newValue > cylinderBeitrag.MaxValue)
                {
                    newValue = cylinderBeitrag.MaxValue;
                }

                if (newValue < 0)
                {
                    newValue = 0;
                }

                SetValue(newValue, false);
            }
            else
            {
                if (graphicsPathCurrValueEllipseTop != null && cylinderBeitrag.Locked==false)
                {
                    bool hover = mouseHover;
                    mouseHover = graphicsPathCurrValueEllipseTop.IsVisible(e.Location);
                    if (mouseHover == true)
                        Cursor = Cursors.HSplit;
                    else
                        Cursor = Cursors.Default;
                    // Repaints only when the hover state flips, not on every mouse move.
                    if (hover != mouseHover)
                    {
                        mouseDiffY = 0;
                        Invalidate();
                    }
                }
                else
                {
                    StopMoving();
                    Cursor = Cursors.Default;
                }
            }
        }


        /// <summary>
        /// Leaving the control ends any drag and raises StopMovingEvent.
        /// </summary>
        protected override void OnMouseLeave(EventArgs e)
        {
            StopMoving();
            base.OnMouseLeave(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            mouseDiffY = 0;
            StopMoving();
        }


        /// <summary>
        /// The moving flag makes StopMovingEvent fire once per drag, even when mouse-up is followed
        /// by mouse-leave.
        /// </summary>
        private void StopMoving()
        {
            if (moving)
            {
                moving = false;
                OnStopMovingEvents();
            }
        }

        /// <summary>
        /// Setting chkLock may fire chkLock_CheckedChanged, which writes Locked back and sets
        /// read-only state. SetValue then runs with the stored value, so no ValueChangedEvent or
        /// repaint follows unless clamping alters it; allowMinNull keeps a stored value below
        /// MinValue.
        /// </summary>
        internal void SetBeitrag(BeitragLeistungData beitrag)
        {
            cylinderBeitrag = beitrag;
            chkLock.Checked = beitrag.Locked;
            SetValue(beitrag.AktuellerBeitrag, false, true);
        }

        #region Properties

        public BeitragLeistungData BeitragLeistungData
        {
            get { return cylinderBeitrag; }
        }

        /// <summary>
        /// Used only as the upper drag cap in OnMouseMove; SetValue does not apply it.
        /// </summary>
        public decimal MaxZuVerteilen
        {
            get { return maxZuVerteilen; }
            set { maxZuVerteilen = value; }
        }

        #endregion

        /// <summary>
        /// Accepts typed values only after user edits and while Umsetzung is on; SetValue then
        /// clamps them and raises StopMovingEvent.
        /// </summary>
        private void txtBeitrag_Validated(object sender, EventArgs e)
        {
            if (!suspendTextBoxValidated && cylinderBeitrag.Umsetzung)
            {
                decimal newValue = txtBeitrag.Value;
                SetValue(newValue, true);
            }
        }

        /// <summary>
        /// Turns the fraction back into an amount, e.g. 0.25 * 1000 = 250.
        /// </summary>
        private void txtBeitragPercent_Validated(object sender, EventArgs e)
        {
            if (!suspendTextBoxValidated && cylinderBeitrag.Umsetzung)
            {
                decimal newValue = (decimal)txtBeitragPercent.Value;
                newValue = cylinderMaxValue * newValue;
                SetValue(newValue, true);
            }
        }

        /// <summary>
        /// Locked is what OnMouseDown and OnMouseMove check, so checking this box also stops
        /// dragging.
        /// </summary>
        private void chkLock_CheckedChanged(object sender, EventArgs e)
        {
            txtBeitrag.ReadOnly = chkLock.Checked;
            calcButton.Enabled = !chkLock.Checked;
            cylinderBeitrag.Locked = chkLock.Checked;
        }

        /// <summary>
        /// Enter moves focus to the next control, which makes the box validate and pushes its value
        /// through SetValue.
        /// </summary>
        private void txtBeitrag_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                Control control = (Control)sender;
                e.Handled = true;
                SelectNextControl(control, true, true, true, true);
            }
        }

        private void txtBeitragPercent_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                var field = (Control)sender;
                e.Handled = true;
                SelectNextControl(field, true, true, true, true);
            }
        }

        /// <summary>
        /// SetTextBoxes sets the lock box's visibility again unless hideLock was called.
        /// </summary>
        public void setFakeStates()
        {
            chkUmsetzen.Visible = false;
            chkLock.Visible = false;
        }

        /// <summary>
        /// Persistent, unlike setFakeStates: lockHidden keeps SetTextBoxes from showing the box
        /// again.
        /// </summary>
        public void hideLock()
        {
            lockHidden = true;
            chkLock.Visible = false;
        }

        /// <summary>
        /// Creates the configured dialog by its type name; if creation throws, form stays null and
        /// the click does nothing. After OK, with StopMovingEvent subscribed, applies new text and
        /// limits from ILebensversicherungVALBEREL when present.
        /// </summary>
        private void calcButton_Click(object sender, EventArgs e)
        {
            if (BeitragLeistungData.CalcButtonForm != null)
            {
                UIDetailmasken form = null;
                try
                {
                    form = (UIDetailmasken)BeitragLeistungData.CalcButtonForm.Assembly.CreateInstance(BeitragLeistungData.CalcButtonForm.ToString());
                }
                catch (Exception)
                { }

                if (form != null && form.ShowDialog() == DialogResult.OK && StopMovingEvent != null)
                {
                    if (BeitragLeistungData.ILebensversicherungVALBEREL != null)
                    {
                        cylinderBeitrag.Text = BeitragLeistungData.ILebensversicherungVALBEREL.getTextShort();
                        label1.Text = cylinderBeitrag.Text;

                        var newMinBeitrag = BeitragLeistungData.ILebensversicherungVALBEREL.getMinBeitrag();
                        var newMaxBeitrag = BeitragLeistungData.ILebensversicherungVALBEREL.getMaxBeitrag();
                        bool neuerBeitrag = false;

                        // MinValue is updated before the clamp so SetValue uses the new lower
                        // limit; each clamp call raises StopMovingEvent itself.
                        BeitragLeistungData.MinValue = newMinBeitrag;
                        if (BeitragLeistungData.AktuellerBeitrag < newMinBeitrag)
                        {
                            neuerBeitrag = true;
                            SetValue(newMinBeitrag, true);
                        }

                        BeitragLeistungData.MaxValue = newMaxBeitrag;
                        if (BeitragLeistungData.AktuellerBeitrag > newMaxBeitrag)
                        {
                            neuerBeitrag = true;
                            SetValue(newMaxBeitrag, true);
                        }

                        // Makes sure StopMovingEvent runs once even when no clamp was needed.
                        if (!neuerBeitrag)
                            OnStopMovingEvents();
                    }
                    else
                        OnStopMovingEvents();
                }
            }
        }

        /// <summary>
        /// Does nothing, including no text refresh, when no handler is subscribed.
        /// </summary>
        private void OnStopMovingEvents()
        {
            if (StopMovingEvent != null)
            {
                StopMovingEvent(this); //umsetzung berechnen/TB setzen

                SetTextBoxes(); //ILV.BNbnbBerechnenMonatsrente() setzt die neuen Werte in der LabelData, daher müssen die Werte neu gesetzt werden
            }
        }

        /// <summary>
        /// During SetTextBoxes only the lock box and read-only state are synced. On a user toggle
        /// from off to on, limits are first loaded from the scenario by Key; then Umsetzung is
        /// written, the fields are unlocked or locked, and UmsetzungChangedEvent is raised.
        /// </summary>
        private void chkUmsetzen_CheckStateChanged(object sender, EventArgs e)
        {
            if (!suspendTextBoxValidated)
            {
                if (!cylinderBeitrag.Umsetzung)
                {
                    stopOnPaint = true;
                    if (chkUmsetzen.Checked)
                    {
                        BIOSzenario szenario = (BIOSzenario)Kunde.getSzenario();
                        szenario.setLaufzeitAngepasst(cylinderBeitrag.Key);
                        switch (cylinderBeitrag.Key)
                        {
                            case "SKV":
                                cylinderBeitrag.MaxValue = szenario.getSKV().getMaxBeitrag();
                                cylinderBeitrag.MinValue = szenario.getSKV().getMinBeitrag();
                                break;

                            case "BUS":
                                if (BeitragLeistungData.ILebensversicherungVALBEREL != null)
                                {

                                    cylinderBeitrag.MaxValue = szenario.getBUS().getMaxBeitrag();
                                    cylinderBeitrag.MinValue = szenario.getBUS().getMinBeitrag();
                                }
                                else
                                {
                                    // Without ILebensversicherungVALBEREL the limits come from the
                                    // Leistung bounds instead of the Beitrag bounds.
                                    cylinderBeitrag.MaxValue = szenario.getBUS().getMaxLeistung();
                                    cylinderBeitrag.MinValue = szenario.getBUS().getMinLeistung();
                                }
                                break;

                            case "RLS":
                                cylinderBeitrag.MaxValue = szenario.getRLS().getMaxBeitrag();
                                cylinderBeitrag.MinValue = szenario.getRLS().getMinBeitrag();
                                break;
                            case "GFV":
                                if (BeitragLeistungData.ILebensversicherungVALBEREL != null)
                                {
                                    cylinderBeitrag.MaxValue = szenario.getGFV().getMaxBeitrag();
                                    cylinderBeitrag.MinValue = szenario.getGFV().getMinBeitrag();
                                }
                                else
                                {
                                    cylinderBeitrag.MaxValue = szenario.getGFV().getMaxLeistung();
                                    cylinderBeitrag.MinValue = szenario.getGFV().getMinLeistung();
                                }
                                break;
                            default:
                                //alle RVs
                                break;
                        }
                    }
                }

                // umsetzung auslösen
                cylinderBeitrag.Umsetzung = chkUmsetzen.Checked;

                stopOnPaint = false;

                // beitragsfelder sperren
                if (chkUmsetzen.Checked)
                {
                    // Changing chkLock also fires chkLock_CheckedChanged, which sets txtBeitrag
                    // and the calc button and writes Locked.
                    chkLock.Checked = false;
                    txtBeitrag.ReadOnly = false;
                    txtBeitragPercent.ReadOnly = false;
                }
                else
                {
                    chkLock.Checked = true;
                    txtBeitrag.ReadOnly = true;
                    txtBeitragPercent.ReadOnly = true;
                }

                // Covers the case where chkLock already had this state and its handler did not
                // run.
                cylinderBeitrag.Locked = chkLock.Checked;


                if (UmsetzungChangedEvent != null)
                {
                    UmsetzungChangedEvent(this);
                }
            }
            else
            { // initialisierung
                if (chkUmsetzen.Checked)
                {
                    chkLock.Checked = false;
                    txtBeitrag.ReadOnly = false;
                    txtBeitragPercent.ReadOnly = false;
                }
                else
                {
                    chkLock.Checked = true;
                    txtBeitrag.ReadOnly = true;
                    txtBeitragPercent.ReadOnly = true;
                }
            }
            stopOnPaint = false;
        }
    }
}
