/*
 * Lists the selectable tariffs, grouped by prefix, with UNGESETZT first so that it is the value 0
 * and thus the default of an unassigned Tarif field. The other members count up from 1 in the
 * order written, and the last four names reuse the values of earlier members instead of adding new
 * ones.
 */
namespace Tool_Core.BRASANOR.Types.Enums
{

    public enum Tarif
    {
        UNGESETZT,

        OBVARA_TARIF1,
        OBVARA_TARIF2,
        OBVARA_TARIF3,
        OBVARA_TARIF4,
        OBVARA_TARIF5,
        OBVARA_TARIF6,

        ALLIANZ_PRIVATERENTE_KLASSIK,
        ALLIANZ_PRIVATERENTE_KLASSIK_G,
        ALLIANZ_PRIVATERENTE_KLASSIK_STU,

        ALLIANZ_PRIVATERENTE_INDEXSELECT,
        ALLIANZ_PRIVATERENTE_INDEXSELECT_G,
        ALLIANZ_PRIVATERENTE_INDEXSELECT_STU,
        ALLIANZ_PRIVATERENTE_INDEXSELECT_STC,

        ALLIANZ_PRIVATERENTE_PERSPEKTIVE,
        ALLIANZ_PRIVATERENTE_PERSPEKTIVE_G,
        ALLIANZ_PRIVATERENTE_PERSPEKTIVE_STU,
        ALLIANZ_PRIVATERENTE_PERSPEKTIVE_STC,

        ALLIANZ_RISIKO_KLASSIK,
        ALLIANZ_RISIKO_KLASSIK_G,
        ALLIANZ_RISIKO_KLASSIK_STU,

        CL_FKP,
        CL_GNP_FENTATIA100,
        CL_GNP_FENTATIA0,
        CL_GRP,

        NEUELEBEN_AKTIVPLAN,
        NEUELEBEN_AKTIVPLANPLUS,
        NEUELEBEN_AKTIVPLANDEKAHRV2,
        NEUELEBEN_AKTIVPRIVATRENTE,
        NEUELEBEN_AKTIVINVESTSELECT,
        NEUELEBEN_INDEXPOLICE,
        NEUELEBEN_STRATEGIEPORTFOLIO,

        DORTAFEN_FARDV,
        DORTAFEN_FARIS,
        DORTAFEN_ARP,
        DORTAFEN_2,

        FEUERSOZIETAET_FARDV,
        FEUERSOZIETAET_FARIS,
        FEUERSOZIETAET_ARP,

        WUERTTEMBERGISCHE_ARX,
        WUERTTEMBERGISCHE_ARXE,
        WUERTTEMBERGISCHE_FRH,
        WUERTTEMBERGISCHE_FRHE,

        SAARLAND_AR1,
        SAARLAND_FRVTK,
        SAARLAND_FRVTO,

        /// <summary>
        /// Inserting a member anywhere above shifts the number of every later member, KlassikRente
        /// and its aliases included.
        /// </summary>
        AXA_RVS3ALVI1CLASSIC,

        // The classic pension of the customer variant (BRASANOR_Core_CustSyraNor, BRASANOR_UI_CustSyraNor).
        KlassikRente,

        // Further names for the values above, as the customer variant (BRASANOR_Core_CustSyraNor, BRASANOR_UI_CustSyraNor) uses them.
        VALBEREL_BSP = KlassikRente,
        /// <summary>
        /// Shares its value with CL_GNP_FENTATIA100, so the two compare equal and cannot both be
        /// case labels in one switch.
        /// </summary>
        VALBEREL_GNP = CL_GNP_FENTATIA100,
        VALBEREL_GNPMITZUSATZ = CL_GNP_FENTATIA0,
        /// <summary>
        /// Freier_Fonds and VALBEREL_GNPMITZUSATZ both equal CL_GNP_FENTATIA0.
        /// </summary>
        Freier_Fonds = CL_GNP_FENTATIA0
    }
}
