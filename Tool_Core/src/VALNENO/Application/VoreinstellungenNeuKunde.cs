namespace Tool_Core.VALNENO.Application
{
    using Common_Core.Basisklassen.Interfaces;
    using Common_Core.Model.Einstellungen;
    using Common_Core.Model.Kundendaten;
    using Common_Core.UserConfig;

    /// <summary>
    /// Diese Klasse setzt Defaultwerte, wenn ein neuer Kunde erstellt wird.
    /// </summary>
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        {
        }

        /// <summary>
        /// Der Kunde bekommt das Bundesland aus den Voreinstellungen für Neukunden.
        /// </summary>
        /// <param name="kunde">  
        ///                   der Kunde </param>
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // Reads the stored presets for new clients from the user configuration.
            VoreinstellungenNeuKunden voreinstellungenNeuKunde = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            // Only the federal state is copied; no other preset goes to the new client.
            kunde.setBundesland(voreinstellungenNeuKunde.getAllgemeineDaten().getBundesland());
        }
    }
}
