/*
 * Reads ApplicationSettings.xml from appPath into an ApplicationSettings object, or returns a
 * default-constructed one when the file is missing. Unlike ApplicationDefinitionUtil, the global
 * AppContextProvider.CreateFiles flag decides whether the missing file gets written, not a
 * parameter.
 */
using Common_Base.Application;
using Common_Base.Config.Entities;
using EvraRia.IO;

namespace Common_Base.Config.Util
{
    /* ApplicationSettingsUtil, Öffentliche Klasse */
    public class ApplicationSettingsUtil
    {
        /* Konstanten */

        private const string APPLICATION_SETTINGS_FILENAME = "ApplicationSettings.xml";


        /* Öffentliche Methoden */

        public static ApplicationSettings getInstance(string appPath)
        {
            ApplicationSettings applicationSettings = new ApplicationSettings();

            string applicationSettingsPath = FileUtilJN.concatenateFilePath(appPath, APPLICATION_SETTINGS_FILENAME);

            if (FileUtilJN.existsFile(applicationSettingsPath))
            {
                applicationSettings = (ApplicationSettings) XMLSerializerJN.deserialize(typeof (ApplicationSettings),
                                                                                        applicationSettingsPath);
            }
            else if (AppContextProvider.CreateFiles)
            {
                // Writes the defaults so that the next call deserializes the file instead of
                // building fresh defaults.
                XMLSerializerJN.serialize(applicationSettings, applicationSettingsPath);
            }

            return applicationSettings;
        }
    }
}
