/*
 * Builds a pie chart description that splits a monthly amount into net supply, tax and,
 * optionally, health and care insurance. Each slice's label carries its own euro amount, and the
 * chart has a fixed size.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;
using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
    public class NettoversorgungBetragChartDesc
    {
        public static ChartDescriptionPie getChartDesc(decimal nettoVersorgung, decimal steuer, decimal sozialversicherung, bool hideSozialversicherung)
        {
            ChartDescriptionPie cd = new ChartDescriptionPie();

            // The array is indexed by position: 0 is net supply, 1 is tax and 2 is social
            // insurance. The fill calls below depend on that order.
            decimal[] values = collectValues(nettoVersorgung, steuer, sozialversicherung);

            ItemPie item1 = new ItemPie();
            fillItemPieNettoVersorgung(item1, values[0]);
            cd.getItems().add(item1);

            ItemPie item2 = new ItemPie();
            fillItemPieSteuer(item2, values[1]);
            cd.getItems().add(item2);

            // When the flag is set, the social insurance value is ignored entirely, and the pie
            // has only two slices that share the whole circle.
            if (!hideSozialversicherung)
            {
                ItemPie item3 = new ItemPie();
                fillItemPieSozialversicherung(item3, values[2]);
                cd.getItems().add(item3);
            }

            cd.setWidth(454); 
            cd.setHeight(314); 

            return cd;
        }

        static void fillItemPieNettoVersorgung(ItemPie itemPie, decimal value)
        {
            itemPie.setColor(new ColorJN(254, 203, 0));
            // The label repeats the value formatted as euros, so the legend shows the amount even
            // without hovering or reading the slice size.
            itemPie.setLabel("Nettoversorgung p.M. (" + FormatJN.EUROWert(value) + ")");
            itemPie.setValue(value);
        }

        static void fillItemPieSteuer(ItemPie itemPie, decimal value)
        {
            itemPie.setColor(new ColorJN(145, 145, 145));
            itemPie.setLabel("Steuerbelastung p.M. (" + FormatJN.EUROWert(value) + ")");
            itemPie.setValue(value);
        }

        static void fillItemPieSozialversicherung(ItemPie itemPie, decimal value)
        {
            itemPie.setColor(new ColorJN(202, 208, 222));
            itemPie.setLabel("Kranken-/Pflegeversicherung p.M. (" + FormatJN.EUROWert(value) + ")");
            itemPie.setValue(value);
        }

        static decimal[] collectValues(decimal nettoVersorgung, decimal steuer, decimal sozialversicherung)
        {
            return new decimal[] { nettoVersorgung, steuer, sozialversicherung };
        }
    }
}
