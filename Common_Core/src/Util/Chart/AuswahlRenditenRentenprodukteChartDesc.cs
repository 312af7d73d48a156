/*
 * Builds a bar chart description comparing pension products by either net return or efficiency,
 * with one bar per product. Both public entry points delegate to getChartDesc, and a flag chooses
 * the metric. collectValuesX scales each product's value by 100 and places it on the diagonal of a
 * square matrix. That way every product becomes its own series, with a value only in its own
 * column, and fillItemBar can give it its own color. getLabelsX and setAutoRange then read those
 * diagonal entries back to build the axis captions and a fixed Y range.
 */
using System;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Types.Chart;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base.Types.Chart.Types;
using Common_Core.Model;
using Common_Base.VisualStyle.Util;
using Common_Base.Types.Chart.Enums;
using EvraRia.Util;
using EvraRia.Drawing;

namespace Common_Core.Util.Chart
{
    public class AuswahlRenditenRentenprodukteChartDesc
    {
        public static ChartDescriptionBar getChartDescRendite(IListJN<VersorgungswegRente> listRentenprodukte)
        {
            return getChartDesc(listRentenprodukte, false);
        }

        public static ChartDescriptionBar getWirkungsgradRentenprodukteChartDesc(IListJN<VersorgungswegRente> listRentenprodukte)
        {
            return getChartDesc(listRentenprodukte, true);
        }

        /// <summary>
        /// The list must hold at least one product, because setAutoRange reads the first item's
        /// first value. Items are added in list order, so item i matches column i and label i.
        /// </summary>
        private static ChartDescriptionBar getChartDesc(IListJN<VersorgungswegRente> listRentenprodukte, Boolean wirkungsgrad)
        {
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            decimal[,] allValuesX = collectValuesX(listRentenprodukte, wirkungsgrad);

            for (int i = 0; i < listRentenprodukte.size(); i++)
            {
                ItemBar itemBar = new ItemBar();
                // Row i of the matrix is zero apart from column i, so each bar appears only above
                // its own product's label.
                fillItemBar(itemBar, ArrayUtilJN.getSecondDimValues(allValuesX, i), listRentenprodukte.get(i));
                chartDesc.getItems().add(itemBar);
            }
            chartDesc.setLabelsX(getLabelsX(listRentenprodukte, allValuesX));
            setAutoRange(chartDesc);
            chartDesc.getLegend().setLegendPlacement(LegendPlacement.OUTSIDE_BUT_RIGHT_TOP);
            chartDesc.setWidth(800);
            chartDesc.setHeight(265);
            chartDesc.getStyleBar().setShowAxis(false);
            chartDesc.getLegend().setShowLegend(false);
            chartDesc.getStyleBar().setAxisFontX(new FontJN("Microsoft Sans Serif", 9));

            return chartDesc;
        }

        private static void fillItemBar(ItemBar itemBar, decimal[] values, VersorgungswegRente weg)
        {
            itemBar.setValuesX(values);
            itemBar.setLabel(string.Empty);
            // A product whose suitability gets no color from EignungUtil falls back to a fixed
            // blue.
            if(EignungUtil.getColor(weg.getEignung()) == null)
                itemBar.setColor(new ColorJN(76, 157, 206));
            else
                itemBar.setColor(EignungUtil.getColor(weg.getEignung()));
        }

        private static decimal[,] collectValuesX(IListJN<VersorgungswegRente> listRentenprodukte, Boolean wirkungsgrad)
        {
            // The matrix is n×n with only the diagonal filled; every off-diagonal cell stays zero.
            decimal[,] allValuesX = new decimal[listRentenprodukte.size(), listRentenprodukte.size()];

            for (int i = 0; i < listRentenprodukte.size(); i++)
            {
                if (wirkungsgrad)
                    allValuesX[i, i] = listRentenprodukte.get(i).getWirkungsgrad() * 100;
                else
                    allValuesX[i, i] = listRentenprodukte.get(i).getNettorendite() * 100;
            }

            return allValuesX;
        }

        private static string[] getLabelsX(IListJN<VersorgungswegRente> listRentenprodukte, decimal[,] allValuesX)
        {
            String[] axisLabelsX = new String[listRentenprodukte.size()];

            for (int i = 0; i < listRentenprodukte.size(); i++)
            {
                String label = listRentenprodukte.get(i).getProduktShortName();
                // Riester and private pension products get fixed names instead of their short
                // name; other types keep the short name.
                if (listRentenprodukte.get(i).getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.RIESTER)
                    label = "Riester";
                else if (listRentenprodukte.get(i).getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.PRIVATE)
                    label = "priv. Rente";
                // The stored percent value is divided back by 100 for ProzentWert, so 3.5 is
                // formatted from 0.035 and shown on a second line.
                axisLabelsX[i] = label + "\n(" + FormatJN.ProzentWert(allValuesX[i, i] / 100) + ")";
            }

            return axisLabelsX;
        }

        private static void setAutoRange(ChartDescriptionBar chartDesc)
        {
            chartDesc.getStyleBar().setAutoRangeY(false);
            int numOfItems = chartDesc.getItems().size();
            // Seeds min and max from item 0; the loop then visits each item's diagonal entry, item
            // 0 included.
            decimal min = chartDesc.getItems().get(0).getValuesX()[0];
            decimal max = chartDesc.getItems().get(0).getValuesX()[0];
            for (int index = 0; index < numOfItems; index++)
            {
                if (min > chartDesc.getItems().get(index).getValuesX()[index])
                    min = chartDesc.getItems().get(index).getValuesX()[index];
                if (max < chartDesc.getItems().get(index).getValuesX()[index])
                    max = chartDesc.getItems().get(index).getValuesX()[index];

            }
            // The range spans 80% of the smallest to 120% of the largest value, e.g. values 2.0
            // and 4.0 give a Y axis from 1.6 to 4.8.
            chartDesc.getStyleBar().setRangeLowerY(min * (decimal)0.8);
            chartDesc.getStyleBar().setRangeUpperY(max * (decimal)1.2);
        }
    }
}
