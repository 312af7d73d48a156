/*
 * Read-only input for a capital payout: customer, year, capital amount.
 */
using Common_Core.Model.Kundendaten;
namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung {
    public interface IInputKapitalAuszahlung {
        Kunde getKunde();
        int getYear();
        decimal getKapital();
    }
}
