/*
 * Holds one immutable year of an annuity repayment plan; every field is readonly and set only by
 * the constructor, with getters and no setters.
 */
namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputTilgungsplanEinerAnnuitaet
    {
        private readonly int jahr;
        private readonly decimal restKapitalwert;
        private readonly decimal jahresZinsen;
        private readonly decimal jahresTilgung;
        private readonly decimal jahresAnnuitaet;

        /// <summary>
        /// Remaining capital comes second, before interest, repayment and annuity, whereas the
        /// OutputDarlehensrechner constructor puts the remaining value fourth; nothing checks that
        /// the annuity equals interest plus repayment.
        /// </summary>
        public OutputTilgungsplanEinerAnnuitaet(int jahr, decimal restKapitalwert, decimal jahresZinsen, decimal jahresTilgung, decimal jahresAnnuitaet)
        {
            this.jahr = jahr;
            this.restKapitalwert = restKapitalwert;
            this.jahresZinsen = jahresZinsen;
            this.jahresTilgung = jahresTilgung;
            this.jahresAnnuitaet = jahresAnnuitaet;
        }

        public int getJahr()
        {
            return jahr;
        }

        public decimal getRestKapitalwert()
        {
            return restKapitalwert;
        }

        public decimal getJahresZinsen()
        {
            return jahresZinsen;
        }

        public decimal getJahresTilgung()
        {
            return jahresTilgung;
        }

        public decimal getJahresAnnuitaet()
        {
            return jahresAnnuitaet;
        }
    }

}
