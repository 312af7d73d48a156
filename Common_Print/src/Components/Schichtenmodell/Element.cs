/*
 * Holds the state of one box in a printed chart: its label, font, text colour, fill colour, shadow
 * strengths and the GraphicsPath that outlines it. The fill colour is set either directly or from
 * a suitability value. The colours for suitability come from the configured visual style when an
 * application context exists, and from fixed RGB values otherwise. The box's bounds come from a
 * stored rectangle once setRectangle has run; until then they are read back from the path's
 * points.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;

namespace Common_Print.Components.Schichtenmodell {
  public class Element {
    private string text;
    private Eignung eignung;

    private float schattenstaerkeX;
    private float schattenstaerkeY;

    //Farbdefinitionen
    private readonly Color colorGeeingnet = Color.FromArgb(72, 119, 38);
    private readonly Color colorBedingtGeeignet = Color.FromArgb(215, 216, 111);
    private readonly Color colorUngeeignet = Color.FromArgb(212, 30, 29);

    private readonly Color colorEignungNichtGesetzt = Color.Gray;


    private GraphicsPath pathForeground = new GraphicsPath();

    private Font font = new Font(new FontFamily("Arial"),
                                 16,
                                 FontStyle.Regular,
                                 GraphicsUnit.Pixel);

    /// <summary>
    /// Starts as opaque dark grey; setFarbe and setEignung both overwrite it, so whichever runs
    /// last decides the fill.
    /// </summary>
    private Color farbe = Color.FromArgb(255, 105, 105, 105);
    private Color colorText = Color.Black;

    /// <summary>
    /// Stays Empty until setRectangle runs; while Empty, bounds are derived from pathForeground
    /// instead.
    /// </summary>
    private Rectangle rectangle = Rectangle.Empty;

    public Element() {
      // Without an application context the readonly colours keep the RGB values from their
      // declarations.
      if (AppContextProvider.getApplicationContext() != null) {
        colorGeeingnet =
          ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN();
        colorBedingtGeeignet = ConfigManager.getInstance().getVisualStyle().
                               getChartColorWuZGELB();
        colorUngeeignet =
          ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT();

        colorEignungNichtGesetzt =
          ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU();
      }
    }

    public void setFarbe(Color value) {
      farbe = value;
    }

    public Color getFarbe() {
      return farbe;
    }

    /// <summary>
    /// Any value other than the three named cases gets the not-set grey.
    /// </summary>
    public void setEignung(Eignung value) {
      eignung = value;
      switch (eignung) {
        case Eignung.empfehlenswert:
          farbe = colorGeeingnet;
          break;
        case Eignung.bedingt:
          farbe = colorBedingtGeeignet;
          break;
        case Eignung.nichtempfehlenswert:
          farbe = colorUngeeignet;
          break;
        default:
          farbe = colorEignungNichtGesetzt;
          break;
      }
    }

    public Eignung getEignung() {
      return eignung;
    }

    public void setFont(Font value) {
      font = value;
    }

    public Font getFont() {
      return font;
    }

    public void setText(string value) {
      text = value;
    }

    public string getText() {
      return text;
    }

    public void setSchattenstaerkeX(float value) {
      schattenstaerkeX = value;
    }

    public float getSchattenstaerkeX() {
      return schattenstaerkeX;
    }

    public void setSchattenstaerkeY(float value) {
      schattenstaerkeY = value;
    }

    public float getSchattenstaerkeY() {
      return schattenstaerkeY;
    }

    public void setPathForeground(GraphicsPath value) {
      pathForeground = value;
    }

    public GraphicsPath getPathForeground() {
      return pathForeground;
    }

    public Rectangle getRectangleForeground() {
      return getRectAnglePoints(pathForeground);
    }

    public void setColorText(Color value) {
      colorText = value;
    }

    public Color getColorText() {
      return colorText;
    }

    private Rectangle getRectAnglePoints(GraphicsPath p) {
      // A rectangle given to setRectangle takes precedence over whatever the path holds now.
      if (rectangle != Rectangle.Empty) {
        return rectangle;
      }

      // A path with fewer than four points makes the indexing throw, which is caught and turned
      // into Rectangle.Empty.
      try {
        // AddRectangle adds corners clockwise from the top left, so a rectangle at (10,20) sized
        // 100 by 50 yields (10,20), (110,20), (110,70), (10,70), giving width 110-10 = 100 and
        // height 70-20 = 50, truncated to int.
        Rectangle r = new Rectangle { X = (int)p.PathPoints[0].X,
                                      Y = (int)p.PathPoints[0].Y,
                                      Width = (int)(p.PathPoints[1].X -
                                                    p.PathPoints[0].X),
                                      Height =
                                        (int)(p.PathPoints[3].Y -
                                              p.PathPoints[0].Y) };

        return r;
      }
      catch (System.Exception) { return Rectangle.Empty; }
    }

    /// <summary>
    /// Replaces the path's contents with the rectangle and caches it, so later bounds queries
    /// return it directly.
    /// </summary>
    public void setRectangle(Rectangle rectangle1) {
      pathForeground.Reset();
      rectangle = rectangle1;
      pathForeground.AddRectangle(rectangle1);
    }
  }
}
