/*
 * Holds one year's steps in working out the zu versteuerndes Einkommen as read-only values, set
 * once by the constructor and returned unchanged by the getters.
 */
namespace Common_Base.Types.Finance
{
    /* ErmittlungZuVersteuerndesEinkommen, Klasse ist öffentlich
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
     * -> Konsumenten arbeiten mit abgeleiteten Typen */
    public class ErmittlungZuVersteuerndesEinkommen
    {
        /* Attribute */
        private readonly int jahr;

        /// <summary>
        /// The constructor's parameters follow this field order.
        /// </summary>
        private readonly decimal summeEinkuenfte;

        private readonly decimal altersentlastungsbetrag;

        private readonly decimal vorsorgeaufwendungen;

        private readonly decimal sonderausgabenOhneVorsorgeaufwendungen;

        /// <summary>
        /// The final amount is passed in, not derived; the class neither computes it from the other
        /// four amounts nor checks it against them.
        /// </summary>
        private readonly decimal zuversteuerndesEinkommen;


        /* ######### Konstruktoren BEGINN ######### */

        /* init-Konstruktor */
        public ErmittlungZuVersteuerndesEinkommen(int jahr, decimal summeEinkuenfte, decimal altersentlastungsbetrag1, decimal vorsorgeaufwendungen, decimal sonderausgabenOhneVorsorgeaufwendungen, decimal zuversteuerndesEinkommen1)
        {
            // Most parameters share the field names, so these assignments need the this. prefix.
            // Without it, the parameter would be assigned to itself and the field would stay 0.
            this.jahr = jahr;
            this.summeEinkuenfte = summeEinkuenfte;
            this.altersentlastungsbetrag = altersentlastungsbetrag1;
            this.vorsorgeaufwendungen = vorsorgeaufwendungen;
            this.sonderausgabenOhneVorsorgeaufwendungen = sonderausgabenOhneVorsorgeaufwendungen;
            this.zuversteuerndesEinkommen = zuversteuerndesEinkommen1;
        }


        /* ######### Konstruktoren ENDE ######### */


        /* ######### Methoden BEGINN ######### */

        /* sonstige Methoden (public) - Gettermethoden */
        public int getJahr()
        {
            return jahr;
        }

        public decimal getSummeEinkuenfte()
        {
            return summeEinkuenfte;
        }

        public decimal getAltersentlastungsbetrag()
        {
            return altersentlastungsbetrag;
        }

        public decimal getVorsorgeaufwendungen()
        {
            return vorsorgeaufwendungen;
        }

        public decimal getSonderausgabenOhneVorsorgeaufwendungen()
        {
            return sonderausgabenOhneVorsorgeaufwendungen;
        }

        /// <summary>
        /// The getter capitalises the V while the field does not, so callers use
        /// getZuVersteuerndesEinkommen.
        /// </summary>
        public decimal getZuVersteuerndesEinkommen()
        {
            return zuversteuerndesEinkommen;
        }


        /* ######### Methoden ENDE ######### */
    }
}
