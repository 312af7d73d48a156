/*
 * Loads and saves StartupSettings.xml. The overloads without a path resolve the folder through
 * ConfigManager's application settings (getCommonPathConfig), so they need that configuration to
 * be loadable. A missing file is written through save when AppContextProvider.CreateFiles is set,
 * and the in-memory defaults are returned either way.
 */
using Common_Base.Application;
using Common_Base.Config.Entities;
using EvraRia.IO;

namespace Common_Base.Config.Util
{
    /* StartupSettingsUtil, Öffentliche Klasse */
    public class StartupSettingsUtil
    {
        /* Konstanten */

        private const string STARTUP_SETTINGS_FILENAME = "StartupSettings.xml";


        /* Öffentliche Methoden */

        public static StartupSettings getInstance()
        {
            // Resolves the folder through ConfigManager on every call, so a changed common path in
            // the application settings is picked up here.
            return getInstance(getDefaultPath());
        }

        public static StartupSettings getInstance(string path)
        {
            StartupSettings startupSettings = new StartupSettings();

            string startupSettingsPath = FileUtilJN.concatenateFilePath(path, STARTUP_SETTINGS_FILENAME);

            if (FileUtilJN.existsFile(startupSettingsPath))
            {
                startupSettings = (StartupSettings) XMLSerializerJN.deserialize(typeof (StartupSettings),
                                                                                startupSettingsPath);
            }
            else if (AppContextProvider.CreateFiles)
            {
                save(startupSettings, startupSettingsPath);
            }

            return startupSettings;
        }

        public static void save(StartupSettings startupSettings)
        {
            // Targets the same file that getInstance() reads, because both join getDefaultPath
            // with STARTUP_SETTINGS_FILENAME.
            save(startupSettings, getDefaultFilePath());
        }

        /// <summary>
        /// path here is the full file path, unlike getInstance(string), which takes a folder and
        /// appends the file name itself.
        /// </summary>
        public static void save(StartupSettings startupSettings, string path)
        {
            XMLSerializerJN.serialize(startupSettings, path);
        }

        private static string getDefaultPath()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig();
        }

        private static string getDefaultFilePath()
        {
            return FileUtilJN.concatenateFilePath(getDefaultPath(), STARTUP_SETTINGS_FILENAME);
        }
    }
}
