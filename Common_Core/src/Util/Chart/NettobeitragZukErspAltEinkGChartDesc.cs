/*
 * Builds a pie chart showing how a Basisrente payment splits into the first-year tax saving, the
 * future AltEinkG saving and the remaining net contribution. collectValues divides each of the
 * three amounts by the payment for the current contribution variant. The fill methods turn those
 * shares into slices, each labelled with caller-supplied text plus the formatted percentage. The
 * middle slice is included only when the product is set to compute with the future saving.
 */
using Common_Base.Types.Chart;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Types.Chart.Types;
using EvraRia.Drawing;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Util.Chart
{
    public class NettobeitragZukErspAltEinkGChartDesc
    {
        public static ChartDescriptionPie getChartDesc(VersorgungsWegBasisrente versorgungsweg, string labelSteuerersparnis, string labelErsparnisAltEinkG, string labelNettobeitrag)
        {
            ChartDescriptionPie chartDesc = new ChartDescriptionPie();

            // Index 0 is the tax saving, 1 the future saving and 2 the net contribution; the fill
            // calls below rely on that order.
            decimal[] valuesP = collectValues(versorgungsweg);

            ItemPie itemPieSteuerersparnis = new ItemPie();
            fillItemPieSteuerersparnis(itemPieSteuerersparnis, valuesP[0], labelSteuerersparnis);
            chartDesc.getItems().add(itemPieSteuerersparnis);

            // The future saving share is computed either way; only its slice is skipped.
            if (versorgungsweg.isBerechneMitZukuenftigeErsparnisAltEinkG())
            {
                ItemPie itemPieZukuenftigeErsparnisAltEinkG = new ItemPie();
                fillItemPieZukuenftigeErsparnisAltEinkG(itemPieZukuenftigeErsparnisAltEinkG, valuesP[1], labelErsparnisAltEinkG);
                chartDesc.getItems().add(itemPieZukuenftigeErsparnisAltEinkG);
            }

            ItemPie itemPieNettobeitrag = new ItemPie();
            fillItemPieNettobeitrag(itemPieNettobeitrag, valuesP[2], labelNettobeitrag);
            chartDesc.getItems().add(itemPieNettobeitrag);

            chartDesc.getLegend().setLegendNumColumns(1);
            chartDesc.setWidth(630);
            chartDesc.setHeight(390);

            return chartDesc;
        }

        private static void fillItemPieSteuerersparnis(ItemPie itemPie, decimal value, string labelSteuerersparnis)
        {
            itemPie.setLabel(labelSteuerersparnis + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setColor(new ColorJN(77, 117, 155));
            itemPie.setValue(value);
        }

        private static void fillItemPieZukuenftigeErsparnisAltEinkG(ItemPie itemPie, decimal value, string labelErsparnisAltEinkG)
        {
            itemPie.setLabel(labelErsparnisAltEinkG + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setColor(new ColorJN(54, 162, 9));
            itemPie.setValue(value);
        }

        private static void fillItemPieNettobeitrag(ItemPie itemPie, decimal value, string labelNettobeitrag)
        {
            itemPie.setLabel(labelNettobeitrag + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setColor(new ColorJN(191, 0, 0));
            itemPie.setValue(value);
        }

        private static decimal[] collectValues(VersorgungswegRente versorgungsweg)
        {
            decimal[] allValuesP = new decimal[3];
            decimal einzahlungsbetrag;
            decimal vermuteteSteuerersparnis = versorgungsweg.getSteuerErsparnisErstesJahrAnsparphase();
            decimal vermuteteZukunftsersparnisG = versorgungsweg.getZukuenftigeErsparnisAltEinkGAktuellesJahr();
            decimal vermuteterNettobeitrag = versorgungsweg.getNettobeitragAbzglZukuenftigeErsparnisAltEinkGAktuellesJahr();

            // Single-premium contracts use the one-off payment as the base; all others use the
            // current year's saving amount.
            if (versorgungsweg.getBeitragsvariante() == Beitragsvariante.EINMALBEITRAG)
            {
                einzahlungsbetrag = versorgungsweg.getEinmalBeitrag();
            }
            else
            {
                einzahlungsbetrag = versorgungsweg.getSparleistungAktuellesJahr();
            }
            // A payment of zero or less skips the division and leaves all shares at 0.
            if (einzahlungsbetrag > 0)
            {
                // For example, a payment of 1000 with savings of 200 and 100 and a net
                // contribution of 700 gives shares of 0.2, 0.1 and 0.7.
                allValuesP[0] = vermuteteSteuerersparnis / einzahlungsbetrag;
                allValuesP[1] = vermuteteZukunftsersparnisG / einzahlungsbetrag;
                allValuesP[2] = vermuteterNettobeitrag / einzahlungsbetrag;
            }
            return allValuesP;
        }
    }
}
