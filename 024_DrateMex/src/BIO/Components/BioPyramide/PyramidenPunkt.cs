using DrateMex.Util;
using Infragistics.Win;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using System.Drawing.Drawing2D;
using EvnoTo.Model.BIO;
using Common_UI.CustomControls.Base;
using DrateMex.ApplicationFrames.BIO;
using Tool_UI.Tools.BERUF.DataSources;

namespace DrateMex.BIO.Components.BioPyramide
{
    /// <summary>
    /// The four corners or quadrants of a polygon, named by their side and top or bottom position.
    /// </summary>
    public enum EnumPolygon { RechtsOben, RechtsUnten, LinksUnten, LinksOben }
    public enum Modus { BIOMETRISCHERISIKEN, AMPELMODUSMEHRSCHICHTIG, AMPELMODUSEINSCHICHTIG }
}
