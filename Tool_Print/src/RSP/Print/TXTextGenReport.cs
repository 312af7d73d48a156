/*
 * Report generator for RSP scenarios: it points the base class at the common RSP template and
 * stores the customer's RSP scenario before the base text step runs. The text and graphics steps
 * each call printData and setChartRSP for the insured person and, when the customer is married,
 * for the partner.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base.Types.Chart.Enums;
using Common_Base.Config;
using Common_Base.Print;
using Common_Base.Enums;

using Common_Print.TextGenerators;

using EvraRia.Util;

using Tool_Core.RSP.Model;
using Tool_Core.RSP.Model.SzenarioDaten;

using ChartingFactory;
using ChartingFactory.Interfaces.InputInterfaces;

namespace Tool_Print.RSP.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// Assigned in ErsetzeTextvariablen; the cast there throws if the customer's scenario is of
        /// another type.
        /// </summary>
        private RSPSzenario szenario;

        public TXTextGenReport()
            : base()
        {
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                   "ReportvorlageCommonRSP.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            this.szenario = (RSPSzenario)getKunde().getSzenario();
            base.ErsetzeTextvariablen();

            printData(VIPA.VI);

            if (getKunde().isVerheiratet())
            {
                printData(VIPA.PA);
            }
        }

        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            setChartRSP(VIPA.VI);

            if (getKunde().Verheiratet)
            {
                setChartRSP(VIPA.PA);
            }
        }

        private void setChartRSP(VIPA vipa)
        {
        }

        private void printData(VIPA vipa)
        {
        }
    }
}
