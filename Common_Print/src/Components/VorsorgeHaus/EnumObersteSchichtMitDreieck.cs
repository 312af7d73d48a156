/*
 * Names five points, LinksUnten through Spitze to RechtsUnten, with default values 0 to 4.
 */
namespace Common_Print.Components.VorsorgeHaus
{
    public enum EnumObersteSchichtMitDreieck
    {
        LinksUnten,
        LinksOben,
        Spitze,
        RechtsOben,
        RechtsUnten
    }
}
