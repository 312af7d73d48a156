using System.Data;
using Common_Base.Config;
using EvraRia.IO;

namespace Common_Core.UserConfig.Util
{
    /// <summary>
    /// The tariff finder's rating data: the shipped Tariffinder.xml of the conf folder, with the
    /// user's choice of companies (Firmenschluessel.xml, written by the company selection) laid
    /// over its Firma table.
    /// </summary>
    public class TariffinderTarifeUtil
    {
        private const string TARIFE_FILENAME = "Tariffinder.xml";
        private const string FIRMEN_FILENAME = "Firmenschluessel.xml";

        public static DataSet getInstance()
        {
            DataSet tarife = new DataSet();
            string dataPath = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath() + TARIFE_FILENAME;
            if (FileUtilJN.existsFile(dataPath))
            {
                tarife.ReadXml(dataPath, XmlReadMode.ReadSchema);
            }

            string auswahlPath = ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + FIRMEN_FILENAME;
            if (FileUtilJN.existsFile(auswahlPath) && tarife.Tables.Contains("Firma"))
            {
                // Rows are matched by the Firma table's key, Firmenschluessel.
                DataSet auswahl = tarife.Clone();
                auswahl.ReadXml(auswahlPath, XmlReadMode.IgnoreSchema);
                tarife.Merge(auswahl.Tables["Firma"]);
            }
            return tarife;
        }
    }
}
