/*
 * Employer-side input: a list of per-group data entries, plus the company tax rate and an employee
 * participation value.
 */
using EvraRia.Collection.Interfaces;

namespace Common_Core.Model.Adapter.ArbGR.Input
{
    public interface IInputArbGR
    {
        IListJN<IInputArbGRDaten> getInputArbGRDaten();
        decimal getUnternehmensSteuersatz();
        decimal getMitarbeiterBeteiligung();
    }
}
