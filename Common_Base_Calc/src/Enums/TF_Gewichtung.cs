/*
 * Four weights numbered 0 to 3, with SEHRWICHTIG as the default.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum TF_Gewichtung
    {
        SEHRWICHTIG = 0,
        WICHTIG = 1,
        NEUTRAL = 2,
        WENIGERWICHTIG = 3
    }
}
