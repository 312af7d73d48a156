/*
 * Builds a bar chart of recurring retirement expenses for each year of the benefit phase. A plain
 * requirement gives one total series; a detailed one gives five cost series for housing, living,
 * mobility, leisure and health. getChartDesc reads the benefit-phase list from the Rentenbedarf,
 * which fixes the number of years and the axis labels. collectValuesX then fills a matrix whose
 * first index is the series and whose second is the year. getNumBars and the detailed flag must
 * agree, because each series reads its own row, and amounts are annual values divided by 12 when
 * monthly figures are requested.
 */
using Ruhestandsbedarf = Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using EvraRia.Drawing;

namespace Common_Core.Util.Chart
{
    public class RuhestandWiederkehrendeAusgabenChartDesc
    {

        // statische Methoden

        public static ChartDescriptionBar getChartDesc(Rentenbedarf rentenbedarf, bool monatswerte)
        {
            // This list sets the x axis in both modes: its size is the number of bars per series
            // and its years become the labels, even when the detailed values come from the cost
            // blocks.
            IListJN<BetragDatum> listRentenbedarfLeistungsPhase = rentenbedarf.getRentenbedarfLeistungsPhase();
            ChartDescriptionBar chartDescriptionBar = new ChartDescriptionBar();
            decimal[,] valuesX = collectValuesX(rentenbedarf, monatswerte, listRentenbedarfLeistungsPhase);

            // Same flag as in getNumBars, so only row 0 exists here, and rows 1 to 4 are read only
            // in the detailed branch.
            if (!rentenbedarf.isRentenbedarfDetailliert())
            {
                // ItemBar Ausgaben
                ItemBar itemBarAusgaben = new ItemBar();
                fillItemBarAusgaben(itemBarAusgaben, ArrayUtilJN.getSecondDimValues(valuesX, 0), monatswerte);
                chartDescriptionBar.getItems().add(itemBarAusgaben);
            }
            else
            {

                // ItemBar wohnen
                ItemBar itemBarWohnen = new ItemBar();
                fillItemBarWohnen(itemBarWohnen, ArrayUtilJN.getSecondDimValues(valuesX, 0), monatswerte);
                chartDescriptionBar.getItems().add(itemBarWohnen);

                // ItemBar lebenshaltung
                ItemBar itemBarLebenshaltung = new ItemBar();
                fillItemBarLebenshaltung(itemBarLebenshaltung, ArrayUtilJN.getSecondDimValues(valuesX, 1), monatswerte);
                chartDescriptionBar.getItems().add(itemBarLebenshaltung);

                // ItemBar Mobilität
                ItemBar itemBarMobilitaet = new ItemBar();
                fillItemBarMobilitaet(itemBarMobilitaet, ArrayUtilJN.getSecondDimValues(valuesX, 2), monatswerte);
                chartDescriptionBar.getItems().add(itemBarMobilitaet);

                // ItemBar Freizeit
                ItemBar itemBarFreizeit = new ItemBar();
                fillItemBarFreizeit(itemBarFreizeit, ArrayUtilJN.getSecondDimValues(valuesX, 3), monatswerte);
                chartDescriptionBar.getItems().add(itemBarFreizeit);

                // ItemBar Gesundheit
                ItemBar itemBarGesundheit = new ItemBar();
                fillItemBarGesundheit(itemBarGesundheit, ArrayUtilJN.getSecondDimValues(valuesX, 4), monatswerte);
                chartDescriptionBar.getItems().add(itemBarGesundheit);
            }

            chartDescriptionBar.setLabelsX(getLabelsX(listRentenbedarfLeistungsPhase));
            chartDescriptionBar.getStyle().setLabelsDegX(LabelsDegree.Label_45_Degree);
            // With more than 40 years only every second x label is shown; the bars themselves stay
            // complete.
            if (listRentenbedarfLeistungsPhase.size() > 40)
            {
                chartDescriptionBar.getStyleBar().setShowOnlyEveryNthLabelX(2);
            }
            return chartDescriptionBar;

        }


        private static void fillItemBarAusgaben(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(new ColorJN(37, 82, 130));
            // The total series names its period in the label itself, while the detailed series
            // append " p.a." only for annual values.
            itemBar.setLabel((monatswerte ? "Monatliche" : "Jährliche") + " Ausgaben");
            itemBar.setValuesX(values);
        }
        private static void fillItemBarWohnen(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(new ColorJN(37, 82, 130));
            itemBar.setLabel("Wohnen" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }
        private static void fillItemBarLebenshaltung(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(new ColorJN(98, 182, 240));
            itemBar.setLabel("Lebenshaltung" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }
        private static void fillItemBarMobilitaet(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(new ColorJN(72, 119, 37));
            itemBar.setLabel("Moblität" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }
        private static void fillItemBarFreizeit(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(new ColorJN(214, 169, 42));
            itemBar.setLabel("Freizeit" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }
        private static void fillItemBarGesundheit(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(new ColorJN(141, 132, 121));
            itemBar.setLabel("Gesundheit" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }

        private static decimal[,] collectValuesX(Rentenbedarf rentenbedarf, bool monatswerte, IListJN<BetragDatum> listRentenbedarfLeistungsPhase)
        {
            // Amounts are divided by 12 for monthly values: 2400 per year gives 200 per month;
            // with faktor 1 they stay annual.
            int faktor = (monatswerte ? 12 : 1);
            int numDatas = listRentenbedarfLeistungsPhase.size();

            // Rows follow series order: 0 total or housing, 1 living, 2 mobility, 3 leisure, 4
            // health.
            decimal[,] values = new decimal[getNumBars(rentenbedarf), numDatas];


            for (int i = 0; i < numDatas; i++)
            {

                if (!rentenbedarf.isRentenbedarfDetailliert())
                {
                    values[0, i] = listRentenbedarfLeistungsPhase.get(i).getBetragswert() / faktor;
                }
                else
                {
                    // Each cost block list is read at position i of the main list, so every block
                    // must hold its years in the same order and have at least as many entries.
                    values[0, i] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenWohnen().getKostenblockWohnen().getRentenbedarfLeistungsPhase().get(i).getBetragswert() / faktor;
                    values[1, i] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenWohnen().getKostenblockLebenshaltung().getRentenbedarfLeistungsPhase().get(i).getBetragswert() / faktor;
                    Ruhestandsbedarf.BelastungenMobilitaet belastungenMobilitaet = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenMobilitaet();
                    values[2, i] = belastungenMobilitaet.getKostenblockMobilitaet().getRentenbedarfLeistungsPhase().get(i).getBetragswert() / faktor;
                    values[3, i] = belastungenMobilitaet.getKostenblockFreizeit().getRentenbedarfLeistungsPhase().get(i).getBetragswert() / faktor;
                    // Health starts with the getKostenblockGesundheitVI amount. For a married
                    // customer the getKostenblockGesundheitPA amount of the same year is added, so
                    // 1200 and 600 per year give 150 per month.
                    values[4, i] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenGesundheit().getKostenblockGesundheitVI().getRentenbedarfLeistungsPhase().get(i).getBetragswert() / faktor;
                    if (rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenGesundheit().getKunde().isVerheiratet())
                    {
                        values[4, i] += rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenGesundheit().getKostenblockGesundheitPA().getRentenbedarfLeistungsPhase().get(i).getBetragswert() / faktor;
                    }
                }

            }

            return values;
        }

        private static string getMonatswertStr(bool monatswerte)
        {
            // Monthly labels get no suffix and annual ones get " p.a.", the reverse of the " p.M."
            // suffix used by the other bar charts here.
            return monatswerte ? "" : " p.a.";
        }

        private static string[] getLabelsX(IListJN<BetragDatum> listRentenbedarfLeistungsPhase)
        {
            int i = 0;
            string[] result = new string[listRentenbedarfLeistungsPhase.size()];
            // Labels are the years in enumeration order; they line up with the bars as long as
            // enumeration follows the get(i) order used for the values.
            foreach (BetragDatum betragDatum in listRentenbedarfLeistungsPhase)
            {
                result[i] = IntegerUtilJN.toString(betragDatum.getJahr());
                i++;
            }

            return result;
        }

        private static int getNumBars(Rentenbedarf rentenbedarf)
        {
            // Row count for the value matrix: one total series, or five detailed series matching
            // rows 0 to 4.
            if (!rentenbedarf.isRentenbedarfDetailliert())
            {
                return 1;
            }
            return 5;
        }
    }
}
