/*
 * Supplies the WELDEBEX report template path, built from the configured common template directory
 * plus a fixed file name; text and graphic replacement are left entirely to the base class.
 */
using Common_Base.Config;
using Common_Print.TextGenerators;

namespace Tool_Print.WELDEBEX.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        public TXTextGenReport()
        {
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonWELDEBEX.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
        }

        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();
        }
    }
}
