/*
 * Builds a fully calculated OutputVorsorgeaufwendungen for a customer. Every overload funnels into
 * the seven-parameter version, filling the gaps with PRIVATE contributions, the UEBERSICHT
 * variant, no Basisrente savings amount and no social-insurance services. That version creates a
 * new input, optionally sets the savings amount and constructs the output, whose constructor runs
 * all the calculations. As a result, each call recomputes from scratch and nothing is cached.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Adapter.Sozialversicherung;

namespace Common_Core.Model.Adapter.Vorsorgeaufwendungen
{
    /**
     * Service für Adapter Vorsorgeaufwendungen.
     */
    public class VorsorgeaufwendungenService
    {
        
        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde)
        {
            // The year comes from the application context's calculation date, read at call time,
            // so the result follows whatever date is current when this is called.
            return getVorsorgeaufwendungen(kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.PRIVATE,
                VorsorgeaufwendungenVarianten.UEBERSICHT, null, null, null);
        }


        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde, int jahr)
        {
            return getVorsorgeaufwendungen(kunde, jahr, VorsorgeaufwendungenBeitraege.PRIVATE, VorsorgeaufwendungenVarianten.UEBERSICHT, null, null, null);
        }

        /// <summary>
        /// The two services are passed through unchanged to InputVorsorgeaufwendungen; the shorter
        /// overloads pass null for both.
        /// </summary>
        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde, int jahr,
                                                                         SozialversicherungService svServiceVI,
                                                                         SozialversicherungService svServicePA)
        {
            return getVorsorgeaufwendungen(kunde, jahr, VorsorgeaufwendungenBeitraege.PRIVATE, VorsorgeaufwendungenVarianten.UEBERSICHT, null, svServiceVI , svServicePA);
        }


        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde, int jahr,
                                                                         VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege)
        {
            return getVorsorgeaufwendungen(kunde, jahr, vorsorgeaufwendungenBeitraege, VorsorgeaufwendungenVarianten.UEBERSICHT,
                null, null, null);
        }

        
        /// <summary>
        /// Supplies null for the savings amount, so the input keeps its own Basisrente value.
        /// </summary>
        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde, int jahr,
                                                                         VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege,
                                                                         VorsorgeaufwendungenVarianten vorsorgeaufwendungenVarianten, SozialversicherungService svServiceVI, SozialversicherungService svServicePA)
        {
            return getVorsorgeaufwendungen(kunde, jahr, vorsorgeaufwendungenBeitraege, vorsorgeaufwendungenVarianten, null, svServiceVI, svServicePA);
        }


        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde, int jahr,
                                                                        VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege,
                                                                        VorsorgeaufwendungenVarianten vorsorgeaufwendungenVarianten)
        {
            return getVorsorgeaufwendungen(kunde, jahr, vorsorgeaufwendungenBeitraege, vorsorgeaufwendungenVarianten, null, null, null);
        }

        public static OutputVorsorgeaufwendungen getVorsorgeaufwendungen(Kunde kunde, int jahr,
                                                                         VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege,
                                                                         VorsorgeaufwendungenVarianten vorsorgeaufwendungenVarianten,
                                                                         Betrag sparleistungBasisrente, SozialversicherungService svServiceVI, SozialversicherungService svServicePA)
        {
            // Services stay null when the caller supplied none, and the input receives them as
            // given.
            var inputVorsorgeaufwendungen = new InputVorsorgeaufwendungen(kunde, jahr,vorsorgeaufwendungenBeitraege, vorsorgeaufwendungenVarianten, svServiceVI, svServicePA);

            // Without an amount the setter is skipped, so the input keeps whatever value its
            // constructor set.
            if (sparleistungBasisrente != null)
            {
                inputVorsorgeaufwendungen.setSparleistungBasisrente(sparleistungBasisrente);
            }
            // Construction already runs every calculation, so the returned object is ready to
            // read.
            var outputVorsorgeaufwendungen = new OutputVorsorgeaufwendungen(inputVorsorgeaufwendungen);

            return outputVorsorgeaufwendungen;
        }
    }
}
