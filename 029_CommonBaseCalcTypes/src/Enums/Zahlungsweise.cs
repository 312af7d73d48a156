namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// There are no explicit values, so the numbers follow declaration order from 0; reordering
    /// members changes them.
    /// </summary>
    public enum Zahlungsweise
    {
        MONATLICH,
        VIERTELJAEHRLICH,
        HALBJAEHRLICH,
        JAEHRLICH,
        EINMALZAHLUNG
    }
}
