namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Wage tax class I to VI.
    /// </summary>
    public enum Lohnsteuerklasse
    {
        I = 0,
        II = 1,
        III = 2,
        IV = 3,
        V = 4,
        VI = 5,

        // Further names for the values above, as the callers and saved files use them.
        STKL_I_IV = I,
        k = I,
        KLASSE_2 = II,
        III_V = III,
        Lohnsteuerklasse_III = III,
        STKL3 = III,
        IV_IV = IV,
        IV_IV_mit_Faktorverfahren = IV,
        KLASSE_IV = IV,
        Lohnsteuerklasse_IV = IV,
        STKL4 = IV,
        KLASSE_V = V,
        Lohnsteuerklasse_V = V,
        STKL5 = V,
        V1 = V,
        V2 = VI
    }
}
