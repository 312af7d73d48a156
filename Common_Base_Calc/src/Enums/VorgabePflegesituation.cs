/*
 * Two ways to set the care situation: STATISTIK (0, the default) or INDIVIDUELL.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum VorgabePflegesituation
    {
        STATISTIK = 0,
        INDIVIDUELL = 1
    }
}
