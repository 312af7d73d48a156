/*
 * Builds a two-column bar chart comparing cash wage and pension wage, each as its own series so
 * the two bars can differ in color. collectValuesX puts the amounts on the diagonal of a 2×2
 * matrix, so series 0 has a value only in the first column and series 1 only in the second. The
 * legend is hidden.
 */
using EvraRia.Collection.Interfaces;
using Common_Base.Types.Chart;
using EvraRia.Util;
using Common_Base.Types.Chart.Types;
using EvraRia.Drawing;
using Common_Base.Types.Chart.Enums;

namespace Common_Core.Util.Chart
{
    public class VersorgungslohnBarlohnChartDesc
    {
        public static ChartDescriptionBar getChartDesc(decimal barlohn, decimal versorgungslohn)
        {
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            decimal[,] allValuesX = collectValuesX(barlohn, versorgungslohn);

            ItemBar itemBar = new ItemBar();
            fillItemBarBarlohn(itemBar, ArrayUtilJN.getSecondDimValues(allValuesX, 0));
            chartDesc.getItems().add(itemBar);

            ItemBar itemBar2 = new ItemBar();
            fillItemBarVersorgungslohn(itemBar2, ArrayUtilJN.getSecondDimValues(allValuesX, 1));
            chartDesc.getItems().add(itemBar2);

            chartDesc.setLabelsX(getLabelsX());
            chartDesc.getStyle().setLabelFormat(LabelFormat.AS_IS);
            chartDesc.getLegend().setShowLegend(false);

            return chartDesc;
        }

        private static void fillItemBarBarlohn(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(0, 85, 125));
            itemBar.setLabel("Barlohn (not in use)");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarVersorgungslohn(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(195, 195, 195));
            itemBar.setLabel("Versorgungslohn (not in use)");
            itemBar.setValuesX(values);
        }

        private static decimal[,] collectValuesX(decimal barlohn, decimal versorgungslohn)
        {
            // Off-diagonal cells stay zero, so neither series draws a bar in the other's column.
            decimal[,] allValuesX = new decimal[2, 2];

            allValuesX[0, 0] = barlohn;
            allValuesX[1, 1] = versorgungslohn;

            return allValuesX;
        }

        private static string[] getLabelsX()
        {
            string[] axisLabelsX = new string[2];
            // The \r\n splits each caption over two lines.
            axisLabelsX[0] = "Barlohn\r\n(Nettobetrag)";
            axisLabelsX[1] = "Versorgungslohn\r\n(Nettobetrag)";
            return axisLabelsX;
        }
    }
}
