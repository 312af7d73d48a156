/*
 * Lists household and eligibility combinations for a Riester calculation as fixed integers from 0
 * to 10. Further names alias some of them. Note the trap in the defaults:
 * default(RiesterKombination) is 0, LedigUnmittelbar, also called SINGLE_FOERDERFAEHIG, while
 * SINGLE is LedigNicht, which is 3.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum RiesterKombination
    {
        LedigUnmittelbar = 0,
        VerheiratetBeideUmittelbar = 1,
        VerheiratetUnmittelbarMittelbar = 2,
        LedigNicht = 3,
        VerheiratetBeideNicht = 4,
        BetreuteRiesterrente = 5,
        IPG = 6,
        RA_VA = 7,
        VA_VA = 8,
        BasisRente = 9,
        Riester = 10,

        // Further names for the values above, as the callers and saved files use them.
        SINGLE = LedigNicht,
        SINGLE_FOERDERFAEHIG = LedigUnmittelbar,
        PARTNER_KEINE = VerheiratetBeideNicht,
        Beide_Unmittelbar_Foerderfaehig = VerheiratetBeideUmittelbar,
        PARTNER_FOERDERFAEHIG_BEIDE = VerheiratetBeideUmittelbar,
        Ein_Unmittelbarer_Ein_Mittelbarer = VerheiratetUnmittelbarMittelbar,
        PARTNER_FOERDERFAEHIG_EINE = VerheiratetUnmittelbarMittelbar
    }
}
