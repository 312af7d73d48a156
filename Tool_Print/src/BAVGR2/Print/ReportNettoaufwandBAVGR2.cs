/*
 * Fills placeholder tags in a generated report with euro and percent figures taken from bAV
 * calculation results, and places a comparison chart image. generateNettoaufwand derives two more
 * results from the customer's scenario, starting from a given first result. It writes both through
 * PrintData under tags keyed by a proposal suffix. It then passes all three results to setGrafik,
 * which picks one of three chart types by scenario variant and number of proposals, fills a
 * DataTable and puts the rendered image into the report. All three methods read the scenario
 * through the same customer object, which must hold a BAVGRSzenario2.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Util;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Infragistics.Win.UltraWinChart;
using System;
using System.Windows.Forms;
using UltraChartService;
using UltraChartService.Factory;
using ChartingFactory.Interfaces;
using System.Data;
using ChartingFactory.Interfaces.InputInterfaces;

namespace Tool_Print.BAVGR2.Print
{
    public sealed class ReportNettoaufwandBAVGR2
    {
        /// <summary>
        /// Writes the same seven values twice: once under tags ending in "_{vorschlag}&gt;", and
        /// once under tags with "Abrechnung" in the name and ending in
        /// "_{vorschlagAbrechnung}&gt;". For example, vorschlag "V2" gives
        /// "&lt;varNettoaufwand_{V2}&gt;".
        /// </summary>
        public void PrintData(TXTextGenReportBasis textGenReportBasis, String vorschlag, IOutputBAV outputBav, String vorschlagAbrechnung)
        {
            // Only the employee and employer bAV contributions come from this after-conversion
            // result; every other value is read from outputBav itself.
            IOutputBAV_Umwandlung outputBAV_NachUmwandlung = outputBav.getOutputBAV_NachUmwandlung();

            textGenReportBasis.setTxCTextIfExists("<varNettoaufwand_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBav.getNettoaufwand()));
            textGenReportBasis.setTxCTextIfExists("<varVLUmwandlungBeitragAN_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBav.getVLUmwandlungBeitragAN()));
            textGenReportBasis.setTxCTextIfExists("<varSteuerErsparnis_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBav.getSteuerErsparnis()));
            textGenReportBasis.setTxCTextIfExists("<varSVErsparnis_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBav.getSVErsparnis()));
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragAN_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBAV_NachUmwandlung.getBAVBeitragAN()));
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragAG_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBAV_NachUmwandlung.getBAVBeitragAG()));
            textGenReportBasis.setTxCTextIfExists("<varProduktbeitrag_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBav.getProduktbeitrag()));

            // The text between the start and end tags is hidden when the efficiency is zero or
            // negative. The percentage is still written on the next line even when its block is
            // hidden.
            textGenReportBasis.hideTxCTextConditional("<varWirkungsgradNettoaufwandStart_{" + vorschlag + "}>", "<varWirkungsgradNettoaufwandEnde_{" + vorschlag + "}>", (outputBav.getWirkungsgradBAV() <= 0m));
            textGenReportBasis.setTxCTextIfExists("<varWirkungsgradBAV_{" + vorschlag + "}>", FormatJN.ProzentWert(outputBav.getWirkungsgradBAV()));


            // Same getters as above, only under the Abrechnung tag set, so both tag families
            // always show identical numbers for one result.
            textGenReportBasis.setTxCTextIfExists("<varNettoaufwandAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBav.getNettoaufwand()));
            textGenReportBasis.setTxCTextIfExists("<varVLUmwandlungBeitragANAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBav.getVLUmwandlungBeitragAN()));
            textGenReportBasis.setTxCTextIfExists("<varSteuerErsparnisAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBav.getSteuerErsparnis()));
            textGenReportBasis.setTxCTextIfExists("<varSVErsparnisAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBav.getSVErsparnis()));
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragANAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBAV_NachUmwandlung.getBAVBeitragAN()));
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragAGAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBAV_NachUmwandlung.getBAVBeitragAG()));
            textGenReportBasis.setTxCTextIfExists("<varProduktbeitragAbrechnung_{" + vorschlagAbrechnung + "}>", FormatJN.EUROWertLong(outputBav.getProduktbeitrag()));
        }

        /// <summary>
        /// Casts the customer's scenario to BAVGRSzenario2, so any other scenario type throws
        /// InvalidCastException here.
        /// </summary>
        public void generateNettoaufwand(TXTextGenReportBasis textGenReportBasis, VIPA vipa, IOutputBAV outputBav_V1)
        {
            BAVGRSzenario2 szenario = (BAVGRSzenario2)textGenReportBasis.getKunde().getSzenario();

            // The second result is calculated with outputBav_V1 as input, then replaced on the
            // next line by calcBAVWeg12 combining V1 and V2. The order matters: calcBAVWeg2 below
            // receives this already combined value, not the raw berechneBAV result.
            IOutputBAV outputBav_V2 = szenario.berechneBAV(textGenReportBasis.getKunde(), vipa, 2, outputBav_V1, false);
            outputBav_V2 = szenario.calcBAVWeg12(outputBav_V1, outputBav_V2);
            IOutputBAV outputBav_V3 = szenario.calcBAVWeg2(outputBav_V1, outputBav_V2);


            // The labels are crossed over. The calcBAVWeg2 result goes to the "V2" tags with
            // Abrechnung suffix "x", and the combined calcBAVWeg12 result goes to the "V3" tags
            // with suffix "V1". outputBav_V1 itself is not printed here.
            PrintData(textGenReportBasis, "V2", outputBav_V3, "x");
            PrintData(textGenReportBasis, "V3", outputBav_V2, "V1");

            // The arguments are passed as V1, V3, V2, so chart row "Vorschlag 2" shows the same
            // calcBAVWeg2 result that was printed under the "V2" tags.
            setGrafik(textGenReportBasis, vipa, outputBav_V1, outputBav_V3, outputBav_V2);
        }



        /// <summary>
        /// Builds one chart from up to three results and writes it to the
        /// "&lt;varIMAGE_Wirkungsgrad&gt;" tag. The parameter names follow the chart rows, not the
        /// caller's variable names.
        /// </summary>
        public void setGrafik(TXTextGenReportBasis textGenReportBasis, VIPA vipa, IOutputBAV outputBav_V1, IOutputBAV outputBav_V2, IOutputBAV outputBav_V3)
        {
            BAVGRSzenario2 szenario = (BAVGRSzenario2)textGenReportBasis.getKunde().getSzenario();

            IChartBase aGrafik;

            // For Variante1 the image block is always shown. The chart always gets exactly three
            // rows comparing net expense with product contribution.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.Variante1)
            {
                textGenReportBasis.hideTxCTextConditional("<varAnzeigeIMAGE_WirkungsgradStart>", "<varAnzeigeIMAGE_WirkungsgradEnde>", false);

                IChartBAVNettoaufwand graphErstellung = new ChartBAVNettoaufwand();

                DataTable data = new DataTable();
                data.Columns.Add("Bezeichnung", typeof(System.String));
                data.Columns.Add("Nettoaufwand", typeof(System.Decimal));
                data.Columns.Add("bAV-Beitrag", typeof(System.Decimal));

                data.Rows.Add("Vorschlag 1", outputBav_V1.getNettoaufwand(), outputBav_V1.getProduktbeitrag());
                data.Rows.Add("Vorschlag 2", outputBav_V2.getNettoaufwand(), outputBav_V2.getProduktbeitrag());
                data.Rows.Add("Vorschlag 3", outputBav_V3.getNettoaufwand(), outputBav_V3.getProduktbeitrag());

                graphErstellung.setData(data);
                
                aGrafik = graphErstellung;
            }
            else
            {
                // The image block is hidden if any of the fifteen checked values across the three
                // results is negative. The chart is still built and set in that case.
                textGenReportBasis.hideTxCTextConditional("<varAnzeigeIMAGE_WirkungsgradStart>", "<varAnzeigeIMAGE_WirkungsgradEnde>", (outputBav_V1.getNettoaufwand() < 0m || outputBav_V1.getVLUmwandlungBeitragAN() < 0m || outputBav_V1.getSteuerErsparnis() < 0m || outputBav_V1.getSVErsparnis() < 0m || outputBav_V1.getOutputBAV_NachUmwandlung().getBAVBeitragAG() < 0m || outputBav_V2.getNettoaufwand() < 0m || outputBav_V2.getVLUmwandlungBeitragAN() < 0m || outputBav_V2.getSteuerErsparnis() < 0m || outputBav_V2.getSVErsparnis() < 0m || outputBav_V2.getOutputBAV_NachUmwandlung().getBAVBeitragAG() < 0m || outputBav_V3.getNettoaufwand() < 0m || outputBav_V3.getVLUmwandlungBeitragAN() < 0m || outputBav_V3.getSteuerErsparnis() < 0m || outputBav_V3.getSVErsparnis() < 0m || outputBav_V3.getOutputBAV_NachUmwandlung().getBAVBeitragAG() < 0m));

                // Only a count of exactly 1 takes the single-proposal chart. Counts of 0 or of 2
                // and more fall through to the multi-proposal branch.
                if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() == 1)
                {
                    IChartBAVSingle graphErstellung = new ChartBAVSingle();

                    DataTable data = new DataTable();
                    data.Columns.Add("Bezeichnung", typeof(System.String));
                    data.Columns.Add("Nettoaufwand", typeof(System.Decimal));
                    data.Columns.Add("umgew. VL-AN-Beitrag", typeof(System.Decimal));
                    data.Columns.Add("Steuerersparnis", typeof(System.Decimal));
                    data.Columns.Add("Sozialabgabenersparnis", typeof(System.Decimal));
                    data.Columns.Add("Arbeitgeber-Zuschuss", typeof(System.Decimal));

                    // The first row carries only the net expense, with the other four components
                    // zero. The second row repeats the net expense and adds the four savings and
                    // contributions, so both bars share the same base value.
                    data.Rows.Add("Nettoaufwand", outputBav_V1.getNettoaufwand(), 0, 0, 0, 0);
                    data.Rows.Add("bAV-Beitrag", outputBav_V1.getNettoaufwand(), outputBav_V1.getVLUmwandlungBeitragAN(), outputBav_V1.getSteuerErsparnis(), outputBav_V1.getSVErsparnis(), outputBav_V1.getOutputBAV_NachUmwandlung().getBAVBeitragAG());

                    graphErstellung.setData(data);
                    aGrafik = graphErstellung;
                }
                else
                {
                    IChartBAV graphErstellung = new ChartBAV();


                    // The columns are in a different order than in the other branches, with the
                    // label last. Rows.Add assigns values by position, so every row below must
                    // list its values in this same order.
                    DataTable data = new DataTable();
                    data.Columns.Add("Nettoaufwand", typeof(System.Decimal));
                    data.Columns.Add("umgew. VL-AN-Beitrag", typeof(System.Decimal));
                    data.Columns.Add("Steuerersparnis", typeof(System.Decimal));
                    data.Columns.Add("Sozialabgabenersparnis", typeof(System.Decimal));
                    data.Columns.Add("Arbeitgeber-Zuschuss", typeof(System.Decimal));
                    data.Columns.Add("Bezeichnung", typeof(System.String));

                    String bezeichnung1 = "Vorschlag 1";
                    String bezeichnung2 = "Vorschlag 2";
                    String bezeichnung3 = "Vorschlag 3";

                    // Variante2 only relabels the rows. The data in each row stays the same.
                    if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.Variante2)
                    {
                        bezeichnung1 = "bAV-Weg 1";
                        bezeichnung2 = "bAV-Weg 2";
                        bezeichnung3 = "bAV-Weg 1 + 2";
                    }

                    data.Rows.Add(outputBav_V1.getNettoaufwand(), outputBav_V1.getVLUmwandlungBeitragAN(), outputBav_V1.getSteuerErsparnis(), outputBav_V1.getSVErsparnis(), outputBav_V1.getOutputBAV_NachUmwandlung().getBAVBeitragAG(), bezeichnung1);

                    // The second row is added for a count of 2 or more, and the third for 3 or
                    // more. A count of 0 or less still yields the single first row, because that
                    // row is added unconditionally.
                    if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
                        data.Rows.Add(outputBav_V2.getNettoaufwand(), outputBav_V2.getVLUmwandlungBeitragAN(), outputBav_V2.getSteuerErsparnis(), outputBav_V2.getSVErsparnis(), outputBav_V2.getOutputBAV_NachUmwandlung().getBAVBeitragAG(), bezeichnung2);
                    if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2)
                        data.Rows.Add(outputBav_V3.getNettoaufwand(), outputBav_V3.getVLUmwandlungBeitragAN(), outputBav_V3.getSteuerErsparnis(), outputBav_V3.getSVErsparnis(), outputBav_V3.getOutputBAV_NachUmwandlung().getBAVBeitragAG(), bezeichnung3);

                    graphErstellung.setData(data);
                    aGrafik = graphErstellung;
                }
            }

            // A fixed pixel size is set on every chart type before getImage renders it.
            aGrafik.setWidth(451);
            aGrafik.setHeight(349);
            // Colour rendering depends on the global print settings. Any setting other than
            // Colored gets the non-coloured image.
            textGenReportBasis.setTxCGrafikIfExists("<varIMAGE_Wirkungsgrad>", aGrafik.getImage(Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Colored));
        }
    }
}
