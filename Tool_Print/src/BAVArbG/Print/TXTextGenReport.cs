/*
 * Fills the employer pension-subsidy report template. It names the Word template under the common
 * templates path. After the base class has replaced the shared fields, it writes social-insurance
 * ceilings, employee counts per income band, savings percentages, yes/no subsidy flags and the tax
 * rate into named placeholders. The per-scenario amounts are then written twice by one helper,
 * once for each of the two BAVArbG objects on the scenario, with a suffix that keeps the
 * placeholder names apart.
 */
using Common_Base.Print;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Print.TextGenerators;
using Common_Print.Util;
using EvraRia.Util;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Application;
using Common_Base.Charting;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Config;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Tool_Core.BAVArbG.Model.SzenarioDaten;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.UserConfig;
using Steema.TeeChart;

namespace Tool_Print.BAVArbG.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        #region Fields

        /// <summary>
        /// Set from the customer's scenario at the start of ErsetzeTextvariablen, so it only holds
        /// a value once that method has run.
        /// </summary>
        private BAVArbGSzenario szenario;

        #endregion

        #region Public

        public TXTextGenReport()
        {
        }


        public override string getFilePathVorlage()
        {
           // The file name is appended directly to the configured common templates path, so that
           // path has to end in a separator already.
           return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBAVAGFoerderRechner.doc";
        }

        #endregion

        #region Protected

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();

            // The cast throws InvalidCastException if the customer's scenario is of another type;
            // the shared fields from the base call above are already written by then.
            szenario = (BAVArbGSzenario)getKunde().getSzenario();

            // Ceilings are built for the calculation year of the application context and grown by
            // three rates taken from the new-customer default settings, not from this customer's
            // data.
            KernparameterSVUtil kernParamUtil =
                new KernparameterSVUtil(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().
                                            getSteigerungBBGGRVWest(),
                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().
                                            getSteigerungBBGGRVOst(),
                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().
                                            getSteigerungBezugsgroesseGKVWest());

         
            
            setTxCTextIfExists("<varBBGGKV>", FormatJN.EUROWertLong(kernParamUtil.getBBGGKV()));

            // The pension-insurance ceiling depends on the customer's federal state, while the
            // health-insurance ceiling above takes no state.
            setTxCTextIfExists("<varBBGGRV>", FormatJN.EUROWertLong(kernParamUtil.getBBGGRV(getKunde().getBundesland())));
           
            setTxCTextIfExists("<varAnzahlMA_VerdienstUeber_BBGRV>", szenario.getBAVArbG().getAnzahlMA_VerdienstUeber_BBGRV().ToString());
            setTxCTextIfExists("<varAnzahlMA_VerdienstZwischenBBGKV_BBGRV>", szenario.getBAVArbG().getAnzahlMA_VerdienstZwischenBBGKV_BBGRV().ToString());
            // This placeholder is filled from the band between the Paragraph100 value and the
            // health-insurance ceiling.
            setTxCTextIfExists("<varAnzahlMA_VerdienstUnter_BBGKV>", szenario.getBAVArbG().getAnzahlMA_VerdienstZwischenParagraph100_BBGKV().ToString());

            setTxCTextIfExists("<varProzentSVErsparnisZwischenBBGKV_BBGRV>", FormatJN.ProzentWert3(szenario.getBAVArbG().getProzentSVErsparnisZwischenBBGKV_BBGRV()));
            setTxCTextIfExists("<varProzentSVErsparnisUnterBBGKV>", FormatJN.ProzentWert3(szenario.getBAVArbG().getProzentSVErsparnisZwischenParagraph100_BBGKV()));
            
            // Each subsidy flag prints as "ja" when true and "nein" when false.
            setTxCTextConditional("<varGewaehrungZuschuss_VerdienstUeber_BBGRV>", szenario.getBAVArbG().isGewaehrungZuschussVerdienstUeberBBGRV(), "ja", "nein");
            setTxCTextConditional("<varGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV>", szenario.getBAVArbG().isGewaehrungZuschussVerdienstZwischenBBGKVBBGRV(), "ja", "nein");
            setTxCTextConditional("<varGewaehrungZuschuss_VerdienstUnter_BBGKV>", szenario.getBAVArbG().isGewaehrungZuschussVerdienstZwischenParagraph100BBGKV(), "ja", "nein");
            setTxCTextIfExists("<varUnternehmenssteuersatz>", FormatJN.ProzentWert(szenario.getBAVArbG().getUnternehmenssteuersatz()));

            // Both variants use one set of placeholder names; the suffix keeps their values apart,
            // e.g. "<varBAVBeitragAN_{V0}>" for the first and "<varBAVBeitragAN_{V1}>" for the
            // second.
            setData("_{V0}", szenario.getBAVArbG());
            setData("_{V1}", szenario.getBAVArbG2());

        }

        /// <summary>
        /// Writes one variant's per-employee amounts, savings before and after company tax and the
        /// benefit period into placeholders whose names end in p; all values come from the variant
        /// passed in, not from the szenario field.
        /// </summary>
        private void setData(string p, Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG)
        {
            // The annual gross salary conversion is divided by 12 to give a monthly figure, e.g.
            // 2400 becomes 200.
            setTxCTextIfExists("<varBAVBeitragAN" + p + ">", FormatJN.EUROWert(bAVArbG.getBruttoentgeltumwandlung() / 12));
            // The printed amount is the sum of the employer and employee VL contributions.
            setTxCTextIfExists("<varVLUmwandlungBeitragAN" + p + ">", FormatJN.EUROWert(bAVArbG.getVLArbeitgeber()+bAVArbG.getVLArbeitnehmer()));
            setTxCTextIfExists("<varArbeitgeberzuschuss" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getAGZuschussProAN()));
            setTxCTextIfExists("<varProduktbeitrag" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getProduktbeitragProAN()));
            setTxCTextIfExists("<varSV_Ersparnis" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getSVErsparnis()));
            setTxCTextIfExists("<varAGZuschuss" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getSummeAGZuschuss()));

            setTxCTextIfExists("<varErsparnisVorSteuer" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getErsparnisVorSteuer()));
            setTxCTextIfExists("<varUnternehmenssteuern" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getUnternehmenssteuer()));
            setTxCTextIfExists("<varErsparnisNachSteuer" + p + ">", FormatJN.EUROWert(bAVArbG.getOutputArbGR().getErsparnisNachSteuer()));

            setTxCTextIfExists("<varBAVErsparnisZeitraum"+p+">", FormatJN.EUROWert(bAVArbG.getBAVErsparnisZeitraum()));
            // The period is printed with ToString, not through FormatJN like the amounts.
            setTxCTextIfExists("<varZeitraumVorteilBAV"+p+">", bAVArbG.getZeitraumVorteilBAV().ToString());

           
        }

        #endregion
    }
}
