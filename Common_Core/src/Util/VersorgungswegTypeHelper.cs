/*
 * Classifies VersorgungswegType values with no state of its own. Three methods build the bAV type
 * groups as new lists. Three switch predicates test a type against fixed sets, and
 * getEinkommensart maps a type to its Einkommensart, with SONSTIGE as the fallback. No method
 * calls another and none relies on call order.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Common_Core.Util
{

    public class VersorgungswegTypeHelper
    {
        /// <summary>
        /// BAV Versorgungswege
        /// </summary>
        /// <returns></returns>
        public static IListJN<VersorgungswegType> getBavTypes2()
        {
            // Each call allocates a new list, so a caller that adds to or removes from the result
            // does not change what later calls return.
            IListJN<VersorgungswegType> types = new ListJN<VersorgungswegType>();
            // Callers that iterate see the types in this order.
            types.add(VersorgungswegType.DIREKTVERSICHERUNG);
            types.add(VersorgungswegType.DIREKTVERSICHERUNG_IF);
            types.add(VersorgungswegType.PENSIONSKASSE);
            types.add(VersorgungswegType.PENSIONSFONDS);
            types.add(VersorgungswegType.UNTERSTUETZUNGSKASSE);
            return types;
        }


        /// <summary>
        /// BAV Versorgungswege
        /// </summary>
        /// <returns></returns>
        public static IListJN<VersorgungswegType> getBavTypes3()
        {
            IListJN<VersorgungswegType> types = new ListJN<VersorgungswegType>();
            types.add(VersorgungswegType.DIREKTVERSICHERUNG);
            // The only difference from getBavTypes2 is DIREKTVERSICHERUNG_UMA, inserted as the
            // second entry.
            types.add(VersorgungswegType.DIREKTVERSICHERUNG_UMA  );
            types.add(VersorgungswegType.DIREKTVERSICHERUNG_IF);
            types.add(VersorgungswegType.PENSIONSKASSE);
            types.add(VersorgungswegType.PENSIONSFONDS);
            types.add(VersorgungswegType.UNTERSTUETZUNGSKASSE);
            return types;
        }

        /// <summary>
        /// BAV40 bu Versorgungswege
        /// </summary>
        /// <returns></returns>
        public static IListJN<VersorgungswegType> getBavTypes40b()
        {
            IListJN<VersorgungswegType> types = new ListJN<VersorgungswegType>();
            // Of these two types, DIREKTVERSORGUNG_ET counts as a pension in
            // isVersorgungswegRente, while ZUSAETZLICHEALTERSVERSORGUNG_DIREKTVERSORGUNG_ET counts
            // in isKapitalverrentungsprodukt instead.
            types.add(VersorgungswegType.DIREKTVERSORGUNG_ET);
            types.add(VersorgungswegType.ZUSAETZLICHEALTERSVERSORGUNG_DIREKTVERSORGUNG_ET);
            return types;
        }




    /// <summary>
    /// Liefert wahr, falls VW gemäß Zuflussprinzip bei PV, KV zu versteuern sind
    /// </summary>
    /// <param name="type"></param>
    /// <returns></returns>
    public static bool isVersorgungswegRente(VersorgungswegType type)
    {
        // Any type not listed returns false. That includes plain DIREKTVERSORGUNG and
        // ZAV_UML_DIREKTVERSICHERUNG without the _AT suffix, even though getEinkommensart gives
        // DIREKTVERSORGUNG its own income type.
        switch (type)
        {
            case VersorgungswegType.DIREKTVERSORGUNG_AT:
            case VersorgungswegType.DIREKTVERSORGUNG_ET:
            case VersorgungswegType.ZAV_UML_DIREKTVERSORGUNG_AT:
            case VersorgungswegType.ZAV_UML_DIREKTVERSICHERUNG_AT:
            case VersorgungswegType.DIREKTVERSICHERUNG:
            case VersorgungswegType.DIREKTVERSICHERUNG_IF:
            case VersorgungswegType.DIREKTVERSICHERUNG_UMA:
            case VersorgungswegType.PENSIONSKASSE:
            case VersorgungswegType.PENSIONSFONDS:
            case VersorgungswegType.UNTERSTUETZUNGSKASSE:
            case VersorgungswegType.BASIS_RENTE_AT:
            case VersorgungswegType.BASIS_RENTE_ET:
            // The three CONCRETE_RENTE cases map in getEinkommensart to GRV, Beamtenpension and
            // Berufsstaendisches_Versorgungswerk.
            case VersorgungswegType.CONCRETE_RENTE_ART5:
            case VersorgungswegType.CONCRETE_RENTE_ART6:
            case VersorgungswegType.CONCRETE_RENTE_ART11:
                return true;
            default:
                return false;
        }
    }

    /// <summary>
    /// Liefert wahr, falls die Auszahlung aus Investmentfonds
    /// </summary>
    /// <param name="type"></param>
    /// <returns></returns>
    public static bool isInvestmentFonds(VersorgungswegType type)
    {
        // Every type that returns true here also returns true in isKapitalverrentungsprodukt, but
        // not the reverse; ZAV_UML_DIREKTVERSICHERUNG, for example, is true only there.
        switch (type)
        {

            case VersorgungswegType.SAFTBESTAND:
            case VersorgungswegType.SAFTBESTAND_INDEX:
            case VersorgungswegType.PRIVAT_VERMoegensaufbaufonds:
            case VersorgungswegType.PRIVAT_FREMD:
            case VersorgungswegType.IV_RIESTER_FONDS:

            case VersorgungswegType.ETF:
            case VersorgungswegType.ETF_BESTAND:

                return true;
            default:
                return false;
        }
    }

    /// <summary>
    /// Liefert wahr, falls die mVB mittels Versicherungsmodell abgebildet wird
    /// </summary>
    /// <param name="type"></param>
    /// <returns></returns>
    public static bool isKapitalverrentungsprodukt(VersorgungswegType type)
    {
        // This set shares no type with isVersorgungswegRente, so a type is never classified both
        // as a pension and as a product modelled by the insurance model.
        switch (type)
        {

            case VersorgungswegType.ZAV_UML_DIREKTVERSICHERUNG:

            case VersorgungswegType.SAFTFONDS_UML_ZAV:
            case VersorgungswegType.SAFTFONDS_UML_BAV:
            case VersorgungswegType.PRIVAT_FONDS_UML_ZAV:

            // This is the only bAV type from getBavTypes40b that appears in this set.
            case VersorgungswegType.ZUSAETZLICHEALTERSVERSORGUNG_DIREKTVERSORGUNG_ET:

            case VersorgungswegType.SAFTBESTAND:
            case VersorgungswegType.SAFTBESTAND_INDEX:
            case VersorgungswegType.PRIVAT_VERMoegensaufbaufonds:
            case VersorgungswegType.PRIVAT_FREMD:
            case VersorgungswegType.ETF:
            case VersorgungswegType.ETF_BESTAND:

            case VersorgungswegType.IV_RIESTER_FONDS:
            case VersorgungswegType.IV_BASISRENTEKAPITAL:
            case VersorgungswegType.IV_RL_RIESTER_VERTRAG:
                return true;
            default:
                return false;
        }
    }

    /// <summary>
    /// Liefert die Art des Privateinkommens zu einem VW
    /// </summary>
    /// <param name="type"></param>
    /// <returns></returns>
    public static Einkommensart getEinkommensart(VersorgungswegType type)
    {
        // Most types for which isVersorgungswegRente is true get their own Einkommensart here.
        // ZAV_UML_DIREKTVERSICHERUNG_AT is the exception and falls to the default. So do all the
        // fund and capital-product types from the other two predicates.
        switch (type)
        {
            case VersorgungswegType.DIREKTVERSORGUNG:
                return Einkommensart.Direktversorgung;
            case VersorgungswegType.DIREKTVERSORGUNG_AT:
                return Einkommensart.Direktversorgung_AT;
            case VersorgungswegType.DIREKTVERSORGUNG_ET:
                return Einkommensart.Direktversorgung_ET;
            // The AT variant maps to Zusaetzl_Altersvors_Direktversorgung, and the ET variant on
            // the next case maps to the separate _ET income type.
            case VersorgungswegType.ZAV_UML_DIREKTVERSORGUNG_AT:
                return Einkommensart.Zusaetzl_Altersvors_Direktversorgung;
            case VersorgungswegType.ZUSAETZLICHEALTERSVERSORGUNG_DIREKTVERSORGUNG_ET:
                return Einkommensart.Zusaetzl_Altersvors_Direktversorgung_ET;
            case VersorgungswegType.DIREKTVERSICHERUNG:
               return Einkommensart.Direktversicherung;
            case VersorgungswegType.PENSIONSKASSE:
                return Einkommensart.Pensionskasse;
            case VersorgungswegType.PENSIONSFONDS:
                return Einkommensart.Pensionsfond;
            case VersorgungswegType.UNTERSTUETZUNGSKASSE:
                return Einkommensart.Unterstuetzungskasse;
            case VersorgungswegType.BASIS_RENTE_AT:
                return Einkommensart.Basisrente_AT;
            case VersorgungswegType.BASIS_RENTE_ET:
                return Einkommensart.Basisrente_ET;
            case VersorgungswegType.DIREKTVERSICHERUNG_IF:
                return Einkommensart.Direktversicherung_IF;
            case VersorgungswegType.DIREKTVERSICHERUNG_UMA:
                return Einkommensart.Direktversicherung_UMA;
            case VersorgungswegType.CONCRETE_RENTE_ART5:
                return Einkommensart.GRV;
            case VersorgungswegType.CONCRETE_RENTE_ART6:
                return Einkommensart.Beamtenpension;
            case VersorgungswegType.CONCRETE_RENTE_ART11:
                // berufsständisches Versorgungswerk
                return Einkommensart.Berufsstaendisches_Versorgungswerk;
            // Unmapped and newly added enum values end up here rather than raising an error, so a
            // new type must be added explicitly to get its own income type.
            default:
                return Einkommensart.SONSTIGE;
        }
    }
}
}
