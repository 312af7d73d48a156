/*
 * Wraps the IOutputBAV result for one employer output entry.
 */
using Common_Core.Model.Adapter.BAV.Output;

namespace Common_Core.Model.Adapter.ArbGR.Output
{
    public interface IOutputArbGRDaten
    {
        void setBAVOutput(IOutputBAV value);
        IOutputBAV getBAVOutput();
    }
}
