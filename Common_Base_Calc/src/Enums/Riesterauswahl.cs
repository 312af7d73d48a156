/*
 * Lists Riester contribution strategies as fixed integers. Values 7, 9, 10 and 11 have no name.
 * NICHT_ANGEGEBEN is 12. The default 0 is ZULAGENOPTIMIERT, which is also Standard and
 * mitZulagenantrag.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum Riesterauswahl
    {
        ZULAGENOPTIMIERT = 0,
        STEUEROPTIMIERT = 1,
        KONSTANTERBEITRAG = 2,
        KEINBEITRAG = 3,
        NurGRV = 4,
        RIESTER_VORSORGEWEG = 5,
        Unverheiratete_Partner = 6,
        Sowohl_als_auch = 8,
        NICHT_ANGEGEBEN = 12,

        // Further names for the values above, as the callers and saved files use them.
        Beendet = KEINBEITRAG,
        KEINE = KEINBEITRAG,
        KEINE_WEITEREN_BEITRAGE = KEINBEITRAG,
        Konstanter_Eigenbeitrag = KONSTANTERBEITRAG,
        ORIGINAL_HOEHE_KONSTANTER_BEITRAG = KONSTANTERBEITRAG,
        Maximaler_Euro_Foerderbetrag_Eigenbeitrag = STEUEROPTIMIERT,
        Minimaler_Euro_Foerderbetrag_Eigenbeitrag = ZULAGENOPTIMIERT,
        mitZulagenantrag = ZULAGENOPTIMIERT,
        Standard = ZULAGENOPTIMIERT,
        ZulageKuerzen = STEUEROPTIMIERT,
        DezifixerBeitrag = KONSTANTERBEITRAG
    }
}
