/*
 * Holds one process-wide IConfig in a static field and fills it with its sections. Both init
 * overloads first make the target object the shared instance, then initConfig loads persistence
 * settings, application definition, application settings, startup settings and the visual style
 * into it. Until init or setConfig has run, getInstance returns null.
 */
using System;


using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;
using Common_Base.Config.Interfaces;
using Common_Base.Config.Util;

using Common_Base.Config;
using Common_Base.VisualStyle;

namespace Common_Base.Config
{
    public class ConfigManager
    {
        private static IConfig config;

        public static void init(String applicationDefinitionPfad, bool createFile)
        {
            // Replaces any earlier shared instance with a fresh Config before loading.
            config = new Config();
            initConfig(applicationDefinitionPfad, createFile, config);
        }

        public static void init(String applicationDefinitionPfad, bool createFile, IConfig initialConfig)
        {
            // The instance is shared before its sections are loaded, so getInstance already
            // returns it while initConfig is still filling it.
            setConfig(initialConfig);
            initConfig(applicationDefinitionPfad, createFile, initialConfig);
        }

        public static IConfig getInstance()
        {
            return config;
        }

        public static void setConfig(IConfig initialConfig)
        {
            config = initialConfig;
        }

        private static void initConfig(String applicationDefinitionPfad, bool createFile, IConfig initialConfig)
        {
            initialConfig.setPersistenceSettings(
                    PersistenceSettingsUtil.getInstance(applicationDefinitionPfad));
            initialConfig.setApplicationDefinition(
                    ApplicationDefinitionUtil.getInstance(applicationDefinitionPfad,
                            createFile));
            initialConfig.setApplicationSettings(ApplicationSettingsUtil.getInstance(applicationDefinitionPfad));
            // Unlike the three sections above, startup settings are obtained without the
            // definition path.
            initialConfig.setStartupSettings(StartupSettingsUtil.getInstance());
            initialConfig.setVisualStyle(UIStyle.loadUIStyle());
        }
    }
}
