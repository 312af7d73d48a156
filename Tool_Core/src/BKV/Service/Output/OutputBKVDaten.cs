/*
 * Holds the result figures of one calculation as plain decimal values that are set and read
 * through get/set pairs, and derives after-tax figures from the stored pre-tax cost.
 * getUnternehmensSteuern, getAufwandNachSteuern and getGesamtAufwandInProzent build on each other,
 * and each reads the value last passed to setAufwandVorSteuern. That setter must be called before
 * them, or they work on zero.
 */
namespace Tool_Core.BKV.Service.Output
{
    public class OutputBKVDaten : IOutputBKVDaten
    {
        private decimal svagAnteil;
        private decimal aufwandErhoehung;
        private decimal aufwandVorSteuern;
        private decimal aufwandLST;
        private decimal aufwandSOLZ;
        private decimal aufwandKIST;
        private decimal svanAnteil;

        public decimal getSVAGAnteil()
        {
            return svagAnteil;
        }

        public void setSVAGAnteil(decimal anteil)
        {
            svagAnteil = anteil;
        }

        public decimal getAufwandErhoehung()
        {
            return aufwandErhoehung;
        }

        public void setAufwandErhoehung(decimal aufwand)
        {
            aufwandErhoehung = aufwand;
        }

        public void setAufwandVorSteuern(decimal aufwand)
        {
            aufwandVorSteuern = aufwand;
        }

        public decimal getAufwandVorSteuern()
        {
            return aufwandVorSteuern;
        }

        /// <summary>
        /// Multiplies the stored pre-tax cost by the rate as given, so the rate is expected as a
        /// fraction: 1000 at 0.3 gives 300.
        /// </summary>
        public decimal getUnternehmensSteuern(decimal steuersatz)
        {
            decimal aufwand = getAufwandVorSteuern();
            return aufwand *  steuersatz;
        }

        /// <summary>
        /// Subtracts the tax from getUnternehmensSteuern from the pre-tax cost, so 1000 at a rate
        /// of 0.3 gives 700.
        /// </summary>
        public decimal getAufwandNachSteuern(decimal steuersatz)
        {
            decimal aufwand = getAufwandVorSteuern();
            decimal steuern = getUnternehmensSteuern(steuersatz);
           
            return aufwand-steuern;
        }

        /// <summary>
        /// Returns a fraction rather than a value times 100: an after-tax cost of 700 against a
        /// total of 3500 gives 0.2. A total of zero returns 0 instead of raising a
        /// DivideByZeroException.
        /// </summary>
        public decimal getGesamtAufwandInProzent(decimal gesamt, decimal steuersatz)
        {
            if (gesamt == 0)
            { 
                return 0;
            }
            return getAufwandNachSteuern(steuersatz) / gesamt;

        }

        public void setAufwandLST(decimal lstPauschBetrag)
        {
            this.aufwandLST = lstPauschBetrag;
        }

        public decimal getAufwandLST()
        {
            return this.aufwandLST;
        }

        public void setAufwandSOLZ(decimal solz)
        {
            this.aufwandSOLZ = solz;
        }

        public decimal getAufwandSOLZ()
        {
            return this.aufwandSOLZ;
        }

        public void setAufwandKIST(decimal kist)
        {
            this.aufwandKIST = kist;
        }

        public decimal getAufwandKIST()
        {
            return this.aufwandKIST;
        }

        public decimal getSVANAnteil()
        {
            return this.svanAnteil;
        }

        public void setSVANAnteil(decimal anteil)
        {
            this.svanAnteil = anteil;
        }
    }
}
