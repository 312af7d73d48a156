/*
 * Builds a pie chart of the accumulated savings split into net contributions, tax saving, subsidy
 * and employer subsidy for one person. collectValues first fills four values in fixed positions.
 * getChartDesc then adds two to four slices, taking labels in order, and each fill method sets
 * colour, value and a label ending in the formatted percentage. The chart is always 454 by 314.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
    public class AngesparteFoerderungChartDesc
    {
        public static ChartDescriptionPie getChartDesc(VersorgungswegRente versorgungsweg, decimal foerderung, bool mitArbeitgeberfoerderung, IListJN<string> labels, VIPA vipa)
        {
            ChartDescriptionPie chartDesc = new ChartDescriptionPie();
            decimal[] values = collectValues(versorgungsweg, foerderung, vipa);
            // The labels are consumed in order, one per slice actually added, so their positions
            // shift when a slice is left out. With subsidy 0 and employer subsidy shown, the
            // employer slice takes labels[2], not labels[3]. The list must hold at least as many
            // entries as slices.
            int index = 0;

            //Netto-Beitraege
            ItemPie itemPieTest1 = new ItemPie();
            fillItemPieNettoBeitraegeProzent(itemPieTest1, values[0], labels.get(index));
            chartDesc.getItems().add(itemPieTest1);
            index++;

            //Steuer-Ersparnis
            ItemPie itemPieTest2 = new ItemPie();
            fillItemPieSteuerErsparnisProzent(itemPieTest2, values[1], labels.get(index));
            chartDesc.getItems().add(itemPieTest2);
            index++;

            //Foerderung
            if (foerderung > 0)
            {
                ItemPie itemPieTest3 = new ItemPie();
                fillItemPieFoerderung(itemPieTest3, values[2], labels.get(index));
                chartDesc.getItems().add(itemPieTest3);
                index++;
            }

            //Arbeitgeberfoerderung
            if (versorgungsweg.getArbeitgeberFoerderungProzent(vipa) > 0)
            {
                if (mitArbeitgeberfoerderung)
                {
                    ItemPie itemPieTest4 = new ItemPie();
                    fillItemPieArbeitgeberFoerderungProzent(itemPieTest4, values[3], labels.get(index));
                    chartDesc.getItems().add(itemPieTest4);
                    index++;
                }
            }

            chartDesc.setWidth(454);
            chartDesc.setHeight(314);
            return chartDesc;
        }

        /// <summary>
        /// Each label reads as the given text followed by the formatted percentage in parentheses.
        /// </summary>
        private static void fillItemPieNettoBeitraegeProzent(ItemPie itemPie, decimal value, string label)
        {
            itemPie.setColor(new ColorJN(25, 96, 138));
            itemPie.setLabel(label + " (" + FormatJN.ProzentWert(value)+ ")");
            itemPie.setValue(value);
        }

        private static void fillItemPieSteuerErsparnisProzent(ItemPie itemPie, decimal value, string label)
        {
            itemPie.setColor(new ColorJN(255, 158, 13));
            itemPie.setLabel(label + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setValue(value);
        }

        private static void fillItemPieFoerderung(ItemPie itemPie, decimal value, string label)
        {
            itemPie.setColor(new ColorJN(191, 0, 0));
            itemPie.setLabel(label + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setValue(value);
        }

        /// <summary>
        /// Uses the same red as the subsidy slice, so when both appear they can be told apart only
        /// by their labels.
        /// </summary>
        private static void fillItemPieArbeitgeberFoerderungProzent(ItemPie itemPie, decimal value, string label)
        {
            itemPie.setColor(new ColorJN(191, 0, 0));
            itemPie.setLabel(label + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setValue(value); 
        }

        /// <summary>
        /// Positions are fixed: 0 net contributions, 1 tax saving, 2 subsidy, 3 employer share. A
        /// net share that is zero or negative becomes 0.0000001, which keeps the first slice
        /// positive; the tax saving gets no such guard.
        /// </summary>
        private static decimal[] collectValues(VersorgungswegRente versorgungsweg, decimal foerderung, VIPA vipa)
        {
            decimal[] array = new decimal[4];

            if (versorgungsweg.getNettoBeitraegeProzent(vipa) > 0)
            {
                array[0] = versorgungsweg.getNettoBeitraegeProzent(vipa);
            }
            else
            {
                array[0] = (decimal)0.0000001;
            }

            array[1] = versorgungsweg.getSteuerErsparnisProzent(vipa);
            array[2] = foerderung;
            array[3] = versorgungsweg.getArbeitgeberFoerderungProzent(vipa);

            return array;
        }
    }
}
