/*
 * Holds one result object for each of the four calculation targets and hands back the one that
 * matches a BerechnungsTarget. The constructor gives every target its own empty result, the
 * setters swap in results from elsewhere, and getOutput routes each target through the matching
 * getter. Adding a target needs a field, an accessor pair and a case in getOutput together.
 */
using Common_Base_Calc.Types.Enums;
using Tool_Core.VALNENO.Service;
using Tool_Core.VALNENO.Service.Output;

namespace EvnoTo.VALNENO.Service.Output
{
    /// <summary>
    /// Holds one result set for each calculation target; the constructor fills all four, so the
    /// getters never return null unless a setter is given null.
    /// </summary>
    public class OutputBAVKMCLE : OutputVALNENO, IOutputBAVKMCLE
    {
        private IOutputVALNENODatenVALBEREL outputV1;
        private IOutputVALNENODatenVALBEREL outputV2;
        private IOutputVALNENODatenVALBEREL outputV3;
        /// <summary>
        /// Result for the ANGEBOT target, kept apart from the three variant results.
        /// </summary>
        private IOutputVALNENODatenVALBEREL outputAngebot;

        public OutputBAVKMCLE()
        {
            // Each target gets a separate instance, so values written into one target's result do
            // not appear in another's.
            this.outputV1 = new OutputVALNENODatenVALBEREL();
            this.outputV2 = new OutputVALNENODatenVALBEREL();
            this.outputV3 = new OutputVALNENODatenVALBEREL();
            this.outputAngebot = new OutputVALNENODatenVALBEREL();
        }

        /// <summary>
        /// The passed object itself is stored, so later changes the caller makes to it are seen
        /// through getOutputV1.
        /// </summary>
        public void setOutputV1(IOutputVALNENODatenVALBEREL value)
        {
            this.outputV1 = value;
        }

        public IOutputVALNENODatenVALBEREL getOutputV1()
        {
            return this.outputV1;
        }

        public void setOutputV2(IOutputVALNENODatenVALBEREL value)
        {
            this.outputV2 = value;
        }

        public IOutputVALNENODatenVALBEREL getOutputV2()
        {
            return this.outputV2;
        }

        public void setOutputV3(IOutputVALNENODatenVALBEREL value)
        {
            this.outputV3 = value;
        }

        public IOutputVALNENODatenVALBEREL getOutputV3()
        {
            return this.outputV3;
        }

        public void setOutputAngebot(IOutputVALNENODatenVALBEREL value)
        {
            this.outputAngebot = value;
        }

        public IOutputVALNENODatenVALBEREL getOutputAngebot()
        {
            return this.outputAngebot;
        }

        /// <summary>
        /// Any target not listed falls back to the V1 result.
        /// </summary>
        public IOutputVALNENODatenVALBEREL getOutput(BerechnungsTarget berechnungsTarget)
        {
            // For example, getOutput(BerechnungsTarget.V3) returns whatever setOutputV3 last
            // stored, or the constructor's empty result.
            switch (berechnungsTarget)
            {
                case BerechnungsTarget.V1:
                    return this.getOutputV1();
                case BerechnungsTarget.V2:
                    return this.getOutputV2();
                case BerechnungsTarget.V3:
                    return this.getOutputV3();
                case BerechnungsTarget.ANGEBOT:
                    return this.getOutputAngebot();
                default:
                    return this.getOutputV1();
            }
        }
    }
}
