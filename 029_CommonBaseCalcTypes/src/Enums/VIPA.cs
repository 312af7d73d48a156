namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// GESAMT stands next to the single persons as a separate value.
    /// </summary>
    public enum VIPA
    {
        INTERESSENT = 0,
        PARTNER = 1,
        GESAMT = 2,
        KIND = 3
    }
}
