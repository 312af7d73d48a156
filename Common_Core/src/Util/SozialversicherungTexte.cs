/*
 * Chooses a caption for the social-insurance section from a person's health-insurance status and
 * pension coverage; for the combined view (VIPA.GESAMT) it merges the captions of both persons.
 * Private health insurance with BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP or
 * NURBERUFSSTSTANDISCHRENTENVERSICHERT yields the Kranken-/Pflege caption. Any other private case
 * yields the Sozial-/Kranken caption, and every non-private status yields plain
 * Sozialversicherung.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using System;

namespace Common_Core.Util
{
    public static class SozialversicherungTexte
    {
        /** Kranken-/ Pflegeversicherung */
        private const String KRANKEN_PFLEGEVERSICHERUNG = "Kranken-/ Pflegeversicherung";
        /** Sozialversicherung */
        private const String SOZIALVERSICHERUNG = "Sozialversicherung";
        /** Sozial-/ Krankenversicherung */
        private const String SOZIAL_KRANKENVERSICHERUNG = "Sozial-/ Krankenversicherung";

        /**
         * Liefert die Beschreibung des angeschlossenen Sozialversicherungsverhältnisses.
         * @return Beschreibungstext
         */
        public static String getBezeichnungSozialversicherung(VIPA vipa, Kunde kunde)
        { 
            String bezeichnung;
            // Any VIPA other than GESAMT is treated as a single person and passed to getPerson
            // directly.
            if (VIPA.GESAMT.Equals(vipa))
            {
                bezeichnung = getBezeichnungSozialversicherungGesamt(kunde);
            }
            else
            {
                bezeichnung = getBezeichnungSozialversicherungVIoderPA(vipa, kunde);
            }
            return bezeichnung;
        }


        /**
         * Liefert nur den Text zur SV-Situation einer Person, unabhängig vom Gesamtstatus.
         * @param isvi bzw. ispa
         * @return
         */
        private static String getBezeichnungSozialversicherungVIoderPA(VIPA vipa, Kunde kunde)
        {
            String bezeichnung;
            Pflichtversorgung? pflichtversorgung = kunde.getPerson(vipa).getPflichtversorgung();
            Krankenversicherung krankenversicherung = kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung();
            if (Krankenversicherung.PRIVATVERSICHERT.Equals(krankenversicherung))
            {
                // A null coverage matches neither value and so gives the Sozial-/Kranken caption.
                if (Pflichtversorgung.BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP.Equals(pflichtversorgung)
                    || Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT.Equals(pflichtversorgung))
                {
                    bezeichnung = KRANKEN_PFLEGEVERSICHERUNG;
                }
                else
                {
                    bezeichnung = SOZIAL_KRANKENVERSICHERUNG;
                }
            }
            else
            {
                // Pension coverage is not consulted when health insurance is not private.
                bezeichnung = SOZIALVERSICHERUNG;
            }
            return bezeichnung;
        }


        /**
         * Liefert die Beschreibung des angeschlossenen Sozialversicherungsverhältnisses.
         * @return Beschreibungstext
         */
        private static String getBezeichnungSozialversicherungGesamt(Kunde kunde)
        {
            String bezeichnung;
            // Example: VI is private with NURBERUFSSTSTANDISCHRENTENVERSICHERT and gets the
            // Kranken-/Pflege caption, while a married PA in statutory insurance gets
            // Sozialversicherung; the two differ, so the result is the Sozial-/Kranken caption.
            String bezeichnungVI = getBezeichnungSozialversicherungVIoderPA(VIPA.VORSORGEPERSON_I, kunde);
            // For an unmarried customer partner A is never read, so its data need not be present.
            if (kunde.isVerheiratet())
            {
                String bezeichnungPA = getBezeichnungSozialversicherungVIoderPA(VIPA.PARTNER_A, kunde);
                if (bezeichnungVI.Equals(bezeichnungPA))
                {
                    bezeichnung = bezeichnungVI;
                }
                else
                {
                    bezeichnung = SOZIAL_KRANKENVERSICHERUNG;
                }
            }
            else
            {
                bezeichnung = bezeichnungVI;
            }
            return bezeichnung;
        }
    }
}
