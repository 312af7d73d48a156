namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Marital status combined with whether there are children.
    /// </summary>
    public enum FamilienstandKinder
    {
        UNVERH_MK = 0,
        UNVERH_OK = 1,
        VERH_MK = 2,
        VERH_OK = 3
    }
}
