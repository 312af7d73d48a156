/*
 * Calculates yearly payment series for savings and loans: growing payment rows, the end value of a
 * series after cost deductions, the payment needed to reach a target capital, annuity repayment
 * plans, the payout of a capital, present values, an internal rate of return, an effective loan
 * rate and an iterative search for a building-society contract sum. The class holds no fields, so
 * every result depends only on the arguments and on the lists and output objects each call builds.
 * Public methods chain into each other, and getEndKapitalwertEinerZahlungsreiheAlleJahre serves
 * the missing-capital, reinvestment and contract calculations. Powers are taken in double through
 * Math.Pow and converted back to decimal.
 */
using System;
using Common_Base_Calc.Exceptions;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Financial.Types;


namespace ZaldeNor.Calc_Financial
{

    public static class FinancialRechner
    {
        /// <summary>
        /// 
        /// Nur zu Ansparzeitraum mit Zahlweise j => 1 Anpassung bezogene auf Anpassungsjahr wird als Bsp unterstellt;
        /// </summary>
        /// <param name="beginnDatum"></param>
        /// <param name="endeDatum"></param>
        /// <param name="jahresZahlungDynamischBeginnjahr"></param>
        /// <param name="dynamik"></param>
        /// <returns></returns>
        public static decimal getDynamisierungAnfangszahlung(DateTimeJN beginnDatum, DateTimeJN endeDatum, decimal jahresZahlungDynamischBeginnjahr, decimal dynamik)
        {
            // An empty list means no year counts as payment-free, so the start payment simply
            // grows once for each year between the two dates.
            return FinancialRechner.getDynamisierungAnfangszahlung(beginnDatum, endeDatum, jahresZahlungDynamischBeginnjahr, dynamik, new ListJN<ZahlungsfreieJahre>());
        }


        /// <summary>
        /// The loop visits the years from the begin year up to the year before the end year. Each
        /// pass overwrites returnValue, so the result is the payment of the last visited year, and
        /// earlier passes only count the payment-free years that delay growth. Example: begin 2020,
        /// end 2023, start payment 1000, dynamik 0.03, no free years: the last pass has i = 2 and
        /// exponent 3, giving 1000 × 1.092727 = 1092.73.
        /// </summary>
        public static decimal getDynamisierungAnfangszahlung(DateTimeJN beginnDatum, DateTimeJN endeDatum, decimal jahresZahlungDynamischBeginnjahr, decimal dynamik, IListJN<ZahlungsfreieJahre> zahlungsfreieJahre)
        {
            decimal returnValue = 0;
            int anzahlZahlungsfreieJahre = 0;
            // When both dates fall in the same year the loop would not run, so the start payment
            // is returned as given, without rounding.
            if (endeDatum.getYear() == beginnDatum.getYear())
                return jahresZahlungDynamischBeginnjahr;
            for (int i = 0; i < endeDatum.getYear() - beginnDatum.getYear(); i++)
            {
                // A new object carrying only the year is the search key, so whether it matches
                // depends on how ZahlungsfreieJahre defines equality for contains.
                ZahlungsfreieJahre zahlungsfreiesJahr = new ZahlungsfreieJahre();
                zahlungsfreiesJahr.setJahrZahlungsfrei(beginnDatum.getYear() + i);
                if (zahlungsfreieJahre.contains(zahlungsfreiesJahr))
                {
                    // A payment-free year yields 0 and raises the counter, so every later year's
                    // exponent is one lower: growth pauses instead of skipping ahead.
                    returnValue = 0;
                    anzahlZahlungsfreieJahre++;
                }
                else
                {
                    // The exponent is i minus the free years so far plus 1. With i = 2 and one
                    // earlier free year the factor is (1 + dynamik)^2. The rate passes through
                    // double for Math.Pow and back to decimal.
                    returnValue = jahresZahlungDynamischBeginnjahr * Convert.ToDecimal(Math.Pow(Convert.ToDouble(1 + dynamik), i - anzahlZahlungsfreieJahre + 1));
                }
            }
            // If the last visited year is payment-free, the rounded result is 0.
            return MathUtilsJN.roundDefault(returnValue);
        }

        /// <summary>
        /// Nur zu Ansparzeitraum mit Zahlweise j => 1 Anpassung bezogene auf Anpassungsjahr wird als Bsp unterstellt;
        /// </summary>
        /// <param name="beginnDatum"></param>
        /// <param name="endeDatum"></param>
        /// <param name="jahresZahlungDynamischBeginnjahr"></param>
        /// <param name="dynamik"></param>
        /// <param name="anzahlDynamikfreieJahre"></param>
        /// <returns></returns>
        public static decimal getDynamisierungAnfangszahlung(DateTimeJN beginnDatum, DateTimeJN endeDatum, decimal jahresZahlungDynamischBeginnjahr, decimal dynamik, int anzahlDynamikfreieJahre)
        {
            // As in the list overload, only the last pass survives, so the result is the start
            // payment grown by max(0, years − dynamic-free years). Example: begin 2020, end 2025,
            // two dynamic-free years, dynamik 0.02: the exponent is 3 and the factor is 1.061208.
            decimal returnValue = 0;
            if (endeDatum.getYear() == beginnDatum.getYear())
                return jahresZahlungDynamischBeginnjahr;
            for (int i = 0; i < endeDatum.getYear() - beginnDatum.getYear(); i++)
            {
                // Math.Max keeps the exponent from going negative when the dynamic-free years
                // outnumber the visited years, so the start payment then stays unchanged.
                returnValue = (jahresZahlungDynamischBeginnjahr) * Convert.ToDecimal(Math.Pow(Convert.ToDouble(1 + dynamik), Math.Max(0, i - anzahlDynamikfreieJahre + 1)));
            }
            return MathUtilsJN.roundDefault(returnValue);
        }

        public static IListJN<BetragDatum> getDynamisierungAnfangszahlungAlleJahre(DateTimeJN beginnDatum, DateTimeJN endDatum, decimal jahresZahlungDynamischBeginnjahr)
        {
            // A dynamik of 0 makes every year's factor 1, so the row repeats the start payment.
            return FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(beginnDatum, endDatum, jahresZahlungDynamischBeginnjahr, 0);
        }


        public static IListJN<BetragDatum> getDynamisierungAnfangszahlungAlleJahre(DateTimeJN beginnDatum, DateTimeJN endDatum, decimal jahresZahlungDynamischBeginnjahr, decimal dynamik)
        {

            IListJN<ZahlungsfreieJahre> listZahlungsfreieJahre = new ListJN<ZahlungsfreieJahre>();
            // There are no payment-free years and no adjustment. The factor 0 passed along has no
            // effect because the adjustment flag is false.
            return FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(beginnDatum, endDatum, jahresZahlungDynamischBeginnjahr, dynamik, listZahlungsfreieJahre, false, 0, 0);
        }


        public static IListJN<BetragDatum> getDynamisierungAnfangszahlungAlleJahre(DateTimeJN beginnDatum, DateTimeJN endDatum, decimal jahresZahlungDynamischBeginnjahr, decimal dynamik, decimal einmalBeitragBeginnjahr, IListJN<ZahlungsfreieJahre> zahlungsfreieJahre, bool beruecksichtigungAnpassung, decimal jahreszahlungAnpassungsfaktor, int anpassungsjahr)
        {
            // The row is built first, and then the one-time payment is added to it.
            IListJN<BetragDatum> listValueDatum = FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(beginnDatum, endDatum, jahresZahlungDynamischBeginnjahr, dynamik, zahlungsfreieJahre, beruecksichtigungAnpassung, jahreszahlungAnpassungsfaktor, anpassungsjahr);

            foreach (BetragDatum bd in listValueDatum)
            {
                // Rows are dated to consecutive years starting at the begin year, so only the
                // first row matches and receives the one-time payment. The list comes freshly
                // built from the inner call, so changing its entries in place affects no other
                // list.
                if (bd.getJahr() == beginnDatum.getYear())
                {
                    bd.setValue(bd.getValue() + einmalBeitragBeginnjahr);
                }
            }

            return listValueDatum;
        }

        //bei verwendung von boolean variable beruecksichtigung anpassung sollte man sollte den anpassungsfaktor mit 1 vorbelegen
        public static IListJN<BetragDatum> getDynamisierungAnfangszahlungAlleJahre(DateTimeJN beginnDatum, DateTimeJN endDatum, decimal jahresZahlungDynamischBeginnjahr, decimal dynamik, IListJN<ZahlungsfreieJahre> zahlungsfreieJahre, bool beruecksichtigungAnpassung, decimal jahreszahlungAnpassungsfaktor, int anpassungsjahr)
        {
            // Builds one entry per year from the begin year through the end year inclusive, each
            // dated 1 January. Each entry is the start payment grown by (1 + dynamik) per paying
            // year, or 0 in a payment-free year, then optionally scaled after anpassungsjahr.
            // Example: start 1200, dynamik 0.05, with the year after the begin year free, gives
            // 1200, 0, 1260, 1323.
            IListJN<BetragDatum> returnValue = new ListJN<BetragDatum>();

            // A negative dynamik returns an empty list instead of throwing.
            if (dynamik < 0)
                return returnValue;

            int anzahlZahlungsfreieJahre = 0;
            // louieLouie points at the next payment-free year to look for. Entries are matched
            // strictly in list order, so every entry is honoured only when the list is ascending
            // and its years lie inside the range; an entry that is never reached keeps all later
            // entries from matching.
            int louieLouie = 0;

            // Tilgungsjahre
            for (int i = 0; i <= endDatum.getYear() - beginnDatum.getYear(); i++)
            {
                decimal dubValue;
                //zahlungsfreie Ansparzeit
                if (zahlungsfreieJahre.size() > 0)
                {
                    // The current entry's year, taken as an offset from the begin year, is
                    // compared with the loop counter.
                    if (i == (zahlungsfreieJahre.get(louieLouie).getJahrZahlungsfrei() - beginnDatum.getYear()))
                    {
                        // The pointer stops at the last entry, so get never reads past the list.
                        // After that last year has passed, i only grows, so the entry cannot match
                        // again.
                        if (louieLouie < zahlungsfreieJahre.size() - 1)
                        {
                            louieLouie++;
                        }
                        dubValue = 0;
                        // Counting the free years lowers the exponent of every later year, so
                        // growth resumes from where it paused.
                        anzahlZahlungsfreieJahre++;
                    }
                    else
                        dubValue = jahresZahlungDynamischBeginnjahr * Convert.ToDecimal(Math.Pow(Convert.ToDouble(1 + dynamik), i - anzahlZahlungsfreieJahre));
                }
                else
                {
                    // Without free years the exponent is just i, so the begin year gets the start
                    // payment unchanged (factor 1).
                    dubValue = jahresZahlungDynamischBeginnjahr * Convert.ToDecimal(Math.Pow(Convert.ToDouble(1 + dynamik), i - anzahlZahlungsfreieJahre));
                }

                // Anpassung nach dem Anpassungsjahr
                if (beruecksichtigungAnpassung && (beginnDatum.getYear() + i) > anpassungsjahr)
                {
                    // Only years strictly after anpassungsjahr are scaled. A factor of 0 would set
                    // them all to 0, and a factor of 1 leaves them unchanged.
                    dubValue = dubValue * jahreszahlungAnpassungsfaktor;
                }

                // Each amount is rounded on its own, so the sum of the row can differ from the
                // rounded sum of the unrounded values.
                returnValue.add(new BetragDatum(MathUtilsJN.roundDefault(dubValue), new DateTimeJN(beginnDatum.getYear() + i, 1, 1)));
            }

            return returnValue;
        }

        /// <summary>
        /// Finds the start payment of a series that grows by dynamik per year and whose end value,
        /// compounded yearly at zins, equals that of the constant payment jahresZahlungStatisch
        /// over the same years. It builds both end values side by side and scales the constant
        /// payment by their ratio. Example over two years with 1000, zins 0.05 and dynamik 0.10:
        /// UebertragsWert1 = 1000 × 1.05 + 1100 = 2150, UebertragsWert2 = 2050, result 953.49. The
        /// row 953.49, 1048.84 indeed ends at 2050.
        /// </summary>
        public static decimal getDynamisierungEinerZahlungsreihe(DateTimeJN beginnJahr, DateTimeJN endJahr, decimal jahresZahlungStatisch, decimal zins, decimal dynamik)
        {
            if (endJahr.getYear() < beginnJahr.getYear())
            {
                // An end year before the begin year is moved to the begin year, keeping its month
                // and day, so the loop always runs at least once.
                endJahr = DateTimeJN.newValidatedDateTime(beginnJahr.getYear(), endJahr.getMonth(), endJahr.getDay());
            }

            // Non-positive payments or negative rates give 0, which also keeps UebertragsWert1
            // positive for the division below. With dynamik 0 both sums are equal, and the
            // constant payment comes back rounded.
            if (jahresZahlungStatisch <= 0 || zins < 0 || dynamik < 0)
                return 0;
            decimal UebertragsWert1 = 0, UebertragsWert2 = 0;
            for (int i = 0; i <= endJahr.getYear() - beginnJahr.getYear(); i++)
            {
                // Each value is built the same way: the running total earns one year of zins, and
                // then that year's payment is added.
                UebertragsWert1 = (UebertragsWert1 * (1 + zins)) + (jahresZahlungStatisch * (decimal)Math.Pow((double)(1 + dynamik), i));
                UebertragsWert2 = (UebertragsWert2 * (1 + zins)) + jahresZahlungStatisch;
            }
            return MathUtilsJN.roundDefault(jahresZahlungStatisch * UebertragsWert2 / UebertragsWert1);
        }

        public static decimal getDynamisierungEinerZahlungsreihe(DateTimeJN beginnJahr, DateTimeJN endJahr, decimal jahresZahlungStatisch, decimal zins)
        {
            if (endJahr.getYear() < beginnJahr.getYear())
            {
                endJahr = DateTimeJN.newValidatedDateTime(beginnJahr.getYear(), endJahr.getMonth(), endJahr.getDay());
            }

            // With dynamik 0 the two accumulated values are equal, so this returns the constant
            // payment rounded, or 0 for inputs rejected by the check above.
            return FinancialRechner.getDynamisierungEinerZahlungsreihe(beginnJahr, endJahr, jahresZahlungStatisch, zins, 0);
        }

        /// <summary>
        /// Builds one repayment-plan row per year from the begin year through the end year. It runs
        /// getAnzahlPerioden(zahlungsweise) periods per year on the running balance xk. Each year's
        /// amount is split into equal, rounded period payments, and the interest per period is the
        /// nominal rate divided by the period count, applied to the balance at the start of the
        /// period.
        /// </summary>
        public static IListJN<OutputTilgungsplanEinerAnnuitaet> getTilgungsplanEinerAnnuitaetAlleJahre(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> jahresZahlung, decimal kapitalwertBeginnJahr, decimal zins, Zahlungsweise zahlungsweise)
        {
            IListJN<OutputTilgungsplanEinerAnnuitaet> returnTilgungsplanAnnuitaet = new ListJN<OutputTilgungsplanEinerAnnuitaet>();

            decimal xk = kapitalwertBeginnJahr;

            // The amount for each year is looked up by year through ListHelper, so the list's
            // order does not matter here.
            for (int jahr = beginnJahr.getYear(); jahr <= endJahr.getYear(); jahr++)
            {
                decimal restkapitalJahranfang = xk;

                decimal zinsen = 0;
                // tilgung holds the whole period payment, interest included, and the balance falls
                // only by the payment minus the interest.
                decimal tilgung = MathUtilsJN.roundDefault(ListHelper.getJahresWertBetragDatum(jahresZahlung, jahr) / getAnzahlPerioden(zahlungsweise));

                //monatlicher Berechnung
                for (int monat = 0; monat < getAnzahlPerioden(zahlungsweise); monat++)
                {
                    decimal monatlichesRestKapital = xk;

                    decimal dubMonatszins = zins / getAnzahlPerioden(zahlungsweise);

                    //xk der jeweilige Darlehensstand am Monatsanfang
                    decimal monatsZinsen = MathUtilsJN.roundDefault(dubMonatszins * monatlichesRestKapital);

                    zinsen = zinsen + monatsZinsen;
                    // Clamping at 0 means a payment larger than balance plus interest empties the
                    // loan instead of leaving a negative balance, and later periods then accrue no
                    // interest. Example: balance 10000, yearly amount 1200, monthly, zins 0.06:
                    // the payment is 100, the first interest is 50 and the new balance is 9950.
                    monatlichesRestKapital = Math.Max(xk - tilgung + monatsZinsen, 0);
                    xk = monatlichesRestKapital;
                }

                // The year's repayment is the fall in balance, and the payment shown is that
                // repayment plus the year's interest.
                decimal tilgungsWert = restkapitalJahranfang - xk;
                decimal dubMonatszinsen = tilgungsWert + zinsen;

                // In the final year diff equals the remaining end balance xk, which is added to
                // both repayment and payment, so the plan always ends fully repaid. Example: start
                // balance 1000 and end balance 20: the repayment of 980 becomes 1000, and the
                // payment rises by 20.
                if (jahr == endJahr.getYear())
                {
                    decimal diff = restkapitalJahranfang - tilgungsWert;
                    tilgungsWert = tilgungsWert + diff;
                    dubMonatszinsen = dubMonatszinsen + diff;
                }


                OutputTilgungsplanEinerAnnuitaet einTilgungsPlanEintrag = new OutputTilgungsplanEinerAnnuitaet(jahr, restkapitalJahranfang, zinsen, tilgungsWert, dubMonatszinsen);
                returnTilgungsplanAnnuitaet.add(einTilgungsPlanEintrag);

            }
            return returnTilgungsplanAnnuitaet;

        }



        public static decimal getEndKapitalwertEinerZahlungsreiheEndJahr(DateTimeJN beginnDatum, DateTimeJN endDatum, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool verwaltungskostenInEuro, decimal verwaltungskostenWertProJahr, decimal verwaltungskostenSatz, bool abschlusskostenInEuro, decimal abschlusskostenWert, decimal abschlusskostenSatz, int anzahlVerteiljahre, bool berechnungNachschuessig, Zahlungsweise zahlungsweise, int anzahlZahlungenEndjahr, decimal ausgabeaufschlagSatz, decimal anteilEinmalzahlungBeginnjahr, bool abzugNichtVerrechneteAbschlusskosten, bool reduzierungVerteiljahre)
        {
            // Runs the full year-by-year calculation and keeps only its rounded end value.
            OutputEndKapitalwertEinerZahlungsreihe output = getEndKapitalwertEinerZahlungsreiheAlleJahre(beginnDatum, endDatum, listJahreszahlung, zins, verwaltungskostenInEuro, verwaltungskostenWertProJahr, verwaltungskostenSatz, abschlusskostenInEuro, abschlusskostenWert, abschlusskostenSatz, anzahlVerteiljahre, berechnungNachschuessig, zahlungsweise, anzahlZahlungenEndjahr, ausgabeaufschlagSatz, anteilEinmalzahlungBeginnjahr, abzugNichtVerrechneteAbschlusskosten, reduzierungVerteiljahre);

            return output.getKapitalwertEndjahr();
        }

        /// <summary>
        /// Accumulates the end value of a yearly payment list after deducting running costs,
        /// closing costs spread over anzahlVerteiljahre, and a load. It works either in arrears
        /// (berechnungNachschuessig) or in advance with sub-annual interest. Entry j of the list is
        /// taken as the payment of year begin + j, so the list needs an entry for every year of the
        /// range. Each year adds an EndKapitalwertEinerZahlungsreihe row, and the totals are stored
        /// after the loop.
        /// </summary>
        public static OutputEndKapitalwertEinerZahlungsreihe getEndKapitalwertEinerZahlungsreiheAlleJahre(DateTimeJN beginnDatum, DateTimeJN endDatum, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool verwaltungskostenInEuro, decimal verwaltungskostenWertProJahr, decimal verwaltungskostenSatz, bool abschlusskostenInEuro, decimal abschlusskostenWert, decimal abschlusskostenSatz, int anzahlVerteiljahre, bool berechnungNachschuessig, Zahlungsweise zahlungsweise, int anzahlZahlungenEndjahr, decimal ausgabeaufschlagSatz, decimal anteilEinmalzahlungBeginnjahr, bool abzugNichtVerrechneteAbschlusskosten, bool reduzierungVerteiljahre)
        {
            decimal kapitalwertEndjahr = 0;
            decimal Ct = 0;
            decimal gesamtertrag = 0;

            OutputEndKapitalwertEinerZahlungsreihe output = new OutputEndKapitalwertEinerZahlungsreihe();
            // Any exception is only written to the console. The output keeps the rows added before
            // the failure, but the totals set after the loop are then not set.
            try
            {
                // An empty list, or an end year before the begin year, leaves the output as
                // constructed, without rows or totals.
                if (listJahreszahlung.size() != 0)
                {
                    int anzahlVerteiljahrePositiv = anzahlVerteiljahre;
                    // With reduction on, closing costs are spread over no more years than there
                    // are positive payments. Example: 5 distribution years but only 3 positive
                    // payments gives 3, so each distribution year carries a third of the closing
                    // cost.
                    if (reduzierungVerteiljahre)
                    {
                        int zaehler = 0;
                        for (int i = 0; i < listJahreszahlung.size(); i++)
                        {
                            if (listJahreszahlung.get(i).getBetragswert() > 0)
                            {
                                zaehler++;
                            }
                        }
                        anzahlVerteiljahrePositiv = Math.Min(anzahlVerteiljahre, zaehler);
                    }
                    // The gross total of all entries, including any beyond the end year. It is the
                    // base for closing costs given as a rate and for SummeErtrag.
                    decimal summeJahresZahlung = SummeJahresZahlung(listJahreszahlung);
                    decimal gesamteEndfaelligkeitsAbschlussKosten = 0;
                    if (endDatum.getYear() >= beginnDatum.getYear())
                    {
                        for (int j = 0; j <= (endDatum.getYear() - beginnDatum.getYear()); j++)
                        {
                            decimal verwaltungskostenAbzugJahrI =
                                VerwaltungskostenAbzugJahrI(verwaltungskostenInEuro,
                            verwaltungskostenWertProJahr,
                            verwaltungskostenSatz, listJahreszahlung.get(j).getBetragswert());

                            // The closing-cost share depends on the entry's own year, not on j. It
                            // is the same amount in each of the first distribution years counted
                            // from the begin date.
                            decimal abschlusskostenAbzugJahrI = AbschlusskostenAbzugJahrI
                            (listJahreszahlung.get(j).getJahr(),
                            anzahlVerteiljahrePositiv,
                            beginnDatum.getYear(),
                            abschlusskostenInEuro,
                            abschlusskostenWert,
                            abschlusskostenSatz,
                            summeJahresZahlung);

                            // The closing costs still undistributed at the end are fixed once,
                            // from the first year's share. They are subtracted only in the
                            // in-advance branch for the final year.
                            if (j == 0)
                            {
                                gesamteEndfaelligkeitsAbschlussKosten =
                                    FinancialRechner.getEndfaelligeAbschlusskosten(abzugNichtVerrechneteAbschlusskosten,
                                abschlusskostenAbzugJahrI, beginnDatum, anzahlVerteiljahre, endDatum, reduzierungVerteiljahre);
                            }

                            // Removes the load contained in the gross payment as p − p / (1 +
                            // rate). For example, 1000 at 5 % gives 47.62, leaving 952.38
                            // invested.
                            decimal ausgabeaufschlagJahrI = AusgabeaufschlagJahrI(listJahreszahlung.get(j).getBetragswert(),
                            ausgabeaufschlagSatz);

                            decimal jahresZahlungNachKostenJahrI = JahresZahlungNachKostenJahrI(listJahreszahlung.get(j).getBetragswert(),
                            verwaltungskostenAbzugJahrI,
                            abschlusskostenAbzugJahrI,
                            ausgabeaufschlagJahrI);

                            // The sub-annual rate does not depend on j, so every pass stores the
                            // same value on the output.
                            decimal zinsUnterjaehrig = ZinsUnterjaehrig(zahlungsweise, zins);
                            output.setZinsUnterjaehrig(zinsUnterjaehrig);


                            //Unterjährige Abzins und Aufzins mit Anzahl Zahlungen im Jahresendzeitpunkt
                            decimal dubZinsUnterjaehrigEndzeitpunkt = zins * anzahlZahlungenEndjahr / getAnzahlPerioden(zahlungsweise);
                            // This is the sum 1 + 2 + … + n of the payments made in the end year,
                            // computed in integers. Since n(n + 1) is always even, the division is
                            // exact.
                            decimal dubAnzahlZahlungenEJSumme = (anzahlZahlungenEndjahr * (anzahlZahlungenEndjahr + 1)) / 2;

                            //Prüfung division durch null
                            decimal dubZinsUZExtra = 0;
                            // dubZinsUZExtra is the average interest earned by the end-year
                            // payments. With zins 0.04, monthly payments and 6 payments in the end
                            // year, the end-year rate is 0.02, and the extra is 0.02 / 6 × 21 / 6
                            // ≈ 0.011667, or 3.5 months of monthly interest. With no payments in
                            // the end year it stays 0, so there is no division by zero.
                            if (anzahlZahlungenEndjahr != 0)
                                dubZinsUZExtra = (dubZinsUnterjaehrigEndzeitpunkt / anzahlZahlungenEndjahr) * (dubAnzahlZahlungenEJSumme / anzahlZahlungenEndjahr);

                            // In arrears a payment earns no interest in its own year. Year 0
                            // starts with the net payment, and every later year compounds a full
                            // year of zins before adding the new payment.
                            if (berechnungNachschuessig == true)
                            {
                                if (j == 0)
                                {
                                    kapitalwertEndjahr = jahresZahlungNachKostenJahrI;
                                }
                                else
                                {
                                    kapitalwertEndjahr = kapitalwertEndjahr * (1 + zins) + jahresZahlungNachKostenJahrI;
                                }
                            }
                            else
                            {
                                //Berechnung es muss immer mit nachschüssig = true weitergerechnet werden, ansonsten ist die endgültige Formel für 
                                //vorschüssige Berechnung falsch
                                if (j == 0)
                                {
                                    //unterjaehriger Anteil einer zu berechneneden Einmalzahlung im Beginnjahr
                                    output.setZinsUnterjaehrigMitAnteilEinmalbeitrag(ZinsUnterjaehrigMitAnteilEinmalzahlung(anteilEinmalzahlungBeginnjahr, zinsUnterjaehrig, zins));
                                    // In advance, the first year's net payment earns the
                                    // sub-annual rate blended with the one-time share. When begin
                                    // and end fall in the same year this is the only branch taken,
                                    // so neither the end-year rule nor the deduction of
                                    // undistributed closing costs applies.
                                    kapitalwertEndjahr = jahresZahlungNachKostenJahrI * (1 + output.getZinsUnterjaehrigMitAnteilEinmalbeitrag());
                                }
                                else if (j < (endDatum.getYear() - beginnDatum.getYear()))
                                {
                                    // In middle years the prior value earns a full year of zins,
                                    // and the new payment earns only the average sub-annual rate
                                    // from ZinsUnterjaehrig.
                                    kapitalwertEndjahr = (kapitalwertEndjahr * (1 + zins)) + (jahresZahlungNachKostenJahrI * (1 + zinsUnterjaehrig));
                                }
                                else if (j == (endDatum.getYear() - beginnDatum.getYear()))
                                {
                                    // In the final year the prior value earns interest only for
                                    // the part of the year covered by the end-year payments. The
                                    // new payment earns dubZinsUZExtra, and the closing costs
                                    // still due are subtracted.
                                    kapitalwertEndjahr = (kapitalwertEndjahr * (1 + dubZinsUnterjaehrigEndzeitpunkt)) +
                                        (jahresZahlungNachKostenJahrI * (1 + dubZinsUZExtra)) - gesamteEndfaelligkeitsAbschlussKosten;
                                }
                                // Ct is the part of the current value that one year's interest at
                                // zins accounts for: K − K / (1 + zins). It is updated only in
                                // advance mode and stays 0 in arrears.
                                Ct = kapitalwertEndjahr - (kapitalwertEndjahr / (1 + zins));
                            }
                            // Each row holds the year begin + j with the rounded value, net
                            // payment and Ct. The running value itself stays unrounded for the
                            // next year.
                            EndKapitalwertEinerZahlungsreihe einKapitalwert = new EndKapitalwertEinerZahlungsreihe(beginnDatum.addYears(j).getYear(), MathUtilsJN.roundDefault(kapitalwertEndjahr), MathUtilsJN.roundDefault(jahresZahlungNachKostenJahrI), MathUtilsJN.roundDefault(Ct));
                            output.getAlleJahre().add(einKapitalwert);

                            // Adds up the net payments after all costs; this total is what gets
                            // stored as SummeZinsen below.
                            gesamtertrag = gesamtertrag + jahresZahlungNachKostenJahrI;

                        }
                        output.setKapitalwertEndjahr(MathUtilsJN.roundDefault(kapitalwertEndjahr));
                        // SummeErtrag compares the end value with the gross payments, so all costs
                        // reduce it and it can be negative.
                        output.setSummeErtrag(MathUtilsJN.roundDefault(kapitalwertEndjahr - summeJahresZahlung));
                        output.setSummeZinsen(MathUtilsJN.roundDefault(gesamtertrag));
                    }
                }
            }
            catch (Exception e)
            {
                Console.WriteLine("OutputEndKapitalwertEinerZahlungsreihe -> Exception: " + e);
            }

            return output;
        }

        /// <summary>
        /// Returns the closing-cost shares for distribution years after the end year, charged all
        /// at once at the end. Example: begin 2020, 5 distribution years, end 2022 gives 2020 + 5 −
        /// 2022 − 1 = 2 shares, for 2023 and 2024. With reduction on it returns 0, because the
        /// distribution years have already been cut to the number of positive payments.
        /// </summary>
        private static decimal getEndfaelligeAbschlusskosten(bool abzugNichtVerrechneteAbschlusskosten, decimal abschlusskostenAbzugBeginnJahr, DateTimeJN beginnjahr, int anzahlVerteiljahre, DateTimeJN endjahr, bool reduzierungVerteiljahre)
        {

            //Falls bei kürzerer Laufzeit als Verteilzeitraum ein Abzug der Restabschlusskosten erfolgen soll
            if (reduzierungVerteiljahre)
                return 0;

            if (abzugNichtVerrechneteAbschlusskosten)
                return abschlusskostenAbzugBeginnJahr * Math.Max((beginnjahr.getYear() + anzahlVerteiljahre - endjahr.getYear() - 1), 0);
            return 0;
        }

        /// <summary>
        /// A fixed euro amount applies every year, whatever the payment, even in a year with no
        /// payment. Otherwise the rate is applied to that year's gross payment.
        /// </summary>
        private static decimal VerwaltungskostenAbzugJahrI(bool verwaltungskostenInEuro, decimal verwaltungskostenWertProJahr, decimal verwaltungskostenSatz, decimal jahreszahlungJahrI)
        {
            if (verwaltungskostenInEuro)
            {
                return verwaltungskostenWertProJahr;
            }
            return jahreszahlungJahrI * verwaltungskostenSatz;
        }

        /// <summary>
        /// Spreads closing costs evenly over the years from the begin year up to begin +
        /// anzahlVerteiljahre − 1. Example: 500 euros over 5 years gives 100 in each of the first
        /// five years and 0 afterwards; as a rate it is rate × total payments / 5. With zero
        /// distribution years it returns 0 before any division.
        /// </summary>
        private static decimal AbschlusskostenAbzugJahrI(int jahr, int anzahlVerteiljahre, int beginnJahr, bool abschlusskostenInEuro, decimal abschlusskostenWert, decimal abschlusskostenSatz, decimal summeJahresZahlung)
        {

            //falls Verteiljahre == 0 
            if (anzahlVerteiljahre == 0)
            {
                return 0;
            }
            if (jahr < (beginnJahr + anzahlVerteiljahre))
            {
                if (abschlusskostenInEuro)
                {
                    return (abschlusskostenWert / anzahlVerteiljahre);
                }
                return (abschlusskostenSatz * summeJahresZahlung / anzahlVerteiljahre);
            }
            return 0;
        }

        private static decimal AusgabeaufschlagJahrI(decimal jahreszahlungJahrI, decimal ausgabeaufschlagSatz)
        {
            // A zero rate returns 0 directly. Otherwise the result is the load part of the gross
            // amount, which is always below the payment for a positive rate.
            if (ausgabeaufschlagSatz == 0)
            {
                return 0;
            }
            return jahreszahlungJahrI - (jahreszahlungJahrI / (1 + ausgabeaufschlagSatz));
        }

        /// <summary>
        /// Sums every entry of the list, not only those inside the calculated year range.
        /// </summary>
        private static decimal SummeJahresZahlung(IListJN<BetragDatum> listJahreszahlung)
        {
            decimal summeJahresZahlung = 0;
            for (int i = 0; i < listJahreszahlung.size(); i++)
            {
                summeJahresZahlung += listJahreszahlung.get(i).getBetragswert();
            }
            return summeJahresZahlung;
        }


        /// <summary>
        /// There is no lower limit, so costs larger than the payment give a negative net payment,
        /// which reduces the accumulated value.
        /// </summary>
        private static decimal JahresZahlungNachKostenJahrI(decimal jahreszahlungJahrI, decimal verwaltungskostenAbzugJahrI, decimal abschlusskostenAbzugJahrI, decimal ausgabeaufschlagJahrI)
        {

            return (jahreszahlungJahrI - verwaltungskostenAbzugJahrI - abschlusskostenAbzugJahrI - ausgabeaufschlagJahrI);
        }

        /// <summary>
        /// Average interest earned within a year by m equal payments made at the start of each
        /// period: zins / m × (m + 1) / 2. Half-yearly gives 0.75 × zins, quarterly 0.625 × zins,
        /// and monthly about 0.5417 × zins, so 0.06 becomes 0.0325. A single payment earns the full
        /// rate, as does any mode not listed.
        /// </summary>
        private static decimal ZinsUnterjaehrig(Zahlungsweise zahlungsweise, decimal zins)
        {
            if (zahlungsweise == Zahlungsweise.einmalig)
            {
                return zins;
            }
            else if (zahlungsweise == Zahlungsweise.halbjaehrlich)
            {
                return (zins / 2) * 1.5m;
            }
            else if (zahlungsweise == Zahlungsweise.vierteljaehrlich)
            {
                return (zins / 4) * 2.5m;
            }
            else if (zahlungsweise == Zahlungsweise.monatlich)
            {
                return (zins / 12) * 6.5m;
            }

            return zins;
        }

        /// <summary>
        /// Berechnung des unterjährigen Zinsen zur Berücksichtigung der Einmalzahlung im BJ
        /// </summary>
        /// <param name="anteilEinmalzahlungBeginnjahr"></param>
        /// <param name="zinsUnterjaehrig"></param>
        /// <param name="zins"></param>
        /// <returns></returns>
        private static decimal ZinsUnterjaehrigMitAnteilEinmalzahlung(decimal anteilEinmalzahlungBeginnjahr, decimal zinsUnterjaehrig, decimal zins)
        {
            // Blends the two rates by the one-time share: that share earns the full-year rate and
            // the rest earns the sub-annual rate. Example: share 0.25, sub-annual rate 0.0325 and
            // zins 0.06 give 0.75 × 0.0325 + 0.25 × 0.06 = 0.039375.
            decimal dubAnteilZinsUnterjaehrig = 1 - anteilEinmalzahlungBeginnjahr;
            decimal dubZinsUnterjaehrigTmp = zinsUnterjaehrig * dubAnteilZinsUnterjaehrig;
            decimal dubAnteilEnde = zins * anteilEinmalzahlungBeginnjahr;
            return dubZinsUnterjaehrigTmp + dubAnteilEnde;
        }



        /// <summary>
        /// Estimates how much of a known end value is lost when the first fehlenderZeitraum periods
        /// of the series are missing. The loss is the full value of the years before the last
        /// missing year plus a prorated value for that last year. Both parts come from end values
        /// recomputed from later start years.
        /// </summary>
        public static decimal getFehlenderKapitalwertEinerZahlungsreihe(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool berechnungNachschuessig, int fehlenderZeitraum, decimal kapitalwertEndjahrOhneFehljahr, Zeitraum zeitraum)
        {
            //letztes Jahr komplett rausgerechnet -> Kapitalwert bis zum Vorjahr der Fehljahre
            decimal kapitalwert1 = getFehlenderKapitalwertOhneLetztJahr(beginnJahr, endJahr, listJahreszahlung, zins, berechnungNachschuessig, fehlenderZeitraum, kapitalwertEndjahrOhneFehljahr, zeitraum);

            //Berechnung für das letzte (unterjährige) Fehljahr
            decimal kapitalwert2 = getFehlenderKapitalwertLetztJahr(beginnJahr, endJahr, listJahreszahlung, zins, berechnungNachschuessig, fehlenderZeitraum, zeitraum);

            return (kapitalwert1 + kapitalwert2);
        }

        /// <summary>
        /// Months count as twelfths of a year, while years and any other value count as whole
        /// years.
        /// </summary>
        private static decimal getZeitraumFaktor(Zeitraum zeitraum)
        {
            int zeitraumFaktor = 1;

            switch (zeitraum)
            {
                case Zeitraum.Monate:
                    zeitraumFaktor = 12;
                    break;
                case Zeitraum.Jahre:
                default:
                    zeitraumFaktor = 1;
                    break;
            }

            return zeitraumFaktor;
        }

        /// <summary>
        /// Steps forward one year for each whole year in the missing period beyond the first, with
        /// integer division dropping leftover months. Examples in months: 6 gives the begin year,
        /// 24 gives begin + 1, and 30 gives begin + 1.
        /// </summary>
        private static int getLetztFehlendesJahr(DateTimeJN beginnJahr, int fehlenderZeitraum, Zeitraum zeitraum)
        {
            int anzahlSteps = 0;
            while ((anzahlSteps + 1) < (fehlenderZeitraum / getZeitraumFaktor(zeitraum)))
            {
                anzahlSteps++;
            }

            return (beginnJahr.getYear() + anzahlSteps);
        }

        private static decimal getFehlenderKapitalwertOhneLetztJahr(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool berechnungNachschuessig, int fehlenderZeitraum, decimal kapitalwertEndjahrOhneFehljahr, Zeitraum zeitraum)
        {
            decimal kapitalwert1 = getKapitalwertEndjahrAbVormLetztFehljahr(beginnJahr, endJahr, listJahreszahlung, zins, berechnungNachschuessig, fehlenderZeitraum, zeitraum);

            // Subtracting the end value of the series started at the last missing year from the
            // full end value leaves what the fully missing years before it contributed.
            return (kapitalwertEndjahrOhneFehljahr - kapitalwert1);
        }

        private static decimal getFehlenderKapitalwertLetztJahr(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool berechnungNachschuessig, int fehlenderZeitraum, Zeitraum zeitraum)
        {
            int letztFehlendesJahr = getLetztFehlendesJahr(beginnJahr, fehlenderZeitraum, zeitraum);

            int fehljahr = letztFehlendesJahr - beginnJahr.getYear();
            // The periods left after the whole steps, as a fraction of a year, which can exceed 1.
            // Example: 30 months gives one step, 30 − 12 = 18 months and a fraction of 1.5; 24
            // months gives 1.0, and 6 months gives 0.5.
            decimal monateMissing = fehlenderZeitraum - fehljahr * getZeitraumFaktor(zeitraum);
            decimal unterjaehrig = monateMissing / getZeitraumFaktor(zeitraum);

            decimal kapitalwert1 = getKapitalwertEndjahrAbVormLetztFehljahr(beginnJahr, endJahr, listJahreszahlung, zins, berechnungNachschuessig, fehlenderZeitraum, zeitraum);
            decimal kapitalwert2 = getKapitalwertEndjahrAbLetztFehljahr(beginnJahr, endJahr, listJahreszahlung, zins, berechnungNachschuessig, fehlenderZeitraum, zeitraum);

            // Both recomputations read the payment list from its first entry, so with equal yearly
            // amounts their difference is the end value of one year's payment. That difference is
            // then scaled by the fraction.
            return ((kapitalwert1 - kapitalwert2) * unterjaehrig);
        }

        private static decimal getKapitalwertEndjahrAbVormLetztFehljahr(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool berechnungNachschuessig, int fehlenderZeitraum, Zeitraum zeitraum)
        {
            int letztFehlendesJahr = getLetztFehlendesJahr(beginnJahr, fehlenderZeitraum, zeitraum);

            // An end-value run from the last missing year on, with one payment per year. All cost
            // arguments are 0, so the distribution years value of 5 has no effect.
            return FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(new DateTimeJN(letztFehlendesJahr, 1, 1), endJahr, listJahreszahlung, zins, false, 0, 0, false, 0, 0, 5, berechnungNachschuessig, Zahlungsweise.einmalig, getAnzahlPerioden(Zahlungsweise.einmalig), 0, 0, false, true);
        }

        private static decimal getKapitalwertEndjahrAbLetztFehljahr(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> listJahreszahlung, decimal zins, bool berechnungNachschuessig, int fehlenderZeitraum, Zeitraum zeitraum)
        {
            int letztFehlendesJahr = getLetztFehlendesJahr(beginnJahr, fehlenderZeitraum, zeitraum);

            // The same run, starting one year later.
            return FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(new DateTimeJN(letztFehlendesJahr + 1, 1, 1), endJahr, listJahreszahlung, zins, false, 0, 0, false, 0, 0, 5, berechnungNachschuessig, Zahlungsweise.einmalig, getAnzahlPerioden(Zahlungsweise.einmalig), 0, 0, false, true);
        }

        /// <summary>
        /// Turns a target end capital into the growing yearly payment row that reaches it: first
        /// the constant payment, then its dynamic start payment, then the row. A negative zins or
        /// dynamik throws InvalidInputException, while zero is accepted for both.
        /// </summary>
        public static IListJN<BetragDatum> getNoetigeZahlungsreiheFuerEndkapitalAlleJahre(DateTimeJN beginnJahr, DateTimeJN endJahr, decimal kapitalwertEndJahr, decimal zins, decimal dynamik, bool berechnungNachschuessig, Zahlungsweise zahlungsweise)
        {
            if (endJahr.getYear() < beginnJahr.getYear())
            {
                endJahr = DateTimeJN.newValidatedDateTime(beginnJahr.getYear(), endJahr.getMonth(), endJahr.getDay());
            }


            if (zins < 0)
            {
                throw new InvalidInputException("getNoetigeZahlungsreiheFuerEndkapitalAlleJahre: Zins muß größer 0 sein");
            }

            if (dynamik < 0)
            {
                throw new InvalidInputException("getNoetigeZahlungsreiheFuerEndkapitalAlleJahre: Dynamik muß größergleich 0 sein");
            }

            //Jahreszahlung statisch
            decimal dubJahreszahlungStatisch = FinancialRechner.getNoetigeZahlungsreiheFuerEndkapitalBeginnJahr(
                beginnJahr, endJahr, kapitalwertEndJahr, zins, dynamik, berechnungNachschuessig, zahlungsweise);

            // The row covers the begin year through the end year inclusive, matching the year
            // count used for the constant payment.
            return FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(beginnJahr, endJahr, dubJahreszahlungStatisch, dynamik);
        }

        public static decimal getNoetigeZahlungsreiheFuerEndkapitalBeginnJahr(DateTimeJN beginnJahr, DateTimeJN endJahr, decimal kapitalwertEndJahr, decimal zins, decimal dynamik, bool berechnungNachschuessig, Zahlungsweise zahlungsweise)
        {
            decimal jahresZahlungStatischBerechnet = getJahreZahlungStatisch(beginnJahr, endJahr,
                kapitalwertEndJahr, zins, berechnungNachschuessig, zahlungsweise);

            return getDynamisierungEinerZahlungsreihe(beginnJahr, endJahr, jahresZahlungStatischBerechnet, zins, dynamik);
        }

        /// <summary>
        /// Returns the constant yearly payment whose end value over n = end year − begin year + 1
        /// years equals kapitalwertEndJahr. Example with 10000, zins 0.05 and n = 3: about 3172.09
        /// in arrears, and about 3021.03 in advance with one payment per year.
        /// </summary>
        private static decimal getJahreZahlungStatisch(DateTimeJN beginnJahr, DateTimeJN endJahr, decimal kapitalwertEndJahr, decimal zins, bool berechnungNachschuessig, Zahlungsweise zahlungsweise)
        {
            // Without interest the target is split in equal parts over the years of the term,
            // counting both begin and end year.
            if (zins == 0)
            {
                return kapitalwertEndJahr / (endJahr.getYear() - beginnJahr.getYear() + 1);
            }
            else
            {
                //nachschüssige Berechnung
                if (berechnungNachschuessig)
                {
                    // Uses the sinking-fund formula K × i / ((1 + i)^n − 1), with the power
                    // computed in double.
                    return kapitalwertEndJahr * zins / ((decimal)Math.Pow((1 + (Convert.ToDouble(zins))), endJahr.getYear() - beginnJahr.getYear() + 1) - 1);
                }
                //vorschüssige Berechnung
                else
                {
                    // For one payment per year in advance, the arrears payment is divided by (1 +
                    // i). For half-yearly, quarterly and monthly payments the annual amount is m
                    // period payments r, where r × F, with F from getFaktorZahlungsweise, is the
                    // year-end value of the m payments. The two sign flips cancel to K × i × m /
                    // (F × ((1 + i)^n − 1)). Example, monthly with the numbers above: F = 12.325
                    // and the result is about 3088.44.
                    if (zahlungsweise == Zahlungsweise.einmalig)
                    {
                        //Berechnung annuitätischer Anteil Jahreszahlung
                        return kapitalwertEndJahr * zins / ((1 + zins) * ((decimal)Math.Pow((1 + (Convert.ToDouble(zins))), endJahr.getYear() - beginnJahr.getYear() + 1) - 1));
                    }
                    else
                    {
                        //Berechnung annuitätische Jahreszahlung besonderer Zahlungsweisen
                        return kapitalwertEndJahr * ((zins) * new decimal(-1)) * getAnzahlPerioden(zahlungsweise) / (getFaktorZahlungsweise(zahlungsweise, zins) * (new decimal(1) - (decimal)Math.Pow((1 + (Convert.ToDouble(zins))), endJahr.getYear() - beginnJahr.getYear() + 1)));
                    }
                }
            }
        }

        /// <summary>
        /// Half-yearly, quarterly and monthly give m + zins × (m + 1) / 2: the periods of a year
        /// plus the average interest periods of payments made in advance. Monthly with 0.05 gives
        /// 12.325. A single payment and any other mode return zins itself.
        /// </summary>
        private static decimal getFaktorZahlungsweise(Zahlungsweise zahlungsweise, decimal zins)
        {
            if (zahlungsweise == Zahlungsweise.einmalig)
            {
                return zins;
            }
            else if (zahlungsweise == Zahlungsweise.halbjaehrlich)
            {
                return 2 + (zins * 1.5m);
            }
            else if (zahlungsweise == Zahlungsweise.vierteljaehrlich)
            {
                return 4 + (zins * 2.5m);
            }
            else if (zahlungsweise == Zahlungsweise.monatlich)
            {
                return 12 + (zins * 6.5m);
            }
            return zins;
        }


        /// <summary>
        /// Turns a starting capital into yearly payout rows. It derives a constant payment from the
        /// period annuity formula or the yearly one, runs a repayment plan over it, and adds a
        /// dynamic payout row. The rows come from the repayment plan, and the dynamic amounts are
        /// copied in by position for as many years as both lists have.
        /// </summary>
        public static OutputKapitalverrentung getVerrentungEinesKapitalwertsAlleJahre(DateTimeJN beginnDatum, DateTimeJN endeDatum, decimal kapitalwertBeginnJahr, decimal zins, decimal dynamik, bool isUnisextarif, DateTimeJN unisexEndDatum, bool berechnungNachschuessig, Zahlungsweise zahlungsweise, bool berechnungUnterjaehrig, bool berechneTilgungsaussetzung, UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart)
        {
            decimal dauer = getDauer(isUnisextarif, unisexEndDatum, beginnDatum, endeDatum);

            OutputKapitalverrentung returnJahreszahlung = new OutputKapitalverrentung();

            decimal jahresZahlungStatisch;

            // The period rate equivalent to zins under compounding, used when the sub-annual
            // interest mode is Zinseszins.
            decimal zinsNachAuszahlungsweise = getZinsNachAuszahlungsweise(zins, zahlungsweise);

            decimal dubUnterjaehrigeZahlungStatisch = MathUtilsJN.roundDefault(getUnterjaehrigeZahlungStatisch(zahlungsweise, dauer, zins, kapitalwertBeginnJahr, zinsNachAuszahlungsweise, unterjaehrigeVerzinsungsart, berechnungNachschuessig));

            DateTimeJN dubEndeDatumFuerTilgungsplan = endeDatum;
            // With a repayment suspension the plan ends one year early. The payment, which is
            // computed from dauer, stays unchanged.
            if (berechneTilgungsaussetzung)
            {
                dubEndeDatumFuerTilgungsplan = endeDatum.addYears(-1);
            }

            // The yearly payment built from m period payments is always computed, because it also
            // feeds the repayment plan.
            decimal jahresZahlungStatischMitUnterjaehrige = MathUtilsJN.roundDefault(getJahresZahlungStatischMitUnterJaehriges(zahlungsweise, dubUnterjaehrigeZahlungStatisch));

            // The flag only selects which payment becomes the base of the dynamic row. The
            // repayment plan below always uses the sub-annual one.
            if (berechnungUnterjaehrig)
            {
                jahresZahlungStatisch = jahresZahlungStatischMitUnterjaehrige;
            }
            else
            {
                jahresZahlungStatisch = MathUtilsJN.roundDefault(getJahresZahlungStatischOhneUnterJaehriges(dauer, zins, berechnungNachschuessig, kapitalwertBeginnJahr));
            }


            IListJN<BetragDatum> listValueDatum = new ListJN<BetragDatum>();
            // One constant entry per year of the plan, dated by year only.
            for (int jahr = beginnDatum.getYear(); jahr <= dubEndeDatumFuerTilgungsplan.getYear(); jahr++)
            {
                listValueDatum.add(new BetragDatum(jahresZahlungStatischMitUnterjaehrige, jahr));
            }

            IListJN<OutputTilgungsplanEinerAnnuitaet> TilgungsplanEinerAnnuitaetAlleJahre = getTilgungsplanEinerAnnuitaetAlleJahre(beginnDatum, dubEndeDatumFuerTilgungsplan, listValueDatum, kapitalwertBeginnJahr, zins, zahlungsweise);


            //Berechnungen für Ausgabe
            foreach (OutputTilgungsplanEinerAnnuitaet einTilgungsPlanEintrag in TilgungsplanEinerAnnuitaetAlleJahre)
            {
                // Each payout row shows repayment plus interest as the payment, and the capital at
                // the start of the year. The dynamic payment starts at 0 and is filled in
                // afterwards.
                KapitalverrentungJahr einJahr = new KapitalverrentungJahr(einTilgungsPlanEintrag.getJahr(),
                                   einTilgungsPlanEintrag.getJahresTilgung() + einTilgungsPlanEintrag.getJahresZinsen(),
                                   einTilgungsPlanEintrag.getRestKapitalwert(), einTilgungsPlanEintrag.getJahresZinsen(),
                                   einTilgungsPlanEintrag.getJahresTilgung(), 0);

                returnJahreszahlung.getAlleJahre().add(einJahr);
            }

            DateTimeJN endDatumDynamischeZahlungsreihe;
            // Without a unisex tariff the dynamic row stops one year before the end date. With one
            // it runs to the unisex end date, so the two lists can differ in length.
            if (isUnisextarif)
            {
                endDatumDynamischeZahlungsreihe = unisexEndDatum;
            }
            else
            {
                endDatumDynamischeZahlungsreihe = endeDatum.addYears(-1);
            }

            // The dynamic start payment has the same end value as the constant payment over the
            // dynamic row's years. It is 0 when the payment is not positive or a rate is negative.
            decimal dubJahresZahlungDynamischBeginnJahr = getDynamisierungEinerZahlungsreihe(beginnDatum, endDatumDynamischeZahlungsreihe, jahresZahlungStatisch, zins, dynamik);
            returnJahreszahlung.setJahresZahlungDynamischBeginnJahr(dubJahresZahlungDynamischBeginnJahr);

            IListJN<BetragDatum> listebd = getDynamisierungAnfangszahlungAlleJahre(beginnDatum, endDatumDynamischeZahlungsreihe, dubJahresZahlungDynamischBeginnJahr, dynamik);

            // Rows beyond the shorter list keep a dynamic payment of 0.
            for (int i = 0; i < Math.Min(listebd.size(), returnJahreszahlung.getAlleJahre().size()); i++)
            {
                returnJahreszahlung.getAlleJahre().get(i).setJahresZahlungDynamisch(MathUtilsJN.roundDefault(listebd.get(i).getBetragswert()));
            }
            return returnJahreszahlung;
        }

        /// <summary>
        /// Conformal period rate (1 + zins)^(1/m) − 1. An annual 0.06 gives about 0.004868 per
        /// month, which compounds back to 0.06 over twelve months.
        /// </summary>
        private static decimal getZinsNachAuszahlungsweise(decimal zins, Zahlungsweise auswahlungsweise)
        {
            decimal anzahlPeriodenForzins = getAnzahlPerioden(auswahlungsweise);
            return (decimal)Math.Pow(1 + (Convert.ToDouble(zins)), ((Convert.ToDouble(new decimal(1) / anzahlPeriodenForzins)))) - 1;
        }

        /// <summary>
        /// Without a unisex tariff the term counts whole calendar years between the dates, so 2020
        /// to 2030 gives 10. With one, the month difference from calculateMonthDifference is
        /// divided by 12 and one year is added, so the term can be fractional.
        /// </summary>
        private static decimal getDauer(bool isUnisextarif, DateTimeJN unisexEndDatum, DateTimeJN beginnDatum, DateTimeJN endDatum)
        {
            if (isUnisextarif)
            {
                return ((unisexEndDatum.calculateMonthDifference(beginnDatum) / 12m + 1));
            }
            else
                return (endDatum.getYear() - beginnDatum.getYear());
        }

        /// <summary>
        /// Runs the payout calculation without repayment suspension and returns only the dynamic
        /// start payment.
        /// </summary>
        public static decimal getVerrentungEinesKapitalwertsBeginnJahr(DateTimeJN beginnDatum, DateTimeJN endeDatum, decimal kapitalwertBeginnJahr, decimal zins, decimal dynamik, bool isUnisextarif, DateTimeJN unisexEndDatum, bool berechnungNachschuessig, Zahlungsweise zahlungsweise, bool berechnungUnterjaehrig, UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart)
        {
            OutputKapitalverrentung output = getVerrentungEinesKapitalwertsAlleJahre(beginnDatum, endeDatum, kapitalwertBeginnJahr, zins, dynamik, isUnisextarif, unisexEndDatum, berechnungNachschuessig, zahlungsweise, berechnungUnterjaehrig, false, unterjaehrigeVerzinsungsart);

            return output.getJahresZahlungDynamischBeginnJahr();
        }

        /// <summary>
        /// Period payment that uses up kapitalwertBeginnJahr over N = m × dauer periods: K × v^(N −
        /// s) × r / (v^N − 1), with v = 1 + r. Here s is 0 in arrears and 1 in advance. Example: K
        /// 100000, zins 0.06 with Zinseszins, monthly, dauer 10: r ≈ 0.004868 and v^120 ≈ 1.790848,
        /// so the payment in arrears is about 1102.
        /// </summary>
        private static decimal getUnterjaehrigeZahlungStatisch(Zahlungsweise zahlungsweise, decimal dauer, decimal zins, decimal kapitalwertBeginnJahr, decimal zinsNachAuszahlungsweise, UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart, bool berechnungNachschuessig)
        {
            if (zins > 0)
            {
                decimal zinsunterjaehrig = getZinsNachVerzinsungsart(unterjaehrigeVerzinsungsart, zahlungsweise, zins, zinsNachAuszahlungsweise);
                decimal dubV1 = 1 + zinsunterjaehrig;
                decimal dubV1_exp = getAnzahlPerioden(zahlungsweise) * dauer - getSchussFaktor(berechnungNachschuessig);
                decimal dubV1_3_exp = getAnzahlPerioden(zahlungsweise) * dauer;
                decimal dubV1_ZINSQUOTE = (decimal)Math.Pow(Convert.ToDouble(dubV1), Convert.ToDouble(dubV1_exp));
                decimal dubV1_3 = (decimal)Math.Pow(Convert.ToDouble(dubV1), Convert.ToDouble(dubV1_3_exp));
                decimal dubDauerErgebnisBerechnung = dubV1_3 - 1;

                // A zero denominator, for example with dauer 0, is replaced by 1 to avoid dividing
                // by zero.
                if (dubDauerErgebnisBerechnung == 0)
                {
                    dubDauerErgebnisBerechnung = 1;
                }

                decimal dubIntermediateResult = zinsunterjaehrig / dubDauerErgebnisBerechnung;

                return kapitalwertBeginnJahr * dubV1_ZINSQUOTE * dubIntermediateResult;
            }
            else
            {
                // Without positive interest the capital is split evenly over all periods. A dauer
                // of 0 makes this decimal division throw DivideByZeroException.
                return kapitalwertBeginnJahr / dauer / getAnzahlPerioden(zahlungsweise);
            }
        }

        /// <summary>
        /// Yearly payment that uses up the capital over dauer years: K × i × q^(dauer − s) /
        /// (q^dauer − 1), with q = 1 + zins. Example: 100000 at 0.06 over 10 years gives about
        /// 13586.80 in arrears and 12817.74 in advance.
        /// </summary>
        private static decimal getJahresZahlungStatischOhneUnterJaehriges(decimal dauer, decimal zins, bool berechnungNachschuessig, decimal kapitalwertBeginnJahr)
        {
            if (zins > 0)
            {
                decimal dubV1 = 1 + zins;
                decimal dubV1_exp = dauer - getSchussFaktor(berechnungNachschuessig);
                decimal dubV1_2 = (decimal)Math.Pow(Convert.ToDouble(dubV1), Convert.ToDouble(dubV1_exp));
                decimal dubV1_3 = zins * dubV1_2;
                decimal dubV3_exp = dauer;
                decimal dubV3 = (decimal)Math.Pow(Convert.ToDouble(dubV1), Convert.ToDouble(dubV3_exp));
                decimal dubDauerErgebnisBerechnung = dubV3 - 1;

                // A zero denominator is replaced by 1, as in the period formula.
                if (dubDauerErgebnisBerechnung == 0)
                {
                    dubDauerErgebnisBerechnung = 1;
                }

                decimal dubIntermediateResult = dubV1_3 / dubDauerErgebnisBerechnung;

                return kapitalwertBeginnJahr * dubIntermediateResult;
            }
            else
            {
                // Without interest the capital is divided by dauer, the same rule as the split
                // over dauer periods above.
                return kapitalwertBeginnJahr / dauer;
            }
        }

        private static decimal getJahresZahlungStatischMitUnterJaehriges(Zahlungsweise zahlungsweise, decimal unterjaehrigeZahlungStatisch)
        {
            // The yearly total of m equal period payments.
            return (unterjaehrigeZahlungStatisch * getAnzahlPerioden(zahlungsweise));
        }

        /// <summary>
        /// Zinseszins uses the conformal period rate. Any other mode splits the nominal rate
        /// linearly, as zins / m.
        /// </summary>
        private static decimal getZinsNachVerzinsungsart(UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart, Zahlungsweise zahlungsweise, decimal zins, decimal zinsNachAuszahlungsweise)
        {
            if (unterjaehrigeVerzinsungsart == UnterjaehrigeVerzinsungsart.Zinseszins)
            {
                return zinsNachAuszahlungsweise;
            }
            else
            {
                return (zins / getAnzahlPerioden(zahlungsweise));
            }
        }

        /// <summary>
        /// In advance the exponent drops by one period, which divides the arrears payment by one
        /// period's growth factor.
        /// </summary>
        private static int getSchussFaktor(bool berechnungNachschuessig)
        {
            if (berechnungNachschuessig)
            {
                return 0;
            }
            return 1;
        }

        /// <summary>
        /// Present value at the begin year of a yearly payment list paid in m equal installments
        /// per year. Each year's installments, made at the start of each period, are valued at the
        /// start of that year with the conformal period rate, then discounted by whole years at
        /// zins, and the rounded values are summed. Entries are read by position, so the list needs
        /// one entry per year of the range.
        /// </summary>
        public static decimal getNoetigerAnfangsKapitalWertFuerZahlungsreihe(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> jahreszahlung, decimal zins, Zahlungsweise auszahlungsweise)
        {

            // A negative rate returns 0 instead of a value.
            if (zins < 0)
            {
                return 0;
            }

            decimal anzahlPeriodenForzins = getAnzahlPerioden(auszahlungsweise);

            decimal anfangskapitalwert = 0;

            decimal zinsNachAuszahlungsweise = getZinsNachAuszahlungsweise(zins, auszahlungsweise);

            // (1 + zinsNachAuszahlungsweise)^m equals 1 + zins up to double rounding.
            decimal v1_q12 = (decimal)Math.Pow(1 + (Convert.ToDouble(zinsNachAuszahlungsweise)), (Convert.ToDouble(anzahlPeriodenForzins)));
            decimal v1_q12minus1 = v1_q12 - 1;

            for (int jahr = 0; jahr <= (endJahr.getYear() - beginnJahr.getYear()); jahr++)
            {
                decimal v1Jahr = (decimal)Math.Pow(1 + (Convert.ToDouble(zins)), jahr);

                decimal v1Jahreszahlung = jahreszahlung.get(jahr).getBetragswert() / anzahlPeriodenForzins;

                decimal werteintrag;
                // Zero interest makes the period rate exactly 0, so the annual amount is taken
                // undiscounted instead of dividing by zero.
                if (zinsNachAuszahlungsweise == 0)
                {
                    werteintrag = jahreszahlung.get(jahr).getBetragswert();
                }
                else
                {
                    // v1Jahreszahlung × (1 + p) / q × (q − 1) / p, with p the period rate and q =
                    // (1 + p)^m, is the value at the start of the year of m installments paid at
                    // the start of each period. Dividing by (1 + zins)^jahr brings it back to the
                    // begin year.
                    werteintrag = MathUtilsJN.roundDefault(v1Jahreszahlung * (1 + zinsNachAuszahlungsweise) / v1_q12 * (v1_q12minus1 / zinsNachAuszahlungsweise) / v1Jahr);
                }

                anfangskapitalwert += werteintrag;
            }

            return anfangskapitalwert;
        }

        public static decimal getNoetigerAnfangsKapitalWertFuerZahlungsreihe(DateTimeJN beginnJahr, DateTimeJN endJahr, IListJN<BetragDatum> jahreszahlung, decimal zins)
        {
            return getNoetigerAnfangsKapitalWertFuerZahlungsreihe(beginnJahr, endJahr, jahreszahlung, zins, Zahlungsweise.monatlich);
        }

        public static decimal getNoetigerAnfangsKapitalWertFuerZahlungsreihe(IListJN<BetragDatum> jahreszahlung, decimal zins)
        {
            if (jahreszahlung.size() > 0)
            {
                // The range is taken from the dates of the first and last entries, with monthly
                // installments as the default. An empty list gives 0.
                return getNoetigerAnfangsKapitalWertFuerZahlungsreihe(jahreszahlung.get(0).getDatum(), jahreszahlung.get(jahreszahlung.size() - 1).getDatum(), jahreszahlung, zins);
            }
            return 0;
        }

        /// <summary>
        /// Periods per year. Any mode not listed counts as monthly here, whereas the int overload
        /// of getFaktorZahlungsweise falls back to 1.
        /// </summary>
        public static int getAnzahlPerioden(Zahlungsweise zahlungsweise)
        {
            if (zahlungsweise == Zahlungsweise.einmalig || zahlungsweise == Zahlungsweise.JAEHRLICH)
            {
                return 1;
            }
            else if (zahlungsweise == Zahlungsweise.halbjaehrlich)
            {
                return 2;
            }
            else if (zahlungsweise == Zahlungsweise.vierteljaehrlich)
            {
                return 4;
            }
            else if (zahlungsweise == Zahlungsweise.monatlich)
            {
                return 12;
            }
            return 12;
        }

        /// <summary>
        /// Starts the search at a rate of 0.001 per period of the cash flows. Any exception yields
        /// 0, the same value as a computed rate of 0.
        /// </summary>
        public static decimal getInternerZinsfuss(decimal[] cashflow)
        {
            try
            {
                return izf(cashflow, 0.001m);
            }
            catch (Exception e)
            {
                Console.WriteLine("getInternerZinsfuss -> Exception: " + e);
                return 0.0m;
            }
        }

        /// <summary>
        /// Secant search for the rate at which the present value of the cash flows (optPV2) is
        /// zero, with precision as the first guess. It returns 0 for fewer than two values, a guess
        /// at or below −1, a flat secant, or no convergence within 40 steps.
        /// </summary>
        private static decimal izf(decimal[] values, decimal precision)
        {
            decimal h, j, test, d, e1, pdv, toleranz;
            int n, esum;
            try
            {
                // A null array throws here, and the exception is caught and 0 returned.
                n = values.Length - 1;
            }
            catch (Exception e)
            {
                Console.WriteLine("izf -> Exception: " + e);
                return 0;
            }

            esum = n + 1;
            if (precision <= -1)
            {
                return 0;
            }
            if (esum <= 1)
            {
                return 0;
            }
            if (values[0] > 0)
            {
                test = values[0];
            }
            else
            {
                test = -values[0];
            }
            // test becomes the largest absolute cash flow.
            for (int i = 0; i <= n; i++)
            {
                if (values[i] > test)
                {
                    test = values[i];
                }
                else if (-values[i] > test)
                {
                    test = -values[i];
                }
            }
            // The tolerance for the present value is the largest flow times 1e-9, so it scales
            // with the size of the amounts.
            toleranz = test * 0.0000001m * 0.01m;
            h = precision;
            d = optPV2(values, h);
            // The second starting point lies 0.00001 above the guess when the present value is
            // positive, and below it otherwise.
            if (d > 0)
            {
                j = h + 0.00001m;
            }
            else
            {
                j = h - 0.00001m;
            }
            if (j <= -1)
            {
                return 0;
            }
            pdv = optPV2(values, j);

            // Each pass draws the secant through (h, d) and (j, pdv) and moves to its root.
            for (int i = 0; i <= 39; i++)
            {
                // When both points have the same value the secant is flat. h is nudged 0.00001
                // away from j and evaluated again, and a pair that is still flat ends the search
                // with 0.
                if (pdv - d == 0)
                {
                    if (j - h > 0)
                    {
                        h = h - 0.00001m;
                    }
                    else
                    {
                        h = h + 0.00001m;
                    }
                    d = optPV2(values, h);
                    if (pdv - d == 0)
                    {
                        //warning... unable to calculate rate of return (0 is returned)
                        return 0;
                    }
                }
                h = j - (j - h) * pdv / (pdv - d);
                // A step to −1 or below would make 1 + rate non-positive, so the new point is set
                // halfway between j and −1.
                if (h <= -1)
                {
                    h = (j - 1) * 0.5m;
                }
                d = optPV2(values, h);
                if (h - j > 0)
                {
                    test = h - j;
                }
                else
                {
                    test = j - h;
                }
                if (d > 0)
                {
                    e1 = d;
                }
                else
                {
                    e1 = -d;
                }
                // The search has converged when the present value is within tolerance and the step
                // is below 1e-7.
                if (e1 < toleranz && test < 0.0000001m)
                {
                    return h;
                }
                // The swap goes through test so that j always holds the newest point and h the
                // previous one, with pdv and d following them.
                test = d;
                d = pdv;
                pdv = test;
                test = h;
                h = j;
                j = test;
            }
            return 0;
        }

        /// <summary>
        /// Present value of the flows discounted at guess per step, measured at the first non-zero
        /// flow: leading zeros are skipped, then the sum runs from the last flow back. Example:
        /// [−100, 110] at 0.10 gives 110 / 1.1 − 100 = 0. Skipping leading zeros only rescales the
        /// value by a positive factor, so its root is unchanged. An all-zero array gives 0.
        /// </summary>
        private static decimal optPV2(decimal[] valueArray, decimal guess)
        {
            int firstItemIndex;
            int lastItemIndex;
            decimal np1, pv1;

            firstItemIndex = 0;
            lastItemIndex = (valueArray.Length) - 1;

            // Backwards is done for computational efficiency
            pv1 = 0;
            np1 = 1 + guess;
            while (firstItemIndex <= lastItemIndex && valueArray[firstItemIndex] == 0)
            {
                firstItemIndex = firstItemIndex + 1;
            }

            for (int j = firstItemIndex; j <= lastItemIndex; j++)
            {
                int noteI = (lastItemIndex - j) + firstItemIndex;
                pv1 = pv1 / np1;
                pv1 = pv1 + valueArray[noteI];
            }
            return pv1;
        }

        /// <summary>
        /// Builds the borrower's cash flows per period: the net payout first, then either
        /// interest-only payments with the principal at the end, or equal annuity payments. It
        /// takes their internal rate per period and compounds it to an annual effective rate.
        /// Example: 10000 paid out in full, 0.06 nominal, one year, monthly, interest only gives
        /// 10000, eleven flows of −50, then −10050; the period rate 0.005 gives 1.005^12 − 1 ≈
        /// 0.061678.
        /// </summary>
        public static decimal getEffektivzins(decimal darlehensbetrag, decimal auszahlungInProzent, decimal zinssatzNominalProJahr, int laufzeit, Zahlungsweise zahlungsweise, bool endfaelligeTilgung)
        {
            // A term of 0 or a nominal rate of 0 returns the nominal rate unchanged.
            if ((laufzeit == 0) || (zinssatzNominalProJahr == 0))
                return zinssatzNominalProJahr;

            decimal effektiverZinsSatz, intRes;

            int dubZahlungWeise = getFaktorZahlungsweise(zahlungsweise);

            int dubAnzahlDarlehensTilgung = laufzeit * dubZahlungWeise;
            int dubAnzahlDarlehensTilgung2 = dubAnzahlDarlehensTilgung + 1;

            //annuitätenzins entspricht monatlichem Zinssatz
            decimal dubAnnuitaetenzins = zinssatzNominalProJahr / dubZahlungWeise;

            // The growth factor over all N periods, (1 + r)^N.
            decimal dubAnnuitaetenzinsUnterjaehrig = (decimal)Math.Pow(1d + (Convert.ToDouble(dubAnnuitaetenzins)), dubAnzahlDarlehensTilgung);

            decimal dubAnnuitaet = 1 / dubAnzahlDarlehensTilgung;

            if ((dubAnnuitaetenzinsUnterjaehrig - 1) != 0)
            {
                // The annuity per unit of loan, q^N × r / (q^N − 1). With r = 0.005 and N = 12 it
                // is about 0.086066.
                dubAnnuitaet = dubAnnuitaetenzinsUnterjaehrig * dubAnnuitaetenzins / (dubAnnuitaetenzinsUnterjaehrig - 1);
            }

            decimal[] dblToArray = new decimal[dubAnzahlDarlehensTilgung2];

            // The payout is the loan times auszahlungInProzent as given, so 0.98 makes the first
            // flow 98 % of the loan.
            dblToArray[0] = darlehensbetrag * auszahlungInProzent;


            //Darlehenstilgungen im Tilgungszeitraum laut Formel
            for (int i = 1; i < (dubAnzahlDarlehensTilgung + 1); i++)
            {
                // Interest-only flows are loan × period rate, and annuity flows are loan × annuity
                // factor. Both are negative against the positive payout.
                if (endfaelligeTilgung == true)
                {
                    dblToArray[i] = -darlehensbetrag * dubAnnuitaetenzins;
                }
                else
                {
                    dblToArray[i] = -darlehensbetrag * dubAnnuitaet;
                }
            }

            if (endfaelligeTilgung == true)
            {
                // With interest-only repayment the whole principal is added to the outflow of the
                // last period.
                dblToArray[dubAnzahlDarlehensTilgung] = dblToArray[dubAnzahlDarlehensTilgung] - darlehensbetrag;
            }

            // The rate found is per period of the payment mode, which is why the effective rate
            // compounds it m times.
            intRes = getInternerZinsfuss(dblToArray);

            //Effektivverzinsung
            effektiverZinsSatz = (decimal)(Math.Pow(1d + Convert.ToDouble(intRes), dubZahlungWeise) - 1d);

            return effektiverZinsSatz;
        }


        /// <summary>
        /// Periods per year for the effective-rate calculation. Modes not listed, including yearly,
        /// give 1.
        /// </summary>
        public static int getFaktorZahlungsweise(Zahlungsweise zahlungsweise)
        {
            switch (zahlungsweise)
            {
                case Zahlungsweise.einmalig:
                    return 1;
                case Zahlungsweise.halbjaehrlich:
                    return 2;
                case Zahlungsweise.vierteljaehrlich:
                    return 4;
                case Zahlungsweise.monatlich:
                    return 12;
                default:
                    return 1;
            }
        }


        /// <summary>
        /// Books the same amount, relevanteErparnis, for each year from the begin year up to the
        /// year before the end year. It computes the end value of those years in arrears, without
        /// costs. The part lost through the missing period comes from
        /// getFehlenderKapitalwertEinerZahlungsreihe, and the remaining capital is the end value
        /// minus that loss.
        /// </summary>
        public static OutputWiederanlageKapital getOutputWiederanlageKapital(DateTimeJN beginnDatum, DateTimeJN endDatum, decimal relevanteErparnis, decimal zins, int fehlendeZeit, Zeitraum zeitraum)
        {
            OutputWiederanlageKapital ergebnisWerte = new OutputWiederanlageKapital();
            IListJN<BetragDatum> listJahreszahlung = new ListJN<BetragDatum>();
            for (int i = (beginnDatum.getYear()); i < (endDatum.getYear()); i++)
            {
                listJahreszahlung.add(new BetragDatum(relevanteErparnis, i));
            }

            ergebnisWerte.setZins(zins);
            ergebnisWerte.setWiederanlageKapital(MathUtilsJN.roundDefault(FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(beginnDatum, endDatum.addYears(-1), listJahreszahlung, zins, false, 0, 0, false, 0, 0, 5, true, Zahlungsweise.einmalig, getAnzahlPerioden(Zahlungsweise.einmalig), 0, 0, false, true)));
            // The missing-capital calculation takes the already rounded end value as its
            // reference.
            ergebnisWerte.setFehlendesKapital(MathUtilsJN.roundDefault(FinancialRechner.getFehlenderKapitalwertEinerZahlungsreihe(beginnDatum, endDatum.addYears(-1), listJahreszahlung, zins, true, fehlendeZeit, ergebnisWerte.getWiederanlageKapital(), zeitraum)));
            ergebnisWerte.setVerbleibendesKapital(ergebnisWerte.getWiederanlageKapital() - ergebnisWerte.getFehlendesKapital());
            return ergebnisWerte;
        }

        /// <summary>
        /// Searches, in steps of 100, for a contract sum bausparsumme at which the savings balance
        /// divided by the sum reaches the minimum allotment quote. The closing fee depends on the
        /// sum and lowers the balance, so each pass recomputes the savings phase with the fee from
        /// the previous guess.
        /// </summary>
        public static OutputBausparvertrag getBausparvertrag(DateTimeJN beginnjahr, DateTimeJN endJahr, IListJN<BetragDatum> sparleistungAnsparphase, decimal ansparZins, decimal quoteBausparabschlussgebuehr, int anzahlVerteiljahre, decimal mindestZuteilungsQuote, Zahlungsweise zahlungsweise, int ansparDauer)
        {
            OutputBausparvertrag returnOutput = new OutputBausparvertrag();

            decimal bausparsumme = 0;
            decimal abschlussgebuehr = 0;
            decimal alteBausparsumme = 0;

            decimal dubTlgBausparsumme = 0;
            decimal changeSum = 0;

            bool berechnungFertig = false;

            decimal ZuteilungsQuote;

            OutputEndKapitalwertEinerZahlungsreihe verrentungBausparvertrag;

            do
            {
                // The quote stays 0 on the first pass, when there is no sum to compare with yet.
                ZuteilungsQuote = 0m;

                // Savings phase in advance, with all periods of the end year paid and the closing
                // fee as a euro amount spread over anzahlVerteiljahre. The part not yet
                // distributed by the end is deducted then.
                verrentungBausparvertrag = FinancialRechner.getEndKapitalwertEinerZahlungsreiheAlleJahre(beginnjahr, endJahr, sparleistungAnsparphase, ansparZins, false, 0, 0, true, abschlussgebuehr, 0, anzahlVerteiljahre, false, zahlungsweise, getAnzahlPerioden(zahlungsweise), 0, 0, true, false);
                decimal ueberzahlungAnsparsumme = verrentungBausparvertrag.getKapitalwertEndjahr();



                // changeSum counts the passes. From the second pass on, the quote compares the
                // balance with the previous guess. A previous sum of 0 makes the quote equal the
                // minimum, which ends the search.
                if (changeSum != 0)
                {
                    //Prüfung division durch null
                    if (alteBausparsumme == 0)
                    {
                        ZuteilungsQuote = mindestZuteilungsQuote;
                    }
                    else
                    {
                        ZuteilungsQuote = ueberzahlungAnsparsumme / alteBausparsumme;
                    }
                }

                // The search stops when the quote hits the minimum exactly, or lies above it while
                // the previous quote was below. With a positive minimum the previous quote is
                // still 0 on the second pass, so a quote above the minimum stops at once. A quote
                // below it lowers the sum by 100 per pass until it crosses.
                if (changeSum != 0 && (ZuteilungsQuote == mindestZuteilungsQuote || (ZuteilungsQuote > mindestZuteilungsQuote && dubTlgBausparsumme < mindestZuteilungsQuote)))
                {
                    berechnungFertig = true;
                }
                else
                {
                    // On the first pass the sum becomes the largest multiple of 100 whose minimum
                    // quote the fee-free balance covers. Example: a balance of 12345 and a quote
                    // of 0.4 give 12345 / 0.4 = 30862.5, hence 30800.
                    if (changeSum == 0)
                    {
                        //"Mindestzuteilungsquote im Ansparzeitraum eingehalten => Berechnung von Zielbetrag");
                        bausparsumme = Math.Floor(ueberzahlungAnsparsumme / mindestZuteilungsQuote / 100) * 100;
                    }
                    else if (ZuteilungsQuote < mindestZuteilungsQuote)
                    {
                        //"Mindestzuteilungsquote im Ansparzeitraum unterschritten => Herabsetzung Zielbetrags um 100 €");
                        bausparsumme = alteBausparsumme - 100;
                    }
                    else if (ZuteilungsQuote > mindestZuteilungsQuote)
                    {
                        //"Mindestzuteilungsquote im Ansparzeitraum überschritten => Erhöhung Zielbetrags um 100 €");
                        bausparsumme = alteBausparsumme + 100;
                    }
                    // The fee for the next pass follows the new sum, and the sum is kept as the
                    // base for the next quote.
                    abschlussgebuehr = bausparsumme * quoteBausparabschlussgebuehr;
                    alteBausparsumme = bausparsumme;
                }

                changeSum++;
                // Keeps this pass's quote for the crossing test on the next pass.
                dubTlgBausparsumme = ZuteilungsQuote;
            }
            while (!berechnungFertig);


            // After the search the contract figures come from the last pass, whose fee belongs to
            // the returned sum.
            for (int jahr = 0; jahr < verrentungBausparvertrag.getAlleJahre().size(); jahr++)
            {
                decimal ergebnisEigenKapitalwertAnsparphasenjahr = 0;

                // Yearly savings values are reported only for a positive savings duration.
                // Otherwise every year shows 0 but keeps its year.
                if (ansparDauer > 0)
                {
                    ergebnisEigenKapitalwertAnsparphasenjahr = verrentungBausparvertrag.getAlleJahre().get(jahr).getKapitalwert();
                }
                returnOutput.getEigenKapitalwertAnsparjahrAlleJahre().add(new BetragDatum(ergebnisEigenKapitalwertAnsparphasenjahr, verrentungBausparvertrag.getAlleJahre().get(jahr).getJahr()));
            }

            // A savings duration of 0 sets the contract figures to 0. The quote and the interest
            // after costs below are still set from the last pass.
            if (ansparDauer == 0)
            {
                returnOutput.setEigenKapitalwertAnsparEndjahr(0);
                returnOutput.setBausparsumme(0);
                returnOutput.setBauspardarlehen(0);
                returnOutput.setBausparabschlussgebuehr(0);
            }
            else
            {
                returnOutput.setEigenKapitalwertAnsparEndjahr(verrentungBausparvertrag.getKapitalwertEndjahr());
                returnOutput.setBausparsumme(bausparsumme);
                // The loan part is the contract sum minus the savings balance at the end.
                returnOutput.setBauspardarlehen(returnOutput.getBausparsumme() - returnOutput.getEigenKapitalwertAnsparEndjahr());
                returnOutput.setBausparabschlussgebuehr(abschlussgebuehr);
            }

            returnOutput.setZuteilungsQuote(ZuteilungsQuote);
            decimal sumSparleistung = 0;
            foreach (BetragDatum o in sparleistungAnsparphase)
            {
                sumSparleistung += o.getBetragswert();
            }
            // Interest after costs compares the end balance with the plain sum of all savings
            // payments, so fees and deductions lower it.
            returnOutput.setBausparzinsenNachKosten(verrentungBausparvertrag.getKapitalwertEndjahr() - sumSparleistung);
            return returnOutput;
        }



    }
}
