namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Works out the needed saving rate as a gross or a net amount.
    /// </summary>
    public enum ErmittlungsartNoetigeSparrate
    {
        BRUTTO = 0,
        NETTO = 1
    }
}
