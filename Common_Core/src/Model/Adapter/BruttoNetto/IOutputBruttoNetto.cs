/*
 * Declares get/set pairs for a gross-to-net result: Brutto, Netto, the three taxes and the RV and
 * AV amounts.
 */
namespace Common_Core.Model.Adapter.BruttoNetto
{
    public interface IOutputBruttoNetto
    {
        decimal getBrutto();

        void setBrutto(decimal value);

        decimal getNetto();

        void setNetto(decimal value);

        decimal getKirchensteuer();

        void setKirchensteuer(decimal value);

        decimal getSolidaritaetszuschlag();

        void setSolidaritaetszuschlag(decimal value);

        decimal getLohnsteuer();

        void setLohnsteuer(decimal value);

        /// <summary>
        /// KVPV is one combined figure, while RV and AV have their own pairs.
        /// </summary>
        decimal getKVPV();

        void setKVPV(decimal value);

        decimal getRV();

        void setRV(decimal value);

        decimal getAV();

        void setAV(decimal value);

    
    }
}
