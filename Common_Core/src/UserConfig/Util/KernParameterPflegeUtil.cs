/*
 * Loads the core parameters from the user's common config directory and falls back to the copy in
 * the application's conf directory; with neither present it returns a default object. Saving
 * always writes to the user location, so after the first save the fallback is no longer read.
 */
using System;
using ZaldeNor.Calc_Pflege.Input.KernParameter;
using Common_Base.Config;
using EvraRia.IO;

namespace Common_Core.UserConfig.Util
{
    public class KernParameterPflegeUtil
    {
        private const string KERNPARAMETER_FILENAME = "KernParameterPflege.xml";

        public static KernParameterPflege getInstance()
        {
            KernParameterPflege kernparameter = new KernParameterPflege();
            string path = getPath();
            if (FileUtilJN.existsFile(path))
            {
                kernparameter = (KernParameterPflege)XMLSerializerJN.deserialize(typeof(KernParameterPflege), path);
            }
            else
            {
                // Overwrites the default from above with an identical new object; the result is
                // the same either way.
                kernparameter = new KernParameterPflege();
                path = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath() + KERNPARAMETER_FILENAME;
                if (FileUtilJN.existsFile(path))
                {
                    kernparameter = (KernParameterPflege)XMLSerializerJN.deserialize(typeof(KernParameterPflege), path);
                }
            }
            return kernparameter;
        }

        public static void save(KernParameterPflege kernparameter)
        {
            XMLSerializerJN.serialize(kernparameter, getPath());
        }

        /// <summary>
        /// The file name is appended without a separator, so getCommonPathConfig must end with one.
        /// </summary>
        private static String getPath()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + KERNPARAMETER_FILENAME;
        }
    }
}
