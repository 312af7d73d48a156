/*
 * Sums a customer's yearly BAV contribution amounts for one VIPA and one year, and for the
 * social-insurance and tax totals checks them against an annual allowance taken from
 * KernparameterSVUtil. Each summing getter filters the customer's Versorgungssituation by a fixed
 * set of VersorgungswegType values and adds up either the plain yearly amount or the _BAVAG yearly
 * amount. getBAVBeitragSV and getBAVBeitragSteuer combine these sums against the allowance. Each
 * summing getter first asks getStartJahr for the last year before pension start and returns 0 for
 * any later year. All members are static and keep no state, so the order of calls does not matter.
 */
using System;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Module
{
    public class ModulBAV
    {
        /// <summary>
        /// Caps the 363 and 100 contributions against one shared allowance, caps UKDZ_AN against
        /// its own full allowance, and adds the caller's UKDZ_AG amount unchanged.
        /// </summary>
        public static decimal getBAVBeitragSV(Kunde kunde, VIPA vipa, int year, decimal bavBeitragUKDZ_AG)
        {
            // Built fresh on each call from the year and three growth settings in the user
            // config's presets for new customers.
            KernparameterSVUtil kernparameterSV = new KernparameterSVUtil(year, UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten()
                            .getSteigerungBezugsgroesseGKVWest());
            // Yearly allowance, e.g. a value of 250 from getFreibetrag363 gives 3000.
            decimal freibetrag = kernparameterSV.getFreibetrag363() * 12;

            // The employer's 363 and 100 amounts are capped together, so the employer side is
            // served first.
            decimal bavBeitrag363_100_AG = Math.Min(getBAVBeitrag363_AG(kunde, vipa, year) + getBAVBeitrag100_AG(kunde, vipa, year), freibetrag);// Beiträge 363 und 100
            // The employee side only gets what the employer left. With an allowance of 3000,
            // employer 2000 and employee 1500, the employee part is capped at 1000 and the total
            // here is 3000.
            decimal bavBeitrag363_AN = Math.Min(getBAVBeitrag363_AN(kunde, vipa, year), freibetrag - bavBeitrag363_100_AG);

            decimal bavBeitrag363_100 = bavBeitrag363_100_AG + bavBeitrag363_AN;
            // This cap uses the whole allowance and does not depend on what the 363/100 amounts
            // used.
            decimal bavBeitragUKDZ_AN = Math.Min(getBAVBeitragUKDZ_AN(kunde, vipa, year), freibetrag);
            decimal bavBeitragUKDZ = bavBeitragUKDZ_AN + bavBeitragUKDZ_AG;

            return bavBeitrag363_100 + bavBeitragUKDZ;
        }

        /// <summary>
        /// Checks the 363 employer and employee amounts against an allowance raised by what the 40b
        /// contributions leave unused, then adds the uncapped UKDZ_AN amount.
        /// </summary>
        public static decimal getBAVBeitragSteuer(Kunde kunde, VIPA vipa, int year)
        {
            decimal beitrag40b = getBAVBeitrag40b(kunde, vipa, year);

            KernparameterSVUtil kernparameterSV = new KernparameterSVUtil(year, UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten()
                            .getSteigerungBezugsgroesseGKVWest());
            // Unused part of the yearly allowance after the 40b contributions, never below 0.
            decimal restFreibetrag363_40b = Math.Max(kernparameterSV.getFreibetrag363() * 12 - beitrag40b, 0);
            // With an allowance of 3000: 40b = 1000 gives 3000 + 2000 = 5000, while 40b = 4000
            // gives 3000 + 0 = 3000.
            decimal freibetrag = kernparameterSV.getFreibetrag363() * 12 + restFreibetrag363_40b;

            decimal bavBeitrag363_AG = getBAVBeitrag363_AG(kunde, vipa, year);
            decimal bavBeitrag363_AN = getBAVBeitrag363_AN(kunde, vipa, year);

            decimal tmpBeitragPauschalsteuer363_AG = 0;
            decimal beitragSteuer_AN = 0;
            // The employer amount is checked first. Any excess is kept as a negative value and the
            // allowance drops to 0, so the employee check below sees nothing left.
            if (bavBeitrag363_AG > freibetrag)
            {
                tmpBeitragPauschalsteuer363_AG = (bavBeitrag363_AG - freibetrag) * -1;
                freibetrag = 0;
            }
            else
            {
                freibetrag = freibetrag - bavBeitrag363_AG;
            }
            // The employee amount is compared only with what the employer amount left of the
            // allowance.
            if (bavBeitrag363_AN > freibetrag)
            {
                beitragSteuer_AN = bavBeitrag363_AN - freibetrag;
                freibetrag = 0;
            }
            else
            {
                beitragSteuer_AN = bavBeitrag363_AN;
            }

            decimal bavBeitrag363 = tmpBeitragPauschalsteuer363_AG + beitragSteuer_AN;

            // Unlike getBAVBeitragSV, the UKDZ employee amount is not capped here.
            decimal bavBeitragUKDZ_AN = getBAVBeitragUKDZ_AN(kunde, vipa, year);

            return bavBeitrag363 + bavBeitragUKDZ_AN;
        }

        // 40b
        public static decimal getBAVBeitrag40b(Kunde kunde, VIPA vipa, int year)
        {
            // The two fakultativ Versorgungsweg types counted as 40b.
            IListJN<VersorgungswegType> versorgungswege40b = new ListJN<VersorgungswegType>();
            versorgungswege40b.add(VersorgungswegType.VERSORGUNG_BISHER_FAKULTATIV);
            versorgungswege40b.add(VersorgungswegType.VERSORGUNG_BISHER_FAKULTATIV_BETRIEBSRENTE);

            decimal bavBeitrag40b = 0;

            int startJahr = getStartJahr(kunde, vipa, year);
            // Years after getStartJahr's result contribute nothing. No lower year bound applies.
            if (startJahr < year)
                return 0;

            foreach (var versorgungswegBestand in kunde.getVersorgungssituation().getVersorgungsweg(versorgungswege40b, vipa))
            {
                // Both the plain and the _BAVAG amount of each matching entry are added for the
                // year.
                bavBeitrag40b = bavBeitrag40b + versorgungswegBestand.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(year);
                bavBeitrag40b = bavBeitrag40b + versorgungswegBestand.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(year);
            }
            return bavBeitrag40b;
        }

        //  363
        public static decimal getBAVBeitrag363_AN(Kunde kunde, VIPA vipa, int year)
        {
            // Same three V2 types the employer 363 sum uses.
            IListJN<VersorgungswegType> versorgungswege363 = new ListJN<VersorgungswegType>();
            versorgungswege363.add(VersorgungswegType.VERSORGUNG_DIREKTVERSICHERUNG_V2);
            versorgungswege363.add(VersorgungswegType.VERSORGUNG_PENSIONSKASSE_V2);
            versorgungswege363.add(VersorgungswegType.VERSORGUNG_PENSIONSFOND_V2);

            decimal bavBeitrag363_AN = 0;

            int startJahr = getStartJahr(kunde, vipa, year);
            if (startJahr < year)
                return 0;

            foreach (var versorgungswegBestand in kunde.getVersorgungssituation().getVersorgungsweg(versorgungswege363, vipa))
            {
                // Only the plain amount is summed, while the employer side uses the _BAVAG amount.
                bavBeitrag363_AN = bavBeitrag363_AN + versorgungswegBestand.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(year);
            }

            return bavBeitrag363_AN;
        }

        /// <summary>
        /// Shares its summing code with getBAVBeitrag100_AG; the flag passed selects the type set.
        /// </summary>
        public static decimal getBAVBeitrag363_AG(Kunde kunde, VIPA vipa, int year)
        {
            return getBAVBeitragDvPkPf_AG(kunde, vipa, year, false);
        }

        //  100
        public static decimal getBAVBeitrag100_AG(Kunde kunde, VIPA vipa, int year)
        {
            return getBAVBeitragDvPkPf_AG(kunde, vipa, year, true);
        }

        // 100/363
        private static decimal getBAVBeitragDvPkPf_AG(Kunde kunde, VIPA vipa, int year, bool paragraph100)
        {
            // Returns 0 before building any filter once the year is past getStartJahr's result.
            int startJahr = getStartJahr(kunde, vipa, year);
            if (startJahr < year)
                return 0;

            IListJN<VersorgungswegType> versorgungswege = new ListJN<VersorgungswegType>();
            // true selects only DIREKTVERSICHERUNG_V1 (100), false selects the three V2 types
            // (363).
            if (paragraph100)
            {
                versorgungswege.add(VersorgungswegType.VERSORGUNG_DIREKTVERSICHERUNG_V1);
            }
            else
            {
                versorgungswege.add(VersorgungswegType.VERSORGUNG_DIREKTVERSICHERUNG_V2);
                versorgungswege.add(VersorgungswegType.VERSORGUNG_PENSIONSKASSE_V2);
                versorgungswege.add(VersorgungswegType.VERSORGUNG_PENSIONSFOND_V2);
            }
            decimal bavBeitrag_AN = 0;

            foreach (var versorgungswegBestand in kunde.getVersorgungssituation().getVersorgungsweg(versorgungswege, vipa))
            {
                // Sums the _BAVAG amounts of the matching entries.
                bavBeitrag_AN = bavBeitrag_AN + versorgungswegBestand.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(year);
            }

            return bavBeitrag_AN;
        }

        //  UKDZ
        public static decimal getBAVBeitragUKDZ_AN(Kunde kunde, VIPA vipa, int year)
        {
            // Years after getStartJahr's result give 0.
            int startJahr = getStartJahr(kunde, vipa, year);
            if (startJahr < year)
                return 0;

            IListJN<VersorgungswegType> versorgungswege = new ListJN<VersorgungswegType>();
            // getBAVBeitragUKDZ_AG filters on the same two types.
            versorgungswege.add(VersorgungswegType.BETRIEBLICHE_ZUSATZVERSORGUNG);
            versorgungswege.add(VersorgungswegType.BETRIEBLICHE_ZUSATZVERSORGUNG_BETRIEBSRENTE);

            decimal bavBeitrag_AN = 0;
            foreach (var versorgungswegBestand in kunde.getVersorgungssituation().getVersorgungsweg(versorgungswege, vipa))
            {
                // Plain amount, as opposed to the _BAVAG amount summed in getBAVBeitragUKDZ_AG.
                bavBeitrag_AN = bavBeitrag_AN + versorgungswegBestand.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(year);
            }
            return bavBeitrag_AN;
        }

        /// <summary>
        /// Same filter and year rule as getBAVBeitragUKDZ_AN, but sums the _BAVAG amount.
        /// </summary>
        public static decimal getBAVBeitragUKDZ_AG(Kunde kunde, VIPA vipa, int year)
        {
            int startJahr = getStartJahr(kunde, vipa, year);
            if (startJahr < year)
                return 0;

            IListJN<VersorgungswegType> versorgungswege = new ListJN<VersorgungswegType>();
            versorgungswege.add(VersorgungswegType.BETRIEBLICHE_ZUSATZVERSORGUNG);
            versorgungswege.add(VersorgungswegType.BETRIEBLICHE_ZUSATZVERSORGUNG_BETRIEBSRENTE);

            decimal bavBeitrag_AG = 0;
            foreach (var versorgungswegBestand in kunde.getVersorgungssituation().getVersorgungsweg(versorgungswege, vipa))
            {
                bavBeitrag_AG = bavBeitrag_AG + versorgungswegBestand.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(year);
            }
            return bavBeitrag_AG;
        }
        /// <summary>
        /// Returns the year before the earlier of the stored pension start and, if present, the
        /// statutory pension start, which is the last year in which contributions are summed.
        /// </summary>
        private static int getStartJahr(Kunde kunde, VIPA vipa, int year)
        {
            // Year of the stored Rentenbeginn date, used as-is when there is no statutory pension.
            int startJahr = kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();

            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                // Birth year plus the desired GRV retirement age of the first
                // GESETZLICHE_ALTERSRENTE entry. The cast throws if that entry is not a
                // GesetzlicheRente.
                int renteGrv = kunde.getPerson(vipa).getGeburtsdatum().addYears(
                        ((GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GESETZLICHE_ALTERSRENTE, vipa).get(0)).getAlterGewuenschterRenteneintrittGRV())
                        .getYear();
                // Geburtstag ab dem 2. Dezember -> Rentenbeginn erst im Folgejahr
                if (kunde.getPerson(vipa).getGeburtsdatum().getDay() >= 2 && kunde.getPerson(vipa).getGeburtsdatum().getMonth() == 12)
                {
                    renteGrv++;
                }

                // Example: stored start 2040, born 15 Dec 1975 with age 67 gives 2042 + 1 = 2043,
                // so 2040 is kept.
                startJahr = Math.Min(startJahr, renteGrv);
            }
            // Continuing the example, 2039 is returned, so 2039 still counts and 2040 onwards
            // gives 0.
            return startJahr - 1;
        }
    }
}
