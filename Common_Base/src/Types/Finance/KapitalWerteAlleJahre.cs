/*
 * Holds one year of a capital value calculation as eleven read-only values. They are passed to the
 * constructor and returned unchanged by the getters; the class performs no arithmetic of its own.
 */
namespace Common_Base.Types.Finance
{
    /* KapitalWerteAlleJahre, Klasse ist öffentlich
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
     * -> Konsumenten arbeiten mit abgeleiteten Typen */
    public class KapitalWerteAlleJahre
    {
        /* Attribute */
        private readonly int jahr;

        /// <summary>
        /// The fields are declared in a different order from the constructor's parameters. The
        /// constructor takes ertragWertsteigerung and endsteuerabschlag third and fourth, before
        /// ertragSofortSteuerabschlag, sofortSteuerabschlag and ertragThesauriert, while here they
        /// are declared after them.
        /// </summary>
        private readonly decimal beitrag;

        private readonly decimal ertragSofortSteuerabschlag;

        private readonly decimal sofortSteuerabschlag;

        private readonly decimal ertragThesauriert;

        private readonly decimal ertragWertsteigerung;

        private readonly decimal endsteuerabschlag;

        /// <summary>
        /// kapitalwertrentenbeginnjahr is taken as supplied; it is not accumulated from the yearly
        /// amounts.
        /// </summary>
        private readonly decimal kapitalwertrentenbeginnjahr;

        /// <summary>
        /// ausgabeaufschlag is a separate value per year, and this class does not subtract it from
        /// beitrag.
        /// </summary>
        private readonly decimal ausgabeaufschlag;

        private readonly decimal steuerVorabpauschale;

        /// <summary>
        /// hochrechnungSteuerVorabpauschale is stored next to steuerVorabpauschale; no link between
        /// the two is computed here.
        /// </summary>
        private readonly decimal hochrechnungSteuerVorabpauschale;


        /* ######### Konstruktoren BEGINN ######### */

        /* init-Konstruktor */
        public KapitalWerteAlleJahre(int jahr, decimal beitrag, decimal ertragWertsteigerung, decimal endsteuerabschlag, decimal ertragSofortSteuerabschlag, decimal sofortSteuerabschlag, decimal ertragThesauriert, decimal kapitalwertrentenbeginnjahr, decimal ausgabeaufschlag, decimal steuerVorabpauschale, decimal hochrechnungSteuerVorabpauschale)
        {
            // With ten decimal arguments in a row, a misordered call still compiles and fills the
            // wrong fields silently. Callers must follow the parameter list, not the field list.
            this.jahr = jahr;
            this.beitrag = beitrag;
            this.ertragWertsteigerung = ertragWertsteigerung;
            this.endsteuerabschlag = endsteuerabschlag;
            this.ertragSofortSteuerabschlag = ertragSofortSteuerabschlag;
            this.sofortSteuerabschlag = sofortSteuerabschlag;
            this.ertragThesauriert = ertragThesauriert;
            this.kapitalwertrentenbeginnjahr = kapitalwertrentenbeginnjahr;
            this.ausgabeaufschlag = ausgabeaufschlag;
            this.steuerVorabpauschale = steuerVorabpauschale;
            this.hochrechnungSteuerVorabpauschale = hochrechnungSteuerVorabpauschale;
        }


        /* ######### Konstruktoren ENDE ######### */


        /* ######### Methoden BEGINN ######### */

        /* sonstige Methoden (public) - Gettermethoden */
        public int getJahr()
        {
            // All fields are readonly, so every getter returns the same value for the life of the
            // object.
            return jahr;
        }

        public decimal getBeitrag()
        {
            return beitrag;
        }

        public decimal getErtragSofortSteuerabschlag()
        {
            return ertragSofortSteuerabschlag;
        }

        public decimal getSofortSteuerabschlag()
        {
            return sofortSteuerabschlag;
        }

        public decimal getErtragThesauriert()
        {
            return ertragThesauriert;
        }

        public decimal getErtragWertsteigerung()
        {
            return ertragWertsteigerung;
        }

        public decimal getEndsteuerabschlag()
        {
            return endsteuerabschlag;
        }

        public decimal getKapitalwertrentenbeginnjahr()
        {
            return kapitalwertrentenbeginnjahr;
        }

        public decimal getAusgabeaufschlag()
        {
            return ausgabeaufschlag;
        }

        public decimal getSteuerVorabpauschale()
        {
            return steuerVorabpauschale;
        }

        public decimal getHochrechnungSteuerVorabpauschale()
        {
            return hochrechnungSteuerVorabpauschale;
        }


        /* ######### Methoden ENDE ######### */
    }
}
