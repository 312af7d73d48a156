/*
 * Builds a bar chart comparing the statutory pension's split into net pension, tax, and health and
 * care insurance, in two columns: before and after AltEinkG. Each of the three series carries two
 * values, one per column, and every input is divided by 12 before it is stored. getLabelsX
 * captions the columns in the same order as the values: index 0 for before and index 1 for after.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using EvraRia.Drawing;
using Common_Base.Types.Chart.Enums;

namespace Common_Core.Util.Chart
{
    public class GRVBesteuerungChartDesc
    {
        public static ChartDescriptionBar getChartDesc(decimal sozialversicherungGesetzlicheAltersrente, 
            decimal steuerBelastungGesetzlicheAltersrente_VorAltEinkG, 
            decimal steuerBelastungGesetzlicheAltersrente_NachAltEinkG,
            decimal nettorenteGesetzlicheAltersrente_VorAltEinkG,
            decimal nettorenteGesetzlicheAltersrente_NachAltEinkG)
        {
            ChartDescriptionBar chartDesc = new ChartDescriptionBar();

            // Series are added as net pension, taxes, then KV/PV, and the chart receives them in
            // that order.
            ItemBar itemBarNettorente = new ItemBar();
            fillNettorente(itemBarNettorente, nettorenteGesetzlicheAltersrente_VorAltEinkG, nettorenteGesetzlicheAltersrente_NachAltEinkG);
            chartDesc.getItems().add(itemBarNettorente);

            ItemBar itemBarSteuern = new ItemBar();
            fillSteuern(itemBarSteuern, steuerBelastungGesetzlicheAltersrente_VorAltEinkG, steuerBelastungGesetzlicheAltersrente_NachAltEinkG);
            chartDesc.getItems().add(itemBarSteuern);

            ItemBar itemBarKrankenPflegeversicherung = new ItemBar();
            fillKrankenPflegeversicherung(itemBarKrankenPflegeversicherung, sozialversicherungGesetzlicheAltersrente);
            chartDesc.getItems().add(itemBarKrankenPflegeversicherung);

            chartDesc.setLabelsX(getLabelsX());
            chartDesc.getStyle().setLabelFormat(LabelFormat.AS_IS);

            return chartDesc;
        }

        private static void fillNettorente(ItemBar itemBar, decimal nettorenteGesetzlicheAltersrente_VorAltEinkG, decimal nettorenteGesetzlicheAltersrente_NachAltEinkG)
        {
            decimal[] values = new decimal[2];
            // Division by 12 turns each input into a twelfth, e.g. 18000 becomes 1500.
            values[0] = nettorenteGesetzlicheAltersrente_VorAltEinkG / 12;
            values[1] = nettorenteGesetzlicheAltersrente_NachAltEinkG / 12;
            itemBar.setValuesX(values);
            itemBar.setColor(new ColorJN(156, 188, 89));
            itemBar.setLabel("Nettorente ");
        }

        private static void fillSteuern(ItemBar itemBar, decimal steuerBelastungGesetzlicheAltersrente_VorAltEinkG, decimal steuerBelastungGesetzlicheAltersrente_NachAltEinkG)
        {
            decimal[] values = new decimal[2];
            values[0] = steuerBelastungGesetzlicheAltersrente_VorAltEinkG / 12;
            values[1] = steuerBelastungGesetzlicheAltersrente_NachAltEinkG / 12;
            itemBar.setValuesX(values);
            itemBar.setColor(new ColorJN(193, 80, 77));
            itemBar.setLabel("Steuern ");
        }

        private static void fillKrankenPflegeversicherung(ItemBar itemBar, decimal sozialversicherungGesetzlicheAltersrente)
        {
            decimal[] values = new decimal[2];
            // Only one insurance amount is passed in, so both columns show the same value.
            values[0] = sozialversicherungGesetzlicheAltersrente / 12;
            values[1] = values[0];
            itemBar.setColor(new ColorJN(79, 130, 190));
            itemBar.setLabel("KV/PV ");
            itemBar.setValuesX(values);
        }

        private static string[] getLabelsX()
        {
            // The order must match the value arrays: index 0 is "vor" (before), index 1 is "nach"
            // (after).
            string[] axisLabelsX = new string[2];
            axisLabelsX[0] = "vor AltEinkG";
            axisLabelsX[1] = "nach AltEinkG";
            return axisLabelsX;
        }
    }
}
