/*
 * Stores one year of the Darlehensphase as read-only values set through its only constructor: loan
 * figures split by Bauspardarlehen and Bankdarlehen, totals for the phase, and the Stand of the
 * Wohnfoerderkonto. The getters return the values exactly as passed in, with no calculation. An
 * instance never changes after construction, and there is no parameterless constructor.
 */
namespace Common_Base.Types.Finance
{
    /* DarlehensphaseWohnRiester, Klasse ist öffentlich
     * 
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
     * -> Konsumenten arbeiten mit abgeleiteten Typen */
    public class DarlehensphaseWohnRiester
    {
        /* Attribute */
        private readonly int jahr;

        /// <summary>
        /// Tilgung and Zinslast are kept as separate values for each loan. The class forms no sums,
        /// so any yearly total is left to the caller.
        /// </summary>
        private readonly decimal tilgungBauspardarlehen;
        private readonly decimal zinslastBauspardarlehen;

        private readonly decimal tilgungBankdarlehen;
        private readonly decimal zinslastBankdarlehen;

        /// <summary>
        /// These three are stored independently; nothing checks how they relate to each other or to
        /// the loan figures.
        /// </summary>
        private readonly decimal sparleistungDarlehensphase;
        private readonly decimal riesterFoerderungDarlehensphase;
        private readonly decimal eigenerFinanzierungsaufwandDarlehensphase;

        /// <summary>
        /// standWohnfoerderkonto is taken as given; it is not carried forward from one year's
        /// object to the next here.
        /// </summary>
        private readonly decimal standWohnfoerderkonto;


        /* ######### Konstruktoren BEGINN ######### */

        /* init-Konstruktor */
        public DarlehensphaseWohnRiester(int jahr1, decimal tilgungBauspardarlehen1, decimal zinslastBauspardarlehen1, decimal tilgungBankdarlehen1, decimal zinslastBankdarlehen1, decimal sparleistungDarlehensphase1, decimal riesterFoerderungDarlehensphase1, decimal eigenerFinanzierungsaufwandDarlehensphase1, decimal standWohnfoerderkonto1)
        {
            // All eight amounts are decimals passed by position, so swapping two neighbouring
            // arguments still compiles and silently fills the wrong fields. Callers must follow
            // the parameter order, which matches the field order.
            jahr = jahr1;
            tilgungBauspardarlehen = tilgungBauspardarlehen1;
            zinslastBauspardarlehen = zinslastBauspardarlehen1;
            tilgungBankdarlehen = tilgungBankdarlehen1;
            zinslastBankdarlehen = zinslastBankdarlehen1;
            sparleistungDarlehensphase = sparleistungDarlehensphase1;
            riesterFoerderungDarlehensphase = riesterFoerderungDarlehensphase1;
            eigenerFinanzierungsaufwandDarlehensphase = eigenerFinanzierungsaufwandDarlehensphase1;
            standWohnfoerderkonto = standWohnfoerderkonto1;
        }


        /* ######### Konstruktoren ENDE ######### */


        /* ######### Methoden BEGINN ######### */

        /* sonstige Methoden (public) - Gettermethoden */
        public int getJahr()
        {
            return jahr;
        }

        public decimal getTilgungBauspardarlehen()
        {
            return tilgungBauspardarlehen;
        }

        public decimal getZinslastBauspardarlehen()
        {
            return zinslastBauspardarlehen;
        }

        public decimal getTilgungBankdarlehen()
        {
            return tilgungBankdarlehen;
        }

        public decimal getZinslastBankdarlehen()
        {
            return zinslastBankdarlehen;
        }

        public decimal getSparleistungDarlehensphase()
        {
            return sparleistungDarlehensphase;
        }

        public decimal getRiesterFoerderungDarlehensphase()
        {
            return riesterFoerderungDarlehensphase;
        }

        public decimal getEigenerFinanzierungsaufwandDarlehensphase()
        {
            return eigenerFinanzierungsaufwandDarlehensphase;
        }

        public decimal getStandWohnfoerderkonto()
        {
            return standWohnfoerderkonto;
        }


        /* ######### Methoden ENDE ######### */
    }
}
