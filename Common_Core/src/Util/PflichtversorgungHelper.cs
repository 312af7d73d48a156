/*
 * Maps an occupational group (Berufsgruppe) to the pension-coverage options (Pflichtversorgung) it
 * may choose from and to a preselected default, classifies a coverage value, and writes a new
 * coverage onto a customer's person. The public lookups use a switch to call one protected array
 * builder per group. A null or unmatched group falls through to the Sonstiges list and to the
 * NURBERUFSSTSTANDISCHRENTENVERSICHERT default. For every group, the default from
 * getDefaultPflichtversorgungNachBerufsgruppe is a member of the list from
 * getPflichtversorgungenNachBerufsgruppe, so a change to one table needs a matching check in the
 * other.
 */
using System;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;


namespace Common_Core.Util
{
    public class PflichtversorgungHelper
    {

        /**
         * Beamter
         */
        protected static Pflichtversorgung[] getPflichtversorgungBeamter()
        {
            // A fresh array is built on every call, so a caller that changes the returned array
            // does not alter the list seen by later callers; the single entry is also the default
            // for OFFDIENST and BEAMTER.
            return new Pflichtversorgung[] { Pflichtversorgung.BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP };
        }

        /**
         * Sozialversicherungsfreier GGf
         */
        protected static Pflichtversorgung[] getPflichtversorgungSozialversicherungsfreierGgf()
        {
            // Three choices; the first, NURBERUFSSTSTANDISCHRENTENVERSICHERT, is the default for
            // this group.
            return new Pflichtversorgung[] { Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT, Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT
                , Pflichtversorgung.BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT };
        }

        /**
         * Sozialversicherungspflichtiger GGf
         */
        protected static Pflichtversorgung[] getPflichtversorgungSozialversicherungspflichtigerGgf()
        {
            // Both entries include statutory pension insurance; NURGESETZLICHRENTENVERSICHERT is
            // the default for this group.
            return new Pflichtversorgung[] { Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT,
				Pflichtversorgung.BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT };
        }

        /**
         * Selbststaendiger / Freiberuffler
         */
        protected static Pflichtversorgung[] getPflichtversorgungSelbstaendigerFreiberufler()
        {
            // Apart from Sonstiges, this is the only group list that offers
            // KEINEGESETZLICHNOCHBERUFSSTSTANDISCHRENTENVERSICHERT; the default is
            // NURBERUFSSTSTANDISCHRENTENVERSICHERT.
            return new Pflichtversorgung[]{ Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT, Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT
                , Pflichtversorgung.BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT
                , Pflichtversorgung.KEINEGESETZLICHNOCHBERUFSSTSTANDISCHRENTENVERSICHERT };
        }

        /**
         * Arbeitnehmer / Angestellter
         */
        protected static Pflichtversorgung[] getPflichtversorgungArbeitnehmerAngestellter()
        {
            // Statutory insurance comes first here, unlike the self-employed list;
            // NURGESETZLICHRENTENVERSICHERT is the default.
            return new Pflichtversorgung[] { Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT, 
				Pflichtversorgung.BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT,
				Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT };
        }

        /**
         * AZUBI
         */
        protected static Pflichtversorgung[] getPflichtversorgungAzubi()
        {
            // Single choice, matching the default for AZUBI.
            return new Pflichtversorgung[] { Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT };
        }

        /**
         * Hausfrau / Hausmann
         */
        protected static Pflichtversorgung[] getPflichtversorgungHausfrauHausmann()
        {
            // The default for this group is the second entry, NURGESETZLICHRENTENVERSICHERT, not
            // the first.
            return new Pflichtversorgung[] { Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT,
				Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT };
        }

        /**
         * Sonstige
         */
        protected static Pflichtversorgung[] getPflichtversorgungSonstiges()
        {
            // Contains all five coverage values used in this class and serves both the SONSTIGES
            // group and the fallback for null or unlisted groups.
            return new Pflichtversorgung[] { Pflichtversorgung.BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP, Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT,
				Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT,Pflichtversorgung.BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT,
				 Pflichtversorgung.KEINEGESETZLICHNOCHBERUFSSTSTANDISCHRENTENVERSICHERT};
        }

        /**
         * @param berufsgruppe
         * @return bei berufsgruppe null: liefere alles
         */
        public static Pflichtversorgung[] getPflichtversorgungenNachBerufsgruppe(Berufsgruppe? berufsgruppe)
        {
            if (berufsgruppe != null)
            {
                // OFFDIENST and BEAMTER share the Beamter list; any enum value without a case
                // leaves the switch and reaches the fallback below.
                switch (berufsgruppe)
                {
                    case Berufsgruppe.OFFDIENST: return getPflichtversorgungBeamter();
                    case Berufsgruppe.BEAMTER: return getPflichtversorgungBeamter();
                    case Berufsgruppe.SOZIALVERSICHERUNGSFREIER_GGF: return getPflichtversorgungSozialversicherungsfreierGgf();
                    case Berufsgruppe.SOZIALVERSICHERUNGSPFLICHTIGER_GGF: return getPflichtversorgungSozialversicherungspflichtigerGgf();
                    case Berufsgruppe.ARBEITNEHMER_ANGESTELLTER: return getPflichtversorgungArbeitnehmerAngestellter();
                    case Berufsgruppe.AZUBI: return getPflichtversorgungAzubi();
                    case Berufsgruppe.SELBSTAENDIGER_FREIBERUFLER: return getPflichtversorgungSelbstaendigerFreiberufler();
                    case Berufsgruppe.HAUSFRAU_HAUSMANN: return getPflichtversorgungHausfrauHausmann();
                    case Berufsgruppe.SONSTIGES: return getPflichtversorgungSonstiges();
                }
            }
            // Reached for null and for unlisted groups, so callers always get a non-empty array
            // and never null.
            return getPflichtversorgungSonstiges();
        }

        /// <summary>
        /// Returns the value to preselect for a group. For example, HAUSFRAU_HAUSMANN yields
        /// NURGESETZLICHRENTENVERSICHERT even though its list starts with
        /// NURBERUFSSTSTANDISCHRENTENVERSICHERT, so the default is not simply the first list entry.
        /// </summary>
        public static Pflichtversorgung getDefaultPflichtversorgungNachBerufsgruppe(Berufsgruppe? berufsgruppe)
        {

            if (berufsgruppe != null)
            {
                switch (berufsgruppe)
                {
                    case Berufsgruppe.OFFDIENST:
                        return Pflichtversorgung.BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP;
                    case Berufsgruppe.BEAMTER:
                        return Pflichtversorgung.BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP;
                    case Berufsgruppe.SOZIALVERSICHERUNGSFREIER_GGF:
                        return Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT;
                    case Berufsgruppe.SOZIALVERSICHERUNGSPFLICHTIGER_GGF:
                        return Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT;
                    case Berufsgruppe.SELBSTAENDIGER_FREIBERUFLER:
                        return Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT;
                    case Berufsgruppe.ARBEITNEHMER_ANGESTELLTER:
                        return Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT;
                    case Berufsgruppe.AZUBI:
                        return Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT;
                    case Berufsgruppe.HAUSFRAU_HAUSMANN:
                        return Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT;
                    case Berufsgruppe.SONSTIGES:
                        return Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT;
                }
            }
            // Fallback for null or unlisted groups; SONSTIGES gets the same value.
            return Pflichtversorgung.NURBERUFSSTSTANDISCHRENTENVERSICHERT;
        }

        /// <summary>
        /// Returns true for NURGESETZLICHRENTENVERSICHERT, BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP and
        /// KEINEGESETZLICHNOCHBERUFSSTSTANDISCHRENTENVERSICHERT.
        /// NURBERUFSSTSTANDISCHRENTENVERSICHERT, BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT
        /// and null compare unequal to all three and yield false.
        /// </summary>
        public static Boolean isGesetzlichePflichtversorgung(Pflichtversorgung? pflichtversorgung)
        {
            return pflichtversorgung == Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT
                || pflichtversorgung == Pflichtversorgung.BEAMTER_SELBSTAENDIG_OHNE_EIGENE_VP
                || pflichtversorgung == Pflichtversorgung.KEINEGESETZLICHNOCHBERUFSSTSTANDISCHRENTENVERSICHERT;
        }

        /**
         * Methode setzt eine neue Pflichtversorgung fuer die Person.
         * @param kunde
         * @param vipa
         * @param pflichtversorgung
         */
        public static void resetNachPflichtversorgungswechsel(Kunde kunde, VIPA vipa, Pflichtversorgung pflichtversorgung)
        {
            // alte Pflichtversorgung erfragen
            Pflichtversorgung? pflichtversorgungOld = kunde.getPerson(vipa).getPflichtversorgung();

            // neue Pflichtversorgung setzen
            kunde.getPerson(vipa).setPflichtversorgung(pflichtversorgung);
        }
    }
}
