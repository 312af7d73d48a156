/*
 * Fills the Erstinformationen info sheet with the adviser data through ReportBeraterdaten, the
 * calculation date from the application context, and a form-feed character for the
 * "<Seitenumbruch>" marker. The template has no graphics or tables, so those overrides do nothing.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Print.TextGeneratorSubKlassen;

namespace Common_Print.TextGenerators
{
    /// <summary>
    /// TextGenerator für das Infoblatt Erstinformationen
    /// </summary>
    public class TXTextGenErstinformationen : TXTextGenReportBasis
    {

        public TXTextGenErstinformationen()
        {
        }

        /// <summary>
        /// The template path comes directly from the application settings.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getPathErstinformationenVorlage();
        }

        protected override void ErsetzeTextvariablen()
        {
            new ReportBeraterdaten().PrintData(this);
            setTxCTextIfExists("<varDatum>", AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString());
            setTxCTextIfExists("<Seitenumbruch>", "\f");
        }

        protected override void ErsetzeGrafiken() { }

        protected override void ErsetzeTabellen() { }
    }
}
