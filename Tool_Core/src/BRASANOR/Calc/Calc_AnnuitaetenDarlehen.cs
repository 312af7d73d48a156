/*
 * Computes a loan's year-by-year repayment plan with tax relief on interest and discounted net
 * cost, and returns it as a DarlehenOutput. berechneAnnuitaetAlleJahre is the entry point: it
 * sends bullet loans to berechneFestDarlehen, and builds annuity loans from one or two schedules
 * produced by FinancialRechner. The first schedule runs at the fixed rate. If the fixed-rate
 * period ends before the term, a second schedule re-amortises the remaining debt at the follow-up
 * rate. fuegeListeZumErgebnisHinzu turns schedule rows into DarlehenJahr rows and adds them to the
 * running totals. Both paths discount against the year of the application context's calculation
 * date.
 */
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Financial.Types;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using Tool_Core.BRASANOR.Calc.Types;

namespace Tool_Core.BRASANOR.Calc
{
    public class Calc_AnnuitaetenDarlehen
    {
        public enum Darlehensart
        {
            FESTDARLEHEN, ANNUITAETENDARLEHEN,
            Annuitaetendarlehen = ANNUITAETENDARLEHEN
        }

        /// <summary>
        /// Years are counted from beginnJahr, which is year 1. The result lists one row per year of
        /// the term, in order.
        /// </summary>
        public static DarlehenOutput berechneAnnuitaetAlleJahre(DateTimeJN beginnJahr, Decimal darlehenssumme,
                int laufZeitDarlehen, Decimal zinsSatzFest, int laufZeitZinsfestschreibung, Decimal zinsSatzNachFestschreibung,
                Decimal steuersatz, Zahlungsweise zahlungsweise, Darlehensart darlehensart, Decimal abdiskontierungsFaktor,
                UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart)
        {
            Decimal faktor = getZahlungsweiseFaktor(zahlungsweise);

            // If the follow-up rate equals the fixed rate, the fixed period is stretched to the
            // full term. For example, a 20-year loan with 10 fixed years at 3% and 3% afterwards
            // is treated as 20 fixed years, and the second-phase branch further down is skipped.
            if (laufZeitDarlehen > laufZeitZinsfestschreibung && zinsSatzFest == zinsSatzNachFestschreibung)
            {
                laufZeitZinsfestschreibung = laufZeitDarlehen;
            }

            // The last fixed year is beginnJahr plus (fixed years − 1). For start year Y and 10
            // fixed years, it is Y+9, and the follow-up phase starts in Y+10.
            DateTimeJN letztesJahrZinsfestschreibung = beginnJahr.addYears(laufZeitZinsfestschreibung - 1);
            DateTimeJN ersteJahrNachZinsfestschreibung = letztesJahrZinsfestschreibung.addYears(1);

            DateTimeJN letztesJahrLaufzeit = beginnJahr.addYears(laufZeitDarlehen - 1);

            // Only ANNUITAETENDARLEHEN, which includes its alias Annuitaetendarlehen, takes the
            // annuity path. FESTDARLEHEN and any other value take the bullet-loan path.
            if (darlehensart != Darlehensart.ANNUITAETENDARLEHEN)
            {
                return berechneFestDarlehen(beginnJahr, letztesJahrLaufzeit, darlehenssumme, zinsSatzFest, laufZeitZinsfestschreibung,
                        zinsSatzNachFestschreibung, steuersatz, abdiskontierungsFaktor, faktor);
            }

            DarlehenOutput ergebnis = new DarlehenOutput();

            //1. Zeitraum bis letzter Zinsfestschreibungsjahr 
            OutputKapitalverrentung annuitaetenGesamt =
                    FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(beginnJahr, letztesJahrLaufzeit.addYears(1), darlehenssumme,
                            zinsSatzFest, new Decimal(0), false, letztesJahrLaufzeit.addYears(1), true, zahlungsweise, true,
                            true, unterjaehrigeVerzinsungsart);

            // Row 0 of the full-term fixed-rate schedule is the first year. Its payment sets the
            // initial repayment figures, and its rows also supply the debt left when the fixed
            // period ends.
            int startIndex = 0;
            KapitalverrentungJahr annuitaetBeginnJahr = annuitaetenGesamt.getAlleJahre().get(startIndex);

            // Monthly interest on the full sum at the fixed rate, rounded to cents. The divisor is
            // always 12, whatever the payment frequency. For example, 120000 × 0.03 / 12 = 300.00.
            Decimal zinsenF = MathUtilsJN.round(darlehenssumme * zinsSatzFest / 12, 2);
            // The first year's annual payment is spread over 12 months and rounded up, and the
            // monthly interest is subtracted. For example, a payment of 7200 gives 600 − 300 = 300
            // of monthly principal.
            Decimal anfaenglicheTilgungF = MathUtilsJN.roundUp(annuitaetBeginnJahr.getJahresZahlungStatisch() / 12) - zinsenF;
            // Monthly initial principal as a share of the loan sum, to 4 decimals. For example,
            // 300 / 120000 = 0.0025.
            Decimal anfaenglicherTilgungssatz = MathUtilsJN.round(anfaenglicheTilgungF / darlehenssumme, 4);

            // Copies rows 0 to (fixed years − 1) of the fixed-rate schedule into the result.
            fuegeListeZumErgebnisHinzu(ergebnis, annuitaetenGesamt.getAlleJahre(), anfaenglicheTilgungF, anfaenglicherTilgungssatz,
                    steuersatz, startIndex, laufZeitZinsfestschreibung, abdiskontierungsFaktor, faktor);

            if (laufZeitZinsfestschreibung != laufZeitDarlehen)
            {
                //2. Zeitraum
                Decimal restschuld = annuitaetenGesamt.getAlleJahre().get(laufZeitZinsfestschreibung).getRestKapitalwertStatisch();

                // The debt taken from the fixed-rate schedule at index (fixed years) is
                // re-amortised at the follow-up rate. That schedule runs from the first year after
                // the fixed period to the end of the term.
                OutputKapitalverrentung annuitaetenNachZinsfestschreibung =
                        FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(ersteJahrNachZinsfestschreibung, letztesJahrLaufzeit.addYears(1),
                                restschuld, zinsSatzNachFestschreibung, new Decimal(0), false, letztesJahrLaufzeit.addYears(1), true,
                                zahlungsweise, true, true, unterjaehrigeVerzinsungsart);

                // Appends every row of the follow-up schedule. Row numbers continue after the
                // first phase. The initial repayment values still come from the first phase.
                fuegeListeZumErgebnisHinzu(ergebnis, annuitaetenNachZinsfestschreibung.getAlleJahre(), anfaenglicheTilgungF,
                        anfaenglicherTilgungssatz, steuersatz, 0, annuitaetenNachZinsfestschreibung.getAlleJahre().size(), abdiskontierungsFaktor, faktor);
            }

            return ergebnis;
        }

        /// <summary>
        /// Builds the bullet-loan plan. Interest is charged on the full sum every year, and the
        /// whole sum is repaid in the final year. The tax and discounting steps match the annuity
        /// path, but only four of the totals are summed here.
        /// </summary>
        private static DarlehenOutput berechneFestDarlehen(DateTimeJN startJahr, DateTimeJN endJahr, Decimal darlehen, Decimal zinssatz,
                int laufZeitZinsfestschreibung, Decimal zinsSatzNachFestschreibung, Decimal steuersatz, Decimal abdiskontierungsFaktor,
                Decimal zahlungsweiseFaktor)
        {

            DarlehenOutput output = new DarlehenOutput();

            // The loop is inclusive, so it makes (end year − start year + 1) rows, one per
            // calendar year of the term.
            for (int i = 0; i <= (endJahr.getYear() - startJahr.getYear()); i++)
            {
                Decimal zinsen;

                // The index i is zero-based, so the first laufZeitZinsfestschreibung years use the
                // fixed rate.
                if (i < laufZeitZinsfestschreibung)
                {
                    zinsen = MathUtilsJN.roundDefault(darlehen * zinssatz);
                }
                else
                {
                    zinsen = MathUtilsJN.roundDefault(darlehen * zinsSatzNachFestschreibung);
                }

                Decimal tilgung;

                // Principal is 0 in every year except the last. For a 3-year loan of 100000 at 5%,
                // payments are 5000, 5000 and 105000.
                if (i < (endJahr.getYear() - startJahr.getYear()))
                {
                    tilgung = new Decimal(0);
                }
                else
                {
                    tilgung = darlehen;
                }

                Decimal annuitaet = tilgung + zinsen;
                // The remaining debt stays equal to the full sum in every row, including the final
                // year.
                Decimal restschuld = darlehen;
                output.setZahlungsweiseFaktor(zahlungsweiseFaktor);
                output.setSummeAnnuitaet(output.getSummeAnnuitaet() + annuitaet);
                output.setSummeRestschuld(output.getSummeRestschuld() + restschuld);
                output.setSummeTilgung(output.getSummeTilgung() + tilgung);
                output.setSummeZinsen(output.getSummeZinsen() + zinsen);

                Decimal steuerabzugZinsen = MathUtilsJN.roundDefault(zinsen * steuersatz);
                Decimal nettoAufwand = annuitaet - steuerabzugZinsen;
                // The net cost is discounted by (1 + factor) raised to (row year − calculation
                // year). The calculation year itself gets exponent 0 and is not discounted. With a
                // factor of 0.02, a row two years later is divided by 1.0404. Pow works in double,
                // so the divisor is converted back to Decimal.
                Decimal nettoAufwandAbdiskontiert = MathUtilsJN.roundDefault(nettoAufwand /
                        (Decimal) System.Math.Pow((double) (abdiskontierungsFaktor + 1), startJahr.getYear() + i - AppContextProvider
                                .getApplicationContext().getBerechnungsdatum().getYear()));

                // Rows are numbered from 1. The dynamic payment column is always 0 on this path.
                output.getAlleJahre().add(new DarlehenJahr((i + 1), annuitaet, restschuld, zinsen, tilgung, new Decimal(0),
                        steuerabzugZinsen, nettoAufwand, nettoAufwandAbdiskontiert));
            }

            return output;
        }

        /// <summary>
        /// Copies rows from index "from" up to, but not including, "to" of a schedule into
        /// ergebnis, and adds each row's values to its totals. The sums add to whatever ergebnis
        /// already holds, so calling this twice builds one continuous plan.
        /// </summary>
        private static void fuegeListeZumErgebnisHinzu(DarlehenOutput ergebnis, IListJN<KapitalverrentungJahr> liste,
                Decimal anfaenglicheTilgung, Decimal anfaenglicherTilgungssatz, Decimal steuersatz, int from, int to,
                Decimal abdiskontierungsFaktor, Decimal zahlungsweiseFaktor)
        {

            for (int i = from; i < to; i++)
            {
                KapitalverrentungJahr jahr = liste.get(i);
                // The tax relief is the year's interest times the tax rate. Net cost is the annual
                // payment minus that relief.
                Decimal steuerabzugZinsen = MathUtilsJN.roundDefault(jahr.getJahresZinsenStatisch() * steuersatz);
                Decimal nettoAufwand = jahr.getJahresZahlungStatisch() - steuerabzugZinsen;
                // The discount exponent is the schedule row's own getJahr() minus the year of the
                // calculation date.
                Decimal nettoaufwandAbdiskontiert = MathUtilsJN.roundDefault(nettoAufwand /
                        (Decimal) System.Math.Pow((double) (abdiskontierungsFaktor + 1), jahr.getJahr() - AppContextProvider
                                .getApplicationContext().getBerechnungsdatum().getYear()));

                // The row number is the current count plus 1, which keeps numbering continuous
                // across both phases.
                ergebnis.getAlleJahre().add(new DarlehenJahr(ergebnis.getAlleJahre().size() + 1, jahr.getJahresZahlungStatisch(),
                        jahr.getRestKapitalwertStatisch(), jahr.getJahresZinsenStatisch(), jahr.getKapitalverzehrStatisch(),
                        jahr.getJahresZahlungDynamisch(), steuerabzugZinsen, nettoAufwand, nettoaufwandAbdiskontiert));
                ergebnis.setZahlungsweiseFaktor(zahlungsweiseFaktor);
                ergebnis.setSummeAnnuitaet(ergebnis.getSummeAnnuitaet() + jahr.getJahresZahlungStatisch());
                ergebnis.setSummeRestschuld(ergebnis.getSummeRestschuld() + jahr.getRestKapitalwertStatisch());
                ergebnis.setSummeZinsen(ergebnis.getSummeZinsen() + jahr.getJahresZinsenStatisch());
                ergebnis.setSummeTilgung(ergebnis.getSummeTilgung() + jahr.getKapitalverzehrStatisch());
                ergebnis.setSummeSteuerabzugZinsen(ergebnis.getSummeSteuerabzugZinsen() + steuerabzugZinsen);
                // Gross cost is principal plus interest, not the stored annual payment.
                ergebnis.setSummeBruttoaufwand(ergebnis.getSummeBruttoaufwand() + jahr.getKapitalverzehrStatisch()
                        + jahr.getJahresZinsenStatisch());
                ergebnis.setSummeNettoaufwand(ergebnis.getSummeNettoaufwand() + nettoAufwand);
                ergebnis.setSummeNettoaufwandAbdiskontiert(ergebnis.getSummeNettoaufwandAbdiskontiert() + nettoaufwandAbdiskontiert);
                // These initial values are written again on every row, with the same arguments
                // each time.
                ergebnis.setAnfaenglicheTilgung(anfaenglicheTilgung);
                ergebnis.setAnfaenglicherTilgungssatz(anfaenglicherTilgungssatz);
            }
        }

        /// <summary>
        /// Returns the number of payments per year: 12 for monthly, 4 for quarterly and 2 for
        /// half-yearly. Any other Zahlungsweise returns 1.
        /// </summary>
        private static Decimal getZahlungsweiseFaktor(Zahlungsweise zahlungsweise)
        {
            switch (zahlungsweise)
            {
                case Zahlungsweise.MONATLICH:
                    return 12.0m;
                case Zahlungsweise.VIERTELJAEHRLICH:
                    return 4.0m;
                case Zahlungsweise.HALBJAEHRLICH:
                    return 2.0m;
            }

            return 1.0m;
        }
    }
}
