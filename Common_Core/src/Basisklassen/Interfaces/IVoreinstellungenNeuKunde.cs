/*
 * Lets an implementation apply new-customer default settings to a given Kunde.
 */
using Common_Core.Model.Kundendaten;

namespace Common_Core.Basisklassen.Interfaces
{
    public interface IVoreinstellungenNeuKunde
    {
        void setVoreinstellungenNeukunde(Kunde kunde);
    }
}
