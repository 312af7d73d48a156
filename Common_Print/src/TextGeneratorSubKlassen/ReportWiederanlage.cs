/*
 * Writes the Wiederanlage results of the customer's Szenario into a TXTextGenReportBasis report.
 * It writes the getFehlendeJahre value, the WiederanlageKapital and FehlendesKapital of three
 * interest outputs, and two exported bar charts. PrintData stores the Kunde first and reads every
 * value through getKunde(). Nothing is calculated here beyond formatting.
 */
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Base.Charting.ChartUtil;

namespace Common_Print.TextGeneratorSubKlassen
{
    public sealed class ReportWiederanlage
    {
        private Kunde kunde;

        private Kunde getKunde()
        {
            return kunde;
        }

        public void PrintData(TXTextGenReportBasis textGenReportBasis)
        {
            // This must precede every other step, because each value below is read through
            // getKunde().
            kunde = textGenReportBasis.getKunde();

            // Wiederanlage
            textGenReportBasis.setTxCTextIfExists("<varFehlendeJahre>",
                getKunde().getSzenario().getWiederanlage().getFehlendeJahre().ToString());
            // The Zins suffixes map in order: ZinsA to getOutputZins1, ZinsB to getOutputZins2 and
            // ZinsC to getOutputZins3. Each supplies two EUROWert-formatted placeholders.
            textGenReportBasis.setTxCTextIfExists("<varWiederanlageKapital_{ZinsA}>",
                FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins1().
                    getWiederanlageKapital()));
            textGenReportBasis.setTxCTextIfExists("<varFehlendesKapital_{ZinsA}>",
                FormatJN.EUROWert(
                    getKunde().getSzenario().getWiederanlage().getOutputZins1().getFehlendesKapital()));

            textGenReportBasis.setTxCTextIfExists("<varWiederanlageKapital_{ZinsB}>",
                FormatJN.EUROWert(
                    getKunde().getSzenario().getWiederanlage().getOutputZins2().getWiederanlageKapital()));
            textGenReportBasis.setTxCTextIfExists("<varFehlendesKapital_{ZinsB}>",
                FormatJN.EUROWert(
                    getKunde().getSzenario().getWiederanlage().getOutputZins2().getFehlendesKapital()));

            textGenReportBasis.setTxCTextIfExists("<varWiederanlageKapital_{ZinsC}>",
                FormatJN.EUROWert(
                    getKunde().getSzenario().getWiederanlage().getOutputZins3().getWiederanlageKapital()));
            textGenReportBasis.setTxCTextIfExists("<varFehlendesKapital_{ZinsC}>",
                FormatJN.EUROWert(
                    getKunde().getSzenario().getWiederanlage().getOutputZins3().getFehlendesKapital()));

            // Both charts are exported at 600 by 300 through TeeChartUtil.
            textGenReportBasis.setTxCGrafikIfExists("<IMAGE_ERWIRTSCHAFTETESKAPITAL>",
                TeeChartUtil.exportChart(
                    ChartFactory.createBarChartSERWiederanlageKapital(
                        getKunde().getSzenario().getWiederanlage().getWiederanlageKapital()), 600, 300));

            // The comparison chart takes getVerschenktesKapital and getVerbleibendesKapital as its
            // two inputs, in that order.
            textGenReportBasis.setTxCGrafikIfExists("<IMAGE_ERWIRTSCHAFTETESKAPITALVERGLEICH>",
                TeeChartUtil.exportChart(
                    ChartFactory.createBarChartSERWiederanlageKapitalVergleich(
                        getKunde().getSzenario().getWiederanlage().getVerschenktesKapital(),
                        getKunde().getSzenario().getWiederanlage().getVerbleibendesKapital()), 600, 300));
        }
    }
}
