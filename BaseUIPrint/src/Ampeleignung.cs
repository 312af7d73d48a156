/*
 * Picks a traffic-light image for an Eignung rating, loading it by resource file name through
 * ResourceHelper.
 */
using System.Drawing;


using Common_Base_Calc.Types.Enums;

using Common_Core.Util;

namespace BaseUIPrint.Util
{
    public class Ampeleignung
    {
        public static Image getAmpel(Eignung eignung)
        {
            // Grey is loaded first and stays the result for any Eignung value the switch does not
            // name; a matching case loads a second image in its place.
            Image img = ResourceHelper.getResourceImage("GRAU.png");
            switch (eignung)
            {
                case Eignung.YELLOW:
					img = ResourceHelper.getResourceImage("HAKENGELB.png");
                    break;
                case Eignung.RED:
					img = ResourceHelper.getResourceImage("KREUZROT.png");
                    break;
                case Eignung.GREEN:
					img = ResourceHelper.getResourceImage("HAKENGRUEN.png");
                    break;
            }
            return img;
        }
    }
}
