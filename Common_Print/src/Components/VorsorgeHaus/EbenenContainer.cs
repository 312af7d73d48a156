/*
 * Holds one level of a chart: its label, font, fill colour, suitability value and two
 * GraphicsPaths, one for the level face and one for its depth. Setting the suitability picks the
 * fill from four colours. These are fixed defaults, replaced by the configured visual style when
 * an application context exists.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;

namespace Common_Print.Components.VorsorgeHaus {
  public class EbenenContainer {
    private string text;
    /// <summary>
    /// Stays null until setFontText is called.
    /// </summary>
    private Font fontText;
    private Eignung eignung;

    //Farbdefinitionen
    private readonly Color colorGeeingnet = Color.Green;
    private readonly Color colorBedingtGeeignet = Color.Yellow;
    private readonly Color colorUngeeignet = Color.Red;
    private readonly Color colorEignungNichtGesetzt = Color.Gray;


    private GraphicsPath pathEbene = new GraphicsPath();
    private GraphicsPath pathTiefe = new GraphicsPath();
    /// <summary>
    /// Starts as tan; setColor and setEignung both overwrite it, so the later call wins.
    /// </summary>
    private Color color = Color.Tan;

    public EbenenContainer() {
      // Without an application context the readonly colours keep their declared defaults.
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

    public void setPathEbene(GraphicsPath value) {
      pathEbene = value;
    }

    public GraphicsPath getPathEbene() {
      return pathEbene;
    }

    public void setPathTiefe(GraphicsPath value) {
      pathTiefe = value;
    }

    public GraphicsPath getPathTiefe() {
      return pathTiefe;
    }

    public void setColor(Color value) {
      color = value;
    }

    public Color getColor() {
      return color;
    }

    public void setText(string value) {
      text = value;
    }

    public string getText() {
      return text;
    }

    public void setFontText(Font value) {
      fontText = value;
    }

    public Font getFontText() {
      return fontText;
    }

    /// <summary>
    /// Any value other than the three named cases maps to the not-set grey.
    /// </summary>
    public void setEignung(Eignung value) {
      eignung = value;
      switch (eignung) {
        case Eignung.empfehlenswert:
          color = colorGeeingnet;
          break;
        case Eignung.bedingt:
          color = colorBedingtGeeignet;
          break;
        case Eignung.nichtempfehlenswert:
          color = colorUngeeignet;
          break;
        default:
          color = colorEignungNichtGesetzt;
          break;
      }
    }

    public Eignung getEignung() {
      return eignung;
    }
  }
}
