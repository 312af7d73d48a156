/*
 * Builds a bar chart description that compares the desired supply with the net supply, the
 * proposed supply and the remaining gap at pension start. The four amounts are laid out in a 4x2
 * matrix: each row becomes one bar series, and each column is one of two bar groups on the x axis.
 * The first group shows the desired supply alone, and the second shows the other three side by
 * side. Both groups have empty x labels, the legend sits below, and the chart size is fixed.
 */
using Common_Base.Types;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;
using EvraRia.Drawing;
using EvraRia.Util;


namespace Common_Core.Util.Chart
{
    public class VersorgungslueckeNachUmsetzungRentenbeginnChartDesc
    {
        public static ChartDescriptionBar getChartDesc(decimal gewuenschteVersorgung, decimal nettoversorgung, decimal umgesetzteVersorgung, decimal versorgungsluecke)
        {
            ChartDescriptionBar cd = new ChartDescriptionBar();

            // Row r of the matrix feeds item r+1 below, so the order of the fill calls must match
            // the row order in collectValuesX.
            decimal[,] valuesX = collectValuesX(gewuenschteVersorgung, nettoversorgung, umgesetzteVersorgung, versorgungsluecke);

            ItemBar item1 = new ItemBar();
            fillItemBarGewuenschteVersorgung(item1, ArrayUtilJN.getSecondDimValues(valuesX, 0)); //0. row
            cd.getItems().add(item1);

            ItemBar item2 = new ItemBar();
            fillItemBarNettoversorgung(item2, ArrayUtilJN.getSecondDimValues(valuesX, 1));
            cd.getItems().add(item2);

            ItemBar item3 = new ItemBar();
            fillItemBarUmgesetzteVersorgung(item3, ArrayUtilJN.getSecondDimValues(valuesX, 2));
            cd.getItems().add(item3);

            ItemBar item4 = new ItemBar();
            fillItemBarVersorgungsluecke(item4, ArrayUtilJN.getSecondDimValues(valuesX, 3));
            cd.getItems().add(item4);

            // Two empty labels, one per column, keep the two groups unlabelled; the legend carries
            // the meaning.
            cd.setLabelsX(getLabelsX());
            cd.getLegend().setLegendPlacement(LegendPlacement.BELOW);
            cd.setWidth(480); 
            cd.setHeight(310); 
            cd.getStyle().setLabelFormat(LabelFormat.NORMAL);

            return cd;
        }

        static void fillItemBarGewuenschteVersorgung(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(83, 113, 160));
            itemBar.setLabel("gewünschte Versorgung");
            itemBar.setValuesX(values);
        }

        static void fillItemBarNettoversorgung(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(254, 203, 0));
            itemBar.setLabel("Nettoversorgung");
            itemBar.setValuesX(values);
        }

        static void fillItemBarUmgesetzteVersorgung(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(234, 120, 9));
            itemBar.setLabel("vorgeschlagene Versorgung");
            itemBar.setValuesX(values);
        }

        static void fillItemBarVersorgungsluecke(ItemBar itemBar, decimal[] values)
        {
            itemBar.setColor(new ColorJN(227, 6, 19));
            itemBar.setLabel("Versorgungslücke");
            itemBar.setValuesX(values);
        }

        static decimal[,] collectValuesX(decimal gewuenschteVersorgung, decimal nettoversorgung, decimal umgesetzteVersorgung, decimal versorgungsluecke)
        {
            // Cells not assigned stay at the decimal default 0. For example, 2000, 1400, 300 and
            // 300 give the rows [2000,0], [0,1400], [0,300] and [0,300], so each series draws in
            // only one group.
            decimal[,] valuesX = new decimal[4, 2];
            valuesX[0, 0] = gewuenschteVersorgung;
            // Rows 1 to 3 go into column 1, so they stand together in the second group, apart from
            // the desired supply.
            valuesX[1, 1] = nettoversorgung; 
            valuesX[2, 1] = umgesetzteVersorgung; 
            valuesX[3, 1] = versorgungsluecke;

            return valuesX;
        }

        static string[] getLabelsX()
        {
            string[] labelsX = { string.Empty, string.Empty };
            return labelsX;
        }
    }
}
