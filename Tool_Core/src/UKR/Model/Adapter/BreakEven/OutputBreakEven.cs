/*
 * Holds the break-even result that BreakEvenService fills through its setters in one pass at the
 * end of its calculation and that callers read through the getters. The values come from the first
 * payout phase whose cumulative net pension reaches the net contributions; if no phase does, the
 * not-reached flag is set and the other values stay at zero.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Tool_Core.UKR.Model.Adapter.BreakEven
{
    public class OutputBreakEven : IOutputBreakEven
    {
        /// <summary>
        /// Cumulative gross pension, and below it cumulative tax plus social insurance charges, up
        /// to and including the break-even phase.
        /// </summary>
        private decimal breakEvenBruttoRentenSumme;
        private decimal breakEvenStererSozialversicherungsbelastungSumme;
        /// <summary>
        /// Cumulative net pension at break-even; it is at least the net contributions whenever the
        /// not-reached flag is false.
        /// </summary>
        private decimal breakEvenRentenSumme;

        /// <summary>
        /// True means the break-even was not reached; the field itself starts false until the
        /// service sets it.
        /// </summary>
        private bool breakEventNichtErreicht;
        /// <summary>
        /// Years from pension start to the break-even payout year, counted inclusively, e.g. start
        /// 2030 and break-even in 2040 give 11.
        /// </summary>
        private int breakEvenAnzahlJahre;
        private int breakEvenAlter;

        /// <summary>
        /// Pairs of age (payout year minus birth year) and cumulative net pension, one per payout
        /// phase; it starts as an empty list, so the getter returns a list even before
        /// setNettorenten is called.
        /// </summary>
        private IListJN<KeyValuePairJN<int, decimal>> nettorenten;

        public OutputBreakEven()
        {
            nettorenten = new ListJN<KeyValuePairJN<int, decimal>>();
        }

        public void setBreakEvenBruttoRentenSumme(decimal value)
        {
            this.breakEvenBruttoRentenSumme = value;
        }

        public decimal getBreakEvenBruttoRentenSumme()
        {
            return breakEvenBruttoRentenSumme;
        }

        public void setBreakEvenStererSozialversicherungsbelastungSumme(decimal value)
        {
            this.breakEvenStererSozialversicherungsbelastungSumme = value;
        }

        public decimal getBreakEvenStererSozialversicherungsbelastungSumme()
        {
            return breakEvenStererSozialversicherungsbelastungSumme;
        }

        public void setBreakEvenRentenSumme(decimal value)
        {
            this.breakEvenRentenSumme = value;
        }

        public decimal getBreakEvenRentenSumme()
        {
            return breakEvenRentenSumme;
        }

        public void setBreakEventNichtErreicht(bool value)
        {
            this.breakEventNichtErreicht = value;
        }

        public bool isBreakEventNichtErreicht()
        {
            return breakEventNichtErreicht;
        }

        public void setBreakEvenAnzahlJahre(int value)
        {
            this.breakEvenAnzahlJahre = value;
        }

        public int getBreakEvenAnzahlJahre()
        {
            return breakEvenAnzahlJahre;
        }

        public void setBreakEvenAlter(int value)
        {
            this.breakEvenAlter = value;
        }

        public int getBreakEvenAlter()
        {
            return breakEvenAlter;
        }

        public void setNettorenten(IListJN<KeyValuePairJN<int, decimal>> value)
        {
            this.nettorenten = value;
        }

        public IListJN<KeyValuePairJN<int, decimal>> getNettorenten()
        {
            return nettorenten;
        }
    }

}
