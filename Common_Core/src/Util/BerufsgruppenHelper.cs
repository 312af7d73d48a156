/*
 * Resets a customer's person data after the occupational group changes: it clears the income
 * details, clears the GGF flag, and sets health insurance status and sick-pay entitlement from the
 * new group.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;

namespace Common_Core.Util
{
    public class BerufsgruppenHelper
    {
        public static void resetNachBerufsgruppenwechsel(Kunde kunde, VIPA vipa, Berufsgruppe berufsgruppe)
        {
            // Income is reset only when present, while the social insurance data is read without a
            // null check.
            if (kunde.getPerson(vipa).getEinnahmen() != null)
            {
                kunde.getPerson(vipa).getEinnahmen().resetEinkuenfte();
                kunde.getPerson(vipa).getEinnahmen().setEinkommenDetailliert(false);
            }
            kunde.setHasSetGGF(false);

            // Only the two employee groups get statutory insurance; every other group, including
            // unknown ones, is set to private.
            if (berufsgruppe == Berufsgruppe.NA_ANGESTELLTE || berufsgruppe == Berufsgruppe.NA_ARBEITER)
            {
                kunde.getPerson(vipa).getSozialversicherungsdaten().setStatusKrankenversicherung(Krankenversicherung.gKV);
            }
            else 
            {
                kunde.getPerson(vipa).getSozialversicherungsdaten().setStatusKrankenversicherung(Krankenversicherung.PKV);
            }
                
            // Salaried employees (NA_ANGESTELLTE) end up with statutory insurance and sick-pay
            // entitlement. Workers (NA_ARBEITER) get statutory insurance but no entitlement.
            // Self-employed, civil servants, GGF and freelancers get private insurance with
            // entitlement, and any other group gets private insurance without it.
            switch (berufsgruppe)
            {
                case Berufsgruppe.NA_SELBSTSTAENDIG:
                case Berufsgruppe.NA_BEAMTE:
                case Berufsgruppe.NA_ANGESTELLTE:
                case Berufsgruppe.NA_GGF:
                case Berufsgruppe.NA_FREIBERUFLER:
                    kunde.getPerson(vipa).getSozialversicherungsdaten().setAnpruchKrankentagegeld(true);
                    break;
                default:
                    kunde.getPerson(vipa).getSozialversicherungsdaten().setAnpruchKrankentagegeld(false);
                    break;
            }
        }
    }
}
