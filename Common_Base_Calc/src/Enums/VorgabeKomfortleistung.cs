namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Either a flat deduction or a deductible contribution that is entered.
    /// </summary>
    public enum VorgabeKomfortleistung
    {
        PauschalerAbschlag = 0,
        EingabeAbzugsfaehigerBeitrag = 1,
        BASISTARIF = 2,
        NEIN = 3,
        PKV_Gesundheitsleistungen_ist_vorgegeben = 4,

        // Further names for the values above, as the callers and saved files use them.
        VORGABE = EingabeAbzugsfaehigerBeitrag,
        PAUSCHAL = PauschalerAbschlag
    }
}
