/*
 * Reads PersistenceSettings.xml from appPath when it exists, and otherwise returns a
 * default-constructed PersistenceSettings.
 */
using Common_Base.Config.Entities;
using EvraRia.IO;

namespace Common_Base.Config.Util
{
    /* PersistenceSettingsUtil, Öffentliche Klasse */
    public class PersistenceSettingsUtil
    {
        /* Konstanten */

        private const string PERSISTENCE_SETTINGS_FILENAME = "PersistenceSettings.xml";


        /* Öffentliche Methoden */

        public static PersistenceSettings getInstance(string appPath)
        {
            PersistenceSettings persistenceSettings = new PersistenceSettings();

            string persitenceSettingsPath = FileUtilJN.concatenateFilePath(appPath, PERSISTENCE_SETTINGS_FILENAME);

            if (FileUtilJN.existsFile(persitenceSettingsPath))
            {
                persistenceSettings = (PersistenceSettings) XMLSerializerJN.deserialize(typeof (PersistenceSettings),
                                                                                        persitenceSettingsPath);
            }

            // No branch here writes a missing file, whatever AppContextProvider.CreateFiles says,
            // so the defaults are rebuilt in memory on each call until the file is created some
            // other way.
            return persistenceSettings;
        }
    }
}
