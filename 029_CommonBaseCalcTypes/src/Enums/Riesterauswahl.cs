namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Chooses the strategy for setting the Riester contribution, including no contribution at all.
    /// </summary>
    public enum Riesterauswahl
    {
        ZULAGENOPTIMIERT = 0,
        STEUEROPTIMIERT = 1,
        KONSTANTERBEITRAG = 2,
        KEINBEITRAG = 3
    }
}
