namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// VARIANTE_NEU is 0 and so is the default value.
    /// </summary>
    public enum VorsorgeaufwendungenVarianten
    {
        VARIANTE_NEU = 0,
        VARIANTE_ALT = 1
    }
}
