namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Values 0 to 5 are explicit, so the numeric values stay fixed even if members are reordered.
    /// </summary>
    public enum ProduktVariante
    {
        VARIANTE1 = 0,
        VARIANTE2 = 1,
        VARIANTE3 = 2,
        VARIANTE4 = 3,
        VARIANTE5 = 4,
        VARIANTE6 = 5
    }
}
