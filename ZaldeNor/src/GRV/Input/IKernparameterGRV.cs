/*
 * Supplies four decimal GRV core parameters, with the Rentenwert split into Ost and West.
 */
namespace ZaldeNor.GRV.Input
{
    public interface IKernparameterGRV
    {
        decimal getUmrechnungswert();

        decimal getAktuellerRentenwertOst();

        decimal getAktuellerRentenwertWest();

        decimal getDurchschnittsbruttoentgelt();

    }
}
