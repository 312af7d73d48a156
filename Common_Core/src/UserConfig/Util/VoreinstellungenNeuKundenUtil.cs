/*
 * Loads the new-customer presets from the user's common config directory. When that file does not
 * exist, it first tries to copy the factory file shipped beside the application into place. If the
 * copy fails, it reads the factory file directly; if neither file exists, it returns a default
 * object. Saving writes only to the user location.
 */
using System;
using Common_Base.Config;
using Common_Core.Model.Einstellungen;
using EvraRia.IO;

namespace Common_Core.UserConfig.Util
{
    public class VoreinstellungenNeuKundenUtil
    {
        private const string VOREINSTELLUNGEN_FILENAME = "VoreinstellungenNeuKunde.xml";

        public static VoreinstellungenNeuKunden getInstance()
        {
            return getInstance(getDefaultPath());
        }

        public static VoreinstellungenNeuKunden getInstance(string path)
        {
            VoreinstellungenNeuKunden settings = new VoreinstellungenNeuKunden();
           
            string dataPath = FileUtilJN.concatenateFilePath(path, VOREINSTELLUNGEN_FILENAME);
            // if the custom file does not exist, copy the factory settings to the new location
            if (!FileUtilJN.existsFile(dataPath))
            {
                // The factory file is found relative to the application base directory, one level
                // up, under CommonApplicationData\Config.
                string srcfile = FileUtilJN.getApplicationBaseDirectory() + @"..\CommonApplicationData\Config\" + VOREINSTELLUNGEN_FILENAME;
                if (FileUtilJN.existsFile(srcfile))
                {
                    // Becomes true only when copyFile returns. A thrown copy leaves it false, and
                    // the check below then points reading at the factory file.
                    bool exception = false;
                    try
                    {
                        FileUtilJN.copyFile(srcfile, dataPath, true, false);
                        exception = true;
                    }
                    catch (Exception)
                    {
                        // error is not what we wanted to throw, as the defaults can be set by the user
                    }
                    
                    // we can open the factory setings only
                    if (!exception)
                    {
                        dataPath = srcfile;
                    }
                }
            }

            // At this point dataPath is the user file, the factory file, or a path that still does
            // not exist; in that last case the constructor defaults are returned.
            if (FileUtilJN.existsFile(dataPath))
            {
                settings = (VoreinstellungenNeuKunden)XMLSerializerJN.deserialize(typeof(VoreinstellungenNeuKunden), dataPath);
            }
            return settings;
        }

        /// <summary>
        /// Unlike the proxy and custom settings helpers, this raises no change notification after
        /// writing.
        /// </summary>
        public static void save(VoreinstellungenNeuKunden settings)
        {           
            XMLSerializerJN.serialize(settings, getDefaultFilePath());
        }

        private static string getDefaultPath()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig();
        }

        private static string getDefaultFilePath()
        {
            return FileUtilJN.concatenateFilePath(getDefaultPath(), VOREINSTELLUNGEN_FILENAME);            
        }
    }
}
