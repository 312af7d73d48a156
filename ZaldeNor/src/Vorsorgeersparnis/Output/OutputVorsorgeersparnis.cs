/*
 * Groups three result records, one for VI, one for PA and one for their combination, and hands out
 * the matching one for a VIPA value. The records are created once in the constructor, so every
 * getter returns the same instance, and callers fill it through its setters.
 */
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeersparnis.Output
{
    public class OutputVorsorgeersparnis : IOutputVorsorgeersparnis
    {
        /// <summary>
        /// These references are fixed at construction, but the records they point to stay mutable
        /// through the interface setters.
        /// </summary>
        private readonly IOutputDatenVorsorgeersparnis outputDatenVorsorgeersparnisVI;
        private readonly IOutputDatenVorsorgeersparnis outputDatenVorsorgeersparnisPA;
        private readonly IOutputDatenVorsorgeersparnis outputDatenVorsorgeersparnisGesamt;

        public OutputVorsorgeersparnis()
        {
            outputDatenVorsorgeersparnisVI = new OutputDatenVorsorgeersparnis();
            outputDatenVorsorgeersparnisPA = new OutputDatenVorsorgeersparnis();
            outputDatenVorsorgeersparnisGesamt = new OutputDatenVorsorgeersparnis();
        }

        public IOutputDatenVorsorgeersparnis getOutputDatenVorsorgeersparnisVI()
        {
            return outputDatenVorsorgeersparnisVI;
        }

        public IOutputDatenVorsorgeersparnis getOutputDatenVorsorgeersparnisPA()
        {
            return outputDatenVorsorgeersparnisPA;
        }

        public IOutputDatenVorsorgeersparnis getOutputDatenVorsorgeersparnisGesamt()
        {
            return outputDatenVorsorgeersparnisGesamt;
        }

        /// <summary>
        /// VI maps to the VI record and VIandPA to the combined record. Any other VIPA value falls
        /// through to the PA record, so a newly added enum member would also land there.
        /// </summary>
        public IOutputDatenVorsorgeersparnis getOutput(VIPA vipa)
        {
            if (vipa == VIPA.VI)
                return getOutputDatenVorsorgeersparnisVI();
            
            if (vipa == VIPA.VIandPA)
                return getOutputDatenVorsorgeersparnisGesamt();
            
            return getOutputDatenVorsorgeersparnisPA();
        }
    }
}
