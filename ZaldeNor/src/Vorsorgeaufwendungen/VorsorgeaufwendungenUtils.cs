/*
 * Computes amounts used for deducting provision expenses from flags and amounts the caller
 * supplies. The two year-specific ceiling getters both ask isAlleinigeTragungKrankenPflegeKosten
 * for a yes/no answer and return one of two fixed amounts. getBeitragSonstigeVorsorgeaufwendungen
 * returns the larger of two values: a floor, which is the sum of the health/care and unemployment
 * contributions, and an individual value. The individual value is either entered manually or
 * derived from the berufsgruppe and a preset value. Every method is static and keeps no state, so
 * calls can be made in any order.
 */
using Common_Base_Calc.Types.Enums;
using System;

namespace ZaldeNor.Vorsorgeaufwendungen
{
    /// <summary>
    /// Holds only static members, each of which works solely on its arguments, so creating an
    /// instance gives nothing.
    /// </summary>
    public class VorsorgeaufwendungenUtils
    {
        /// <summary>
        /// Returns 2800 when isAlleinigeTragungKrankenPflegeKosten answers true and 1900 otherwise.
        /// All seven arguments are passed through unchanged and are used only for that decision.
        /// </summary>
        public static Decimal getHoechstbeitragSonstigeVorsorgeaufwendungen2010(
            Berufsgruppe? berufsgruppe,
            Krankenversicherung krankenversicherung,
            Decimal zuschussPrivateKrankenPflegeRentenversicherungstraeger,
            Decimal zuschussPrivateKrankenPflegeArbeitgeber,
            Decimal zuschussPrivateKrankenPflegeArbeitgeberInvert,
            Boolean einnahmenUnterhalbBezugsgroesseSozialversicherung,
            VersicherungsstatusGKVPV statusGesetzlicheKrankenversicherung)
        {
            Boolean alleinigeTragungKrankenPflegeKosten = isAlleinigeTragungKrankenPflegeKosten(berufsgruppe, krankenversicherung,
                zuschussPrivateKrankenPflegeRentenversicherungstraeger,
                zuschussPrivateKrankenPflegeArbeitgeber, zuschussPrivateKrankenPflegeArbeitgeberInvert,
                einnahmenUnterhalbBezugsgroesseSozialversicherung,
                statusGesetzlicheKrankenversicherung);

            if (alleinigeTragungKrankenPflegeKosten)
                return 2800M;

            return 1900M;
        }


        /// <summary>
        /// Makes the same decision as the 2010 variant but returns lower amounts: 2400 when the
        /// costs are borne alone, else 1500. Changing the shared predicate changes both getters.
        /// </summary>
        public static Decimal getHoechstbeitragSonstigeVorsorgeaufwendungen2009(
      Berufsgruppe? berufsgruppe,
      Krankenversicherung krankenversicherung,
      Decimal zuschussPrivateKrankenPflegeRentenversicherungstraeger,
      Decimal zuschussPrivateKrankenPflegeArbeitgeber,
      Decimal zuschussPrivateKrankenPflegeArbeitgeberInvert,
      Boolean einnahmenUnterhalbBezugsgroesseSozialversicherung,
      VersicherungsstatusGKVPV statusGesetzlicheKrankenversicherung)
        {
            Boolean alleinigeTragungKrankenPflegeKosten = isAlleinigeTragungKrankenPflegeKosten(berufsgruppe, krankenversicherung,
                zuschussPrivateKrankenPflegeRentenversicherungstraeger,
                zuschussPrivateKrankenPflegeArbeitgeber, zuschussPrivateKrankenPflegeArbeitgeberInvert,
                einnahmenUnterhalbBezugsgroesseSozialversicherung,
                statusGesetzlicheKrankenversicherung);

            if (alleinigeTragungKrankenPflegeKosten)
                return 2400M;

            return 1500M;
        }

        /// <summary>
        /// Starts from true and can only switch to false. The three branches are tried in order and
        /// only one runs, so a listed berufsgruppe decides before the insurance type is looked at,
        /// and the GKV status is checked only when the insurance is not Privat. A null berufsgruppe
        /// matches none of the lifted comparisons, so it never triggers the first branch or any
        /// group-based condition.
        /// </summary>
        public static Boolean isAlleinigeTragungKrankenPflegeKosten(
            Berufsgruppe? berufsgruppe,
            Krankenversicherung krankenversicherung,
            Decimal zuschussPrivateKrankenPflegeRentenversicherungstraeger,
            Decimal zuschussPrivateKrankenPflegeArbeitgeber,
            Decimal zuschussPrivateKrankenPflegeArbeitgeberInvert,
            Boolean einnahmenUnterhalbBezugsgroesseSozialversicherung,
            VersicherungsstatusGKVPV statusGesetzlicheKrankenversicherung)
        {
            Boolean result = true;

            if ((berufsgruppe == Berufsgruppe.GeringfuegigBeschaeftigte)
                || (berufsgruppe == Berufsgruppe.Beamte)
                || (berufsgruppe == Berufsgruppe.WerkfreieArbeitnehmer))
                result = false;
            else if (krankenversicherung == Krankenversicherung.Privat)
            {
                // Any positive subsidy from the pension insurer or the employer gives false. The
                // inverted employer subsidy counts only for an Arbeitnehmer with income below the
                // reference amount. Example: Privat, Arbeitnehmer, both direct subsidies 0, low
                // income true, invert 120 gives false; with low income false it stays true.
                if ((zuschussPrivateKrankenPflegeRentenversicherungstraeger > 0) || (zuschussPrivateKrankenPflegeArbeitgeber > 0) || (
                    (berufsgruppe == Berufsgruppe.Arbeitnehmer) && einnahmenUnterhalbBezugsgroesseSozialversicherung && (zuschussPrivateKrankenPflegeArbeitgeberInvert > 0)))
                    result = false;
            }
            else if ((statusGesetzlicheKrankenversicherung == VersicherungsstatusGKVPV.Pflichtversichert)
                || (statusGesetzlicheKrankenversicherung == VersicherungsstatusGKVPV.Freiwillig)
                || (statusGesetzlicheKrankenversicherung == VersicherungsstatusGKVPV.FreiwilligGeringerBeitrag)
                || ((statusGesetzlicheKrankenversicherung == VersicherungsstatusGKVPV.FreiwilligKeineWahlNotwendig) && (
                    (berufsgruppe == Berufsgruppe.LandUndForstwirte)
                    || (berufsgruppe == Berufsgruppe.LedigeEinnehmerVonAltersgeldVgr)
                    || (berufsgruppe == Berufsgruppe.SelbststaendigeOhneSozialversicherung))))
                result = false;

            return result;
        }

        /// <summary>
        /// Returns a linear share: 0 up to 2004, 0.60 in 2005, plus 0.02 for each later year,
        /// capped at 1. Examples: 2010 gives 0.70, 2024 gives 0.98, 2025 gives exactly 1.00, and
        /// 2030 computes 1.10, which is capped to 1.
        /// </summary>
        public static Decimal calculateAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent(Int32 jahr)
        {
            if (jahr <= 2004)
                return 0M;

            Decimal result = ((jahr - 2005) * 0.02m) + 0.6m;

            // The cap is needed because the formula keeps growing past 1 after 2025.
            if (result > 1)
                result = 1;

            return result;
        }

        /// <summary>
        /// In manual mode the floor stays 0, so the entered value is returned as is, or 0 if it is
        /// negative. In automatic mode the floor is the contribution sum, and Math.Max keeps the
        /// result at least that sum even when the group switch yields 0. Example: KV 3000, AV 500,
        /// automatic, SelbststaendigeMitSozialversicherung, no Absenkung, critical value 4000 gives
        /// floor 3500, individual 4000, result 4000.
        /// </summary>
        public static Decimal getBeitragSonstigeVorsorgeaufwendungen(
            Decimal beitragKrankenPflegeVersicherung,
            Decimal beitragArbeitslosenversicherung,
            Boolean isBeitragSonstigeVorsorgeaufwendungenManuell,
            Decimal beitragSonstigeVorsorgeaufwendungenIndividuellVorgegeben,
            Int32 jahr,
            Boolean isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
            Decimal beitragSonstigeVorsorgeaufwendungenKritischerWert,
            Boolean isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen,
            Berufsgruppe? berufsgruppe,
            Boolean isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert)
        {
            Decimal beitragSonstigeVorsorgeaufwendungenMinimum = 0;

            // The floor is skipped in manual mode so that a manual entry below the contribution
            // sum is kept rather than raised.
            if (!isBeitragSonstigeVorsorgeaufwendungenManuell)
                beitragSonstigeVorsorgeaufwendungenMinimum = getBeitragSonstigeVorsorgeaufwendungenMinimum(
                    beitragKrankenPflegeVersicherung, beitragArbeitslosenversicherung);

            Decimal beitragSonstigeVorsorgeaufwendungenIndividuell = getBeitragSonstigeVorsorgeaufwendungenIndividuell(
                isBeitragSonstigeVorsorgeaufwendungenManuell,
                beitragSonstigeVorsorgeaufwendungenIndividuellVorgegeben,
                beitragKrankenPflegeVersicherung,
                beitragArbeitslosenversicherung,
                jahr,
                isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
                beitragSonstigeVorsorgeaufwendungenKritischerWert,
                isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen,
                berufsgruppe,
                isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert);

            return Math.Max(beitragSonstigeVorsorgeaufwendungenMinimum, beitragSonstigeVorsorgeaufwendungenIndividuell);
        }

        /// <summary>
        /// A manual entry is returned untouched and ignores the group, year and critical value.
        /// Otherwise the computed path runs.
        /// </summary>
        private static Decimal getBeitragSonstigeVorsorgeaufwendungenIndividuell(
            Boolean isBeitragSonstigeVorsorgeaufwendungenManuell,
            Decimal beitragSonstigeVorsorgeaufwendungenIndividuellVorgegeben,
            Decimal beitragKrankenPflegeVersicherung,
            Decimal beitragArbeitslosenversicherung,
            Int32 jahr,
            Boolean isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
            Decimal beitragSonstigeVorsorgeaufwendungenKritischerWert,
            Boolean isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen,
            Berufsgruppe? berufsgruppe,
            Boolean isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert)
        {
            if (isBeitragSonstigeVorsorgeaufwendungenManuell)
                return beitragSonstigeVorsorgeaufwendungenIndividuellVorgegeben;

            return getBeitragSonstigeVorsorgeaufwendungenIndividuellErrechnet(
                beitragKrankenPflegeVersicherung,
                beitragArbeitslosenversicherung,
                jahr,
                isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
                beitragSonstigeVorsorgeaufwendungenKritischerWert,
                isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen,
                berufsgruppe,
                isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert);
        }

        private static Decimal getBeitragSonstigeVorsorgeaufwendungenIndividuellErrechnet(
            Decimal beitragKrankenPflegeVersicherung,
            Decimal beitragArbeitslosenversicherung,
            Int32 jahr,
            Boolean isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
            Decimal beitragSonstigeVorsorgeaufwendungenKritischerWert,
            Boolean isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen,
            Berufsgruppe? berufsgruppe,
            Boolean isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert)
        {
            // Recomputes the same sum the caller uses as its floor, so both agree.
            Decimal beitragSonstigeVorsorgeaufwendungenMinimum = getBeitragSonstigeVorsorgeaufwendungenMinimum(
                beitragKrankenPflegeVersicherung, beitragArbeitslosenversicherung);

            Decimal vorgegebenerWert = getVorgegebenerWert(
                jahr,
                isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
                beitragSonstigeVorsorgeaufwendungenKritischerWert);

            Decimal beitragSonstigeVorsorgeaufwendungenIndividuell;
            // Group mode takes precedence. The maximum-is-critical flag is read only when group
            // mode is off.
            if (isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen)
            {
                switch (berufsgruppe)
                {
                    // These five groups get only the contribution sum, and the preset value is
                    // ignored.
                    case Berufsgruppe.SelbststaendigeOhneSozialversicherung:
                    case Berufsgruppe.LandUndForstwirte:
                    case Berufsgruppe.LedigeEinnehmerVonAltersgeldVgr:
                    case Berufsgruppe.GeringfuegigBeschaeftigte:
                    case Berufsgruppe.WerkfreieArbeitnehmer:
                        beitragSonstigeVorsorgeaufwendungenIndividuell = beitragSonstigeVorsorgeaufwendungenMinimum;
                        break;
                    // These two groups get at least the preset value. Example: sum 2000 and preset
                    // 5736 give 5736.
                    case Berufsgruppe.SelbststaendigeMitSozialversicherung:
                    case Berufsgruppe.SonstigesBezieherOeb:
                        beitragSonstigeVorsorgeaufwendungenIndividuell = Math.Max(beitragSonstigeVorsorgeaufwendungenMinimum, vorgegebenerWert);
                        break;
                    // Any other group, and a null berufsgruppe, yield 0 here. The caller's
                    // Math.Max then lifts the result back to the contribution sum.
                    default:
                        beitragSonstigeVorsorgeaufwendungenIndividuell = 0;
                        break;
                }
            }
            else if (isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert)
                beitragSonstigeVorsorgeaufwendungenIndividuell = Math.Max(beitragSonstigeVorsorgeaufwendungenMinimum, vorgegebenerWert);
            else
                beitragSonstigeVorsorgeaufwendungenIndividuell = beitragSonstigeVorsorgeaufwendungenMinimum;
            return beitragSonstigeVorsorgeaufwendungenIndividuell;
        }

        /// <summary>
        /// Plain addition with no clamping, so negative inputs pass straight through.
        /// </summary>
        private static Decimal getBeitragSonstigeVorsorgeaufwendungenMinimum(
            Decimal beitragKrankenPflegeVersicherung,
            Decimal beitragArbeitslosenversicherung)
        {
            return beitragKrankenPflegeVersicherung + beitragArbeitslosenversicherung;
        }

        /// <summary>
        /// When the Absenkung flag is set, a year-based value replaces the caller's critical value.
        /// Otherwise the critical value is returned unchanged.
        /// </summary>
        private static Decimal getVorgegebenerWert(
            Int32 jahr,
            Boolean isBeruecksichtigungAbsenkungVorsorgeaufwendungen,
            Decimal beitragSonstigeVorsorgeaufwendungenKritischerWert)
        {
            if (isBeruecksichtigungAbsenkungVorsorgeaufwendungen)
                return getVorgegebenerWertAbgesenkt(jahr);

            return beitragSonstigeVorsorgeaufwendungenKritischerWert;
        }

        /// <summary>
        /// Returns 5736 before 2011. From 2011 to 2019 it starts at 5368 and drops by 300 each
        /// year: 2011 gives 5368, 2015 gives 4168, 2019 gives 2968. From 2020 on it returns a flat
        /// 2800.
        /// </summary>
        private static Decimal getVorgegebenerWertAbgesenkt(Int32 jahr)
        {
            if (jahr < 2011)
                return 5736;

            if (jahr < 2020)
                return 5368 - (300 * (jahr - 2011));

            return 2800;
        }
    }
}
