/*
 * Builds a bar chart of statutory health insurance contribution rates per year. One series covers
 * health insurance alone and one covers health plus long-term care. Each list entry maps a year to
 * a pair whose key is the first rate and whose value is the second. fillItemBars splits these
 * pairs into the two series, and getLabelsX turns the years into captions. The Y range is fixed
 * from the second rate of the first and last entries, so the list must be non-empty and is read in
 * its given order.
 */
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using EvraRia.Util;
using EvraRia.Drawing;
using Common_Base.Types.Chart.Enums;

namespace Common_Core.Util.Chart
{
    public class EntwicklungGKVChartDesc
    {
        public static ChartDescriptionBar getChartDesc(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues)
        {
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            ItemBar itemBarkv = new ItemBar();
            ItemBar itemBarkvpv = new ItemBar();
            fillItemBars(itemBarkv, itemBarkvpv, listGKVValues);

            chartDesc.getItems().add(itemBarkv);
            chartDesc.getItems().add(itemBarkvpv);
            chartDesc.setLabelsX(getLabelsX(listGKVValues));
            chartDesc.getStyleBar().setAutoRangeY(false);
            chartDesc.getStyleBar().setRangeLowerY(getChartYRangeLower(listGKVValues));
            chartDesc.getStyleBar().setRangeUpperY(getChartYRangeUpper(listGKVValues));
            chartDesc.getStyle().setLabelsDegX(LabelsDegree.ONE_EIGHTY);
            chartDesc.getStyle().setLabelFormat(LabelFormat.PROZENT_WERT);
            // With more than 40 years, only every second caption is shown.
            if (listGKVValues.size() > 40)
            {
                chartDesc.getStyleBar().setShowOnlyEveryNthLabelX(2);
            }
            return chartDesc;
        }

        private static void fillItemBars(ItemBar itemBarkv, ItemBar itemBarkvpv, IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues)
        {
            // Both arrays share the list's index, so bar i of each series stands above year i.
            decimal[] valuesX_kv = new decimal[listGKVValues.size()];
            decimal[] valuesX_kvpv = new decimal[listGKVValues.size()];
            for (int i = 0; i < listGKVValues.size(); i++)
            {
                KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>> yearValuesPair = listGKVValues.get(i);
                decimal valueX_kv = yearValuesPair.getValue().getKey();
                decimal valueX_kvpv = yearValuesPair.getValue().getValue();
                valuesX_kv[i] = valueX_kv;
                valuesX_kvpv[i] = valueX_kvpv;
            }
            itemBarkv.setValuesX(valuesX_kv);
            itemBarkv.setLabel("Beitragssatz gesetzliche Krankenversicherung");
            itemBarkv.setColor(new ColorJN(191, 0, 0));
            itemBarkvpv.setValuesX(valuesX_kvpv);
            itemBarkvpv.setLabel("Beitragssatz gesetzliche Kranken- und Pflegeversicherung");
            itemBarkvpv.setColor(new ColorJN(25, 96, 138));
        }

        private static string[] getLabelsX(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues)
        {
            int counter = 0;
            string[] axisLabelsX = new string[listGKVValues.size()];
            // The counter keeps each caption at the same index as its entry's values.
            foreach (KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>> yearValuesPair in listGKVValues)
            {
                axisLabelsX[counter] = IntegerUtilJN.toString(yearValuesPair.getKey());
                counter++;
            }
            return axisLabelsX;
        }

        private static decimal getChartYRangeLower(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues)
        {
            // Uses only the combined rate of the first entry, lowered by 10%, e.g. 0.15 gives
            // 0.135.
            return listGKVValues.get(0).getValue().getValue() * (decimal)0.9;
        }

        private static decimal getChartYRangeUpper(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues)
        {
            // Uses only the combined rate of the last entry, raised by 10%, e.g. 0.17 gives 0.187;
            // no other entry is compared.
            return listGKVValues.get(listGKVValues.size() - 1).getValue().getValue() * (decimal)1.1;
        }
    }
}
