/*
 * Computes a compound-interest table for a single deposit. It builds a yearly payment series with
 * the capital in the first year and zeros after it, and passes the series to FinancialRechner with
 * yearly payment mode. Each resulting year then becomes an OutputZinsrechner row of start capital,
 * end capital and interest.
 */
using ZaldeNor.Calc_Financial.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;

namespace ZaldeNor.Calc_Financial.Rechner
{
    public class Zinsrechner
    {
        public static IListJN<OutputZinsrechner> berechneZins(int laufzeit, decimal zinssatz, decimal kapital)
        {
            IListJN<BetragDatum> zahlungsreihe = new ListJN<BetragDatum>();
            IListJN<OutputZinsrechner> erg = new ListJN<OutputZinsrechner>();

            //Initialisieren der Zahlungereihe
            for (int i = 0; i < laufzeit; i++)
            {
                // Adds one zero payment per year, dated 1 January of year 1 plus i; laufzeit must
                // be at least 1 because entry 0 is set right after.
                zahlungsreihe.add(new BetragDatum(0, new DateTimeJN(1, 1, 1).addYears(i)));
            }
            zahlungsreihe.get(0).setBetragswert(kapital);

            // The end date is year 1 plus laufzeit - 1, the date of the last entry in the payment
            // series.
            OutputEndKapitalwertEinerZahlungsreihe ausgabe = FinancialRechner.getEndKapitalwertEinerZahlungsreiheAlleJahre(new DateTimeJN(1, 1, 1),
                    new DateTimeJN(1, 1, 1).addYears(laufzeit - 1), zahlungsreihe, Convert.ToDecimal(zinssatz),
                    false, 0, 0, false, 0, 0, laufzeit, false, Zahlungsweise.JAEHRLICH, FinancialRechner.getAnzahlPerioden(Zahlungsweise.JAEHRLICH),
                    0, 1, false, false);
            for (int i = 0; i < ausgabe.getAlleJahre().size(); i++)
            {
                decimal kapitalWert = 0;
                // Year 0 starts from its payment after costs, and every later year starts from the
                // previous year's end capital. With laufzeit 3, the start of year 2 equals the end
                // of year 1, which in turn started from the end of year 0.
                if (i == 0)
                {
                    kapitalWert = ausgabe.getAlleJahre().get(i).getJahresZahlungNachKosten();
                }
                else //falls ein weiteres Jahr folgt, wird der Endkapitalwert des Vorjahres übernommen
                {
                    kapitalWert = ausgabe.getAlleJahre().get(i - 1).getKapitalwert();
                }

                erg.add(new OutputZinsrechner(ausgabe.getAlleJahre().get(i).getJahr(), kapitalWert, ausgabe.getAlleJahre().get(i).getKapitalwert(), ausgabe.getAlleJahre().get(i).getZinsen()));
            }
            return erg;
        }
    }
}
