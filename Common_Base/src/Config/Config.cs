/*
 * Holds the five parts of the configuration behind get/set method pairs for IConfig: application
 * definition, application settings, persistence settings, startup settings and UI style. Nothing
 * is created or checked here, so each part stays null until its setter is called.
 */
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Config.Interfaces;

namespace Common_Base.Config
{
    public class Config : IConfig
    {
        private ApplicationDefinition applicationDefinition;
        private ApplicationSettings applicationSettings;
        private PersistenceSettings persistenceSettings;
        private StartupSettings startupSettings;
        private IUIStyle uiStyle;

        public ApplicationDefinition getApplicationDefinition()
        {
            return applicationDefinition;
        }

        public void setApplicationDefinition(ApplicationDefinition value)
        {
            applicationDefinition = value;
        }

        public ApplicationSettings getApplicationSettings()
        {
            return applicationSettings;
        }

        public void setApplicationSettings(ApplicationSettings value)
        {
            applicationSettings = value;
        }

        public PersistenceSettings getPersistenceSettings()
        {
            return persistenceSettings;
        }

        public void setPersistenceSettings(PersistenceSettings value)
        {
            persistenceSettings = value;
        }

        public StartupSettings getStartupSettings()
        {
            return startupSettings;
        }

        public void setStartupSettings(StartupSettings value)
        {
            startupSettings = value;
        }

        /// <summary>
        /// The UI style is exposed as the visual style: getVisualStyle and setVisualStyle read and
        /// write the uiStyle field, and no accessor is named after the UI style itself.
        /// </summary>
        public IUIStyle getVisualStyle()
        {
            return uiStyle;
        }

        public void setVisualStyle(IUIStyle value)
        {
            uiStyle = value;
        }
    }
}
