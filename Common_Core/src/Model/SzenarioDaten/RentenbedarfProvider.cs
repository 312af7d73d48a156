/*
 * Returns a customer's net income for the year of the application-wide calculation date as the
 * starting value for further calculation.
 */
using System;
using Common_Base.Application;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class RentenbedarfProvider
    {
            public decimal getAusgangswertBerechnungInProzent(Kunde kunde)
            {
                return ModulEinkommen.getNettoEinkommen(kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            }
    }
}
