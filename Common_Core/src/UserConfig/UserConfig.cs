/*
 * Plain holder for the seven configuration objects the application reads: general settings,
 * new-customer presets, advisor data, tariff finder tariffs, mortality table, custom settings and
 * proxy settings. Every getter returns the reference the matching setter last stored, with no
 * copying or validation. UserConfigManager fills all of them when it initializes.
 */
using System.Data;
using Common_Base_Calc.Types.Interfaces;
using Common_Core.Model.Beraterdaten;
using Common_Core.Model.Einstellungen;
using Common_Core.UserConfig.Entities;
using Common_Core.UserConfig.Interfaces;

namespace Common_Core.UserConfig
{
    public class UserConfig : IUserConfig
    {
        /// <summary>
        /// Each field stays null until its setter runs, so reading before UserConfigManager.init
        /// completes returns null.
        /// </summary>
        private AllgemeingueltigeEinstellungen allgemeingueltigeEinstellungen;
        private VoreinstellungenNeuKunden voreinstellungenNeuKunden;
        private Beraterdaten beraterdaten;
        private DataSet tariffinderTarife;
        private ISterbetafel sterbetafel;
        private CustomSettings customSettings;
        private ProxySettings proxySettings;

        public AllgemeingueltigeEinstellungen getAllgemeingueltigeEinstellungen()
        {
            return this.allgemeingueltigeEinstellungen;
        }

        public void setAllgemeingueltigeEinstellungen(AllgemeingueltigeEinstellungen value)
        {
            this.allgemeingueltigeEinstellungen = value;
        }

        public VoreinstellungenNeuKunden getVoreinstellungenNeuKunden()
        {
            return this.voreinstellungenNeuKunden;
        }

        public void setVoreinstellungenNeuKunden(VoreinstellungenNeuKunden value)
        {
            this.voreinstellungenNeuKunden = value;
        }

        public Beraterdaten getBeraterdaten()
        {
            return this.beraterdaten;
        }

        public void setBeraterdaten(Beraterdaten value)
        {
            this.beraterdaten = value;
        }

        public DataSet getTariffinderTarife()
        {
            return this.tariffinderTarife;
        }

        /// <summary>
        /// The DataSet is kept by reference, so tables changed through it later show up for every
        /// holder of this config.
        /// </summary>
        public void setTariffinderTarife(DataSet value)
        {
            this.tariffinderTarife = value;
        }

        /// <summary>
        /// The mortality table is the only entry UserConfigManager creates directly instead of
        /// loading it through a *Util helper.
        /// </summary>
        public ISterbetafel getSterbetafel()
        {
            return this.sterbetafel;
        }

        public void setSterbetafel(ISterbetafel value)
        {
            this.sterbetafel = value;
        }

        public CustomSettings getCustomSettings()
        {
            return this.customSettings;
        }

        public void setCustomSettings(CustomSettings value)
        {
            this.customSettings = value;
        }

        /// <summary>
        /// Returns the stored object itself, so changes made through it are visible to all callers,
        /// but reach disk only through ProxySettingsUtil.save.
        /// </summary>
        public ProxySettings getProxySettings()
        {
            return this.proxySettings;
        }

        /// <summary>
        /// Replacing the instance keeps the registered change handler, because ProxySettings holds
        /// it in a static field.
        /// </summary>
        public void setProxySettings(ProxySettings value)
        {
            this.proxySettings = value;
        }
    }
}
