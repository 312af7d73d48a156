/*
 * Defines the application context that holds the current Kunde and a maximum string length for
 * each key.
 */
using Common_Base.Application.Interfaces;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;

namespace Common_Core.ApplicationContext
{
    public interface IAppContextData : IAppContext
    {
        Kunde getKunde();

        void setKunde(Kunde value);

        void setMaxLengthForString(string key, int length);
        int getMaxLengthForString(string key);
    }
}
