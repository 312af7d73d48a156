namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

    /// <summary>
    /// Zero means no product is chosen; the numbers differ from EBTProdukt for the same names.
    /// </summary>
    public enum Produktauswahl
    {
        NICHTGEWAEHLT = 0,

        GNR = 1,

        GNP = 2,

        FKP = 3,
        
        GIR = 4,

        // The pension policy of the loan comparison (BRASANOR_UI_CustSyraNor), quoted by the GNP engine.
        Rentenversicherung = GNP
    }
}
