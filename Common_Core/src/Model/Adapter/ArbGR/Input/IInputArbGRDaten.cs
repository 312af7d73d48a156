/*
 * One employer input entry: a BAV input, an employee count and a subsidy flag.
 */
using Common_Core.Model.Adapter.BAV.Input;

namespace Common_Core.Model.Adapter.ArbGR.Input
{
    public interface IInputArbGRDaten
    {
        IInputBAV getBAVInput();
        decimal getAnzahlMitarbeiter();
        bool isGewaehrungZuschuss();
    }
}
