namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Only two values exist, so a switch over it has exactly two cases.
    /// </summary>
    public enum Rentenprodukt
    {
        VARIANTE1 = 0,
        VARIANTE2 = 1
    }
}
