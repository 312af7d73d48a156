namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Two building-savings variants and one pension contract.
    /// </summary>
    public enum WohnRiesterVertragsart
    {
        BAUSPARVERTRAG_MITRIESTER = 0,
        BAUSPARVERTRAG_OHNERIESTER = 1,
        RIESTERRENTENVERTRAG = 2
    }
}
