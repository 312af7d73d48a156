/*
 * Builds a yearly loan repayment table. FinancialRechner computes a capital annuity over the given
 * number of years, and each year except the last is copied into an OutputDarlehensrechner row
 * whose annuity is that year's interest plus capital consumption.
 */
using ZaldeNor.Calc_Financial.Types;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_Financial.Rechner
{
    public class Darlehenrechner
    {
        public static IListJN<OutputDarlehensrechner> berechneDarlehen(decimal kapital,
            decimal zins, int jahr, Zahlungsweise zahlungsweise, UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart)
        {
            IListJN<OutputDarlehensrechner> erg = new ListJN<OutputDarlehensrechner>();

            // Start and end dates fall on 1 January of year 1 and of year 1 plus jahr, so the span
            // is exactly jahr years.
            OutputKapitalverrentung ausgabe1 = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(new DateTimeJN(1, 1, 1), new DateTimeJN(1, 1, 1).addYears(jahr),
                    kapital, zins, 0, false, new DateTimeJN(1, 1, 1).addYears(jahr), true, zahlungsweise, false, false, unterjaehrigeVerzinsungsart);

            // The final year is skipped by size() - 1; an empty year list gives a bound of -1 and
            // an empty result.
            for (int i = 0; i < ausgabe1.getAlleJahre().size() - 1; i++)
            {
                // The annuity is derived here, not read: for example, interest 300 plus capital
                // consumption 700 gives 1000.
                erg.add(new OutputDarlehensrechner(ausgabe1.getAlleJahre().get(i).getJahr(), ausgabe1.getAlleJahre().get(i).getJahresZinsenStatisch(),
                   ausgabe1.getAlleJahre().get(i).getKapitalverzehrStatisch(), ausgabe1.getAlleJahre().get(i).getRestKapitalwertStatisch(),
                   ausgabe1.getAlleJahre().get(i).getJahresZinsenStatisch() + ausgabe1.getAlleJahre().get(i).getKapitalverzehrStatisch()));
            }

            return erg;
        }
    }
}
