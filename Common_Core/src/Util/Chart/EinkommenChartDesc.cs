/*
 * Builds a pie chart splitting gross income into net income, taxes and social insurance.
 * collectValuesProzent turns the three amounts into shares of their sum. Each fill method puts one
 * share into a slice with a fixed color and a label showing the formatted percentage. The social
 * insurance slice can be left out, but the other shares are still computed against the full sum
 * that includes it.
 */
using System;
using Common_Base.Types.Chart;
using EvraRia.Util;
using Common_Base.Types.Chart.Types;
using EvraRia.Drawing;

namespace Common_Core.Util.Chart
{
    public class EinkommenChartDesc
    {
        public static ChartDescriptionPie getChartDesc(decimal nettoEinkommen, decimal steuer, decimal sozialversicherung, Boolean hideSozialversicherung)
        {
            ChartDescriptionPie chartDesc = new ChartDescriptionPie();

            decimal[] valuesP = collectValuesProzent(nettoEinkommen, steuer, sozialversicherung);

            ItemPie itemPieNettoEinkommen = new ItemPie();
            fillItemPieNettoEinkommenProzent(itemPieNettoEinkommen, valuesP[0]);
            chartDesc.getItems().add(itemPieNettoEinkommen);

            ItemPie itemPieSteuer = new ItemPie();
            fillItemPieSteuerProzent(itemPieSteuer, valuesP[1]);
            chartDesc.getItems().add(itemPieSteuer);

            // Hiding only drops the slice; the net and tax shares keep their values, so the slices
            // shown then total less than 1.
            if (!hideSozialversicherung)
            {
                ItemPie itemPieSozialversicherung = new ItemPie();
                fillItemPieSozialversicherungProzent(itemPieSozialversicherung, valuesP[2]);
                chartDesc.getItems().add(itemPieSozialversicherung);
            }
            chartDesc.setWidth(454);
            chartDesc.setHeight(314);

            return chartDesc;
        }

        private static void fillItemPieNettoEinkommenProzent(ItemPie itemPie, decimal value)
        {
            itemPie.setColor(new ColorJN(10, 52, 120));
            itemPie.setLabel("Nettoeinkommen (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setValue(value);
        }

        private static void fillItemPieSteuerProzent(ItemPie itemPie, decimal value)
        {
            itemPie.setColor(new ColorJN(145, 145, 145));
            itemPie.setLabel("Steuern (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setValue(value);
        }

        private static void fillItemPieSozialversicherungProzent(ItemPie itemPie, decimal value)
        {
            itemPie.setColor(new ColorJN(202, 208, 222));
            itemPie.setLabel("Sozialversicherung (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setValue(value);
        }

        private static decimal[] collectValues(decimal nettoEinkommen, decimal steuer, decimal sozialversicherung)
        {
            decimal[] allValues = new decimal[3];

            allValues[0] = nettoEinkommen;
            allValues[1] = steuer;
            allValues[2] = sozialversicherung;

            return allValues;
        }

        private static decimal[] collectValuesProzent(decimal nettoEinkommen, decimal steuer, decimal sozialversicherung)
        {
            decimal[] allValuesP = new decimal[3];
            // A sum of zero or less leaves all shares at 0.
            decimal bruttoEinkommen = nettoEinkommen + steuer + sozialversicherung;
            if (bruttoEinkommen > 0)
            {
                // Shares are rounded to four places, e.g. inputs 3000, 600 and 400 give 0.75 and
                // 0.15.
                allValuesP[0] = MathUtilsJN.round(nettoEinkommen / bruttoEinkommen, 4);
                allValuesP[1] = MathUtilsJN.round(steuer / bruttoEinkommen, 4);
                // The third share is the remainder (0.10 in that example), so with a positive sum
                // the three add up to exactly 1 despite rounding.
                allValuesP[2] = 1 - allValuesP[0] - allValuesP[1];
            }
            return allValuesP;
        }
    }
}
