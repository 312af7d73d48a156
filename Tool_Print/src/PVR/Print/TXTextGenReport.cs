/*
 * Fills the PVR care-cost report template with the scenario's monthly costs for PflegestufeI, the
 * resulting care gap, life-expectancy figures and one chart. ErsetzeTextvariablen first lets the
 * base class replace the shared placeholders. It then stores the cast scenario in a field, sets
 * the contents numbering and writes the tool's values. ErsetzeGrafiken adds the care-risk chart
 * after the base graphics.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charting.ColumnChart;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Charting.PieChart3D;

using Common_Base.Config;
using Common_Base.Print;
using Common_Base.Application;
using Common_Base.Types.Chart.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

using Tool_Core.PVR.Model.Szenariodaten;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using System.Drawing;
using Infragistics.Win.UltraWinChart;
using System.Drawing.Imaging;
using Common_Print.Util;


namespace Tool_Print.PVR.Print
{
    public class TXTextGenReport : Common_Print.TextGenerators.TXTextGenReportBasis
    {
        /// <summary>
        /// Assigned in ErsetzeTextvariablen and null until that method has run.
        /// </summary>
        private PVRSzenario szenario;
        public TXTextGenReport()
            : base()
        {

        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonPVRechner.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            // The explicit cast throws InvalidCastException if the customer's scenario is not a
            // PVRSzenario.
            szenario = (PVRSzenario)getKunde().getSzenario();

            setTextNummer();

            setTxCTextIfExists("<varKostenUnterkunftPS1>", FormatJN.EUROWert(szenario.getKostenUKVP()));
            setTxCTextIfExists("<varKostenPflegePS1>", FormatJN.EUROWert(szenario.getPflegeKosten()));
            setTxCTextIfExists("<varKostenInvestitionPS1>", FormatJN.EUROWert(szenario.getInvestitionsKosten()));
            setTxCTextIfExists("<varGesamtkostenPS1>", FormatJN.EUROWert(szenario.getGesamtkosten()));
            setTxCTextIfExists("<varPflegeversPS1>", FormatJN.EUROWert(szenario.getLstGesPflege()));
            setTxCTextIfExists("<varBestehendePflegeabsicherungPS1>", FormatJN.EUROWert(
                szenario.getBestehendePflegeabsicherung_PflegestufeI()));
            setTxCTextIfExists("<varPflegelueckePS1>", FormatJN.EUROWert(szenario.getPflegelueckeMonatlichIMitBestand()));
            setTxCTextIfExists("<varZeitraum_erhöhtesRisiko_{VI}>", szenario.getZeitraum_erhoehtesRisiko().ToString());
            setTxCTextIfExists("<varPflegelueckePS1_Gesamt>", FormatJN.EUROWert(szenario.getPflegelueckeInsgesamt(1)));
            setTxCTextIfExists("<varStatistischeLebenserwartungDefault_{VI}>", getKunde().getGrunddatenOutputs().getLebenserwartungDefault(
                        VIPA.eVersicherterI).ToString());
            // The partner's life expectancy is set only for married customers; for anyone else
            // this placeholder is not touched here.
            if (getKunde().isVerheiratet())
            {
                setTxCTextIfExists("<varStatistischeLebenserwartungDefault_{PA}>", getKunde().getGrunddatenOutputs().getLebenserwartungDefault(
                        VIPA.eVersicherterP).ToString());
            }
        }




        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            UltraChart chart = new UltraChart();
            chart.Size = new Size(650, 236);
            // The factory receives the sized chart and two colours and returns the chart to use,
            // which replaces the local reference.
            chart = ColumnChartPflegeFactory.chartZunahmePflegerisiko(chart, false, ChartFactory.getBlau(), ChartFactory.getWuZgrau());

            AddChart(chart, "<IMAGE_Pflegeluecke>");

        }

        /// <summary>
        /// Saves the chart image as JPEG into a memory stream and passes the resulting byte array
        /// to the placeholder; the using block disposes the stream afterwards.
        /// </summary>
        private void AddChart(Infragistics.Win.UltraWinChart.UltraChart chart, string reportVariable)
        {
            using (System.IO.MemoryStream ms = new System.IO.MemoryStream())
            {
                chart.Image.Save(ms, ImageFormat.Jpeg);
                setTxCGrafikIfExists(reportVariable, ms.ToArray());
                ms.Close();
            }
        }


        /// <summary>
        /// Builds a contents list of at most two entries. The care-gap section is numbered "2."
        /// when chkPersEinkommen is on and "1." otherwise, and that number also goes into
        /// varNummerRisikoabdeckung. With neither checkbox on, varInhalt becomes empty.
        /// </summary>
        private void setTextNummer()
        {
            string aufzaehlung = string.Empty;
            string linefeed = string.Empty;
            int nummer = 1;

            IListJN<PrintSettingsDetail> lstPrintSettingDetails = PrintSettings.getInstance().getPrintSettingsDetailListe();

            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkPersEinkommen"))
            {
                aufzaehlung += "1. Ihre persönliche Situation";
                nummer++;
            }
            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkRisikoanalyse"))
            {
                if (nummer > 1)
                {
                    linefeed = System.Environment.NewLine;
                }
                aufzaehlung += linefeed + nummer + ". Ihre Pflegelücke";
                setTxCTextIfExists("<varNummerRisikoabdeckung>", nummer + ".");
            }
            setTxCTextIfExists("<varInhalt>", aufzaehlung);
        }


    }
}
