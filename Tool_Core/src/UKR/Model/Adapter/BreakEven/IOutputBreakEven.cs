using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
namespace Tool_Core.UKR.Model.Adapter.BreakEven {
    /// <summary>
    /// The break-even sums, and the years and age at which break-even is reached.
    /// </summary>
    public interface IOutputBreakEven {

        /**
         * Sets the BreakEvenBruttoRentenSumme
         * @param value
         */
        void setBreakEvenBruttoRentenSumme(decimal value);

        /**
         * Gets the BreakEvenBruttoRentenSumme
         * @return BreakEvenBruttoRentenSumme
         */
        decimal getBreakEvenBruttoRentenSumme();

        /**
         * Sets the BreakEvenStererSozialversicherungsbelastungSumme
         * @param value
         */
        void setBreakEvenStererSozialversicherungsbelastungSumme(decimal value);

        /**
         * Gets the BreakEvenStererSozialversicherungsbelastungSumme
         * @return BreakEvenStererSozialversicherungsbelastungSumme
         */
        decimal getBreakEvenStererSozialversicherungsbelastungSumme();

        /**
         * Sets the BreakEvenRentenSumme
         * @param value
         */
        void setBreakEvenRentenSumme(decimal value);

        /**
         * Gets the BreakEvenRentenSumme
         * @return
         */
        decimal getBreakEvenRentenSumme();

        /// <summary>
        /// When this is true, break-even is never reached, so the year count and the age cannot be
        /// used.
        /// </summary>
        void setBreakEventNichtErreicht(bool value);

        bool isBreakEventNichtErreicht();

        /**
         * Sets the BreakEvenAnzahlJahre
         * @param value
         */
        void setBreakEvenAnzahlJahre(int value);

        /**
         * Gets the BreakEvenAnzahlJahre
         * @return
         */
        int getBreakEvenAnzahlJahre();

        /**
         * Sets the Lebensalter bis zum BreakEven
         * @param value
         */
        void setBreakEvenAlter(int value);

        /**
         * Gets the Lebensalter bis zum BreakEven
         * @return
         */
        int getBreakEvenAlter();

        /**
         * Sets the NettorentenListe
         * @param value
         */
        void setNettorenten(IListJN<KeyValuePairJN<int, decimal>> value);

        /**
         * Gets the NettorentenListe
         * @return
         */
        IListJN<KeyValuePairJN<int, decimal>> getNettorenten();
    }
}
