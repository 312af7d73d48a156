namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Chooses which key figure a product comparison uses.
    /// </summary>
    public enum Produktvergleichsauswahl
    {
        NETTORENDITE = 0,
        WIRKUNGSGRAD = 1
    }
}
