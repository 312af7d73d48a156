namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Taxes capital income at the flat withholding rate or at the regular income tax rate.
    /// </summary>
    public enum Abgeltungssteuertarif
    {
        ABGELTUNGSTEUERTARIF = 0,
        REGELSTEUER = 1,
        Ja = 2,

        // Further names for the values above, as the callers and saved files use them.
        ABGELTUNGSSTEUER = ABGELTUNGSTEUERTARIF,
        ABGELTUNGSSTEUERTARIF = ABGELTUNGSTEUERTARIF,
        ABGELTUNGSTEUER = ABGELTUNGSTEUERTARIF,
        AST = ABGELTUNGSTEUERTARIF,
        Abgeltungsteuersatz = ABGELTUNGSTEUERTARIF,
        MIT_AGG = ABGELTUNGSTEUERTARIF,
        NONE = ABGELTUNGSTEUERTARIF,
        OHNE_ABZUEGE = ABGELTUNGSTEUERTARIF,
        PFLICHT = ABGELTUNGSTEUERTARIF,
        REGULAER = ABGELTUNGSTEUERTARIF,
        EST = REGELSTEUER,
        GrenzsteuersatzDesZvE = REGELSTEUER,
        MIT_ABZUEGE = REGELSTEUER,
        MIT_GG = REGELSTEUER,
        OPTION = REGELSTEUER,
        OPTIONAL = REGELSTEUER,
        TARIFLICHER_1_12 = REGELSTEUER
    }
}
