/*
 * Risk classes from 1 (very low) to 5 (very high); no member has value 0.
 */
namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

    public enum Risikoklasse
    {
        VERYLOW = 1,
        LOW = 2,
        MEDIUM = 3,
        HIGH = 4,
        VERYHIGH = 5
    }
}
