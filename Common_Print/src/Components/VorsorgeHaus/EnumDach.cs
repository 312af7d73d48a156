/*
 * Names three positions with default values: Links 0, Spitze 1, Rechts 2.
 */
namespace Common_Print.Components.VorsorgeHaus
{
    public enum EnumDach
    {
        Links,
        Spitze,
        Rechts
    }
}
