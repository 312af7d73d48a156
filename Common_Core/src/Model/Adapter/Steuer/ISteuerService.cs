/*
 * Exposes two tax results: the general IOutputSteuer and a separate IOutputAbgeltungSteuer.
 */
using ZaldeNor.Steuer.Output;

namespace Common_Core.Model.Adapter.Steuer
{
    public interface ISteuerService
    {
        IOutputSteuer getOutput();

        IOutputAbgeltungSteuer getOutputAbgeltungSteuer();
    }
}
