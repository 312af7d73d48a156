using DrateMex.Util;
using Infragistics.Win;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using System.Drawing.Drawing2D;

namespace DrateMex.BIO.Components.BioPyramide
{
    /// <summary>
    /// The four corners or quadrants of a polygon, named by their side and top or bottom position.
    /// </summary>
    public enum EnumPolygon { RechtsOben, RechtsUnten, LinksUnten, LinksOben }
    /// <summary>
    /// Display modes of the pyramid. In the biometric-risk mode (also named Berechnung) the risks
    /// are clickable and open their information; the grey mode draws every element grey.
    /// </summary>
    public enum Modus { BIOMETRISCHERISIKEN, AMPELMODUSMEHRSCHICHTIG, AMPELMODUSEINSCHICHTIG, GRAUERMODUS, Berechnung = BIOMETRISCHERISIKEN }
}
