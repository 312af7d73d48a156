/*
 * Builds a two-series bar chart around the break-even age, with six year columns. One series holds
 * the total net contributions, the other the net pension value for the year of each column.
 * collectValuesX fills the value matrix and also writes the six year captions into the array
 * passed in by getChartDesc, so that array must have getNumXValues() slots before the call. Rows 0
 * and 1 of the matrix become the contributions series and the pensions series, in that order.
 */
using Common_Core.Model.Adapter.Breakevenalter;
using EvraRia.Collection.Interfaces;
using Common_Base.Types.Chart;
using EvraRia.Collection;
using Common_Base.Types.Chart.Types;
using Common_Base.Types.Chart.Enums;
using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
    public class BreakEvenAlterChartDesc
    {
        /// <summary>
        /// This label array is filled as a side effect of collectValuesX below, before it is set on
        /// the chart.
        /// </summary>
        public static ChartDescriptionBar getChartDesc(OutputBreakEvenAlter outputBreakEvenAlter)
        {
            string[] axisLabelsX = new string[getNumXValues()];
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            decimal[,] allValuesX = collectValuesX(outputBreakEvenAlter, axisLabelsX);

            ItemBar itemBarNettobeitraege = new ItemBar();
            fillItemBarNettobeitraege(itemBarNettobeitraege, ArrayUtilJN.getSecondDimValues(allValuesX, 0));
            chartDesc.getItems().add(itemBarNettobeitraege);

            ItemBar itemBarNettorenten = new ItemBar();
            fillItemBarNettorenten(itemBarNettorenten, ArrayUtilJN.getSecondDimValues(allValuesX, 1));
            chartDesc.getItems().add(itemBarNettorenten);

            chartDesc.setLabelsX(axisLabelsX);
            chartDesc.getStyle().setLabelFormat(LabelFormat.AS_IS);

            return chartDesc;
        }

        private static void fillItemBarNettobeitraege(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(250, 222, 27));
            itemBar.setLabel("Summe Nettobeiträge");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarNettorenten(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(25, 96, 138));
            itemBar.setLabel("Summe Nettorenten");
            itemBar.setValuesX(values);
        }

        private static decimal[,] collectValuesX(OutputBreakEvenAlter outputBreakEvenAlter, string[] axisLabelsX)
        {
            decimal[,] allValuesX = new decimal[2, getNumXValues()];
            IListJN<KeyValuePairJN<int, decimal>> nettorenteAlleJahre = outputBreakEvenAlter.getNettorenteAlleJahre();
            int breakEvenAlter = outputBreakEvenAlter.getBreakEvenAlter();
            // The list is taken as ordered by year: the first key is used as the start of the term
            // and the last key as its end.
            int laufzeitVon = nettorenteAlleJahre.get(0).getKey();
            int numYears = nettorenteAlleJahre.size();
            int laufzeitBis = nettorenteAlleJahre.get(numYears - 1).getKey();
            // Integer division splits each side of the break-even age into thirds. For example, a
            // term from 67 to 95 with break-even 80 gives steps of 5 to the right (85, 90) and 4
            // to the left (76, 72).
            int stepsRight = (laufzeitBis - breakEvenAlter) / 3;
            int stepsLeft = (breakEvenAlter - laufzeitVon) / 3;
            int rightStep1 = breakEvenAlter + stepsRight;
            int rightStep2 = rightStep1 + stepsRight;
            int leftStep1 = breakEvenAlter - stepsLeft;
            int leftStep2 = leftStep1 - stepsLeft;

            // A column stays zero when no entry has its year. If a step is 0, several columns fall
            // on the same year and each gets that year's value.
            foreach (KeyValuePairJN<int, decimal> yearValuePair in outputBreakEvenAlter.getNettorenteAlleJahre())
            {
                int year = yearValuePair.getKey();
                decimal value = yearValuePair.getValue();

                if (year == leftStep2)
                    allValuesX[1, 0] = value;
                if (year == leftStep1)
                    allValuesX[1, 1] = value;
                if (year == breakEvenAlter)
                    allValuesX[1, 2] = value;
                if (year == rightStep1)
                    allValuesX[1, 3] = value;
                if (year == rightStep2)
                    allValuesX[1, 4] = value;
                if (year == laufzeitBis)
                    allValuesX[1, 5] = value;
            }

            for (int index = 0; index < getNumXValues(); index++)
            {
                // The same contributions total is written to every column, so it is drawn as equal
                // bars beside the pension values.
                allValuesX[0, index] = outputBreakEvenAlter.getNettoBeitraegeAlleJahre();
            }

            axisLabelsX[0] = IntegerUtilJN.toString(leftStep2);
            axisLabelsX[1] = IntegerUtilJN.toString(leftStep1);
            axisLabelsX[2] = IntegerUtilJN.toString(breakEvenAlter);
            axisLabelsX[3] = IntegerUtilJN.toString(rightStep1);
            axisLabelsX[4] = IntegerUtilJN.toString(rightStep2);
            axisLabelsX[5] = IntegerUtilJN.toString(laufzeitBis);

            return allValuesX;
        }

        private static int getNumXValues()
        {
            return 6;
        }
    }
}
