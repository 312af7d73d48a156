/*
 * Pairs one year with a statutory health and care insurance status. Both values are set only in
 * the constructor and have getters only, so an entry cannot change after it is built.
 */
namespace Common_Base_Calc.Types.Finance
{
    using Common_Base_Calc.Types.Enums;

    /// <summary>
    /// The statutory health and care insurance status of a person in one year.
    /// </summary>
    public class StatusGKV
    {
        private readonly int jahr;
        private readonly VersicherungsstatusGKVPV statusGesetzlicheKrankenversicherung;

        public StatusGKV(int jahr, VersicherungsstatusGKVPV statusGesetzlicheKrankenversicherung)
        {
            this.jahr = jahr;
            this.statusGesetzlicheKrankenversicherung = statusGesetzlicheKrankenversicherung;
        }

        public int getJahr()
        {
            return jahr;
        }

        /// <summary>
        /// The status is returned exactly as the constructor received it.
        /// </summary>
        public VersicherungsstatusGKVPV getStatusGesetzlicheKrankenversicherung()
        {
            return statusGesetzlicheKrankenversicherung;
        }
    }
}
