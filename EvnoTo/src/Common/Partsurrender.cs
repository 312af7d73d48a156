/*
 * Options stored by IInputBAVLeistung.setPartsurrender and read back through getPartsurrender.
 */
namespace EvnoTo.Common
{
    public enum Partsurrender
    {
        VP,
        HP,
        KP,
        VP78,
		DPLAP,
        LAP,
        LAP5,
		DP
    }
}
