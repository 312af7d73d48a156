/*
 * Loads custom settings from the common config directory, or from a given directory, returning
 * defaults when no file is there. Either save overload writes the XML and then calls the object's
 * doDataChangedEvent, so listeners run only after the file is written.
 */
using Common_Base.Config;
using Common_Core.UserConfig.Entities;
using EvraRia.IO;

namespace Common_Core.UserConfig.Util
{
    public class CustomSettingsUtil
    {
        private const string CUSTOM_SETTINGS_FILENAME = "CustomSettings.xml";

        public static CustomSettings getInstance()
        {
            return getInstance(getDefaultPath());
        }

        /// <summary>
        /// The path is a directory; the fixed file name is appended to it. A missing file yields a
        /// default-constructed object.
        /// </summary>
        public static CustomSettings getInstance(string path)
        {
            CustomSettings customSettings = new CustomSettings();
            string dataPath = FileUtilJN.concatenateFilePath(path, CUSTOM_SETTINGS_FILENAME);
            if (FileUtilJN.existsFile(dataPath))
            {
                customSettings = (CustomSettings)XMLSerializerJN.deserialize(typeof(CustomSettings), dataPath);
            }
            return customSettings;
        }

        public static void save(CustomSettings customSettings)
        {
            save(customSettings, getDefaultFilePath());
        }

        /// <summary>
        /// Here the path is the full file path, not a directory as in getInstance(string).
        /// </summary>
        public static void save(CustomSettings customSettings, string path)
        {
            XMLSerializerJN.serialize(customSettings, path);
            customSettings.doDataChangedEvent();
        }

        private static string getDefaultPath()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig();
        }

        private static string getDefaultFilePath()
        {
            return FileUtilJN.concatenateFilePath(getDefaultPath(), CUSTOM_SETTINGS_FILENAME);
        }
    }
}
