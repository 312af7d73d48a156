/*
 * Builds a bar chart of yearly amounts, each divided by 12, from up to three lists of BetragDatum
 * that are read by the same index. The first list is always shown; showBEntlG adds the second list
 * as a series and showKVPV adds the third. getArrayLength turns the two flags into the row count
 * of the matrix that collectValuesX fills. getChartDesc then adds one ItemBar per present row in
 * fixed order, takes the year labels from the first list and sets currency formatting and rotated
 * labels.
 */
namespace Common_Core.Util.Chart {
    using Common_Base.Types.Chart;
    using Common_Base.Types.Chart.Enums;
    using Common_Base.Types.Chart.Types;
    using Common_Base_Calc.Types.Finance;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;

    public class VorsorgeErsparnisChartDesc {

        /// <summary>
        /// The first list sets the number of bars and the labels; the other two are read by the
        /// same index and must hold at least as many entries as the first whenever their flag is
        /// set.
        /// </summary>
        public static ChartDescriptionBar getChartDesc(bool showBEntlG, bool showKVPV, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre, IListJN<BetragDatum> steuerersparnisKVPVBeitraegeNachBelastungGKVAlleJahre, IListJN<BetragDatum> belastungErhoehungGKVRelevantAlleJahre) {
            var chartDesc = new ChartDescriptionBar();
            var valuesX = collectValuesX(showBEntlG, showKVPV, steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre, steuerersparnisKVPVBeitraegeNachBelastungGKVAlleJahre, belastungErhoehungGKVRelevantAlleJahre);

            var itemErsparnisAlterseinkuenftegesetz = new ItemBar();
            // Row 0 always exists, since getArrayLength never returns less than 1.
            fillItemBarErsparnisAlterseinkuenftegesetz(itemErsparnisAlterseinkuenftegesetz, ArrayUtilJN.getSecondDimValues(valuesX, 0));
            chartDesc.getItems().add(itemErsparnisAlterseinkuenftegesetz);

            // Row 1 holds this series only when showBEntlG is set; it is filled from the second
            // list argument, the KVPV contribution savings list, under the Bürgerentlastungsgesetz
            // legend text.
            if (showBEntlG)
            {
                var itemErsparnisBuergerentlastungsgesetz = new ItemBar();
                fillItemBarErsparnisBuergerentlastungsgesetz(itemErsparnisBuergerentlastungsgesetz, ArrayUtilJN.getSecondDimValues(valuesX, 1));
                chartDesc.getItems().add(itemErsparnisBuergerentlastungsgesetz);
            }

            // The KVPV series is always the last row: row 2 when both flags are true, row 1 when
            // showKVPV is set alone.
            if (showKVPV)
            {
                var itemBelastungErhoehungGKV = new ItemBar();
                fillItemBarBelastungErhoehungGKV(itemBelastungErhoehungGKV, ArrayUtilJN.getSecondDimValues(valuesX, valuesX.GetLength(0) - 1));
                chartDesc.getItems().add(itemBelastungErhoehungGKV);
            }

            chartDesc.setLabelsX(getLabelsX(steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre));
            chartDesc.getStyle().setLabelFormat(LabelFormat.Currency);
            chartDesc.getStyle().setLabelsDegX(LabelsDegree._90);
            // The threshold is strict: 41 entries switch on showing only every second x label,
            // while 40 entries leave every label visible.
            if (steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre.size() > 40) {
                chartDesc.getStyleBar().setShowOnlyEveryNthLabelX(2);
            }
            return chartDesc;
        }

        private static void fillItemBarErsparnisAlterseinkuenftegesetz(ItemBar itemBar, decimal[] values) {
            itemBar.setColor(new EvraRia.Drawing.ColorJN(25, 96, 138));
            itemBar.setLabel("Ersparnis aus Alterseinkünftegesetz");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarErsparnisBuergerentlastungsgesetz(ItemBar itemBar, decimal[] values) {
            itemBar.setColor(new EvraRia.Drawing.ColorJN(191, 0, 0));
            itemBar.setLabel("Ersparnis aus Bürgerentlastungsgesetz");
            itemBar.setValuesX(values);
        }

        private static void fillItemBarBelastungErhoehungGKV(ItemBar itemBar, decimal[] values) {
            itemBar.setColor(new EvraRia.Drawing.ColorJN(250, 154, 154));
            itemBar.setLabel("Belastung durch Erhöhung GKV");
            itemBar.setValuesX(values);
        }

        /// <summary>
        /// Fills a count × n matrix, where n is the size of the first list, dividing each amount by
        /// 12; for example, an entry with Betragswert 1800 becomes 150 in its column.
        /// </summary>
        private static decimal[,] collectValuesX(bool showBEntlG, bool showKVPV, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre, IListJN<BetragDatum> steuerersparnisKVPVBeitraegeNachBelastungGKVAlleJahre, IListJN<BetragDatum> belastungErhoehungGKVRelevantAlleJahre) {
            IListJN<BetragDatum> betragdatum0 = steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre;
            IListJN<BetragDatum> betragdatum1 = steuerersparnisKVPVBeitraegeNachBelastungGKVAlleJahre;
            IListJN<BetragDatum> betragdatum2 = belastungErhoehungGKVRelevantAlleJahre;

            // Gives 1, 2 or 3 rows: 1 with both flags false, 2 with exactly one flag set, 3 with
            // both set.
            int count = getArrayLength(showBEntlG, showKVPV);

            decimal[,] valuesX = new decimal[count, betragdatum0.size()];
            for (int i = 0; i < betragdatum0.size(); i++) {
                valuesX[0, i] = betragdatum0.get(i).getBetragswert() / 12;
                if (showBEntlG)
                {
                    // The second list is read by position, so its entry i must belong to the same
                    // year as entry i of the first list, whose years become the labels.
                    valuesX[1, i] = betragdatum1.get(i).getBetragswert() / 12;
                }
                if (showKVPV)
                {
                    // This series goes into the last row, which is row 2 only when showBEntlG is
                    // also true and row 1 otherwise.
                    valuesX[count - 1, i] = betragdatum2.get(i).getBetragswert() / 12;
                }

            }
            return valuesX;
        }

        /// <summary>
        /// Produces one label per entry of the first list, its year as text; the other two lists
        /// contribute no labels.
        /// </summary>
        private static string[] getLabelsX(IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre) {
            int i = 0;
            IListJN<BetragDatum> betragdatum = steuerersparnisAlterseinkuenftegesetzNachBelastungGKVAlleJahre;
            string[] labelsX = new string[betragdatum.size()];
            foreach (BetragDatum item in betragdatum) {
                labelsX[i] = IntegerUtilJN.toString(item.getJahr());
                i++;
            }
            return labelsX;
        }

        /// <summary>
        /// Counts the matrix rows, adding one row to the base row for each flag that is set.
        /// </summary>
        private static int getArrayLength(bool showBEntlG, bool showKVPV)
        {
            int count = 1; //SteuerErsparnis gehört immer dazu
            if (showBEntlG)
            {
                count++;
            }
            if (showKVPV)
            {
                count++;
            }
            return count;
        }
    }
}
