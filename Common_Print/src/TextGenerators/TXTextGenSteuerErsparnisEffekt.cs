/*
 * Fills the Steuerersparnis-Effekt template. It builds a SteuerersparnisService from the customer,
 * then writes the total saving, the average divided by 12, and three rate/capital groups taken
 * from the scenario's Wiederanlage results. It also inserts two exported bar charts. The single
 * service output feeds both the text values and the first chart.
 */
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base.Charting.ChartUtil;
using Common_Base.Config;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using EvraRia.Util;

namespace Common_Print.TextGenerators
{

    public class TXTextGenSteuerErsparnisEffekt : TXTextGenReportBasis
    {
        public TXTextGenSteuerErsparnisEffekt()
        {
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                   "ReportvorlageSteuerersparnisEffekt.doc";
        }

        /// <summary>
        /// The service is created anew on each call from getKunde(). outputSteuerersparnis is
        /// reused for the text values and the first chart, so both show the same computation.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(getKunde());
            var steuerersparnis = new SteuerersparnisService(inputSteuerersparnis);
            IOutputSteuerersparnis outputSteuerersparnis = steuerersparnis.getOutputSteuerersparnis();

            setTxCTextIfExists("<varRentenBeginnAlter_{VI}>", getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI).ToString());
            setTxCTextIfExists("<varGRVErspGesamt>",
                FormatJN.EUROWert(outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzGesamt()));
            // The average is divided by 12 before formatting; for example, an average of 2400
            // becomes 200.
            setTxCTextIfExists("<varGRVErspProMonatDurchschnitt>",
                FormatJN.EUROWert(outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()/12));
            // This is a plain ToString() of the Wiederanlage value; unlike the amounts, it gets no
            // Euro formatting.
            setTxCTextIfExists("<varFehlendeMonate>", getKunde().getSzenario().getWiederanlage().getFehlendeJahre().ToString());

            // Rate 1, 2 and 3 pair with getOutputZins1, 2 and 3 and with the ZinsA, B and C keys.
            // Each group of three lines must keep the same index for the rate, the capital and the
            // shortfall.
            setTxCTextIfExists("<varSERZins1>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins1()));
            setTxCTextIfExists("<varWiederanlageKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsA}>", FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins1().getWiederanlageKapital()));
            setTxCTextIfExists("<varFehlendesKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsA}>", FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins1().getFehlendesKapital()));

            setTxCTextIfExists("<varSERZins2>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins2()));
            setTxCTextIfExists("<varWiederanlageKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsB}>", FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins2().getWiederanlageKapital()));
            setTxCTextIfExists("<varFehlendesKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsB}>", FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins2().getFehlendesKapital()));

            setTxCTextIfExists("<varSERZins3>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins3()));
            setTxCTextIfExists("<varWiederanlageKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsC}>", FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins3().getWiederanlageKapital()));
            setTxCTextIfExists("<varFehlendesKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsC}>", FormatJN.EUROWert(getKunde().getSzenario().getWiederanlage().getOutputZins3().getFehlendesKapital()));


            //Diagramm einfuegen

            setTxCGrafikIfExists("<IMAGE_STEUERERSPARNISEFFEKT>",
                TeeChartUtil.exportChart(
                    ChartFactory.createBarChartErsparnisGRV(
                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                        true), 600, 300));

            // This chart uses the scenario's Wiederanlage capital data rather than the service
            // output. It is exported with 250, 250, compared with 600, 300 for the savings chart
            // above.
            setTxCGrafikIfExists("<IMAGE_ERWIRTSCHAFTETESKAPITAL>",
                TeeChartUtil.exportChart(
                    ChartFactory.createBarChartSERWiederanlageKapital(
                        getKunde().getSzenario().getWiederanlage().getWiederanlageKapital()), 250, 250));

        }
    }
}
