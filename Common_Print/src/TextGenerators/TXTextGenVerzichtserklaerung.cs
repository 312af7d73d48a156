/*
 * Reuses all Erstinformationen text replacement and only points it at the Verzichtserklaerung.doc
 * template in the common template directory.
 */
using Common_Base.Config;

namespace Common_Print.TextGenerators
{
    public class TXTextGenVerzichtserklaerung : TXTextGenErstinformationen
    {
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "Verzichtserklaerung.doc";
        }
    }
}
