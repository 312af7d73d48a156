/*
 * Loads proxy settings from the dedicated proxy directory, or from a given directory, returning
 * empty defaults when the file is missing. Saving writes the XML and then fires ProxySettings'
 * static change event, so the one registered handler runs after the file exists.
 */
using Common_Base.Config;
using Common_Core.UserConfig.Entities;
using EvraRia.IO;

namespace Common_Core.UserConfig.Util
{
    public class ProxySettingsUtil
    {
        private const string PROXY_SETTINGS_FILENAME = "ProxySettings.xml";

        public static ProxySettings getInstance()
        {
            return getInstance(getDefaultPath());
        }

        /// <summary>
        /// The path is a directory. A missing file returns an object whose fields are all
        /// String.Empty and whose UseProxy is false.
        /// </summary>
        public static ProxySettings getInstance(string path)
        {
            ProxySettings proxySettings = new ProxySettings();
            string dataPath = FileUtilJN.concatenateFilePath(path, PROXY_SETTINGS_FILENAME);
            if (FileUtilJN.existsFile(dataPath))
            {
                proxySettings = (ProxySettings)XMLSerializerJN.deserialize(typeof(ProxySettings), dataPath);
            }
            return proxySettings;
        }

        public static void save(ProxySettings proxySettings)
        {
            save(proxySettings, getDefaultFilePath());
        }

        public static void save(ProxySettings proxySettings, string path)
        {
            XMLSerializerJN.serialize(proxySettings, path);
            proxySettings.doDataChangedEvent();
        }

        /// <summary>
        /// Unlike the other settings helpers, this uses the proxy path rather than the common
        /// config path.
        /// </summary>
        private static string getDefaultPath()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathProxy();
        }

        private static string getDefaultFilePath()
        {
            return FileUtilJN.concatenateFilePath(getDefaultPath(), PROXY_SETTINGS_FILENAME);
        }
    }
}
