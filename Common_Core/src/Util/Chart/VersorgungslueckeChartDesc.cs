/*
 * Builds a bar chart of retirement provision per year with three series: coverage by existing
 * provision, existing over-provision and the provision gap. The gap list drives the chart: its
 * size sets the number of years, its years form the x labels, and the other two lists are read at
 * the same positions. Each isHat flag decides whether its series is filled. A series whose flag is
 * false stays all zero but is still added to the chart. Colors come from the configured visual
 * style, and with monatswerte all amounts are divided by 12.
 */
using System;
using System.Linq;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base.Config;
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Util.Chart
{
    public class VersorgungslueckeChartDesc
    {

        // statische Methoden

        public static ChartDescriptionBar getChartDesc(bool monatswerte, IListJN<BetragDatum> listAltersversorgungsLuecke,
                                IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung,
                                bool isHatAltersversorgungsLuecke, bool isHatAltersDeckungBestehendeVersorgung, bool isHatAltersUeberversorgungBestehendeVersorgung)
        {

            ChartDescriptionBar chartDescriptionBar = new ChartDescriptionBar();
            // Rows of valuesX: 0 coverage, 1 over-provision, 2 gap, matching the order in which
            // the three series are added below.
            decimal[,] valuesX = collectValuesX(monatswerte, listAltersversorgungsLuecke, listAltersDeckungBestehendeVersorgung,
                listAltersUeberversorgungBestehendeVersorgung, isHatAltersversorgungsLuecke, isHatAltersDeckungBestehendeVersorgung,
                isHatAltersUeberversorgungBestehendeVersorgung);

            // ItemBar Deckung
            ItemBar itemBarDeckung = new ItemBar();
            fillItemBarDeckung(itemBarDeckung, ArrayUtilJN.getSecondDimValues(valuesX, 0), monatswerte);
            chartDescriptionBar.getItems().add(itemBarDeckung);

            // ItemBar UeberversorgungBestehendeVersorgung
            ItemBar itemBarUeberversorgung = new ItemBar();
            fillItemBarUeberversorgung(itemBarUeberversorgung, ArrayUtilJN.getSecondDimValues(valuesX, 1), monatswerte);
            chartDescriptionBar.getItems().add(itemBarUeberversorgung);

            // ItemBar Versorgungsluecke
            ItemBar itemBarVersorgungsluecke = new ItemBar();
            fillItemBarVersorgungsluecke(itemBarVersorgungsluecke, ArrayUtilJN.getSecondDimValues(valuesX, 2), monatswerte);
            chartDescriptionBar.getItems().add(itemBarVersorgungsluecke);

            chartDescriptionBar.setLabelsX(getLabelsX(listAltersversorgungsLuecke));
            chartDescriptionBar.getStyle().setLabelsDegX(Common_Base.Types.Chart.Enums.LabelsDegree.Label_45_Degree);
            // With more than 40 years only every second x label is shown; all bars remain.
            if (listAltersversorgungsLuecke.size() > 40)
            {
                chartDescriptionBar.getStyleBar().setShowOnlyEveryNthLabelX(2);
            }
            return chartDescriptionBar;

        }


        private static void fillItemBarDeckung(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            // The color is read from the ConfigManager visual style each time a chart is built, so
            // a changed style shows in the next chart.
            itemBar.setColor(ConfigManager.getInstance().getVisualStyle().getChartColorBLAU());
            itemBar.setLabel("Deckung mit bestehender Versorgung" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }
        private static void fillItemBarUeberversorgung(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(ConfigManager.getInstance().getVisualStyle().getChartColorBLAU());
            itemBar.setLabel("bestehende Überversorgung" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }
        private static void fillItemBarVersorgungsluecke(ItemBar itemBar, decimal[] values, bool monatswerte)
        {
            itemBar.setColor(ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE());
            itemBar.setLabel("Versorgungslücke" + getMonatswertStr(monatswerte));
            itemBar.setValuesX(values);
        }

        private static decimal[,] collectValuesX(bool monatswerte, IListJN<BetragDatum> listAltersversorgungsLuecke, IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung,
                IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung,
                bool isHatAltersversorgungsLuecke, bool isHatAltersDeckungBestehendeVersorgung,
                bool isHatAltersUeberversorgungBestehendeVersorgung)
        {
            // The gap list sets the width even when isHatAltersversorgungsLuecke is false, so the
            // other lists must match its length wherever they are read.
            decimal[,] values = new decimal[3, listAltersversorgungsLuecke.size()];

            int faktor = 12;
            if (!monatswerte)
            {
                faktor = 1;
            }

            for (int i = 0; i < listAltersversorgungsLuecke.size(); i++)
            {
                // When a flag is false its row is never written and keeps the default 0, and its
                // list is not touched, so that list need not hold entries.
                if (isHatAltersDeckungBestehendeVersorgung)
                {
                    values[0, i] = listAltersDeckungBestehendeVersorgung.get(i).getBetragswert() / faktor; ;
                }
                if (isHatAltersUeberversorgungBestehendeVersorgung)
                {
                    values[1, i] = listAltersUeberversorgungBestehendeVersorgung.get(i).getBetragswert() / faktor; ;
                }
                if (isHatAltersversorgungsLuecke)
                {
                    // Negative gaps are cut to 0 after the division: an annual -600 becomes -50
                    // per month and is drawn as 0, while 1200 becomes 100.
                    values[2, i] = Math.Max((listAltersversorgungsLuecke.get(i).getBetragswert() / faktor), 0);
                }
            }

            return values;
        }

        private static string getMonatswertStr(bool monatswerte)
        {
            // Monthly labels gain " p.M."; annual labels get no suffix.
            return (monatswerte ? " p.M." : string.Empty);
        }

        private static string[] getLabelsX(IListJN<BetragDatum> listAltersversorgungsLuecke)
        {

            int i = 0;
            // One label per gap-list entry, in enumeration order, showing the year of each
            // BetragDatum.
            string[] result = new string[listAltersversorgungsLuecke.size()];
            foreach (BetragDatum betragDatum in listAltersversorgungsLuecke)
            {
                result[i] = IntegerUtilJN.toString(betragDatum.getJahr());
                i++;
            }

            return result;
        }
    }
}
