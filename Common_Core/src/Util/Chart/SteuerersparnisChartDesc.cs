/*
 * Builds a combined bar and line chart of yearly tax savings, with a flat line at the average
 * saving. collectValuesX turns each BetragDatum of steuerersparnisList into one bar value.
 * collectValuesLine repeats the average once per entry, so both series match the list's length and
 * share its year labels. With monatswerte every amount, bars and line alike, is divided by 12 and
 * the labels gain " p.M.".
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;
using EvraRia.Util;
using EvraRia.Drawing;

namespace Common_Core.Util.Chart
{
    public class SteuerersparnisChartDesc
    {

        // statische Methoden

        public static ChartDescriptionBarLine getChartDesc(IListJN<BetragDatum> steuerersparnisList, decimal steuerersparnisDurchschnitt, bool monatswerte)
        {

            ChartDescriptionBarLine chartDescriptionBar = new ChartDescriptionBarLine();
            decimal[,] valuesX = collectValuesX(steuerersparnisList, steuerersparnisDurchschnitt, monatswerte);
            // The line needs one point per year, so the single average is copied across the whole
            // width of the chart.
            decimal[,] valuesLine = collectValuesLine(steuerersparnisList, steuerersparnisDurchschnitt, monatswerte);

            // ItemBar Steuerersparnis
            ItemBar itemBar = new ItemBar();
            fillItemBar(itemBar, ArrayUtilJN.getSecondDimValues(valuesX, 0), monatswerte);
            chartDescriptionBar.getItems().add(itemBar);

            // ItemBarLine durchschnittliche Steuerersparnis
            ItemBarLine itemBarLynx = new ItemBarLine();
            fillItemLine(itemBarLynx, ArrayUtilJN.getSecondDimValues(valuesLine, 0), monatswerte);
            chartDescriptionBar.getItems().add(itemBarLynx);

            chartDescriptionBar.setLabelsX(getLabelsX(steuerersparnisList, steuerersparnisDurchschnitt, monatswerte));


            return chartDescriptionBar;

        }


        private static void fillItemBar(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            string monatswertStr = (monatswerte ? " p.M." : string.Empty);

            itemBar.setColor(new ColorJN(25, 96, 138));
            itemBar.setLabel("Steuerersparnis" + monatswertStr);
            itemBar.setValuesX(values);
        }

        private static void fillItemLine(ItemBarLine itemBarLine, decimal[] values, bool monatswerte)
        {
            string monatswertStr = (monatswerte ? " p.M." : string.Empty);

            itemBarLine.setColor(new ColorJN(191, 0, 0));
            itemBarLine.setLabel("durchschn, Steuerersparnis" + monatswertStr);
            itemBarLine.setValuesX(values);
        }

        private static decimal[,] collectValuesX(IListJN<BetragDatum> steuerersparnisList, decimal steuerersparnisDurchschnitt, bool monatswerte)
        {
            decimal[,] valuesX = new decimal[1, steuerersparnisList.size()];

            // Annual amounts become monthly by dividing by 12: a saving of 1800 shows as 150; with
            // faktor 1 the bars stay annual.
            int faktor = 12;
            if (!monatswerte)
            {
                faktor = 1;
            }

            for (int i = 0; i < steuerersparnisList.size(); i++)
            {
                valuesX[0, i] = steuerersparnisList.get(i).getBetragswert() / faktor;
            }

            return valuesX;
        }


        private static decimal[,] collectValuesLine(IListJN<BetragDatum> steuerersparnisList, decimal steuerersparnisDurchschnitt, bool monatswerte)
        {
            decimal[,] valuesLine = new decimal[1, steuerersparnisList.size()];

            for (int i = 0; i < steuerersparnisList.size(); i++)
            {
                if (monatswerte)
                {
                    // Same conversion as the bars, so an average of 1200 sits at 100 next to
                    // monthly bars.
                    valuesLine[0, i] = steuerersparnisDurchschnitt / new decimal(12);
                }
                else
                {
                    valuesLine[0, i] = steuerersparnisDurchschnitt;
                }
            }

            return valuesLine;
        }

        private static string[] getLabelsX(IListJN<BetragDatum> steuerersparnisList, decimal steuerersparnisDurchschnitt, bool monatswerte)
        {

            int i = 0;
            string[] result = new string[steuerersparnisList.size()];
            // Labels are the years in list order, so label k sits under bar k and line point k.
            foreach (BetragDatum betragDatum in steuerersparnisList)
            {
                result[i] = IntegerUtilJN.toString(betragDatum.getJahr());
                i++;
            }

            return result;
        }

    }
}
