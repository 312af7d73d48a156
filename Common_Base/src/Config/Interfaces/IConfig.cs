/*
 * Aggregates configuration as getter/setter pairs for the application definition, application
 * settings, persistence settings, startup settings and visual style. Persistence uses the concrete
 * PersistenceSettings type while the visual style is exposed only as IUIStyle.
 */
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Interfaces;

namespace Common_Base.Config.Interfaces {
    public interface IConfig {
        ApplicationDefinition getApplicationDefinition();

        void setApplicationDefinition(ApplicationDefinition value);

        ApplicationSettings getApplicationSettings();

        void setApplicationSettings(ApplicationSettings value);

        PersistenceSettings getPersistenceSettings();

        void setPersistenceSettings(PersistenceSettings value);

        StartupSettings getStartupSettings();

        void setStartupSettings(StartupSettings value);

        IUIStyle getVisualStyle();

        void setVisualStyle(IUIStyle value);
    }
}
