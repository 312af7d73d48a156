/*
 * Implements IVoreinstellungenNeuKunde with a method that receives a Kunde and makes no changes to
 * it.
 */
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;


namespace Tool_UI.WELDEBEX.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {        

        public void setVoreinstellungenNeukunde(Kunde kunde)
        {

        }

    }
}
