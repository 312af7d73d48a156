/*
 * Turns the inflation detail info into a two-series bar chart description: the yearly inflation
 * rates and the average series. Each list's values become one bar item. The x labels are the years
 * (keys) of the inflation list only, so both lists are expected to line up position by position.
 * Values are shown as percentages with at most two decimals, with labels drawn at 45 degrees.
 */
using Common_Base.Types;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;
using Common_Core.Zusatzinfos;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Drawing;
using EvraRia.Util;


namespace Common_Core.Util.Chart
{
    public class EntwicklungInflationChartDesc
    {
        public static ChartDescriptionBar getChartDesc(DatenDetailInfoInflation detailInfos)
        {
            ChartDescriptionBar cd = new ChartDescriptionBar();

            ItemBar itemInflation = new ItemBar();
            ItemBar itemDurchschnitt = new ItemBar();

            IListJN<KeyValuePairJN<int, decimal>> listInflation = detailInfos.getListInflation();
            IListJN<KeyValuePairJN<int, decimal>> listDurchschnitt = detailInfos.getListDurchschnitt();

            // fillItemBar copies the values in list order and drops the year keys, so the bar at
            // position i belongs to label i.
            fillItemBar(itemInflation, detailInfos.getTextLineInflation(), new ColorJN(191, 0, 0), listInflation);
            cd.getItems().add(itemInflation);

            fillItemBar(itemDurchschnitt, detailInfos.getTextLineDurchschnitt(), new ColorJN(25, 96, 138), listDurchschnitt);
            cd.getItems().add(itemDurchschnitt);

            cd.setLabelsX(getLabelsX(listInflation));
            cd.getStyle().setLabelsDegX(LabelsDegree.DEGREE_045);
            cd.getStyle().setLabelFormat(LabelFormat.PERCENT);
            cd.getStyleBar().setMaximumFractionDigits(2);

            // With more than 40 years the labels would crowd, so only every second x label is
            // shown; for example, 41 entries keep 21 labels.
            if (listInflation.size() > 40)
            {
                cd.getStyleBar().setShowOnlyEveryNthLabelX(2);
            }

            return cd;
        }

        static void fillItemBar(ItemBar itemBar, string label, ColorJN color, IListJN<KeyValuePairJN<int, decimal>> list)
        {
            // The array is sized to the list, so an empty list gives an item with no values rather
            // than an error here.
            decimal[] values = new decimal[list.size()];
            
            for (int i = 0; i < list.size(); i++)
            {
                values[i] = list.get(i).getValue();
            }

            itemBar.setValuesX(values);
            itemBar.setLabel(label);
            itemBar.setColor(color);
        }

        static string[] getLabelsX(IListJN<KeyValuePairJN<int, decimal>> listInflation)
        {
            int i = 0;

            string[] labels = new string[listInflation.size()];

            // The counter pairs each year key with the same index as its value in fillItemBar.
            foreach (KeyValuePairJN<int, decimal> kvp in listInflation)
            {
                labels[i] = IntegerUtilJN.toString(kvp.getKey());
                i++;
            }

            return labels;
        }
    }
}
