/*
 * Draws a pension overview chart on an Infragistics picture box: three tall layer columns stacked
 * on the left, five level boxes beside them and a header box across the top, each with an offset
 * gradient shadow. initVariables computes the layout sizes from a width and height, and it must
 * run before draw. draw then places every Element path, paints all shadows first and then the
 * fills and centred labels. The Element objects are shared state: setters here push fonts and
 * colours into them, and the paths set during draw are later used by getCurrentVorsorgeProdukt for
 * hit-testing. getAsImage runs the whole sequence onto a white bitmap.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using Common_Base_Calc.Types.Enums;
using Common_Print.Components.VorsorgeHaus;
using Infragistics.Win.UltraWinEditors;

namespace Common_Print.Components.Schichtenmodell {
  public class SchichtenmodellDraw : UltraPictureBox {
    /// <summary>
    /// Layout measures in pixels; all are zero until initVariables derives them from the control's
    /// size.
    /// </summary>
    private int breiteSchatten;
    private int hoeheSchatten;
    private int hoeheKopf;
    private int abstandKopf;
    private int abstandSchicht;
    private int abstandEbene;

    private int abstandVertikal;

    private int hoeheSchicht;
    private int hoeheEbene;
    private int breiteSchicht;
    private int breiteEbene;
    private int breiteKopf;

    /// <summary>
    /// The three layer columns, bottom to top: index 0 is drawn against the bottom edge.
    /// </summary>
    private readonly Element[] schichten = new Element[] { new Element(),
                                                           new Element(),
                                                           new Element() };

    /// <summary>
    /// The five level boxes, indexed in the order draw places them; setEignung and
    /// getCurrentVorsorgeProdukt use the same index order.
    /// </summary>
    private readonly Element[] ebenen = new Element[] { new Element(),
                                                        new Element(),
                                                        new Element(),
                                                        new Element(),
                                                        new Element() };

    /// <summary>
    /// A single transparent surround colour, which the gradient brush applies to every boundary
    /// point, so each shadow fades out towards its edges.
    /// </summary>
    private readonly Color[] colorSchattenEnd = new Color[] { Color.Transparent };

    private Element kopf = new Element();
    /// <summary>
    /// When true the second layer holds levels 2 and 3; when false it holds only level 2, and level
    /// 3 is neither placed nor labelled.
    /// </summary>
    private bool zweiteSchichtAufteilen = true;

    //Desgin
    //Abstände

    private double breiteAbstandSchichtText = 2.0;

    //Farben
    private Color colorSchichten = Color.Black;
    private Color colorTextSchichten = Color.Black;
    private Color colorTextEbenen = Color.Black;

    /// <summary>
    /// drawString rotates the text only when the flags equal DirectionVertical exactly, so adding
    /// any other flag here turns the rotation off.
    /// </summary>
    private StringFormat darstellungSchichtenTexte =
      new StringFormat(StringFormatFlags.DirectionVertical);

    //Fonts
    private Font fontSchichten = new Font(new FontFamily("Arial"),
                                          12,
                                          FontStyle.Bold,
                                          GraphicsUnit.Point);

    /// <summary>
    /// Pushed into all five levels by initVariablesOnce and again by setFontEbenen.
    /// </summary>
    private Font fontEbenen = new Font(new FontFamily("Arial"),
                                       16,
                                       FontStyle.Regular,
                                       GraphicsUnit.Point);

    public SchichtenmodellDraw() {
      initVariablesOnce();
    }

    /// <summary>
    /// Darkens each RGB channel by 80, clamped at 0, and keeps alpha: (255,105,105,105) becomes
    /// (255,25,25,25), and (72,119,38) becomes (0,39,0).
    /// </summary>
    public static Color generateShadowColor(Color c) {
      return Color.FromArgb(c.A,
                            c.R - 80 < 0 ? 0 : c.R - 80,
                            c.G - 80 < 0 ? 0 : c.G - 80,
                            c.B - 80 < 0 ? 0 : c.B - 80);
    }

    /// <summary>
    /// Overwrites the fill of all three layers, including any colour set on them individually.
    /// </summary>
    public void setColorSchichten(Color value) {
      colorSchichten = value;
      foreach (Element c in getSchichten()) {
        c.setFarbe(colorSchichten);
      }
    }

    public Color getColorSchichten() {
      return colorSchichten;
    }

    public void setColorKopf(Color value) {
      getKopf().setFarbe(value);
    }

    public Color getColorKopf() {
      return getKopf().getFarbe();
    }

    public Element[] getSchichten() {
      return schichten;
    }

    public Element[] getEbenen() {
      return ebenen;
    }

    public void setKopf(Element value) {
      kopf = value;
    }

    public Element getKopf() {
      return kopf;
    }

    public void setFontSchichten(Font value) {
      fontSchichten = value;
      foreach (Element c in schichten) {
        c.setFont(fontSchichten);
      }
    }

    public Font getFontSchichten() {
      return fontSchichten;
    }

    public void setFontEbenen(Font value) {
      fontEbenen = value;
      foreach (Element c in ebenen) {
        c.setFont(fontEbenen);
      }
    }

    public Font getFontEbenen() {
      return fontEbenen;
    }

    public void setFontKopf(Font value) {
      kopf.setFont(value);
    }

    public Font getFontKopf() {
      return kopf.getFont();
    }

    public void setColorTextEbenen(Color value) {
      colorTextEbenen = value;
      foreach (Element c in ebenen) {
        c.setColorText(colorTextEbenen);
      }
    }

    public Color getColorTextEbenen() {
      return colorTextEbenen;
    }

    public void setColorTextSchichten(Color value) {
      colorTextSchichten = value;
      foreach (Element c in schichten) {
        c.setColorText(colorTextSchichten);
      }
    }

    public Color getColorTextSchichten() {
      return colorTextSchichten;
    }

    public void setColorTextKopf(Color value) {
      kopf.setColorText(value);
    }

    public Color getColorTextKopf() {
      return kopf.getColorText();
    }

    public void setDarstellungSchichtenTexte(StringFormat value) {
      darstellungSchichtenTexte = value;
    }

    public StringFormat getDarstellungSchichtenTexte() {
      return darstellungSchichtenTexte;
    }

    public void setBreiteAbstandSchichtText(double value) {
      breiteAbstandSchichtText = value;
    }

    public double getBreiteAbstandSchichtText() {
      return breiteAbstandSchichtText;
    }

    public void setZweiteSchichtAufteilen(bool value) {
      zweiteSchichtAufteilen = value;
    }

    public bool getZweiteSchichtAufteilen() {
      return zweiteSchichtAufteilen;
    }

    /// <summary>
    /// The product's integer value is used directly as the level index, so it must lie between 0
    /// and 4 or the array access throws.
    /// </summary>
    public void setEignung(Eignung eignung, EnumVorsorgeprodukt vorsorgeprodukt) {
      getEbenen()[(int)vorsorgeprodukt].setEignung(eignung);
    }

    /// <summary>
    /// Runs once from the constructor to set label texts, fonts and shadow focus scales; sizes are
    /// left to initVariables.
    /// </summary>
    private void initVariablesOnce() {
      getSchichten()[0].setText("1. Schicht");
      getSchichten()[1].setText("2. Schicht");
      getSchichten()[2].setText("3. Schicht");

      for (int i = 0; i < getSchichten().Length; i++) {
        getSchichten()[i].setSchattenstaerkeX(0.8f);
        getSchichten()[i].setSchattenstaerkeY(0.8f);
        getSchichten()[i].setFont(getFontSchichten());
      }

      getEbenen()[0].setText("Gesetzliche Rente");
      getEbenen()[1].setText("Basisrente");
      getEbenen()[2].setText("Betriebliche Altersversorgung");
      getEbenen()[3].setText("Riester-Rente");
      getEbenen()[4].setText("Private Versorgung");

      for (int i = 0; i < getEbenen().Length; i++) {
        getEbenen()[i].setFont(getFontEbenen());
        getEbenen()[i].setSchattenstaerkeX(0.9f);
        getEbenen()[i].setSchattenstaerkeY(0.9f);
      }

      getKopf().setText("Ergebnis für Ihre Altersabsicherung");
      getKopf().setFarbe(Color.FromArgb(255, 105, 105, 105));
      getKopf().setSchattenstaerkeX(0.9f);
      getKopf().setSchattenstaerkeY(0.9f);
    }

    /// <summary>
    /// Resizes the control itself and derives every measure from the new size. With width 800 and
    /// height 450 it gives shadow width 15, shadow height 9, level gap 13, layer gap 18, header gap
    /// 9, header height 100, layer height 89, level height 33 and header width 785.
    /// </summary>
    public void initVariables(int width, int height) {
      Width = width;
      Height = height;

      breiteSchatten = (int)(Height * 0.035);
      abstandVertikal = (int)(Width * 0.00);
      hoeheSchatten = (int)(Height * 0.02);
      abstandEbene = (int)(Height * 0.03);
      abstandSchicht = (int)(Height * 0.04);
      abstandKopf = (int)(Height * 0.02);
      hoeheKopf = (int)(Height / 4.5);
      // The height left after the header, its gap, four shadow strips (three layers plus header)
      // and two gaps between layers is shared by three layers: (450-100-36-36-9)/3 = 89.
      hoeheSchicht = (Height - hoeheKopf - hoeheSchatten * 4 - abstandSchicht * 2 -
                      abstandKopf) / 3;
      // Two levels with their shadows and one gap fill a layer plus its own shadow strip, so each
      // gets half of what remains: (89+9-18-13)/2 = 33.
      hoeheEbene = (hoeheSchicht + hoeheSchatten - 2 * hoeheSchatten - abstandEbene) /
                   2;
      breiteKopf = Width - breiteSchatten;
      // The layer width is the widest vertical label times breiteAbstandSchichtText, so texts and
      // fonts must be set before this runs; levels take what is left after two shadow widths.
      breiteSchicht = (int)(getSchichtenWidth().Width * getBreiteAbstandSchichtText());
      breiteEbene = Width - 2 * breiteSchatten - abstandVertikal - breiteSchicht;
    }

    /// <summary>
    /// Measures each layer label with the vertical format and keeps the largest width and largest
    /// height separately, which may come from different labels.
    /// </summary>
    private SizeF getSchichtenWidth() {
      var max = new SizeF(0, 0);
      SizeF s;
      Graphics g = CreateGraphics();

      for (int i = 0; i < getSchichten().Length; i++) {
        s = g.MeasureString(getSchichten()[i].getText(),
                            getSchichten()[i].getFont(),
                            int.MaxValue,
                            getDarstellungSchichtenTexte());

        if (s.Width > max.Width) {
          max.Width = s.Width;
        }
        if (s.Height > max.Height) {
          max.Height = s.Height;
        }
      }

      return max;
    }

    #region Methoden zum zeichnen

    public void draw(Graphics g) {
      g.SmoothingMode = SmoothingMode.HighQuality;
      g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;
      g.PixelOffsetMode = PixelOffsetMode.HighQuality;

      // k walks through the level array as levels are placed layer by layer from the bottom.
      int k = 0;
      // Layer i sits above i+1 shadow strips, i gaps and i lower layers: at height 450, layers 0,
      // 1 and 2 start at y 352, 236 and 120.
      for (int i = 0; i < getSchichten().Length; i++) {
        //Schicht zeichnen
        var r = new Rectangle { X = 0,
                                Y = Height -
                                    (i + 1) * hoeheSchatten - i * abstandSchicht -
                                    (i + 1) * hoeheSchicht,
                                Width = breiteSchicht,
                                Height = hoeheSchicht };

        // Rebuilt on every draw so the bounds read back through getRectangleForeground match the
        // current size.
        getSchichten()[i].getPathForeground().Reset();
        getSchichten()[i].getPathForeground().AddRectangle(r);

        // Only shadows are painted in this loop; all fills follow later, so no shadow covers a
        // neighbouring box.
        drawShadow(g,
                   getSchichten()[i].getRectangleForeground(),
                   breiteSchatten,
                   hoeheSchatten,
                   generateShadowColor(getSchichten()[i].getFarbe()),
                   colorSchattenEnd,
                   getSchichten()[i].getSchattenstaerkeX(),
                   getSchichten()[i].getSchattenstaerkeY());

        // Layers below the cut-off get two stacked levels: layers 0 and 1 when the second layer is
        // split, only layer 0 otherwise.
        if (i < (zweiteSchichtAufteilen ? 2 : 1)) //Wenn 2. Schicht geteilt...
        {
          for (int j = 0; j < 2; j++) //...dann 2 Ebenen zeichnen
          {
            // Levels count up from the end of the layer's shadow strip: layer 0's strip ends at
            // 450, so level 0 starts at 450-42 = 408 and level 1 at 450-84-13 = 353.
            var r2 = new Rectangle { X = breiteSchicht + breiteSchatten + abstandVertikal,
                                     Y =
                                       getSchichten()[i].getRectangleForeground().Y +
                                       getSchichten()[i].getRectangleForeground().
                                                         Height + hoeheSchatten -
                                       (j + 1) * (hoeheSchatten + hoeheEbene) -
                                       j * abstandEbene,
                                     Width = breiteEbene,
                                     Height = hoeheEbene };

            getEbenen()[k].getPathForeground().Reset();
            getEbenen()[k].getPathForeground().AddRectangle(r2);

            drawShadow(g,
                       getEbenen()[k].getRectangleForeground(),
                       breiteSchatten,
                       hoeheSchatten,
                       generateShadowColor(getEbenen()[k].getFarbe()),
                       colorSchattenEnd,
                       getEbenen()[k].getSchattenstaerkeX(),
                       getEbenen()[k].getSchattenstaerkeY());
            k++;
          }
        }
        else //sonst 1 Ebene zeichnen
        {
          // A single level takes the layer's own top and height.
          var r2 = new Rectangle { X = breiteSchicht + breiteSchatten + abstandVertikal,
                                   Y = getSchichten()[i].getRectangleForeground().Y,
                                   Width = breiteEbene,
                                   Height = hoeheSchicht };

          getEbenen()[k].getPathForeground().Reset();
          getEbenen()[k].getPathForeground().AddRectangle(r2);

          drawShadow(g,
                     getEbenen()[k].getRectangleForeground(),
                     breiteSchatten,
                     hoeheSchatten,
                     generateShadowColor(getEbenen()[k].getFarbe()),
                     colorSchattenEnd,
                     getEbenen()[k].getSchattenstaerkeX(),
                     getEbenen()[k].getSchattenstaerkeY());

          // When the second layer is not split, level 3 is skipped so the top layer still gets
          // level 4: k runs 0, 1, then 2, then 4.
          if (!zweiteSchichtAufteilen && k == 2)
            k++;
          k++;
        }
      }

      // Fills are painted after every shadow, each followed by its label.
      for (int j = 0; j < getSchichten().Length; j++) {
        g.FillPath(new SolidBrush(getSchichten()[j].getFarbe()),
                   getSchichten()[j].getPathForeground());
        drawString(g,
                   getSchichten()[j].getRectangleForeground(),
                   getSchichten()[j].getText(),
                   getSchichten()[j].getFont(),
                   darstellungSchichtenTexte,
                   getSchichten()[j].getColorText());
      }

      for (int j = 0; j < getEbenen().Length; j++) {
        g.FillPath(new SolidBrush(getEbenen()[j].getFarbe()),
                   getEbenen()[j].getPathForeground());


        // Level 3's label is drawn only when the second layer is split, matching its placement
        // above.
        if (zweiteSchichtAufteilen || j != 3) {
          drawString(g,
                     getEbenen()[j].getRectangleForeground(),
                     getEbenen()[j].getText(),
                     getEbenen()[j].getFont(),
                     new StringFormat(),
                     getEbenen()[j].getColorText());
        }
      }


      // The header spans the top edge; its shadow falls into the gap above the top layer.
      var r3 = new Rectangle { X = 0, Y = 0, Width = breiteKopf, Height = hoeheKopf };


      kopf.getPathForeground().Reset();
      getKopf().getPathForeground().AddRectangle(r3);

      drawShadow(g,
                 getKopf().getRectangleForeground(),
                 breiteSchatten,
                 hoeheSchatten,
                 generateShadowColor(getKopf().getFarbe()),
                 colorSchattenEnd,
                 kopf.getSchattenstaerkeX(),
                 kopf.getSchattenstaerkeY());

      g.FillPath(new SolidBrush(getKopf().getFarbe()), getKopf().getPathForeground());
      drawString(g, r3, getKopf().getText(), getKopf().getFont(), new StringFormat(),
                 kopf.getColorText());
    }

    /// <summary>
    /// Centres the measured text in rect. For vertical text the canvas is turned 180 degrees, which
    /// maps (x, y) to (-x, -y), so drawing at (-x - w, -y - h) lands the text on the same centred
    /// spot, reading bottom to top. ResetTransform then returns to the identity transform.
    /// </summary>
    private void drawString(Graphics g,
                            Rectangle rect,
                            string text,
                            Font font,
                            StringFormat format,
                            Color c) {
      var s = g.MeasureString(text, font, int.MaxValue, format);
      float x = rect.X + (rect.Width / 2.0f - s.Width / 2.0f);
      float y = rect.Y + (rect.Height / 2.0f - s.Height / 2.0f);
      if (format.FormatFlags == StringFormatFlags.DirectionVertical) {
        g.RotateTransform(180);
        g.DrawString(text, font, new SolidBrush(c), x * -1 - s.Width,
                     y * -1 - s.Height, format);
        g.ResetTransform();
      }
      else {
        g.DrawString(text, font, new SolidBrush(c), x, y, format);
      }
    }

    /// <summary>
    /// Fills a copy of r moved right by abstandX and down by abstandY with a gradient from
    /// colorCenter to the surround colours. The focus scales give the share of the rectangle on
    /// each axis that stays solid, so 0.8 keeps the inner 80 percent before fading.
    /// </summary>
    private void drawShadow(Graphics g,
                            Rectangle r,
                            int abstandX,
                            int abstandY,
                            Color colorCenter,
                            Color[] colorSurround,
                            float schattenstaerkeX,
                            float schattenstaerkeY) {
      var r2 = new Rectangle(r.X + abstandX, r.Y + abstandY, r.Width, r.Height);


      //Schatten erstellen
      var p2 = new GraphicsPath();
      p2.AddRectangle(r2);

      var b = new PathGradientBrush(p2);
      b.CenterColor = colorCenter;
      b.SurroundColors = colorSurround;
      b.FocusScales = new PointF(schattenstaerkeX, schattenstaerkeY);
      g.FillPath(b, p2);
    }

    #endregion

    /// <summary>
    /// Tests the level paths placed by the last draw in index order and returns the first one
    /// containing the point, or null; before any draw the paths are empty and nothing matches.
    /// </summary>
    public EnumVorsorgeprodukt? getCurrentVorsorgeProdukt(int x, int y) {
      if (getEbenen()[0].getPathForeground().IsVisible(x, y)) {
        return EnumVorsorgeprodukt.GesetzlicheRente;
      }
      if (getEbenen()[1].getPathForeground().IsVisible(x, y)) {
        return EnumVorsorgeprodukt.Basisrente;
      }
      if (getEbenen()[2].getPathForeground().IsVisible(x, y)) {
        return EnumVorsorgeprodukt.BetrieblicheAltersversorgung;
      }
      if (getEbenen()[3].getPathForeground().IsVisible(x, y)) {
        return EnumVorsorgeprodukt.RiesterRente;
      }
      if (getEbenen()[4].getPathForeground().IsVisible(x, y)) {
        return EnumVorsorgeprodukt.PrivateVersorgung;
      }

      return null;
    }

    /// <summary>
    /// Only the first level's label changes; null and any other value give the default label.
    /// </summary>
    public void setGesetzlicheRenteText(Pflichtversorgung? pflichtversorgung) {
      string s;
      Pflichtversorgung? p = pflichtversorgung;
      if (p == Pflichtversorgung.V && p != null)
        s = "Versorgungswerkrente";
      else if (p == Pflichtversorgung.L && p != null)
        s = "Landwirtschaftliche Rente";
      else
        s = "Gesetzliche Rente";
      getEbenen()[0].setText(s);
    }

    #region Grafik-Darstellung im Manager

    /// <summary>
    /// Because initVariables resizes this control, the control takes on the image's size too; the
    /// caller receives the bitmap.
    /// </summary>
    public Image getAsImage(int width, int height) {
      Graphics g;
      Image image = new Bitmap(width, height);
      g = Graphics.FromImage(image);
      g.FillRectangle(Brushes.White, 0, 0, width, height);

      initVariables(width, height);
      draw(g);
      return image;
    }

    #endregion
  }
}
