/*
 * A settable investment amount, next to pension and capital figures that can only be read.
 */
namespace EvnoTo.EBT.Model.Interfaces
{
    public interface IVersorgungswegeCL
    {
        void setAnlagebetrag(decimal value);

        decimal getAnlagebetrag();

        decimal getRente();

        decimal getKapital();
    }
}
