/*
 * Names four corners in the order LinksOben, RechtsOben, RechtsUnten, LinksUnten, with values 0 to
 * 3.
 */
namespace Common_Print.Components.VorsorgeHaus
{
    public enum EnumRectAngle
    {
        LinksOben,
        RechtsOben,
        RechtsUnten,
        LinksUnten
    }
}
