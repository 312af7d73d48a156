/*
 * Describes a bar chart of cumulative gross earnings, and optionally net earnings, at up to four
 * points in a savings phase. getListeJahre picks the year counts, and collectValuesX asks
 * ModulEinkommen for each total from startjahr to startjahr plus that count. getChartDesc then
 * turns each matrix row into one ItemBar and adds matching year labels. showNetto must reach both
 * getChartDesc and collectValuesX unchanged, because it decides the row count and which row holds
 * the gross series.
 */
using System;

using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Drawing;

using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;

using Common_Base_Calc.Types.Enums;

using Common_Core.Model.Kundendaten;

using Common_Core.Module;
using EvraRia.Util;

namespace Tool_Core.RALNODOR.Util.Chart
{

    public class LebenseinkommenChartDesc
    {

        public static ChartDescriptionBar getChartDesc(Int32 daueransparphase, Kunde kunde, VIPA vipa, Decimal nettolohn, Int32 startjahr, Boolean showNetto)
        {
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            IListJN<int> jahre = getListeJahre(daueransparphase);
            // Rows are series and columns are year steps; i tracks the row, so the gross series
            // reads row 1 when a net row comes first and row 0 otherwise.
            Decimal[,] valuesX = collectValuesX(jahre, kunde, vipa, nettolohn, startjahr, showNetto);

            int i = 0;
            if (showNetto)
            {
                ItemBar itemBarNetto = new ItemBar();
                fillItemBarNettogehalt(itemBarNetto, ArrayUtilJN.getSecondDimValues(valuesX, i));
                chartDesc.getItems().add(itemBarNetto);
                i++;
            }

            ItemBar itemBarBrutto = new ItemBar();
            fillItemBarBruttogehalt(itemBarBrutto, ArrayUtilJN.getSecondDimValues(valuesX, i));
            chartDesc.getItems().add(itemBarBrutto);

            chartDesc.setLabelsX(getLabelsX(jahre));
            chartDesc.getStyle().setLabelsDegX(LabelsDegree.ZERO);
            chartDesc.getLegend().setLegendPlacement(LegendPlacement.RIGHT);
            chartDesc.getLegend().setLegendNumColumns(2);   // two columns
            chartDesc.getStyle().setChartDimension(ChartDimension.TWO);
            chartDesc.getStyle().setLabelFormat(LabelFormat.NONE);

            return chartDesc;
        }

        private static void fillItemBarNettogehalt(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(126, 206, 243));
            itemBar.setLabel("Lebensnettogehalt");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarBruttogehalt(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(0, 160, 225));
            itemBar.setLabel("Lebensbruttogehalt");
            itemBar.setValuesX(values);
        }

        private static Decimal[,] collectValuesX(IListJN<int> jahre, Kunde kunde, VIPA vipa, Decimal nettolohn, Int32 startjahr, Boolean showNetto)
        {
            // With showNetto, row 0 holds net totals and row 1 gross totals; without it, the
            // single row holds gross totals. An empty year list yields a matrix with zero columns.
            Decimal[,] values = new Decimal[getNumBars(showNetto), jahre.size()];

            if (jahre.size() > 0)
            {
                for (Int32 i = 0; i < jahre.size(); i++)
                {
                    Int32 jahr = jahre.get(i);
                    Int32 j = 0;
                    if (showNetto)
                    {
                        values[0, i] = ModulEinkommen.getNettoLebensArbeitseinkommen(kunde, vipa, nettolohn, startjahr, startjahr + jahr);
                        j++;
                    }
                    values[j, i] = ModulEinkommen.getLebensArbeitseinkommen(kunde, vipa, startjahr, startjahr + jahr);
                }
            }

            return values;
        }

        /// <summary>
        /// One label per step, e.g. 1 gives "für 1 Jahr" and 6 gives "für 6 Jahre".
        /// </summary>
        private static String[] getLabelsX(IListJN<int> jahre)
        {
            String[] labelsX = new String[jahre.size()];

            for (Int32 i = 0; i < jahre.size(); i++)
            {
                String singOrPlReading = " Jahre";
                Int32 jahreBis = jahre.get(i);
                if (jahreBis == 1)
                {
                    singOrPlReading = " Jahr";
                }
                labelsX[i] = "für " + jahreBis + singOrPlReading;
            }

            return labelsX;
        }

        /// <summary>
        /// Zero years give an empty list, and fewer than four give one step per year. Otherwise
        /// there are four steps of daueransparphase/4 ending at the full duration, with the first
        /// step taking the remainder: 10 gives 4, 6, 8, 10 and 7 gives 4, 5, 6, 7.
        /// </summary>
        private static IListJN<int> getListeJahre(int daueransparphase)
        {
            IListJN<int> liste = new ListJN<int>();

            int stufen = daueransparphase / 4;

            if (daueransparphase == 0)
            {
                return liste;
            }

            if (daueransparphase < 4)   // if jahre is less than 4, generate a diagram in one step for each year
            {
                for (int j = 1; j <= daueransparphase; j++)
                {
                    liste.add(j);
                }
            }
            else
            {
                liste.add(daueransparphase - (stufen * 3));
                liste.add(daueransparphase - (stufen * 2));
                liste.add(daueransparphase - (stufen * 1));
                liste.add(daueransparphase);
            }

            return liste;
        }

        private static Int32 getNumBars(Boolean showNetto)
        {
            if (!showNetto)
            {
                return 1;
            }
            else { return 2; }
       }
    }
}
