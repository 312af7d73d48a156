/*
 * Computes, for each year from the start year up to the year before personVI's pension begins,
 * four figures: the tax saving from the Alterseinkünftegesetz, the tax saving from KV/PV
 * contributions, the extra burden from higher GKV contributions, and the net total saving.
 * calculate writes each figure to per-year output lists and running totals. Within each year the
 * figures chain: the AltEinkG saving feeds the KV/PV saving, both together with the burden feed
 * the total, and the total decides the relevant burden and the two savings net of that burden.
 * Three input flags select which components count, but the AltEinkG saving itself is computed
 * every year. After the loop the unrounded sums are stored, and two averages over the number of
 * years are rounded and stored.
 */
namespace ZaldeNor.Steuerersparnis.Rechner
{
    using System;
    using ZaldeNor.Steuerersparnis.Input;
    using ZaldeNor.Steuerersparnis.Output;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Finance;
    using Common_Base_Calc.Util;
    using EvraRia.Util;

    /// <summary>
    /// Calculator für die Berechnung der Steuerersparnis
    /// </summary>
    /// <since>TFB_1.20</since>
    public class CalculatorSteuerersparnis
    {
        /// <summary>
        /// Der Input für den Steuerersparnis-Check
        /// </summary>
        private readonly IInputSteuerersparnis input;

        /// <summary>
        /// Der Output für die Steuerersparnis
        /// </summary>
        private readonly IOutputSteuerersparnis output;

        /// <summary>
        /// Der Konstruktor.
        /// </summary>
        /// <param name="inputSteuerersparnis">Input für Steuerersparnis</param>
        /// <param name="outputSteuerersparnis">Output für Steuerersparnis </param>
        public CalculatorSteuerersparnis(IInputSteuerersparnis inputSteuerersparnis,
                                         IOutputSteuerersparnis outputSteuerersparnis)
        {
            // Both references are stored as given and used by every later call; calculate only
            // appends to the output's lists and sets its totals.
            input = inputSteuerersparnis;
            output = outputSteuerersparnis;
        }

        /// <summary>
        /// Berechnung
        /// </summary>
        public void calculate()
        {
            // validateInput returns true unconditionally, so the calculation always runs and no
            // input value is rejected here.
            if (validateInput())
            {
                // Running sums for the five totals; they stay unrounded and are written to the
                // output only after the loop.
                decimal belastungErhoehungGKVGesamt = 0;
                decimal gesamtersparnisGesamt = 0;
                decimal steuerersparnisAlterseinkuenftegesetzGesamt = 0;
                decimal steuerersparnisAlterseinkuenftegesetzGesamtRelevant = 0;
                decimal steuerersparnisKVPVBeitraegeGesamt = 0;
                // Covers each calendar year from the start date's year up to, but not including,
                // personVI's pension start year; e.g. start 2021 and pension start 2028 gives
                // seven iterations, 2021 to 2027. If the start year is not earlier than the
                // pension year, no year is computed, no list entry is added and all totals stay
                // zero.
                for (int i = input.getStartDatum().getYear(); i < input.getPersonVI().getRentenbeginnDatum().getYear(); i++)
                {
                    // First step: the extra deductible provision amount for the year, which the
                    // next call turns into a saving using the marginal tax rate.
                    decimal vorsorgeaufwendungenPlusAltEinkG = berechneVorsorgeaufwendungenPlusAltEinkG(i);
                    decimal steuerersparnisAlterseinkuenftegesetz =
                            berechneSteuerersparnisAlterseinkuenftegesetz(vorsorgeaufwendungenPlusAltEinkG);
                    // The AltEinkG saving is recorded and summed every year, whatever the AltEinkG
                    // flag says; only the relevant list and sum below depend on that flag.
                    output.getSteuerersparnisAlterseinkuenftegesetz().add(
                            new BetragDatum(steuerersparnisAlterseinkuenftegesetz, i));
                    steuerersparnisAlterseinkuenftegesetzGesamt += steuerersparnisAlterseinkuenftegesetz;

                    // "relevante Steuerersparnis AltEinkG berechnen"
                    if (input.isBeruecksichtigungSteuerersparnisAltEinkG())
                    {
                        // Appended only when the AltEinkG flag is set, so this list can hold fewer
                        // entries than the other per-year lists.
                        output.getSteuerersparnisAlterseinkuenftegesetzRelevant().add(
                                new BetragDatum(steuerersparnisAlterseinkuenftegesetz, i));
                        steuerersparnisAlterseinkuenftegesetzGesamtRelevant += steuerersparnisAlterseinkuenftegesetz;
                    }

                    // The burden depends on no saving and is needed before the total saving is
                    // formed.
                    decimal belastungErhoehungGKV = berechneBelastungErhoehungGKV(i);
                    output.getBelastungErhoehungGKV().add(new BetragDatum(belastungErhoehungGKV, i));
                    belastungErhoehungGKVGesamt += belastungErhoehungGKV;

                    // This is the pre-burden saving minus this year's AltEinkG saving, so whenever
                    // the KV/PV flag is set the two savings add up to the pre-burden saving.
                    decimal steuerersparnisKVPVBeitraege =
                            berechneSteuerersparnisKVPVBeitraege(steuerersparnisAlterseinkuenftegesetz, i);
                    output.getSteuerersparnisKVPVBeitraege().add(new BetragDatum(steuerersparnisKVPVBeitraege, i));
                    steuerersparnisKVPVBeitraegeGesamt += steuerersparnisKVPVBeitraege;

                    // The total combines the components chosen by the flags; it must exist before
                    // the relevant burden and the two net savings, which all test whether it is
                    // negative.
                    decimal gesamtersparnis = berechneGesamtersparnis(belastungErhoehungGKV,
                                                                      steuerersparnisAlterseinkuenftegesetz,
                                                                      steuerersparnisKVPVBeitraege, i);
                    output.getGesamtersparnis().add(new BetragDatum(gesamtersparnis, i));
                    gesamtersparnisGesamt += gesamtersparnis;

                    // The relevant burden is zeroed in years without any saving or with a negative
                    // total, so it is only charged in years with a positive saving to offset.
                    decimal belastungErhoehungGKVRelevant = berechneBelastungErhoehungGKVRelevant(
                            belastungErhoehungGKV,
                            steuerersparnisAlterseinkuenftegesetz,
                            steuerersparnisKVPVBeitraege,
                            gesamtersparnis);
                    // No running total is kept for the relevant burden or for the two net savings;
                    // only their yearly lists are filled.
                    output.getBelastungErhoehungGKVRelevant().add(
                            new BetragDatum(belastungErhoehungGKVRelevant, i));

                    // Uses the relevant burden just computed; the KV/PV saving absorbs the burden
                    // first.
                    decimal steuerersparnisKVPVBeitraegeNachBelastungGKV =
                            berechneSteuerersparnisKVPVBeitraegeNachBelastungGKV(
                                    steuerersparnisKVPVBeitraege, gesamtersparnis, belastungErhoehungGKVRelevant);
                    output.getSteuerersparnisKVPVBeitraegeNachBelastungGKV().add(
                            new BetragDatum(steuerersparnisKVPVBeitraegeNachBelastungGKV, i));

                    // The AltEinkG net saving only bears the part of the burden the KV/PV saving
                    // could not cover, so it takes the KV/PV saving and the relevant burden as
                    // well.
                    decimal steuerersparnisAlterseinkuenftegesetzNachBelastungGKV =
                            berechneSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV(
                                    steuerersparnisAlterseinkuenftegesetz, gesamtersparnis,
                                    steuerersparnisKVPVBeitraege, belastungErhoehungGKVRelevant);
                    output.getSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV().add(
                            new BetragDatum(steuerersparnisAlterseinkuenftegesetzNachBelastungGKV, i));
                }

                // Totals are stored exactly as summed, without rounding, while the two averages
                // below are rounded.
                output.setBelastungErhoehungGKVGesamt(belastungErhoehungGKVGesamt);
                output.setGesamtersparnisGesamt(gesamtersparnisGesamt);
                output.setSteuerersparnisAlterseinkuenftegesetzGesamt(steuerersparnisAlterseinkuenftegesetzGesamt);
                output.setSteuerersparnisAlterseinkuenftegesetzGesamtRelevant(
                        steuerersparnisAlterseinkuenftegesetzGesamtRelevant);
                output.setSteuerersparnisKVPVBeitraegeGesamt(steuerersparnisKVPVBeitraegeGesamt);

                // The average divides the full AltEinkG total, not the relevant one, by the number
                // of years.
                decimal steuerersparnisAlterseinkuenftegesetzSchnitt =
                        berechneSteuerersparnisAlterseinkuenftegesetzSchnitt(steuerersparnisAlterseinkuenftegesetzGesamt);
                output.setSteuerersparnisAlterseinkuenftegesetzSchnitt(steuerersparnisAlterseinkuenftegesetzSchnitt);

                // The total-saving average uses the same year count as the loop.
                output.setGesamtErsparnisSchnitt(berechneGesamtersparnisSchnitt(gesamtersparnisGesamt));
            }
        }

        /// <summary>
        /// Berechnung vorsorgeaufwendungenPlusAltEinkG
        /// </summary>
        /// <param name="jahr">jahr</param>
        /// <returns>Steuerersparnis aus Vorsorgeaufwendungen</returns>
        private decimal berechneVorsorgeaufwendungenPlusAltEinkG(int jahr)
        {
            // Stays zero in any year whose provision expenses are zero, even if the other two
            // lists have values for that year.
            decimal vorsorgeaufwendungenPlusAltEinkG = 0;
            // The year's provision expenses only act as a gate here; their amount does not enter
            // the result.
            if (ListHelper.getJahresWertBetragDatum(input.getAltersVorsorgeaufwendungen(), jahr) != 0)
            {
                // The difference is clamped at zero, so a year where the old-law amount exceeds
                // the AltEinkG amount adds no saving; e.g. 4000 − 3000 gives 1000, while 3000 −
                // 4000 gives 0.
                vorsorgeaufwendungenPlusAltEinkG = Math.Max(ListHelper.getJahresWertBetragDatum
                        (input.getVorsorgeaufwendungenAltEinkG(), jahr)
                            - ListHelper.getJahresWertBetragDatum(
                                    input.getVorsorgeaufwendungenGuenstigerpruefungAlt(), jahr), 0);
            }

            return vorsorgeaufwendungenPlusAltEinkG;
        }

        /// <summary>
        /// Berechnung der Steuerersparnis aufgrund "Alterseinkuenftegesetz"
        /// </summary>
        /// <param name="vorsorgeaufwendungenPlusAltEinkG">vorsorgeaufwendungenPlusAltEinkG</param>
        /// <returns>Steuerersparnis aufgrund "Alterseinkuenftegesetz"</returns>
        private decimal berechneSteuerersparnisAlterseinkuenftegesetz(decimal vorsorgeaufwendungenPlusAltEinkG)
        {
            // Multiplies by today's overall marginal rate and rounds with roundDefault; e.g. 1000
            // at a rate of 0.42 gives 420. This rounded value is later subtracted from the
            // unrounded pre-burden saving.
            return MathUtilsJN.roundDefault(vorsorgeaufwendungenPlusAltEinkG
                                             * input.getGrenzsteuersatzGesamtHeute());
        }

        /// <summary>
        /// Berechnung der Belastung aufgrund Erhöhung der GKV Beiträge
        /// </summary>
        /// <param name="jahr">jahr</param>
        /// <returns>Belastung aufgrund Erhöhung der GKV Beiträge</returns>
        private decimal berechneBelastungErhoehungGKV(int jahr)
        {
            // Zero unless the GKV flag is set and the year is after 2010; the same increase factor
            // applies to every person and income type.
            decimal belastungErhoehungGKV = 0;
            if (input.isBeruecksichtigungBelastungErhoehungGKV() && jahr > 2010)
            {
                // For a single person only personVI counts, and only while statutory insured.
                if (!input.isVerheiratet())
                {
                    if (input.getPersonVI().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH)
                    {
                        // Before the pension start year the compulsory GKV income for the year is
                        // used, from then on the statutory pension for that year; e.g. income
                        // 40000 with factor 0.009 gives 360.
                        if (jahr < input.getPersonVI().getRentenbeginnDatum().getYear())
                        {
                            belastungErhoehungGKV =
                                    ListHelper.getJahresWertBetragDatum(
                                            input.getPersonVI().getEinnahmenPflichtGesetzlichKrankenversichert(),
                                            jahr)
                                    * input.getErhoehungsfaktorGKV();
                        }
                        else
                        {
                            belastungErhoehungGKV = input.getPersonVI().getGesetzlicheAltersrente()
                                    .getBetragJahrI(jahr) * input.getErhoehungsfaktorGKV();
                        }
                    }
                }
                else
                {
                    // For a couple, each statutory insured partner contributes income plus
                    // statutory pension for the year, with no check on the pension start year; a
                    // partner not statutory insured adds nothing.
                    if (input.getPersonVI().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH)
                    {
                        belastungErhoehungGKV = (ListHelper.getJahresWertBetragDatum(
                                input.getPersonVI().getEinnahmenPflichtGesetzlichKrankenversichert(), jahr)
                                                 + input.getPersonVI().getGesetzlicheAltersrente()
                                                         .getBetragJahrI(jahr))
                                                * input.getErhoehungsfaktorGKV();
                    }

                    // += adds the partner's share to what personVI produced, which is zero if
                    // personVI is not statutory insured.
                    if (input.getPersonPA().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH)
                    {
                        belastungErhoehungGKV += (ListHelper.getJahresWertBetragDatum(
                                input.getPersonPA().getEinnahmenPflichtGesetzlichKrankenversichert(), jahr)
                                                  + input.getPersonPA().getGesetzlicheAltersrente()
                                                          .getBetragJahrI(jahr))
                                                 * input.getErhoehungsfaktorGKV();
                    }
                }
            }

            return belastungErhoehungGKV;
        }

        /// <summary>
        /// Berechnung der Steuerersparnis aus Zahlung der KV/PV-Beiträge
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetz">steuerersparnisAlterseinkuenftegesetz</param>
        /// <param name="jahr">jahr</param>
        /// <returns>Steuerersparnis aus Zahlung der KV/PV-Beiträge</returns>
        private decimal berechneSteuerersparnisKVPVBeitraege(decimal steuerersparnisAlterseinkuenftegesetz, int jahr)
        {
            decimal steuerersparnisKVPVBeitraege = 0;
            // Zero when the KV/PV flag is off; otherwise the result comes out negative when the
            // rounded AltEinkG saving exceeds the pre-burden saving.
            if (input.isBeruecksichtigungSteuerersparnisKVPVBeitraege())
            {
                steuerersparnisKVPVBeitraege = getGesamtersparnisVorBelastungGKV(jahr)
                                               - steuerersparnisAlterseinkuenftegesetz;
            }

            return steuerersparnisKVPVBeitraege;
        }

        /// <summary>
        /// Holt die Gesamtersparnis vor Belastungen der GKV in einem namentlichen Jahr.
        /// </summary>
        /// <param name="jahr">namentliches Jahr</param>
        /// <returns>Gesamtersparnis vor Belastungen GKV</returns>
        private decimal getGesamtersparnisVorBelastungGKV(int jahr)
        {
            // Pre-burden saving: BEntlG expenses minus old-law expenses, clamped at zero, times
            // today's marginal rate, with no rounding; e.g. (5000 − 3000) × 0.42 gives 840, so
            // with an AltEinkG saving of 420 the KV/PV saving is 420.
            decimal vA_BEntlG =
                    ListHelper.getJahresWertBetragDatum(input.getVorsorgeaufwendungenBEntlG(), jahr);
            decimal vA_Guenstigerpruefung_alt =
                    ListHelper.getJahresWertBetragDatum(
                            input.getVorsorgeaufwendungenGuenstigerpruefungAlt(), jahr);
            decimal gesamtErsparnisvorBelastungGKV = vA_BEntlG - vA_Guenstigerpruefung_alt;
            return Math.Max(0, gesamtErsparnisvorBelastungGKV) * input.getGrenzsteuersatzGesamtHeute();
        }

        /// <summary>
        /// Berechnung der Gesamtersparnis 
        /// </summary>
        /// <param name="belastungErhoehungGKV">belastungErhoehungGKV</param>
        /// <param name="steuerersparnisAlterseinkuenftegesetz">steuerersparnisAlterseinkuenftegesetz</param>
        /// <param name="steuerersparnisKVPVBeitraege">steuerersparnisKVPVBeitraege</param>
        /// <param name="jahr">jahr</param>
        /// <returns>Gesamtersparnis</returns>
        private decimal berechneGesamtersparnis(decimal belastungErhoehungGKV,
                                                decimal steuerersparnisAlterseinkuenftegesetz,
                                                decimal steuerersparnisKVPVBeitraege, int jahr)
        {
            decimal gesamtersparnis;
            // The three flags give eight cases; the branches with both savings use the pre-burden
            // saving directly, which equals the sum of both savings because the KV/PV saving is
            // derived from it.
            if (input.isBeruecksichtigungSteuerersparnisAltEinkG())
            {
                if (input.isBeruecksichtigungSteuerersparnisKVPVBeitraege())
                {
                    if (input.isBeruecksichtigungBelastungErhoehungGKV())
                    {
                        // e.g. 840 pre-burden saving and 360 burden give 480; a burden larger than
                        // the saving gives a negative total.
                        gesamtersparnis = getGesamtersparnisVorBelastungGKV(jahr) - belastungErhoehungGKV;
                    }
                    else
                    {
                        gesamtersparnis = getGesamtersparnisVorBelastungGKV(jahr);
                    }
                }
                else if (input.isBeruecksichtigungBelastungErhoehungGKV())
                {
                    // Without the KV/PV flag only the AltEinkG saving is offset; e.g. 420 − 360
                    // gives 60.
                    gesamtersparnis = steuerersparnisAlterseinkuenftegesetz - belastungErhoehungGKV;
                }
                else
                {
                    gesamtersparnis = steuerersparnisAlterseinkuenftegesetz;
                }
            }
            else if (input.isBeruecksichtigungSteuerersparnisKVPVBeitraege())
            {
                if (input.isBeruecksichtigungBelastungErhoehungGKV())
                {
                    // The KV/PV saving used here still has the AltEinkG saving subtracted, because
                    // berechneSteuerersparnisKVPVBeitraege does not look at the AltEinkG flag.
                    gesamtersparnis = steuerersparnisKVPVBeitraege - belastungErhoehungGKV;
                }
                else
                {
                    gesamtersparnis = steuerersparnisKVPVBeitraege;
                }
            }
            else if (input.isBeruecksichtigungBelastungErhoehungGKV())
            {
                // With only the burden flag the total is the negated burden, so any burden makes
                // it negative.
                gesamtersparnis = belastungErhoehungGKV * -1;
            }
            else
            {
                // Soll aber kann nie eintreten (Abfrage in MainController)
                gesamtersparnis = 0;
            }

            return gesamtersparnis;
        }

        /// <summary>
        /// Berechnung der Belastung aufgrund Erhöhung der GKV Beiträge in relevanten Jahren
        /// </summary>
        /// <param name="belastungErhoehungGKV">belastungErhoehungGKV</param>
        /// <param name="steuerersparnisAlterseinkuenftegesetz">steuerersparnisAlterseinkuenftegesetz</param>
        /// <param name="steuerersparnisKVPVBeitraege">steuerersparnisKVPVBeitraege</param>
        /// <param name="gesamtersparnis">gesamtersparnis</param>
        /// <returns>Belastung aufgrund Erhöhung der GKV Beiträge in relevanten Jahren</returns>
        private decimal berechneBelastungErhoehungGKVRelevant(decimal belastungErhoehungGKV,
                                                              decimal steuerersparnisAlterseinkuenftegesetz,
                                                              decimal steuerersparnisKVPVBeitraege, decimal gesamtersparnis)
        {
            // Defaults to zero, so the relevant burden is zero whenever the GKV flag is off.
            decimal belastungErhoehungGKVRelevant = 0;
            if (input.isBeruecksichtigungBelastungErhoehungGKV())
            {
                belastungErhoehungGKVRelevant = belastungErhoehungGKV;

                // A year with neither saving has nothing for the burden to reduce, so none of it
                // counts; e.g. both savings 0 and burden 360 give 0.
                if (steuerersparnisKVPVBeitraege == 0 && steuerersparnisAlterseinkuenftegesetz == 0)
                {
                    belastungErhoehungGKVRelevant = 0;
                }
                else if (gesamtersparnis < 0)
                {
                    // A negative total means the burden exceeds the savings; the relevant burden
                    // is then zero, and both net savings below are zero as well through their own
                    // negative-total checks.
                    belastungErhoehungGKVRelevant = 0;
                }
            }

            return belastungErhoehungGKVRelevant;
        }

        /// <summary>
        /// Berechnung der Steuerersparnis aus Zahlung der KV/PV-Beiträge in relevanten Jahren bereinigt um Belastung
        /// Erhöhung GKV
        /// </summary>
        /// <param name="steuerersparnisKVPVBeitraege">steuerersparnisKVPVBeitraege</param>
        /// <param name="gesamtersparnis">gesamtersparnis</param>
        /// <param name="belastungErhoehungGKVRelevant">belastungErhoehungGKVRelevant</param>
        /// <returns>Steuerersparnis aus Zahlung der KV/PV-Beiträge in relevanten Jahren bereinigt um Belastung
        /// Erhöhung GKV</returns>
        private decimal berechneSteuerersparnisKVPVBeitraegeNachBelastungGKV(
                decimal steuerersparnisKVPVBeitraege, decimal gesamtersparnis, decimal belastungErhoehungGKVRelevant)
        {
            decimal steuerersparnisKVPVBeitraege_nachBelastungGKV = 0;
            if (input.isBeruecksichtigungSteuerersparnisKVPVBeitraege())
            {
                // No KV/PV saving or a negative total gives zero before the burden is considered.
                if (steuerersparnisKVPVBeitraege == 0 || gesamtersparnis < 0)
                {
                    steuerersparnisKVPVBeitraege_nachBelastungGKV = 0;
                }
                else
                {
                    // Otherwise the relevant burden is taken from the KV/PV saving and the result
                    // clamped at zero; e.g. 420 − 360 gives 60, and 420 − 500 gives 0.
                    steuerersparnisKVPVBeitraege_nachBelastungGKV = Math.Max(0,
                                                                             getSteuerersparnisKVPVBeitraegeNachBelastungGKVVorNegativpruefung(
                                                                                     steuerersparnisKVPVBeitraege,
                                                                                     belastungErhoehungGKVRelevant));
                }
            }

            return steuerersparnisKVPVBeitraege_nachBelastungGKV;
        }

        /// <summary>
        /// Berechnung der Steuerersparnis aus Zahlung der KV/PV-Beiträge in relevanten Jahren bereinigt um Belastung
        /// Erhöhung GKV vor Negativprüfung
        /// </summary>
        /// <param name="steuerersparnisKVPVBeitraege">steuerersparnisKVPVBeitraege</param>
        /// <param name="belastungErhoehungGKVRelevant">belastungErhoehungGKVRelevant</param>
        /// <returns>Steuerersparnis aus Zahlung der KV/PV-Beiträge in relevanten Jahren bereinigt um Belastung
        /// Erhöhung GKV vor Negativprüfung</returns>
        private decimal getSteuerersparnisKVPVBeitraegeNachBelastungGKVVorNegativpruefung(
                decimal steuerersparnisKVPVBeitraege, decimal belastungErhoehungGKVRelevant)
        {
            decimal ret = steuerersparnisKVPVBeitraege;
            decimal b = belastungErhoehungGKVRelevant;
            // A negative burden yields 0 instead of raising the saving; otherwise the difference
            // is returned unclamped, so its sign tells callers whether the KV/PV saving covered
            // the burden.
            if (b < 0)
            {
                return 0;
            }

            return ret - b;
        }

        /// <summary>
        /// Berechnung der Steuerersparnis aufgrund "Alterseinkuenftegesetz" in relevanten Jahren bereinigt um Belastung
        /// Erhöhung GKV
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetz">steuerersparnisAlterseinkuenftegesetz</param>
        /// <param name="gesamtersparnis">gesamtersparnis</param>
        /// <param name="steuerersparnisKVPVBeitraege">steuerersparnisKVPVBeitraege</param>
        /// <param name="belastungErhoehungGKVRelevant">belastungErhoehungGKVRelevant</param>
        /// <returns>Steuerersparnis aufgrund "Alterseinkuenftegesetz" in relevanten Jahren bereinigt um Belastung
        /// Erhöhung GKV</returns>
        private decimal berechneSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV(
                decimal steuerersparnisAlterseinkuenftegesetz, decimal gesamtersparnis,
                decimal steuerersparnisKVPVBeitraege, decimal belastungErhoehungGKVRelevant)
        {
            decimal steuerersparnisAlterseinkuenftegesetz_nachBelastungGKV = 0;
            if (input.isBeruecksichtigungSteuerersparnisAltEinkG())
            {
                // Zero when there is no AltEinkG saving or the total is negative, in the same way
                // as the KV/PV net saving.
                if (steuerersparnisAlterseinkuenftegesetz == 0 || gesamtersparnis < 0)
                {
                    steuerersparnisAlterseinkuenftegesetz_nachBelastungGKV = 0;
                }
                else if (input.isBeruecksichtigungSteuerersparnisKVPVBeitraege())
                {
                    // The unclamped KV/PV result decides whether the KV/PV saving covered the
                    // whole relevant burden; if it did, the AltEinkG saving is kept in full.
                    if (getSteuerersparnisKVPVBeitraegeNachBelastungGKVVorNegativpruefung(
                            steuerersparnisKVPVBeitraege, belastungErhoehungGKVRelevant) >= 0)
                    {
                        steuerersparnisAlterseinkuenftegesetz_nachBelastungGKV =
                                steuerersparnisAlterseinkuenftegesetz;
                    }
                    else
                    {
                        // The pre-clamp value is negative here, so adding it reduces the AltEinkG
                        // saving by the uncovered burden; with 100 AltEinkG and −200 it yields 0.
                        steuerersparnisAlterseinkuenftegesetz_nachBelastungGKV =
                                Math.Max(0, steuerersparnisAlterseinkuenftegesetz
                                            + getSteuerersparnisKVPVBeitraegeNachBelastungGKVVorNegativpruefung(
                                                    steuerersparnisKVPVBeitraege, belastungErhoehungGKVRelevant));
                    }
                }
                else
                {
                    // Without the KV/PV flag the AltEinkG saving bears the whole relevant burden,
                    // clamped at zero; e.g. 420 − 360 gives 60.
                    steuerersparnisAlterseinkuenftegesetz_nachBelastungGKV =
                            Math.Max(0, steuerersparnisAlterseinkuenftegesetz - belastungErhoehungGKVRelevant);
                }
            }

            return steuerersparnisAlterseinkuenftegesetz_nachBelastungGKV;
        }

        /// <summary>
        /// Berechnung der durchschnittlichen Steuerersparnis aufgrund "Alterseinkuenftegesetz" je Jahr
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetzGesamt">steuerersparnisAlterseinkuenftegesetzGesamt</param>
        /// <returns>durchschnittliche Steuerersparnis aufgrund "Alterseinkuenftegesetz" je Jahr</returns>
        private decimal berechneSteuerersparnisAlterseinkuenftegesetzSchnitt(
                decimal steuerersparnisAlterseinkuenftegesetzGesamt)
        {
            // Same year count as the loop, pension start year minus start year; e.g. a total of
            // 2100 over 7 years gives an average of 300.
            int anzahlJahre = input.getPersonVI().getRentenbeginnDatum().getYear() - input.getStartDatum().getYear();
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt = 0;

            // A zero or negative year count, where the loop did not run, gives an average of 0
            // instead of a division by zero or a sign flip.
            if (anzahlJahre > 0)
            {
                steuerersparnisAlterseinkuenftegesetzSchnitt =
                        steuerersparnisAlterseinkuenftegesetzGesamt / anzahlJahre;
            }

            return MathUtilsJN.roundDefault(steuerersparnisAlterseinkuenftegesetzSchnitt);
        }

        /// <summary>
        /// Berechnung der durchschnittlichen Gesamtersparnis in relevanten Jahren
        /// </summary>
        /// <param name="gesamtersparnisGesamt">gesamtersparnisGesamt</param>
        /// <returns>Steuerersparnis durchschnittliche in relevanten Jahren</returns>
        private decimal berechneGesamtersparnisSchnitt(decimal gesamtersparnisGesamt)
        {
            // Uses the same count and guard as the AltEinkG average, so a negative total saving
            // gives a negative average.
            int anzahlJahre = input.getPersonVI().getRentenbeginnDatum().getYear() - input.getStartDatum().getYear();
            decimal gesamtersparnisSchnitt = 0;

            if (anzahlJahre > 0)
            {
                gesamtersparnisSchnitt = gesamtersparnisGesamt / anzahlJahre;
            }

            return MathUtilsJN.roundDefault(gesamtersparnisSchnitt);
        }

        /// <summary>
        /// Prüft, ob alle nötigen Inputs übergeben wurden.
        /// </summary>
        /// <returns>true, wenn alle nötigen Inputs übergeben wurden</returns>
        private bool validateInput()
        {
            return true;
        }
    }
}
