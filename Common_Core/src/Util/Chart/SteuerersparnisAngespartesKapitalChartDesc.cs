/*
 * Builds a bar chart of saved-up capital for exactly three interest rates, taken from the first
 * three pairs of zinsKapital, where the key is the rate and the value the capital. collectValuesX
 * places each capital on the diagonal of a 3-by-3 matrix. Each row becomes its own single-color
 * series, so every bar stands alone at its own x position. The legend is switched off and the x
 * labels show the rates.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using Common_Base.Types.Chart.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using EvraRia.Drawing;

namespace Common_Core.Util.Chart
{
    public class SteuerersparnisAngespartesKapitalChartDesc
    {

        // statische Methoden

        public static ChartDescriptionBar getChartDesc(IListJN<KeyValuePairJN<decimal, decimal>> zinsKapital)
        {

            ChartDescriptionBar chartDescriptionBar = new ChartDescriptionBar();
            decimal[,] valuesX = collectValuesX(zinsKapital);

            // getArrayLength fixes three series and three positions; zinsKapital needs at least
            // three entries, and any further ones are ignored.
            for (int i = 0; i < getArrayLength(); i++)
            {
                ItemBar itemBar = new ItemBar();
                fillItemBar(itemBar, ArrayUtilJN.getSecondDimValues(valuesX, i));
                chartDescriptionBar.getItems().add(itemBar);
            }
            chartDescriptionBar.setLabelsX(getLabelsX(zinsKapital));

            chartDescriptionBar.getLegend().setLegendPlacement(LegendPlacement.None);
            chartDescriptionBar.setWidth(550);
            chartDescriptionBar.setHeight(360);

            return chartDescriptionBar;

        }


        private static void fillItemBar(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(36, 137, 198));
            // Empty label, since the legend is hidden and the rates appear on the x axis instead.
            itemBar.setLabel(string.Empty);
            itemBar.setValuesX(values);
        }

        private static decimal[,] collectValuesX(IListJN<KeyValuePairJN<decimal, decimal>> zinsKapital)
        {
            // Off-diagonal cells stay 0: capitals 5000, 6000 and 7000 give rows (5000,0,0),
            // (0,6000,0) and (0,0,7000).
            decimal[,] valuesX = new decimal[getArrayLength(), getArrayLength()];

            for (int i = 0; i < getArrayLength(); i++)
            {
                valuesX[i, i] = zinsKapital.get(i).getValue();
            }

            return valuesX;
        }


        private static string[] getLabelsX(IListJN<KeyValuePairJN<decimal, decimal>> zinsKapital)
        {
            string[] result = new string[getArrayLength()];

            for (int i = 0; i < getArrayLength(); i++)
            {
                // The label formats the pair's key (the interest rate) as a percentage.
                result[i] = FormatJN.ProzentWert(zinsKapital.get(i).getKey());
            }

            return result;
        }

        private static int getArrayLength()
        {
            return 3;
        }

    }
}
