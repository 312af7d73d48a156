/*
 * Lists ways of rededicating capital-forming payments, numbered 0 to 11. The default 0,
 * OHNEUMWIDMUNG, has five more names.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum VLUmwidmung
    {
        OHNEUMWIDMUNG = 0,
        UMWIDMUNG1 = 1,
        UMWIDMUNG2 = 2,
        AG = 3,
        AN_AG = 4,
        GEMISCHTE_LEBENSVERSICHERUNG = 5,
        AUSZAHLUNG = 6,
        ArbeitgeberBetrag = 7,
        Entgeltumwandlung = 8,
        UMW_EK = 9,
        UMW_GE_ag_zuschuss = 10,
        VL_STEUER_SOZIAL = 11,

        // Further names for the values above, as the callers and saved files use them.
        ArbeitgeberzuschussOhneUmwidmung = OHNEUMWIDMUNG,
        KEINE = OHNEUMWIDMUNG,
        Keine = OHNEUMWIDMUNG,
        NICHT_WIDMEN = OHNEUMWIDMUNG,
        NORMAL = OHNEUMWIDMUNG,
        NUTZE_VL_ZUSCHUSS_FUER_BAV = UMWIDMUNG1,
        UMGEWIDMET_IN_BAV = UMWIDMUNG1,
        Umwidmung = UMWIDMUNG1,
        VLUMWIDMUNG = UMWIDMUNG1,
        Zwangsumwidmung = UMWIDMUNG1
    }
}
