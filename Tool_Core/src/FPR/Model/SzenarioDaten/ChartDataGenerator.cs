/*
 * Turns the figures of an FPRSzenario and its VersorgungsWegBasisrente into DataTables, one per
 * diagram: a break-even curve, a yield comparison and a tax-saving comparison. Each public static
 * method reads the scenario and builds a new table, so the methods share no state and can be
 * called in any order. The break-even table samples the cumulative net pension series at six ages
 * around the break-even age. It then passes those points through reduceChartValues, which drops
 * repeated or unmatched ones, before filling the rows.
 */
using System;
using System.Data;

using Common_Base.Application;
using Common_Base.Enums;

using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;

using Common_Core.Model.SzenarioDaten;

using EvraRia.Collection.Interfaces;
using EvraRia.Collection;


namespace Tool_Core.FPR.Model.SzenarioDaten
{
    /// <summary>
    /// Datenprovider für die Diagramme in der FPR.
    /// </summary>
    public class ChartDataGenerator
    {
        /// <summary>
        /// Builds rows of age, cumulative net pension and total net contributions, with the same
        /// contribution value in every row. The series is expected to be non-empty, because its
        /// first and last entries are read unconditionally.
        /// </summary>
        public static DataTable generateChartDataBreakEven(FPRSzenario szenario)
        {

            VersorgungsWegBasisrente  vwBasisrente = szenario.getVersorgungsWegBasisrente();

            DataTable dataTable = new DataTable();
            dataTable.Columns.Add("Jahr", typeof(String));
            dataTable.Columns.Add("Summe Nettorenten", typeof(Double));
            dataTable.Columns.Add("Summe Nettobeitr\u00e4ge", typeof(Double));

            Decimal nettoBeitraege = vwBasisrente.getNettoBeitraege();

            IListJN<KeyValuePairJN<Int32, Decimal>> summeNettorenten = szenario.getSummeNettorenten();
            Int32 n = summeNettorenten.size();
            Int32 breakEvenAlter = szenario.getBreakEvenAlter();
            // A break-even age of 0 counts as not set, and the key at index size/2 is used
            // instead; for example, 29 entries give index 14.
            if (breakEvenAlter == 0)
            {
                Int32 middleIndex = summeNettorenten.size() / 2;
                breakEvenAlter = summeNettorenten.get(middleIndex).getKey();
            }

            Int32 alterKundeAnfang = summeNettorenten.get(0).getKey();
            Int32 alterKundeEnde = summeNettorenten.get(n - 1).getKey();
            // Each side of the break-even age is split into thirds to place two sample ages on
            // either side. Example: ages 67 to 95 with break-even 80 give deltas 5 and 4.33, so
            // j=85, k=90, i=80-5=75 and h=75-4=71.
            Decimal deltaEndeToBreakEven = (alterKundeEnde - breakEvenAlter) / new Decimal(3.0);
            Decimal deltaBreakEvenToAnfang = (Decimal)(breakEvenAlter * 1.0 - alterKundeAnfang) / new Decimal(3.0);
            Int32 j = breakEvenAlter + (Int32)(Math.Ceiling(deltaEndeToBreakEven));
            Int32 k = j + (Int32)(Math.Floor(deltaEndeToBreakEven));
            Int32 i = breakEvenAlter - (Int32)(Math.Ceiling(deltaBreakEvenToAnfang));
            Int32 h = i - (Int32)(Math.Floor(deltaBreakEvenToAnfang));

            // -1 marks a sample age that has no entry in the series; reduceChartValues drops such
            // points after the first.
            Decimal decimalFirstTwo = new Decimal(-1.0);
            Decimal decimalSecondTwo = new Decimal(-1.0);
            Decimal decimalBreakEven = new Decimal(-1.0);
            Decimal decimalPreLast = new Decimal(-1.0);
            Decimal decimalLast = new Decimal(-1.0);
            Decimal decimalEnd = new Decimal(-1.0);

            // One pass checks each entry against all six sample ages; when sample ages coincide,
            // the same sum fills several slots.
            foreach (KeyValuePairJN<Int32, Decimal> _kv in summeNettorenten)
            {
                Int32 age = _kv.getKey();
                Decimal sum = _kv.getValue();

                if (age == h)
                {
                    decimalFirstTwo = sum;
                }
                if (age == i)
                {
                    decimalSecondTwo = sum;
                }
                if (age == breakEvenAlter)
                {
                    decimalBreakEven = sum;
                }
                if (age == j)
                {
                    decimalPreLast = sum;
                }
                if (age == k)
                {
                    decimalLast = sum;
                }
                if (age == alterKundeEnde)
                {
                    decimalEnd = sum;
                }
            }

            // Rows run in the order h, i, break-even, j, k and end, which is ascending age when
            // the break-even age lies inside the series.
            IListJN<Decimal[]> values = new ListJN<Decimal[]>();
            values.add(new Decimal[] {h, decimalFirstTwo, nettoBeitraege});
            values.add(new Decimal[] {i, decimalSecondTwo, nettoBeitraege});
            values.add(new Decimal[] {breakEvenAlter, decimalBreakEven, nettoBeitraege});
            values.add(new Decimal[] {j, decimalPreLast, nettoBeitraege});
            values.add(new Decimal[] {k, decimalLast, nettoBeitraege});
            values.add(new Decimal[] {alterKundeEnde, decimalEnd, nettoBeitraege});

            // duplizierte Eintraege entfernen, da:
            // 1. Y Werte gleich sind --> 1. Chartwert nicht eingezeichnet
            // 2. Break Even nicht erreicht wird --> Chart buggy
            values = reduceChartValues(values);

            foreach (Decimal[] vals in values)
            {
                dataTable.Rows.Add(new Object[] { vals[0], vals[1], vals[2] });
            }
            
            return dataTable;
        }

        /// <summary>
        /// Always keeps the first point, then skips any point whose age equals that of its
        /// predecessor in the input list, or whose pension sum is still the -1 marker. Example: end
        /// 95 and break-even 94 give j=k=95, so only the first of the three age-95 points survives.
        /// </summary>
        private static IListJN<Decimal[]> reduceChartValues(IListJN<Decimal[]> chartValues)
        {
            IListJN<Decimal[]> reducedValues = new ListJN<Decimal[]>();

            for (int i = 0; i < chartValues.size(); i++)
            {
                Decimal[] val = chartValues.get(i);

                if (i > 0)
                {
                    Decimal[] previous_val = chartValues.get(i - 1);
                    if (val[0] == previous_val[0])   // duplicated entry
                    {
                        continue;
                    }

                    if (val[1] == new Decimal(-1))   // dieser Wert soll ausgetaucht werden - bei BreakEven-Alter liegen keine Renten vor
                    {
                        continue;
                    }
                }

                reducedValues.add(val);
            }

            return reducedValues;
        }

        /// <summary>
        /// Two rows: the Basisrente yield after tax with a zero reduction, and the alternative
        /// product's yield after tax with its tax reduction in the second value column.
        /// </summary>
        public static DataTable generateChartDataRenditevergleich(FPRSzenario szenario)
        {

            VersorgungsWegBasisrente vwBasisrente = szenario.getVersorgungsWegBasisrente();

            Decimal renditeNachSteuer = vwBasisrente.getVersorgungswegeOutput().getVersorgungGesamt().getRendite();
            String renditeNachSteuerText = "m\u00f6gliche Rendite\nnach Steuern";
            String renditeNachSteuerTextAlt = "m\u00f6gliche Rendite nach\nSteuern alternatives Sparprodukt";

            // For an individually chosen yield target, the alternative row's label ends with the
            // display text of the chosen proposal.
            if (szenario.getRenditevorgabe() == Tool_Core.FPR.Types.Enums.Renditevorgabe.INDIVIDUELL)
            {
                String suffix = EnumTextPairProvider.getEnumTextPair(szenario.getRenditevorschlag()).getText();
                renditeNachSteuerTextAlt = "m\u00f6gliche Rendite\nnach Steuern" + suffix;
            }

            DataTable chartDataRenditevergleich = new DataTable();
            chartDataRenditevergleich.Columns.Add("bez", typeof(String));
            chartDataRenditevergleich.Columns.Add(renditeNachSteuerText, typeof(Decimal));
            chartDataRenditevergleich.Columns.Add("Renditeminderung\nAbgeltungsteuer", typeof(Decimal));

            chartDataRenditevergleich.Rows.Add(new Object[] { "m\u00f6gliche Rendite nach\nSteuern Basisrente", renditeNachSteuer, 0 } );
            chartDataRenditevergleich.Rows.Add(new Object[] { renditeNachSteuerTextAlt, szenario.getRenditeNachSteuer(), szenario.getRenditeMinderungSteuer() } );

            return chartDataRenditevergleich;
        }

        /// <summary>
        /// Returns two rows, tax saving and net contribution; aktuellesJahr chooses between values
        /// for the calculation year and totals over the whole period.
        /// </summary>
        public static DataTable generateChartDataSteuerersparnis(FPRSzenario szenario, bool aktuellesJahr)
        {

            VersorgungsWegBasisrente vwBasisrente = szenario.getVersorgungsWegBasisrente();

            DataTable chartDataSteuerersparnis = new DataTable();
            chartDataSteuerersparnis.Columns.Add("Beschreibung", typeof(String));
            chartDataSteuerersparnis.Columns.Add("Wert", typeof(Decimal));

            if (aktuellesJahr)
            {
                // The year comes from the application context's calculation date, and both yearly
                // values are divided by 12.
                Int32 jahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                chartDataSteuerersparnis.Rows.Add(new Object[] { "Steuerersparnis", vwBasisrente.getSteuerErsparnisJahrI(jahr) / 12 } );
                chartDataSteuerersparnis.Rows.Add(new Object[] { "Nettobeitrag", ListHelper.getJahresWertBetragDatum(vwBasisrente.getNettobeitragAlleJahre(), jahr) / 12 } );
            }
            else
            {
                // Totals: the tax saving summed over VIPA.SUMME_I_IX and the overall net
                // contributions, neither divided.
                chartDataSteuerersparnis.Rows.Add(new Object[] { "Steuerersparnis", vwBasisrente.getSteuerErsparnisSumme(VIPA.SUMME_I_IX) } );
                chartDataSteuerersparnis.Rows.Add(new Object[] { "Nettobeitrag", vwBasisrente.getNettoBeitraege() } );
            }

            return chartDataSteuerersparnis;
        }

    }

}
