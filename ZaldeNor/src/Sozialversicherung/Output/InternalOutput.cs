/*
 * Holds one set of social-insurance result values in memory so that a calculator can build a
 * result before copying chosen values into a caller's output object. Each setter overwrites one
 * field and the matching getter returns it, with no checks or derived values. Any field that is
 * never set reads as decimal's default of 0. In the shown code it is created by the GKV/PV
 * calculator's band methods (Minijob, Gleitzone, default), whose result berechnePflichtversichert
 * then copies into the real output.
 */
using ZaldeNor.Sozialversicherung.Input;

namespace ZaldeNor.Sozialversicherung.Output
{
    public class InternalOutput:IOutputSV
    {
        /// <summary>
        /// Amounts in currency units; the calculators store them already rounded through
        /// MathUtilsJN.roundDefault.
        /// </summary>
        private decimal beitragAN;
        private decimal beitragAG;
        private decimal beitragGesamt;
        /// <summary>
        /// Rates are stored as multipliers applied to a brutto amount, so a fraction such as 0.0425
        /// rather than a percent.
        /// </summary>
        private decimal beitragssatzAN;
        private decimal beitragssatzAG;
        private decimal beitragRente;
        private decimal beitragRenteAusland;
        private decimal beitragLAK;
        private decimal beitragVBEZ;
        /// <summary>
        /// Base amounts the shares were computed from; the calculators store capped or
        /// Gleitzone-reduced values here.
        /// </summary>
        private decimal bruttoAN;
        private decimal bruttoAG;
        private decimal beitragMBG;

        #region Implementation of IOutputSV

        /// <summary>
        /// Plain overwrite: when a calculator sets the same value twice, the last call decides what
        /// the getter returns.
        /// </summary>
        public void setBeitragAN(decimal beitragAN)
        {
            this.beitragAN = beitragAN;
        }

        public decimal getBeitragAN()
        {
            return beitragAN;
        }

        public void setBeitragAG(decimal beitragAG)
        {
            this.beitragAG = beitragAG;
        }

        public decimal getBeitragAG()
        {
            return beitragAG;
        }

        /// <summary>
        /// The total is not derived from beitragAN and beitragAG; callers must set it themselves,
        /// and some paths store only the AG share here.
        /// </summary>
        public void setBeitragGesamt(decimal beitragGesamt)
        {
            this.beitragGesamt = beitragGesamt;
        }

        public decimal getBeitragGesamt()
        {
            return beitragGesamt;
        }

        public void setBeitragssatzAN(decimal beitragssatzAN)
        {
            this.beitragssatzAN = beitragssatzAN;
        }

        public decimal getBeitragssatzAN()
        {
            return beitragssatzAN;
        }

        public void setBeitragssatzAG(decimal beitragssatzAG)
        {
            this.beitragssatzAG = beitragssatzAG;
        }

        /// <summary>
        /// The GKV/PV band methods never set this on their InternalOutput, so on those results it
        /// stays 0.
        /// </summary>
        public void setBruttoAN(decimal bruttoAN)
        {
            this.bruttoAN = bruttoAN;
        }

        public decimal getBruttoAN()
        {
            return bruttoAN;
        }

        public void setBruttoAG(decimal bruttoAG)
        {
            this.bruttoAG = bruttoAG;
        }

        public decimal getBruttoAG()
        {
            return bruttoAG;
        }

        public decimal getBeitragssatzAG()
        {
            return beitragssatzAG;
        }

        public void setBeitragRente(decimal beitragRente)
        {
            this.beitragRente = beitragRente;
        }

        public decimal getBeitragRente()
        {
            return beitragRente;
        }

        public void setBeitragRenteAusland(decimal beitragRenteAusland)
        {
            this.beitragRenteAusland = beitragRenteAusland;
        }

        public decimal getBeitragRenteAusland()
        {
            return beitragRenteAusland;
        }

        public void setBeitragVBEZ(decimal beitragVBEZ)
        {
            this.beitragVBEZ = beitragVBEZ;
        }

        public decimal getBeitragVBEZ()
        {
            return beitragVBEZ;
        }

        public void setBeitragLAK(decimal beitragLAK)
        {
            this.beitragLAK = beitragLAK;
        }

        public decimal getBeitragLAK()
        {
            return beitragLAK;
        }

        public void setBeitragMBG(decimal beitragMBG)
        {
            this.beitragMBG = beitragMBG;
        }

        public decimal getBeitragMBG()
        {
            return beitragMBG;
        }

        #endregion
    }
}
