/*
 * Keeps one static IUserConfig and fills it with freshly loaded settings through the *Util
 * helpers. One of the init overloads must run before getInstance is used; until then getInstance
 * returns null.
 */
using Common_Base_Calc.Util;
using Common_Core.UserConfig.Interfaces;
using Common_Core.UserConfig.Util;

namespace Common_Core.UserConfig
{
    public class UserConfigManager
    {
        private static IUserConfig userConfig;

        public static void init()
        {
            // The field is assigned before filling, whereas the overload below fills first and
            // publishes the config afterwards.
            userConfig = new UserConfig();
            initUserConfig(userConfig);
        }

        public static void init(IUserConfig initialUserConfig)
        {
            initUserConfig(initialUserConfig);
            userConfig = initialUserConfig;
        }

        public static IUserConfig getInstance()
        {
            return userConfig;
        }

        /// <summary>
        /// Each call below reads from disk or the repository, so every init reloads all seven
        /// settings and replaces whatever the config held.
        /// </summary>
        private static void initUserConfig(IUserConfig initialUserConfig)
        {
            initialUserConfig.setCustomSettings(CustomSettingsUtil.getInstance());
            initialUserConfig.setProxySettings(ProxySettingsUtil.getInstance());
            initialUserConfig.setAllgemeingueltigeEinstellungen(AllgemeingueltigeEinstellungenUtil.getInstance());
            initialUserConfig.setVoreinstellungenNeuKunden(VoreinstellungenNeuKundenUtil.getInstance());
            initialUserConfig.setBeraterdaten(BeraterdatenUtil.getInstance());
            initialUserConfig.setSterbetafel(new Sterbetafel());
            initialUserConfig.setTariffinderTarife(TariffinderTarifeUtil.getInstance());
        }
    }
}
