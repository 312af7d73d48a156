/*
 * Maps a Berufsgruppe to the German caption shown for gross, lifetime and net earned income. The
 * six employee-like groups ANGESTELLTER, BEAMTER, ARBEITER, MILITAER, KFZINNUNG and ASPRAKTIKANT
 * share the first branch of each method. MINIJOB and FREIBERUFLER get their own texts, and every
 * other value falls through to a "no income" caption.
 */
namespace Common_Core.Util
{
    using Common_Base_Calc.Types.Enums;

    public class EinnahmenTexte
    {

        /// <summary>
        /// These are the captions returned by the three methods; the Minijob and self-employed
        /// texts are shared by the gross and net methods.
        /// </summary>
        private const string BRUTTOGEHALT = "Bruttogehalt";
        private const string MINIJOBGEHALT = "Minijobgehalt";
        private const string SELBSTSTAENDIGEGEWERBLICHEEINKÜNFTE = "selbständige/gewerbliche Einkünfte";
        private const string KEINARBEITSEINKOMMEN = "kein Arbeitseinkommen";
        private const string LEBENSBRUTTOGEHALT = "Lebensbruttogehalt";
        private const string LEBENSEINKOMMEN = "Lebenseinkommen";
        private const string KEINLEBENSEINKOMMEN = "kein Lebenseinkommen";
        private const string NETTOGEHALT = "Nettogehalt";
        private const string KEINNETTOEINKOMMEN = "kein Nettoarbeitseinkommen";

        /// <summary>
        /// Returns the gross-income caption: BEAMTER gives "Bruttogehalt", MINIJOB gives
        /// "Minijobgehalt", and any group outside the listed ones gives "kein Arbeitseinkommen".
        /// </summary>
        public static string GetTextArbeitseinkommen(Berufsgruppe berufsgruppe)
        {
            if (berufsgruppe == Berufsgruppe.ANGESTELLTER
                || berufsgruppe == Berufsgruppe.BEAMTER
                || berufsgruppe == Berufsgruppe.ARBEITER
                || berufsgruppe == Berufsgruppe.MILITAER
                || berufsgruppe == Berufsgruppe.KFZINNUNG
                || berufsgruppe == Berufsgruppe.ASPRAKTIKANT)
            {
                return BRUTTOGEHALT;
            }
            else if (berufsgruppe == Berufsgruppe.MINIJOB)
            {
                return MINIJOBGEHALT;
            }
            else if (berufsgruppe == Berufsgruppe.FREIBERUFLER)
            {
                return SELBSTSTAENDIGEGEWERBLICHEEINKÜNFTE;
            }
            else
            {
                return KEINARBEITSEINKOMMEN;
            }
        }
        /// <summary>
        /// Returns the lifetime caption; unlike the other two methods, MINIJOB and FREIBERUFLER
        /// share one branch here and both give "Lebenseinkommen".
        /// </summary>
        public static string GetTextLebensArbeitseinkommen(Berufsgruppe berufsgruppe)
        {
            if (berufsgruppe == Berufsgruppe.ANGESTELLTER
                || berufsgruppe == Berufsgruppe.BEAMTER
                || berufsgruppe == Berufsgruppe.ARBEITER
                || berufsgruppe == Berufsgruppe.MILITAER
                || berufsgruppe == Berufsgruppe.KFZINNUNG
                || berufsgruppe == Berufsgruppe.ASPRAKTIKANT)
            {
                return LEBENSBRUTTOGEHALT;
            }
            else if (berufsgruppe == Berufsgruppe.MINIJOB
                || berufsgruppe == Berufsgruppe.FREIBERUFLER)
            {
                return LEBENSEINKOMMEN;
            }
            else
            {
                return KEINLEBENSEINKOMMEN;
            }
        }
        /// <summary>
        /// Returns the net caption. Only the employee-like groups get a net-specific text, while
        /// FREIBERUFLER and MINIJOB receive the same captions as in GetTextArbeitseinkommen. The
        /// two checks exclude each other, so their order here has no effect.
        /// </summary>
        public static string GetTextNettoArbeitseinkommen(Berufsgruppe berufsgruppe)
        {
            if (berufsgruppe == Berufsgruppe.ANGESTELLTER
                || berufsgruppe == Berufsgruppe.BEAMTER
                || berufsgruppe == Berufsgruppe.ARBEITER
                || berufsgruppe == Berufsgruppe.MILITAER
                || berufsgruppe == Berufsgruppe.KFZINNUNG
                || berufsgruppe == Berufsgruppe.ASPRAKTIKANT)
            {
                return NETTOGEHALT;
            }
            else if (berufsgruppe == Berufsgruppe.FREIBERUFLER)
            {
                return SELBSTSTAENDIGEGEWERBLICHEEINKÜNFTE;
            }
            else if (berufsgruppe == Berufsgruppe.MINIJOB)
            {
                return MINIJOBGEHALT;
            }
            else
            {
                return KEINNETTOEINKOMMEN;
            }
        }
    }
}
