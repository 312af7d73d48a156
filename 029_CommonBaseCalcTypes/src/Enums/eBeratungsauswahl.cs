namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// VALBEREL is 0 and so is the default value.
    /// </summary>
    public enum eBeratungsauswahl
    {
        VALBEREL = 0,
        NEUTRAL = 1
    }
}
