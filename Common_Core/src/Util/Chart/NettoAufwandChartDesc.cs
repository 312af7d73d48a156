/*
 * Builds a pie chart description that splits a pension product's contribution into percentage
 * slices: a product subsidy slice, an optional saving slice and the remaining real contribution.
 * Both public overloads get the three percentages from collectValues. Each percentage then goes to
 * a fill method that sets the label, color and value on a new ItemPie, and the items are added in
 * a fixed order. The calculation basis in the application settings drives the percentages. It also
 * decides whether labels get an average prefix or the calculation year. Label wording depends on
 * the runtime subtype of the passed VersorgungswegRente.
 */
using Common_Core.Model.SzenarioDaten;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;
using Common_Base.Config;
using EvraRia.Util;
using EvraRia.Drawing;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;

namespace Common_Core.Util.Chart
{
    public class NettoAufwandChartDesc
    {

        // statische Methoden

        public static ChartDescriptionPie getChartDesc(VersorgungswegRente versorgungsweg, string labelRealbeitrag, string labelSteuerersparnis,
                 string labelVorsorgeersparnis, decimal steuerersparnisAlterseinkuenftegesetz)
        {

            // Shorter overload that always shows the saving slice and takes saving and real
            // contribution from the configured calculation basis, so the passed
            // steuerersparnisAlterseinkuenftegesetz is not used on this path.
            return getChartDesc(versorgungsweg, labelRealbeitrag, labelSteuerersparnis,
                 labelVorsorgeersparnis, true, true, steuerersparnisAlterseinkuenftegesetz);
        }

        /// <summary>
        /// Full overload: the chart gets two or three slices in the order subsidy, optional saving,
        /// real contribution, one legend column and a fixed 630 by 390 size.
        /// </summary>
        public static ChartDescriptionPie getChartDesc(VersorgungswegRente versorgungsweg, string labelRealbeitrag, string labelSteuerersparnis,
            string labelVorsorgeersparnis, bool showVorsorgeersparnis, bool beruecksichtigeNettobeitrag, decimal steuerersparnisAlterseinkuenftegesetz)
        {

            ChartDescriptionPie chartDescriptionPie = new ChartDescriptionPie();
            // values always has three entries: [0] subsidy, [1] saving (left 0 when the saving
            // slice is hidden), [2] real contribution, or the sum of saving and real contribution
            // when hidden.
            decimal[] values = collectValues(versorgungsweg, showVorsorgeersparnis, beruecksichtigeNettobeitrag, steuerersparnisAlterseinkuenftegesetz);
            // True under average taxation. It adds the "durchschnittl. " prefix for
            // Rentenbeginnjahr products and drops the year suffix on the saving label.
            bool durchschnitt = (ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis() == BerechnungsBasis.Durchschnittsbesteuerung);


            // ItemPie Produktfoerderung V3
            ItemPie itemPieProduktfoerderung = new ItemPie();
            fillItemPieProduktfoerderung(itemPieProduktfoerderung, values[0], versorgungsweg, labelSteuerersparnis, durchschnitt);
            chartDescriptionPie.getItems().add(itemPieProduktfoerderung);

            // ItemPie Vorsorgeersparnis
            if (showVorsorgeersparnis)
            {
                // Built only when shown; otherwise its share is already folded into values[2], so
                // the pie still covers the same total.
                ItemPie itemPieErsparnis = new ItemPie();
                fillItemPieErsparnis(itemPieErsparnis, values[1], versorgungsweg, labelVorsorgeersparnis, durchschnitt);
                chartDescriptionPie.getItems().add(itemPieErsparnis);
            }

            // ItemPie Realbeitrag
            ItemPie itemPieRealbeitrag = new ItemPie();
            fillItemPieRealbeitrag(itemPieRealbeitrag, values[2], labelRealbeitrag);
            chartDescriptionPie.getItems().add(itemPieRealbeitrag);

            chartDescriptionPie.getLegend().setLegendNumColumns(1);
            chartDescriptionPie.setWidth(630);
            chartDescriptionPie.setHeight(390);


            return chartDescriptionPie;

        }

        protected static VersorgungsWegRiester getVersorgungsWegRiester(VersorgungswegRente versorgungsweg)
        {
            // Plain cast; callers check the type with 'is' first, because any other subtype would
            // raise an InvalidCastException here.
            return (VersorgungsWegRiester)versorgungsweg;
        }


        private static void fillItemPieProduktfoerderung(ItemPie itemPie, decimal value, VersorgungswegRente versorgungsweg,
            string labelSteuerersparnis, bool durchschnitt)
        {
            string valueStr = FormatJN.ProzentWert(value);

            string durchschnittlichText = getDurchschnittlichText(versorgungsweg, durchschnitt);

            // The subtype checks run in this order and the first match wins; if none matches, no
            // label is set, while color and value still are.
            if (versorgungsweg is VersorgungsWegBasisrente)
            {
                itemPie.setLabel(durchschnittlichText + labelSteuerersparnis + " " + versorgungsweg.getProdukt() + " (" + valueStr + ")");
            }
            else if (versorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge)
            {
                itemPie.setLabel("Produktförderung " + versorgungsweg.getProduktShortName() + " (" + valueStr + ")");
            }
            else if (versorgungsweg is VersorgungsWegRiester)
            {
                itemPie.setLabel("Riesterförderung (" + valueStr + ")");
            }
            else if (versorgungsweg is VersorgungswegKlassischeRente)
            {
                itemPie.setLabel("Produktförderung priv. Rente (" + valueStr + ")");
            }
            itemPie.setColor(new ColorJN(191, 0, 0));
            itemPie.setValue(value);
        }

        private static void fillItemPieErsparnis(ItemPie itemPie, decimal value, VersorgungswegRente versorgungsweg, string labelVorsorgeersparnis, bool durchschnitt)
        {
            string durchschnittlichText = getDurchschnittlichText(versorgungsweg, durchschnitt);
            // Outside average taxation the label ends with a space and the year of the
            // application's calculation date; under average taxation nothing is appended.
            string appendix = (durchschnitt ? string.Empty : " " + AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());

            itemPie.setLabel(durchschnittlichText + labelVorsorgeersparnis + appendix + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setColor(new ColorJN(54, 162, 9));
            itemPie.setValue(value);
        }

        private static void fillItemPieRealbeitrag(ItemPie itemPie, decimal value, string labelRealbeitrag)
        {
            itemPie.setLabel(labelRealbeitrag + " (" + FormatJN.ProzentWert(value) + ")");
            itemPie.setColor(new ColorJN(77, 117, 155));
            itemPie.setValue(value);
        }

        /// <summary>
        /// Riester products always use the configured calculation basis, whatever
        /// beruecksichtigeNettobeitrag says. Other products use it only when that flag is true;
        /// otherwise saving and real contribution are both derived from the passed
        /// steuerersparnisAlterseinkuenftegesetz.
        /// </summary>
        private static decimal[] collectValues(VersorgungswegRente versorgungsweg, bool showVorsorgeersparnis, bool beruecksichtigeNettobeitrag, decimal steuerersparnisAlterseinkuenftegesetz)
        {
            decimal vorsorgeersparnis;
            decimal realbeitrag;

            decimal[] values = new decimal[3];


            if (versorgungsweg is VersorgungsWegRiester)
            {
                VersorgungsWegRiester vw = getVersorgungsWegRiester(versorgungsweg);
                values[0] = vw.getProzentProduktfoerderung();
                vorsorgeersparnis = vw.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                realbeitrag = vw.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            }
            else
            {
                values[0] = versorgungsweg.getProzentProduktfoerderung();
                if (beruecksichtigeNettobeitrag)
                {
                    vorsorgeersparnis = versorgungsweg.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    realbeitrag = versorgungsweg.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                }
                else
                {
                    vorsorgeersparnis = versorgungsweg.getProzentSteuerersparnisAlterseinkuenftegesetz(steuerersparnisAlterseinkuenftegesetz);
                    realbeitrag = versorgungsweg.getProzentRealbeitrag(steuerersparnisAlterseinkuenftegesetz);
                }


            }
            if (showVorsorgeersparnis)
            {
                values[1] = vorsorgeersparnis;
                values[2] = realbeitrag;
            }
            else
            {
                // Merges the hidden saving into the real contribution so the slices keep the same
                // sum: subsidy 20, saving 30 and real contribution 50 become 20, 0 and 80.
                values[2] = (vorsorgeersparnis + realbeitrag);
            }


            return values;
        }

        private static string getDurchschnittlichText(VersorgungswegRente versorgungsweg, bool durchschnitt)
        {
            // The prefix is returned only when both conditions hold; otherwise the empty string
            // leaves the label unchanged.
            return (durchschnitt && versorgungsweg.getRententyp() == Rententyp.Rentenbeginnjahr ?
                "durchschnittl. " : string.Empty);
        }


    }
}
