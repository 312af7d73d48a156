using Tool_Core.VALNENO.Service;
namespace Tool_Core.VALNENO.Service.Output {
    /**
     * Interface for getting the calculation results
     */
    public interface IOutputVALNENO {
        /**
         * Get the calculation results for one target
         *
         * @param value Specify the target (vorschlag or angebot) to return the results for
         */
        IOutputVALNENODaten getOutput(BerechnungsTarget value);
    }
}
