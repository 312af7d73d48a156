/*
 * Describes a bar chart comparing statutory and private disability pensions, the proposed cover
 * and the remaining gap across two to four disability cases. collectValuesX fills a six-row matrix
 * with one row per series and one column per case, and getLabelsX builds the case labels. Both add
 * the optional third and fourth columns in the same order, which keeps each value under its label.
 * getChartDesc turns each row into an ItemBar, leaving out the private EU, Grundfähigkeit and
 * proposed-cover series when their flags are false, though their rows are still filled.
 */
using System;

using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Tool_Core.RALNODOR.Util.Chart
{

    public class RalnodorVersorgungsbedarfChartDesc
    {

        public static ChartDescriptionBar getChartDesc(Decimal rentenhoeheteilweiseBU,
            Decimal teilweiseErwerbsminderungsrente, Decimal volleErwerbsminderungsrente,
            Decimal bestehendeAbsicherungBU, Decimal bestehendeAbsicherungEU, Decimal bestehendeAbsicherungGrundfaehigkeit,
            Decimal lueckeBU, Decimal lueckeTeilweiseEU, Decimal lueckeVolleEU, Decimal lueckeGrundfaehigkeit,
            Boolean showPrivateErwerbsunfaehigkeitsrente, Boolean showPrivateGrundfaehigkeitsrente,
            Decimal umgesetzteRenteBU, Decimal umgesetzteRenteTeilEU, Decimal umgesetzteRenteVollEU, Decimal umgesetzteRenteGrundfaehigkeit,
            Boolean showUmgesetzteRente, Boolean showVollErwerbsgemindertStack, Boolean showGrundfaehigkeitStack)
        {
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            // Rows are fixed by series: 0 statutory, 1 private BU, 2 private EU, 3 private
            // Grundfähigkeit, 4 proposed cover, 5 gap. The row indexes passed to
            // getSecondDimValues below must follow this layout.
            Decimal[,] valuesX = collectValuesX(rentenhoeheteilweiseBU, teilweiseErwerbsminderungsrente, volleErwerbsminderungsrente,
                bestehendeAbsicherungBU, bestehendeAbsicherungEU, bestehendeAbsicherungGrundfaehigkeit,
                lueckeBU, lueckeTeilweiseEU, lueckeVolleEU, lueckeGrundfaehigkeit, 
                umgesetzteRenteBU, umgesetzteRenteTeilEU, umgesetzteRenteVollEU, umgesetzteRenteGrundfaehigkeit,
                showVollErwerbsgemindertStack, showGrundfaehigkeitStack);

            ItemBar itemBarGesErwerbsminderungsrente = new ItemBar();
            fillItemBarGesErwerbsminderungsrente(itemBarGesErwerbsminderungsrente, ArrayUtilJN.getSecondDimValues(valuesX, 0));
            chartDesc.getItems().add(itemBarGesErwerbsminderungsrente);

            ItemBar itemBarPrivBURente = new ItemBar();
            fillItemBarPrivBURente(itemBarPrivBURente, ArrayUtilJN.getSecondDimValues(valuesX, 1));
            chartDesc.getItems().add(itemBarPrivBURente);

            // Hiding a series only skips its ItemBar; every other series still reads its own fixed
            // row, so no index shifts.
            if (showPrivateErwerbsunfaehigkeitsrente)
            {
                ItemBar itemBarPrivEURente = new ItemBar();
                fillItemBarPrivEURente(itemBarPrivEURente, ArrayUtilJN.getSecondDimValues(valuesX, 2));
                chartDesc.getItems().add(itemBarPrivEURente);
            }

            if (showPrivateGrundfaehigkeitsrente)
            {
                ItemBar itemBarPrivGrundfaehigkeitRente = new ItemBar();
                fillItemBarPrivGrundfaehigkeitRente(itemBarPrivGrundfaehigkeitRente, ArrayUtilJN.getSecondDimValues(valuesX, 3));
                chartDesc.getItems().add(itemBarPrivGrundfaehigkeitRente);
            }

            if (showUmgesetzteRente)
            {
                ItemBar itemBarPrivUmgesetzteRente = new ItemBar();
                fillItemBarUmgesetzteRente(itemBarPrivUmgesetzteRente, ArrayUtilJN.getSecondDimValues(valuesX, 4));
                chartDesc.getItems().add(itemBarPrivUmgesetzteRente);
            }

            // The gap series is always added, and always after any optional series.
            ItemBar itemBarAbsicherungsluecke = new ItemBar();
            fillItemBarAbsicherungsluecke(itemBarAbsicherungsluecke, ArrayUtilJN.getSecondDimValues(valuesX, 5));
            chartDesc.getItems().add(itemBarAbsicherungsluecke);

            chartDesc.setLabelsX(getLabelsX(showVollErwerbsgemindertStack, showGrundfaehigkeitStack));
            chartDesc.getStyle().setLabelsDegX(LabelsDegree.ZERO);
            // The legend lists one entry per line, in reverse of the order in which the series
            // were added.
            chartDesc.getLegend().setLegendPlacement(LegendPlacement.BETWEEN);
            chartDesc.getLegend().setLegendNumColumns(1);   // only vertical alignment
            chartDesc.getLegend().setReverseLegendOrder(true);
            
            chartDesc.getStyle().setChartDimension(ChartDimension.TWO);
            chartDesc.getStyle().setLabelFormat(LabelFormat.NONE);

            return chartDesc;
        }

        private static void fillItemBarGesErwerbsminderungsrente(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(126, 206, 243));
            itemBar.setLabel("gesetzliche Erwerbsminderungsrente");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarPrivBURente(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(63, 183, 234));
            itemBar.setLabel("private Berufsunfähigkeitsrente");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarPrivEURente(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(0, 160, 225));
            itemBar.setLabel("private Erwerbsunfähigkeitsrente");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarPrivGrundfaehigkeitRente(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(25, 160, 225));
            itemBar.setLabel("private Grundfähigkeitsrente");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarUmgesetzteRente(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(50, 160, 225));
            itemBar.setLabel("vorgeschlagene Absicherung");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarAbsicherungsluecke(ItemBar itemBar, Decimal[] values)
        {
            itemBar.setColor(new ColorJN(255, 158, 13));
            itemBar.setLabel("Absicherungslücke");
            itemBar.setValuesX(values);
        }

        private static Decimal[,] collectValuesX(Decimal rentenhoeheteilweiseBU,
            Decimal teilweiseErwerbsminderungsrente, Decimal volleErwerbsminderungsrente,
            Decimal bestehendeAbsicherungBU, Decimal bestehendeAbsicherungEU, Decimal bestehendeAbsicherungGrundfaehigkeit,
            Decimal lueckeBU, Decimal lueckeTeilweiseEU, Decimal lueckeVolleEU, Decimal lueckeGrundfaehigkeit,
            Decimal umgesetzteRenteBU, Decimal umgesetzteRenteTeilEU, Decimal umgesetzteRenteVollEU, Decimal umgesetzteRenteGrundfaehigkeit,
            Boolean showVollErwerbsgemindertStack, Boolean showGrundfaehigkeitStack)
        {
            int i = 0;
            // The column count starts at 2 for the two cases that are always present and grows by
            // one for each enabled flag, so both flags give four columns.
            int numBars = 2;
            numBars = (showVollErwerbsgemindertStack) ? numBars + 1 : numBars;
            numBars = (showGrundfaehigkeitStack) ? numBars + 1 : numBars;
            Decimal[,] values = new Decimal[6, numBars];

            // Column 0 (berufsunfähig) has no statutory pension and no private EU or
            // Grundfähigkeit cover; it holds only private BU cover, its proposed cover and its
            // gap.
            values[0, i] = 0;
            values[1, i] = bestehendeAbsicherungBU;
            values[2, i] = 0;
            values[3, i] = 0;
            values[4, i] = umgesetzteRenteBU;
            values[5, i] = lueckeBU;

            i++;
            // Column 1 pairs the full reduced-earning-capacity pension with the partial-EU
            // proposed cover and gap, and has no Grundfähigkeit cover.
            values[0, i] = volleErwerbsminderungsrente;
            values[1, i] = bestehendeAbsicherungBU;
            values[2, i] = bestehendeAbsicherungEU;
            values[3, i] = 0;
            values[4, i] = umgesetzteRenteTeilEU;
            values[5, i] = lueckeTeilweiseEU;

            // i advances only for set flags, so with only showGrundfaehigkeitStack the
            // Grundfähigkeit case lands in column 2, matching where getLabelsX puts its label.
            if (showVollErwerbsgemindertStack)
            {
                i++;
                values[0, i] = volleErwerbsminderungsrente;
                values[1, i] = bestehendeAbsicherungBU;
                values[2, i] = bestehendeAbsicherungEU;
                values[3, i] = bestehendeAbsicherungGrundfaehigkeit;
                values[4, i] = umgesetzteRenteVollEU;
                values[5, i] = lueckeVolleEU;
            }

            if (showGrundfaehigkeitStack)
            {
                i++;
                values[0, i] = volleErwerbsminderungsrente;
                values[1, i] = bestehendeAbsicherungBU;
                values[2, i] = bestehendeAbsicherungEU;
                values[3, i] = bestehendeAbsicherungGrundfaehigkeit;
                values[4, i] = umgesetzteRenteGrundfaehigkeit;
                values[5, i] = lueckeGrundfaehigkeit;
            }

            return values;
        }

        /// <summary>
        /// Labels follow the column order of collectValuesX: fixed texts for columns 0 and 1, then
        /// the optional cases at j=2 and j=3 as their flags allow.
        /// </summary>
        private static String[] getLabelsX(Boolean showVollErwerbsgemindertStack, Boolean showGrundfaehigkeitStack)
        {
            int numBars = 2;
            int j = 1;    // start counting with str[1] as str[0] is existent by default
            numBars = (showVollErwerbsgemindertStack) ? numBars + 1 : numBars;
            numBars = (showGrundfaehigkeitStack) ? numBars + 1 : numBars;
            String[] labelsX = new String[numBars];

            labelsX[0] = "berufsunfähig";
            labelsX[1] = "voll erwerbsgemindert/\nerwerbsunfähig";

            j = 1;
            if (showVollErwerbsgemindertStack)
            {
                j++;
                labelsX[j] = "voll erwerbsunfähig";
            }
            if (showGrundfaehigkeitStack)
            {
                j++;
                labelsX[j] = "Verlust von\nGrundfähigkeiten";
            }

            return labelsX;
        }

    }

}
