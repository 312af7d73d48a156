/*
 * Keeps the per-person working data of a KVNR scenario, one object for the customer (VI) and one
 * for the spouse (PA), in step with the customer record, and runs the KVNR calculations over it.
 * initSzenario creates the VI data, initKunde binds it to the customer and takes snapshots of the
 * occupational groups and the children flag, and initKundePA creates, re-binds or drops the spouse
 * data depending on marriage. Kunde_DataChangedEvent compares the current customer values with
 * those snapshots and resets entries or the private-only flag when a group changes. berechneDaten
 * allocates one output per data entry, and calculate then fills them in two passes over both
 * persons.
 */
using System;

using Common_Base_Calc.Types.Enums;
using Common_Base.Delegates;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.KVNR.Service;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.KVNR.Types.Enums;

namespace Tool_Core.KVNR.Model.SzenarioDaten
{
    /**
     * <summary>Speicherung Szenario KVNR.</summary>
     */
    [Serializable]
    public class KVNRSzenario : Szenario
    {
        /// <summary>
        /// Customer data, created in initSzenario; deinitSzenario, addEvents and removeEvents use
        /// it without a null check, so it must exist when they run.
        /// </summary>
        private PersonenDatenKVNR personenDatenKVNR_VI;
        /// <summary>
        /// Spouse data; initKundePA sets it to null when the customer is unmarried, so code reading
        /// it checks for null or isVerheiratet first.
        /// </summary>
        private PersonenDatenKVNR personenDatenKVNR_PA;
        

        /// <summary>
        /// Occupational-group snapshots compared in Kunde_DataChangedEvent to detect a change; they
        /// start as null, so any non-null group seen there before initKunde counts as a change.
        /// </summary>
        private Berufsgruppe? berufsgruppeOldVI = null;
        private Berufsgruppe? berufsgruppeOldPA = null;
        /// <summary>
        /// Snapshot of the children flag; only a change from true to false leads to child data
        /// being cleared.
        /// </summary>
        private bool hatKinder = false;

        /**
         * <summary>Konstruktor der Klasse KVNRSzenario.</summary>
         */
        public KVNRSzenario() : base()
        {
        }

        /**
         * <summary>Setzt die PersonenDatenKVNR VI.</summary>
         * 
         * <param name="value">PersonenDatenKVNR VI</param>
         */
        public void setPersonenDatenKVNR_VI(PersonenDatenKVNR value)
        {
            this.personenDatenKVNR_VI = value;
        }

        /**
         * <summary>Liefert die PersonenDatenKVNR VI.</summary>
         * 
         * <returns>PersonenDatenKVNR VI</returns>
         */
        public PersonenDatenKVNR getPersonenDatenKVNR_VI()
        {
            return personenDatenKVNR_VI;
        }

        /**
         * <summary>Setzt die PersonenDatenKVNR PA.</summary>
         * 
         * <param name="value">PersonenDatenKVNR PA</param>
         */
        public void setPersonenDatenKVNR_PA(PersonenDatenKVNR value)
        {
            this.personenDatenKVNR_PA = value;
        }

        /**
         * <summary>Setzt die PersonenDatenKVNR.</summary>
         * 
         * <param name="vipa">VIPA</param>
         * <param name="value">PersonenDatenKVNR</param>
         */
        public void setPersonenDatenKVNR(VIPA vipa, PersonenDatenKVNR value)
        {
            // There is no default branch, so any VIPA value other than VI or PA leaves both fields
            // unchanged.
            switch (vipa)
            {
                case VIPA.VI:
                    personenDatenKVNR_VI = value;
                    break;
                case VIPA.PA:
                    personenDatenKVNR_PA = value;
                    break;
            }
        }

        /**
         * <summary>Liefert die PersonenDatenKVNR PA.</summary>
         * 
         * <returns>PersonenDatenKVNR PA</returns>
         */
        public PersonenDatenKVNR getPersonenDatenKVNR_PA()
        {
            return personenDatenKVNR_PA;
        }

        /**
         * <summary>Liefert die PersonenDatenKVNR.</summary>
         * 
         * <param name="vipa">VIPA</param>
         * 
         * <returns>PersonenDatenKVNR</returns>
         */
        public PersonenDatenKVNR getPersonendatenKVNR(VIPA? vipa)
        {
            // Every value other than VI, including null, yields the spouse data.
            if (vipa == VIPA.VI)
            {
                return getPersonenDatenKVNR_VI();
            }
            else
            {
                return getPersonenDatenKVNR_PA();
            }
        }

        /**
         * <summary>Inititalisieren Szenario.</summary>
         */
        protected override void initSzenario()
        {
            // Only the customer data is created here, with one suggestion; the spouse data waits
            // for initKundePA.
            initPersonenDatenKVNR(VIPA.VI);
            personenDatenKVNR_VI.setAnzahlVorschlaege(Tool_Core.KVNR.Types.Enums.Vorschlag.ONE);

            base.initSzenario();
        }

        /**
         * <summary>Deinitialisieren Szenario.</summary>
         */
        public override void deinitSzenario()
        {
            // The handler is removed before the reference is dropped, so the discarded object
            // keeps no link back to this scenario.
            if (personenDatenKVNR_PA != null)
            {
                personenDatenKVNR_PA.deregisterDataChangedEvent(doDataChangedEvent);
                personenDatenKVNR_PA = null;
            }

            personenDatenKVNR_VI.deregisterDataChangedEvent(doDataChangedEvent);
            personenDatenKVNR_VI = null;

            base.deinitSzenario();
        }

        /**
         * <summary>Initialisiert die Kunden.</summary>
         */
        public override void initKunde()
        {
            Kunde kunde = getKunde();

            personenDatenKVNR_VI.setKunde(kunde);

            // The spouse group is only read when married; otherwise berufsgruppeOldPA keeps its
            // previous value.
            berufsgruppeOldVI = kunde.getInteressent().getBerufsgruppe();
            if (kunde.isVerheiratet())
            {
                berufsgruppeOldPA = kunde.getEhegatte().getBerufsgruppe();
            }
            hatKinder = kunde.isHatKinder();

            // Only the customer's child data is cleared here; the spouse's is cleared in
            // initKundePA.
            if (!hatKinder)
            {
                resetKinderdaten(VIPA.VI);
            }

            base.initKunde();
        }

        /**
         * <summary>Initialisiert die Kundenangaben PA.</summary>
         */
        protected override void initKundePA()
        {
            base.initKundePA();

            Kunde kunde = getKunde();
            // Unmarried: the spouse data is unhooked and dropped, so a later marriage starts from
            // a new object.
            if (!kunde.isVerheiratet())
            {
                if (personenDatenKVNR_PA != null)
                {
                    personenDatenKVNR_PA.deregisterDataChangedEvent(doDataChangedEvent);
                    personenDatenKVNR_PA = null;
                }
            }
            else
            {
                // Three cases: no spouse data gives a new object with no suggestions that is
                // registered and bound; data without a customer is bound and registered; bound
                // data is left as it is.
                if (personenDatenKVNR_PA == null)
                {
                    initPersonenDatenKVNR(VIPA.PA);
                    personenDatenKVNR_PA.setAnzahlVorschlaege(Tool_Core.KVNR.Types.Enums.Vorschlag.NONE);
                    personenDatenKVNR_PA.registerDataChangedEvent(doDataChangedEvent);
                    personenDatenKVNR_PA.setKunde(getKunde());
                }
                else if (personenDatenKVNR_PA.getKunde() == null)
                {
                    personenDatenKVNR_PA.setKunde(getKunde());
                    personenDatenKVNR_PA.registerDataChangedEvent(doDataChangedEvent);
                }

                // Uses the hatKinder snapshot taken in initKunde, so the value is only current if
                // initKunde ran first.
                if (!hatKinder)
                {
                    resetKinderdaten(VIPA.PA);
                }
            }
        }

        /**
         * <summary>Inititalisiert PersonenDatenKVNR.</summary>
         * 
         * <param name="vipa">VIPA</param>
         */
        protected virtual void initPersonenDatenKVNR(VIPA vipa)
        {
            // Overridable factory; the new object is stored through setPersonenDatenKVNR, which
            // picks the field by vipa.
            this.setPersonenDatenKVNR(vipa, new PersonenDatenKVNR());
        }

        /**         
         * <summary>Fügt die Events hinzu.</summary>
         */
        public override void addEvents()
        {
            base.addEvents();

            // The spouse's handler is first registered in initKundePA, when that data is created or
            // re-bound. Existing spouse data is registered again here, without duplicates.
            personenDatenKVNR_VI.registerDataChangedEvent(doDataChangedEvent);
            if (personenDatenKVNR_PA != null)
            {
                personenDatenKVNR_PA.deregisterDataChangedEvent(doDataChangedEvent);
                personenDatenKVNR_PA.registerDataChangedEvent(doDataChangedEvent);
            }
            // Changes to the global settings also trigger doDataChangedEvent.
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(doDataChangedEvent);
        }

        /**        
         * <summary>Entfernt die Events.</summary>
         */
        public override void removeEvents()
        {
            base.removeEvents();

            personenDatenKVNR_VI.deregisterDataChangedEvent(doDataChangedEvent);
            if (personenDatenKVNR_PA != null)
            {
                personenDatenKVNR_PA.deregisterDataChangedEvent(doDataChangedEvent);
            }
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(doDataChangedEvent);
        }

        /**
         * <summary>Berechnet die Daten.</summary>
         */
        public virtual void berechneDaten()
        {
            // The array has as many slots as the person has entries, e.g. 3 entries give slots 0
            // to 2, and each slot gets a new output; calculate indexes these outputs by the same
            // i, so they must exist before it runs.
            getPersonenDatenKVNR_VI().setOutputKVNRServices(generateServiceOutputs(VIPA.VI));
            for (int i = 0; i < getPersonenDatenKVNR_VI().getKVNRDaten().size(); i++)
            {
                getPersonenDatenKVNR_VI().getOutputKVNRServices()[i] = generateSingleServiceOutput();
            }
            // Spouse outputs are only built when married, and the spouse data is then expected to
            // exist.
            if (getKunde().isVerheiratet())
            {
                getPersonenDatenKVNR_PA().setOutputKVNRServices(generateServiceOutputs(VIPA.PA));
                for (int i = 0; i < getPersonenDatenKVNR_PA().getKVNRDaten().size(); i++)
                {
                    getPersonenDatenKVNR_PA().getOutputKVNRServices()[i] = generateSingleServiceOutput();
                }
            }

            calculate();
        }

        /**
         * <summary>Berechnung.</summary>
         */
        protected virtual void calculate()
        {
            // One service instance serves every calculation of this run.
            KVNRService kvnrService = getKVNRService();

            // All social-insurance and tax calculations for both persons finish before any
            // Vorsorgeaufwendungen step starts; each call gets the output, its entry index, the
            // customer and the person.
            for (int i = 0; i < getPersonenDatenKVNR_VI().getKVNRDaten().size(); i++)
            {
                kvnrService.CalculateKVNRSozialSteuer(getPersonenDatenKVNR_VI().getOutputKVNRServices()[i], i, getKunde(), VIPA.VI);
            }
            if (getKunde().isVerheiratet())
            {
                for (int i = 0; i < getPersonenDatenKVNR_PA().getKVNRDaten().size(); i++)
                {
                    kvnrService.CalculateKVNRSozialSteuer(getPersonenDatenKVNR_PA().getOutputKVNRServices()[i], i, getKunde(), VIPA.PA);
                }
            }

            for (int i = 0; i < getPersonenDatenKVNR_VI().getKVNRDaten().size(); i++)
            {
                kvnrService.CalculateKVNRVorsorgeaufwendungen(getPersonenDatenKVNR_VI().getOutputKVNRServices()[i], i, getKunde(), VIPA.VI);
            }
            if (getKunde().isVerheiratet())
            {
                for (int i = 0; i < getPersonenDatenKVNR_PA().getKVNRDaten().size(); i++)
                {
                    kvnrService.CalculateKVNRVorsorgeaufwendungen(getPersonenDatenKVNR_PA().getOutputKVNRServices()[i], i, getKunde(), VIPA.PA);
                }
            }

        }

        /**
         * <summary>Liefert den KVNR-Service.</summary>
         * 
         * <returns>KVNR-Service</returns>
         */
        protected virtual KVNRService getKVNRService()
        {
            return new KVNRService();
        }

        /**
         * <summary>Generiert die Serviceoutputs.</summary>
         * 
         * <param name="vipa">VIPA</param>
         * 
         * <returns>Serviceoutputs</returns>
         */
        protected virtual OutputKVNRService[] generateServiceOutputs(VIPA vipa)
        {
            // Slots start as null and are filled by berechneDaten.
            return new OutputKVNRService[getPersonendatenKVNR(vipa).getKVNRDaten().size()];
        }

        /**
         * <summary>Generiert einen einzelnen Serviceoutput.</summary>
         * 
         * <returns>Serviceoutputs</returns>
         */
        protected virtual OutputKVNRService generateSingleServiceOutput()
        {
            return new OutputKVNRService();
        }

        /**
         * <summary>Propertychanged des Kunden.</summary>
         */
        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();

            // VI
            Berufsgruppe? berufsgruppe = getKunde().getPerson(VIPA.VI).getBerufsgruppe();
            // A changed group removes all entries, resets the selection, sets the suggestion count
            // and recomputes the private-only flag; e.g. old null, new ARBEITER gives a reset with
            // one suggestion and the flag set to true.
            if (berufsgruppeOldVI != berufsgruppe)
            {
                berufsgruppeOldVI = berufsgruppe;

                resetValues(VIPA.VI);

                getPersonendatenKVNR(VIPA.VI).setAnzahlVorschlaege(Tool_Core.KVNR.Types.Enums.Vorschlag.ONE);

                setVersicherungssituation(VIPA.VI);
            }
            // obere BBG-Regelung wenn Arbeiter oder Angestellter
            else if (berufsgruppe == Berufsgruppe.ARBEITER || berufsgruppe == Berufsgruppe.ANGESTELLTER)
            {
                getPersonendatenKVNR(VIPA.VI).setHasOnlyPrivat(true);
            }
            // PA
            if (getKunde().isVerheiratet() && getPersonendatenKVNR(VIPA.PA) != null)
            {
                berufsgruppe = getKunde().getPerson(VIPA.PA).getBerufsgruppe();
                if (berufsgruppeOldPA != berufsgruppe)
                {
                    berufsgruppeOldPA = berufsgruppe;

                    resetValues(VIPA.PA);

                    getPersonendatenKVNR(VIPA.PA).setAnzahlVorschlaege(Tool_Core.KVNR.Types.Enums.Vorschlag.NONE);

                    setVersicherungssituation(VIPA.PA);
                }
                // obere BBG-Regelung wenn Arbeiter oder Angestellter
                else if (berufsgruppe == Berufsgruppe.ARBEITER || berufsgruppe == Berufsgruppe.ANGESTELLTER)
                {
                    getPersonendatenKVNR(VIPA.PA).setHasOnlyPrivat(true);
                }
            }

            // This local hides the field; only a change is acted on, and true to false clears the
            // customer's and, if married, the spouse's child data, while false to true clears
            // nothing.
            bool hatKinder = getKunde().isHatKinder();
            if (hatKinder != this.hatKinder)
            {
                this.hatKinder = hatKinder;

                if (!hatKinder)
                {
                    resetKinderdaten(VIPA.VI);
                    if (getKunde().isVerheiratet())
                    {
                        resetKinderdaten(VIPA.PA);
                    }
                }
            }
        }

        /**
         * <summary>Setzt die Kinderdaten zurück.</summary>
         * 
         * <param name="vipa">VIPA</param>
         */
        private void resetKinderdaten(VIPA vipa)
        {
            PersonenDatenKVNR personenDatenKVNR = getPersonendatenKVNR(vipa);
            // Clearing is done by each entry itself; the entries stay in the list.
            foreach (KVNRDaten kvnrDaten in personenDatenKVNR.getKVNRDaten())
            {
                kvnrDaten.resetKinderdaten();
            }
        }

        /**
         * <summary>Setzt die Werte zurück.</summary>
         * 
         * <param name="vipa">VIPA</param>
         */
        private void resetValues(VIPA vipa)
        {
            PersonenDatenKVNR personenDatenKVNR = getPersonendatenKVNR(vipa);

            // The count is read once before the loop, so removeKVNRDaten is called as many times
            // as there were entries at the start, e.g. 4 entries give 4 calls.
            int size = personenDatenKVNR.getKVNRDaten().size();
            for (int i = 0; i < size; i++)
            {
                personenDatenKVNR.removeKVNRDaten();
            }
            // After the entries are removed the selection goes back to AKTUELL.
            personenDatenKVNR.setAuswahlSituation(AuswahlSituation.AKTUELL);
        }

        /**
         * <summary>Prüft die Versicherungssituation.</summary>
         * 
         * <param name="vipa">VIPAs</param>
         */
        private void setVersicherungssituation(VIPA vipa)
        {
            // obere BBG-Regelung wenn Arbeiter oder Angestellter
            if (getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ARBEITER
                || getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ANGESTELLTER)
            {
                getPersonendatenKVNR(vipa).setHasOnlyPrivat(true);
            }
            else
            {
                // Every other group clears the flag, unlike the unchanged-group branch of
                // Kunde_DataChangedEvent, which leaves it as is.
                getPersonendatenKVNR(vipa).setHasOnlyPrivat(false);
            }
        }


        /**
         * <summary>Liefert und setzt PersonenDatenKVNR_VI.</summary>
         * 
         * <returns>PersonenDatenKVNR_VI</returns>
         */
        public virtual PersonenDatenKVNR PersonenDatenKVNR_VI
        {

            get
            {
                return personenDatenKVNR_VI;
            }

            // Assigns the field only; registering doDataChangedEvent on the new object is left to
            // addEvents.
            set
            {
                this.personenDatenKVNR_VI = value;
            }

        }

        /**
         * <summary>Liefert und setzt PersonenDatenKVNR_PA.</summary>
         * 
         * <returns>PersonenDatenKVNR_PA</returns>
         */
        public virtual PersonenDatenKVNR PersonenDatenKVNR_PA
        {

            get
            {
                return personenDatenKVNR_PA;
            }

            // Assigns the field only; the handler is registered by initKundePA or addEvents, not
            // here.
            set
            {
                this.personenDatenKVNR_PA = value;
            }

        }
    }
}
