/*
 * Declares get/set pairs for user-level configuration: general and new-customer default settings,
 * Beraterdaten, the Tariffinder tariffs, an ISterbetafel, and custom and proxy settings.
 */
using Common_Base_Calc.Types.Interfaces;
using Common_Core.Model.Beraterdaten;
using Common_Core.Model.Einstellungen;
using System.Data;
using Common_Core.UserConfig.Entities;

namespace Common_Core.UserConfig.Interfaces
{
    public interface IUserConfig
    {
        AllgemeingueltigeEinstellungen getAllgemeingueltigeEinstellungen();

        void setAllgemeingueltigeEinstellungen(AllgemeingueltigeEinstellungen value);

        VoreinstellungenNeuKunden getVoreinstellungenNeuKunden();

        void setVoreinstellungenNeuKunden(VoreinstellungenNeuKunden value);

        Beraterdaten getBeraterdaten();

        void setBeraterdaten(Beraterdaten value);

        /// <summary>
        /// Unlike ISzenario, whose TariffinderTarife is a typed object, this returns an untyped
        /// System.Data DataSet.
        /// </summary>
        DataSet getTariffinderTarife();

        void setTariffinderTarife(DataSet value);

        ISterbetafel getSterbetafel();

        void setSterbetafel(ISterbetafel value);

        CustomSettings getCustomSettings();

        void setCustomSettings(CustomSettings value);
        ProxySettings getProxySettings();

        void setProxySettings(ProxySettings value);
    }
}
