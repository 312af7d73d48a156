/*
 * Builds DataTables for two charts: a break-even chart and a two-row comparison of after-tax
 * returns for the base pension and an alternative savings product. The break-even chart samples
 * summed net pensions at six ages and sets each against a constant total of net contributions.
 * generateChartDataBreakEven picks those ages from the list's first key, its last key and the
 * break-even age, and looks up their values in one pass. It then hands the six rows to
 * reduceChartValues, which drops repeated ages and ages with no match before the rows go into the
 * table. Both methods are static and keep no state.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using System.Data;
using System.Xml.Serialization;

namespace Tool_Core.UKR.Model.SzenarioDaten
{
    public class ChartDataGenerator
    {
        /// <summary>
        /// Expects summeNettorenten sorted by ascending age with at least one entry, since the
        /// first and last keys are taken as youngest and oldest age.
        /// </summary>
        public static DataTable generateChartDataBreakEven(IListJN<KeyValuePairJN<int, decimal>> summeNettorenten, int breakEvenAlter, decimal nettobeitraege)
        {
            DataTable chartData = new DataTable();
            chartData.Columns.Add("Jahr", typeof(string));
            chartData.Columns.Add("Summe Nettorenten", typeof(double));
            chartData.Columns.Add("Summe Nettobeiträge", typeof(double));


            int anzahlElemente = summeNettorenten.size();
            int mittlereListenposition;

            // 0 stands for no break-even age: integer division picks the middle entry, e.g. index
            // 17 for 34 entries, and its key becomes the break-even age.
            if (breakEvenAlter == 0)
            {
                mittlereListenposition = summeNettorenten.size() / 2;
                breakEvenAlter = summeNettorenten.get(mittlereListenposition).getKey();
            }

            int minAlter = summeNettorenten.get(0).getKey();
            int maxAlter = summeNettorenten.get(anzahlElemente - 1).getKey();

            // Both operands are int, so this is integer division before the conversion to decimal;
            // e.g. maxAlter 100 and breakEvenAlter 80 give 6, so Ceiling and Floor below both
            // return 6 and the ages become 86 and 92.
            decimal abstandVorAlter100 = (maxAlter - breakEvenAlter) / 3;
            // Multiplying by 1m makes this a decimal division that keeps the fraction: e.g.
            // breakEvenAlter 80 and minAlter 67 give 4.33, so the ages below become 80 - 5 = 75
            // and 75 - 4 = 71.
            decimal abstandNachMinDV = (breakEvenAlter * 1m - minAlter * 1m) / 3;

            int alterVorAlter100 = breakEvenAlter + (int)Math.Ceiling(abstandVorAlter100);
            int alterNachAlter100 = alterVorAlter100 + (int)Math.Floor(abstandVorAlter100);

            // Ceiling then Floor splits the gap to minAlter into two steps whose sum never exceeds
            // the gap, so both ages stay at or above minAlter when breakEvenAlter is not below it.
            int alterVorSummeNettobeitraegeMinimalAlterErsterRentenzahlung = breakEvenAlter - (int)Math.Ceiling(abstandNachMinDV);
            int alterNachSummeNettobeitraegeMinimalAlterErsterRentenzahlung = alterVorSummeNettobeitraegeMinimalAlterErsterRentenzahlung - (int)Math.Floor(abstandNachMinDV);

            // -1 marks an age with no matching entry; reduceChartValues drops such rows, except
            // the first one.
            decimal summeNettorenteVorDV = -1;
            decimal summeNettorenteNachDV = -1;
            decimal summeNettorenteBreakEven = -1;
            decimal summeNettorenteVorAlter100 = -1;
            decimal summeNettorenteNachAlter100 = -1;
            decimal summeNettorenteAlter100 = -1;

            // One pass fills every value whose age matches; target ages that coincide get the same
            // value, and if a key occurs twice the later entry wins.
            foreach (KeyValuePairJN<int, decimal> keyValuePair in summeNettorenten)
            {
                int alter = keyValuePair.getKey();
                decimal value = keyValuePair.getValue();

                if (alter == alterNachSummeNettobeitraegeMinimalAlterErsterRentenzahlung)
                {
                    summeNettorenteVorDV = value;
                }

                if (alter == alterVorSummeNettobeitraegeMinimalAlterErsterRentenzahlung)
                {
                    summeNettorenteNachDV = value;
                }


                if (alter == breakEvenAlter)
                {
                    summeNettorenteBreakEven = value;
                }

                if (alter == alterVorAlter100)
                {
                    summeNettorenteVorAlter100 = value;
                }

                if (alter == alterNachAlter100)
                {
                    summeNettorenteNachAlter100 = value;
                }

                if (alter == maxAlter)
                {
                    summeNettorenteAlter100 = value;
                }
            }

            // Six rows of age, summed net pensions and net contributions. They are in ascending
            // age order when breakEvenAlter lies between the first and last key. nettobeitraege is
            // the same in every row, so it forms a flat line.
            ListJN<decimal[]> chartValues = new ListJN<decimal[]>();
            chartValues.add(new decimal[] { alterNachSummeNettobeitraegeMinimalAlterErsterRentenzahlung, summeNettorenteVorDV, nettobeitraege });
            chartValues.add(new decimal[] { alterVorSummeNettobeitraegeMinimalAlterErsterRentenzahlung, summeNettorenteNachDV, nettobeitraege });
            chartValues.add(new decimal[] { breakEvenAlter, summeNettorenteBreakEven, nettobeitraege });
            chartValues.add(new decimal[] { alterVorAlter100, summeNettorenteVorAlter100, nettobeitraege });
            chartValues.add(new decimal[] { alterNachAlter100, summeNettorenteNachAlter100, nettobeitraege });
            chartValues.add(new decimal[] { maxAlter, summeNettorenteAlter100, nettobeitraege });

            // Only the reduced rows reach the table; the age goes into the Jahr column.
            foreach (decimal[] values in reduceChartValues(chartValues))
            {
                chartData.Rows.Add(values[0], values[1], values[2]);
            }

            return chartData;
        }

        /// <summary>
        /// Keeps the first row as is, even with value -1. Each later row is kept only if its age
        /// differs from the row just before it in the input (not in the result) and its value is
        /// not -1. E.g. with minAlter 79 and breakEvenAlter 80, the first two rows both have age 79
        /// and the second is dropped.
        /// </summary>
        private static ListJN<decimal[]> reduceChartValues(ListJN<decimal[]> chartValues)
        {
            ListJN<decimal[]> retVal = new ListJN<decimal[]>();
            for (int i = 0; i < chartValues.size(); i++)
            {
                decimal[] currentValues = chartValues.get(i);
                if (i > 0)
                {
                    decimal[] previousValues = chartValues.get(i - 1);
                    if (currentValues[0] != previousValues[0] && currentValues[1] != -1)
                    {
                        retVal.add(currentValues);
                    }
                }
                else
                {
                    retVal.add(currentValues);
                }
            }
            return retVal;
        }

        /// <summary>
        /// Builds a two-row table with a label column named bez, a return column and a reduction
        /// column. The base pension row carries reduction 0, and the alternative product row
        /// carries renditeMinderungSteuer. renditevorschlag is read only when renditevorgabe is
        /// INDIVIDUELL.
        /// </summary>
        public static DataTable generateChartDataRenditevergleich(decimal renditeGesamt, Tool_Core.UKR.Types.Enums.Renditevorgabe renditevorgabe, Tool_Core.UKR.Types.Enums.Renditevorschlag renditevorschlag, decimal renditeNachSteuer, decimal renditeMinderungSteuer)
        {
            string serieNameMoeglicheRenditeNachSteuern = "mögliche Rendite\nnach Steuern";
            String serieMoeglicheRenditeNachSteuernAlternativesSparprodukt = "mögliche Rendite nach\nSteuern alternatives Sparprodukt";
            string eigenerVorschlag;

            // For INDIVIDUELL the alternative label becomes the base text followed directly by the
            // display text of renditevorschlag, with no space between them.
            if (renditevorgabe == Tool_Core.UKR.Types.Enums.Renditevorgabe.INDIVIDUELL)
            {
                eigenerVorschlag = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(renditevorschlag).getText();
                serieMoeglicheRenditeNachSteuernAlternativesSparprodukt = "mögliche Rendite\nnach Steuern" + eigenerVorschlag;
            }

            DataTable chartData = new DataTable();
            chartData.Columns.Add("bez", typeof(string));
            chartData.Columns.Add(serieNameMoeglicheRenditeNachSteuern, typeof(decimal));
            chartData.Columns.Add("Renditeminderung\nAbgeltungsteuer", typeof(decimal));
            chartData.Rows.Add("mögliche Rendite nach\nSteuern Basisrente", renditeGesamt, 0);
            chartData.Rows.Add(serieMoeglicheRenditeNachSteuernAlternativesSparprodukt, renditeNachSteuer, renditeMinderungSteuer);

            return chartData;
        }
    }
}
