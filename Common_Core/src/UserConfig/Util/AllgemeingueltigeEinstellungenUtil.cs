/*
 * Loads the general settings from an XML file in the common config directory, or returns a default
 * object when the file is absent. Saving writes that file and then raises the object's change
 * notification.
 */
using Common_Base.Config;
using Common_Core.Model.Einstellungen;
using EvraRia.IO;

namespace Common_Core.UserConfig.Util
{
    public class AllgemeingueltigeEinstellungenUtil
    {
        private const string ALLG_EINSTELLUNGEN_FILENAME = "AllgemeingueltigeEinstellungen.xml";

        public static AllgemeingueltigeEinstellungen getInstance()
        {
            return getInstance(getDefaultPath());
        }

        /// <summary>
        /// A missing file gives a default-constructed object. No error is raised, so callers cannot
        /// tell defaults from loaded data.
        /// </summary>
        public static AllgemeingueltigeEinstellungen getInstance(string path)
        {
            AllgemeingueltigeEinstellungen settings = new AllgemeingueltigeEinstellungen();
            string dataPath = FileUtilJN.concatenateFilePath(path, ALLG_EINSTELLUNGEN_FILENAME);
            if (FileUtilJN.existsFile(dataPath))
            {
                settings = (AllgemeingueltigeEinstellungen)XMLSerializerJN.deserialize(typeof(AllgemeingueltigeEinstellungen), dataPath);
            }
            return settings;
        }

        /// <summary>
        /// Always writes to the default location, even if the object was loaded from another path.
        /// The change event is raised only after serialization returns.
        /// </summary>
        public static void save(AllgemeingueltigeEinstellungen settings)
        {
            XMLSerializerJN.serialize(settings, getDefaultFilePath());
            settings.doDataChangedEvent();
        }

        private static string getDefaultPath()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig();
        }

        private static string getDefaultFilePath()
        {
            return FileUtilJN.concatenateFilePath(getDefaultPath(), ALLG_EINSTELLUNGEN_FILENAME);
        }
    }
}
