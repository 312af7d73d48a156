namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Either a flat deduction or a deductible contribution that is entered.
    /// </summary>
    public enum VorgabeKomfortleistung
    {
        PauschalerAbschlag = 0,
        EingabeAbzugsfaehigerBeitrag = 1
    }
}
