/*
 * Stores the risk-question answers and reports each change to the base class. Nullable booleans
 * pass through a private overload that falls back to a general change event when either side is
 * null, while the integer and enum setters go straight to the base overloads. Two availability
 * checks decide whether the occupation and paid-off questions apply, and alleFragenBeantwortet
 * combines the same rules with the scenario's two occupation keys to decide completeness.
 * resetFragen clears five answers at once, and cleanUp does nothing because no value here is
 * derived.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using EvnoTo.BIO.Types.Enum;
using EvraRia.Util;

namespace EvnoTo.BIO.Model.SzenarioDaten.Risikofragen
{
    /// <summary>
    /// Holds the answers to the risk questions; null booleans and zero height or weight mean "not
    /// answered yet".
    /// </summary>
    public class Risikofragen : AbstractBaseObject
    {
        private bool? gefaehrlicheHobbys;
        private Int32 koerpergroesse;
        private Int32 gewicht;
        private bool? immobilienbesitz;
        private bool? immobilienbesitzAbbezahlt;
        /// <summary>
        /// Not nullable, so before any answer it holds the enum's zero value, and it does not count
        /// in alleFragenBeantwortet.
        /// </summary>
        private EnumVermoegenssituation vermoegenssituation;
        /// <summary>
        /// Plain bool: false cannot be told apart from no answer, and it is not part of the
        /// completeness check.
        /// </summary>
        private bool eheaehnlichePartnerschaft;
        private EnumVerdienstsituation verdienstsituation;

        public void setGefaehrlicheHobbys(bool? value)
        {
            bool? oldValue = gefaehrlicheHobbys;
            this.gefaehrlicheHobbys = value;
            // Resolves to the private nullable overload, so a change from or to null raises only a
            // general event.
            doDataChangedEvent(oldValue, gefaehrlicheHobbys);
        }

        public bool? isGefaehrlicheHobbys()
        {
            return gefaehrlicheHobbys;
        }

        public void setKoerpergroesse(Int32 value)
        {
            Int32 oldValue = koerpergroesse;
            this.koerpergroesse = value;
            // No range check: any value, including negative numbers, is stored; only 0 is treated
            // as unanswered by alleFragenBeantwortet.
            doDataChangedEvent(oldValue, koerpergroesse);
        }

        public Int32 getKoerpergroesse()
        {
            return koerpergroesse;
        }


        public void setGewicht(Int32 value)
        {
            Int32 oldValue = gewicht;
            this.gewicht = value;
            doDataChangedEvent(oldValue, gewicht);
        }

        public Int32 getGewicht()
        {
            return gewicht;
        }

        public void setImmobilienbesitz(bool? value)
        {
            bool? oldValue = immobilienbesitz;
            this.immobilienbesitz = value;
            // Switching ownership to false keeps any earlier paid-off answer;
            // alleFragenBeantwortet and isImmobilieAbbezahltAvailable simply ignore it then.
            doDataChangedEvent(oldValue, immobilienbesitz);
        }

        public bool? isImmobilienbesitz()
        {
            return immobilienbesitz;
        }

        public void setImmobilienbesitzAbbezahlt(bool? value)
        {
            bool? oldValue = immobilienbesitzAbbezahlt;
            this.immobilienbesitzAbbezahlt = value;
            doDataChangedEvent(oldValue, immobilienbesitzAbbezahlt);
        }

        public bool? isImmobilienbesitzAbbezahlt()
        {
            return immobilienbesitzAbbezahlt;
        }

        public void setVermoegenssituation(EnumVermoegenssituation value)
        {
            EnumVermoegenssituation oldValue = vermoegenssituation;
            this.vermoegenssituation = value;
            doDataChangedEvent(oldValue, vermoegenssituation);
        }

        public EnumVermoegenssituation getVermoegenssituation()
        {
            return vermoegenssituation;
        }

        public void setEheaehnlichePartnerschaft(bool value)
        {
            // The bool is widened to bool?, so this goes through the nullable overload below,
            // which forwards both values since neither is ever null.
            bool? oldValue = eheaehnlichePartnerschaft;
            this.eheaehnlichePartnerschaft = value;
            doDataChangedEvent(oldValue, eheaehnlichePartnerschaft);
        }

        public bool isEheaehnlichePartnerschaft()
        {
            return eheaehnlichePartnerschaft;
        }

        public void setVerdienstsituation(EnumVerdienstsituation value)
        {
            EnumVerdienstsituation oldValue = verdienstsituation;
            this.verdienstsituation = value;
            doDataChangedEvent(oldValue, verdienstsituation);
        }

        public EnumVerdienstsituation getVerdienstsituation()
        {
            return verdienstsituation;
        }

        public bool isFrageBerufAvailable()
        {
            Berufsgruppe? value = getKunde().getInteressent().getBerufsgruppe();
            // The occupation question is shown unless the group is Nicht_manuell_taetig, and only
            // when the interested party is older than 5.
            return (value != Berufsgruppe.Nicht_manuell_taetig || value == null) && getKunde().getInteressent().getAlter() > 5;
        }

        public bool isImmobilieAbbezahltAvailable()
        {
            bool? value = isImmobilienbesitz();
            // True only for an answer of yes; null and false both give false, so the paid-off
            // question stays hidden.
            return (value.GetValueOrDefault() && value != null);
        }

        /// <summary>
        /// All answers count only when height, weight, hobbies and property are given, the paid-off
        /// answer is given for owners, and both occupation keys are set whenever the occupation
        /// question applies, using the same rule as isFrageBerufAvailable.
        /// </summary>
        public bool alleFragenBeantwortet()
        {
            // An unanswered hobbies or ownership question, or a zero weight or height, makes the
            // result false at once.
            if (immobilienbesitz != null && gefaehrlicheHobbys != null && gewicht != 0 && koerpergroesse != 0)
            {
                bool? value = immobilienbesitz;

                // Owners need the paid-off answer as well; non-owners need nothing more.
                if (((immobilienbesitz.Value && value != null) && immobilienbesitzAbbezahlt != null)
                    || (!immobilienbesitz.Value && value != null))
                {
                    // The cast expects the client's scenario to be a BIOSzenario; any other type
                    // throws InvalidCastException. The occupation rule below is checked only when
                    // at least one key is null or empty.
                    if (StringUtilJN.isNullOrEmpty(((BIOSzenario)getKunde().getSzenario()).getBerufBU())
                        || StringUtilJN.isNullOrEmpty(((BIOSzenario)getKunde().getSzenario()).getBerufGFVSKV()))
                    {
                        Berufsgruppe? valueBerufsrisiko = getKunde().getInteressent().getBerufsgruppe();
                        if ((valueBerufsrisiko != Berufsgruppe.Nicht_manuell_taetig || valueBerufsrisiko == null)
                            && getKunde().getInteressent().getAlter() > 5)
                        {
                            // The occupation question applies but a key is missing, so the set is
                            // incomplete.
                            return false;
                        }
                    }
                    // Reached when both keys are set or the occupation question does not apply.
                    return true;
                }
            }
            // Also reached for an owner without a paid-off answer.
            return false;
        }

        /// <summary>
        /// Setzt die Antworten auf die Risikofragen auf den Standard zurück.
        /// </summary>
        public void resetFragen()
        {
            // Vermoegenssituation, Verdienstsituation and EheaehnlichePartnerschaft are not reset
            // here.
            gefaehrlicheHobbys = immobilienbesitz = immobilienbesitzAbbezahlt = null;
            // Zero reads as unanswered, matching the checks in alleFragenBeantwortet.
            koerpergroesse = gewicht = 0;
            // A single general event covers all five cleared fields, instead of one per field.
            doDataChangedEvent();
        }

        /// <summary>
        /// When either side is null, a general change event is raised instead, because the typed
        /// overload needs non-null values.
        /// </summary>
        private void doDataChangedEvent(bool? oldValue, bool? newValue)
        {
            // Example: null to true or true to null goes to the general event; false to true goes
            // to the typed base overload.
            if (newValue != null && oldValue != null)
            {
                base.doDataChangedEvent(oldValue.Value, newValue.Value);
            }
            else
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Nothing is derived from the answers, so there is nothing to recompute when the object is
        /// dirty.
        /// </summary>
        protected override void cleanUp()
        {
        }

        public bool? GefaehrlicheHobbys
        {
            get { return isGefaehrlicheHobbys(); }
            set { setGefaehrlicheHobbys(value); }
        }

        public Int32 Koerpergroesse
        {
            get { return getKoerpergroesse(); }
            set { setKoerpergroesse(value); }
        }

        public Int32 Gewicht
        {
            get { return getGewicht(); }
            set { setGewicht(value); }
        }

        public bool? Immobilienbesitz
        {
            get { return isImmobilienbesitz(); }
            set { setImmobilienbesitz(value); }
        }

        public bool? ImmobilienbesitzAbbezahlt
        {
            get { return isImmobilienbesitzAbbezahlt(); }
            set { setImmobilienbesitzAbbezahlt(value); }
        }

        public EnumVermoegenssituation Vermoegenssituation
        {
            get { return getVermoegenssituation(); }
            set { setVermoegenssituation(value); }
        }

        public bool EheaehnlichePartnerschaft
        {
            get { return isEheaehnlichePartnerschaft(); }
            set { setEheaehnlichePartnerschaft(value); }
        }

        public EnumVerdienstsituation Verdienstsituation
        {
            get { return getVerdienstsituation(); }
            set { setVerdienstsituation(value); }
        }
    }
}
