/*
 * Immutable summary of a property financing: price, equity, Riester promotion in the saving and
 * loan phases, loan sum, loan interest and total financing effort, all fixed by the constructor.
 */
namespace Tool_Core.WRR.Model.SzenarioDaten
{
    public class InfoFinanzierungsAufwand
    {
        private readonly decimal immobilienpreis;
        private readonly decimal eigenkapital;
        private readonly decimal riesterfoerderungAnsparphase;
        private readonly decimal darlehenssumme;
        private readonly decimal darlehenszinsen;
        private readonly decimal riesterfoerderungDarlehensphase;
        /// <summary>
        /// Taken as passed; it is neither computed from nor checked against the other values.
        /// </summary>
        private readonly decimal finanzierungsaufwand;

        /// <summary>
        /// All seven parameters are decimal, so swapped arguments compile without error. The order
        /// is price, equity, saving-phase promotion, loan sum, interest, loan-phase promotion,
        /// effort.
        /// </summary>
        public InfoFinanzierungsAufwand(decimal immobilienpreis, decimal eigenkapital, decimal riesterfoerderungAnsparphase, decimal darlehenssumme, decimal darlehenszinsen, decimal riesterfoerderungDarlehensphase, decimal finanzierungsaufwand)
        {
            this.immobilienpreis = immobilienpreis;
            this.eigenkapital = eigenkapital;
            this.riesterfoerderungAnsparphase = riesterfoerderungAnsparphase;
            this.darlehenssumme = darlehenssumme;
            this.darlehenszinsen = darlehenszinsen;
            this.riesterfoerderungDarlehensphase = riesterfoerderungDarlehensphase;
            this.finanzierungsaufwand = finanzierungsaufwand;
        }
        
        public decimal getImmobilienpreis()
        {
            return this.immobilienpreis;
        }

        public decimal getEigenkapital()
        {
            return this.eigenkapital;
        }

        public decimal getRiesterfoerderungAnsparphase()
        {
            return this.riesterfoerderungAnsparphase;
        }

        public decimal getDarlehenssumme()
        {
            return this.darlehenssumme;
        }

        public decimal getDarlehenszinsen()
        {
            return this.darlehenszinsen;
        }

        public decimal getRiesterfoerderungDarlehensphase()
        {
            return this.riesterfoerderungDarlehensphase;
        }

        public decimal getFinanzierungsaufwand()
        {
            return this.finanzierungsaufwand;
        }
    }
}
