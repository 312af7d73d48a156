/*
 * Lists program identifiers as an enum of 36 members with explicit, distinct codes running without
 * gaps from 0 to 35 and no alias names, so each code maps back to exactly one name.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Explicit values make the numeric codes stable if members are reordered or added.
    /// </summary>
    public enum Programmkennung
    {
        /// <summary>
        /// STANDARD is 0, so it is the value of any unset Programmkennung field.
        /// </summary>
        STANDARD = 0,
        IVPRETAIL = 1,
        WRRMASTER = 2,
        AVPBBV = 3,
        AVPCLE = 4,
        BEFLEX = 5,
        KVCONSAL = 6,
        BKV = 7,
        FPRNL = 8,
        RuerupRechner = 9,
        RentenLuecken = 10,
        AbfindungBetriebsrente = 11,
        AltzertifizierungsundSchaubildrechner = 12,
        BasisRenteOnline = 13,
        BetriebsrentenRechner = 14,
        LP = 15,
        bKVPlaner = 16,
        iFABeamte = 17,
        AST_BU = 18,
        AUSKUNFT = 19,
        CSBCONNECT = 20,
        Dynamisch = 21,
        FZ = 22,
        Finanzierungsrechner = 23,
        JN_SELECT = 24,
        MultipleSelection = 25,
        PROGRAMMKENNUNG_SER_PRO = 26,
        RuerupRechnerVB = 27,
        SimulationVORSORGE = 28,
        VP = 29,
        VPP = 30,
        VorsorgeCheck = 31,
        VorsorgePLANER = 32,
        VorsorgeStrategie = 33,
        Vorsorgeanalyse = 34,
        /// <summary>
        /// iFA holds the highest code, 35.
        /// </summary>
        iFA = 35
    }
}
