/*
 * Scenario that always carries one Unterstützungskasse Versorgungsweg, created and selected in
 * initSzenario, and stores a payout type plus return settings (a preset choice and an individual
 * pre-tax return). Calls follow an order: initSzenario creates the Versorgungsweg, addEvents and
 * removeEvents subscribe and unsubscribe doDataChangedEvent on it and on
 * AllgemeingueltigeEinstellungen, and deinitSzenario clears it. setProduktbeitrag and
 * setAGZuschuss write the employer BAV data and then run a BAVService calculation. They store
 * twelve times the resulting monthly product contribution as the current year's savings on the
 * Versorgungsweg. Each field has get/set methods plus a property forwarding to them.
 */
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using System.Xml.Serialization;
using Tool_Core.UKR.Types.Enums;

namespace Tool_Core.UKR.Model.SzenarioDaten
{
    public class UKRSzenario : Szenario
    {
        private VersorgungsWegBAVUnterstuetzungskasse versorgungsWegBavUnterstuetzungskasse;
        private Auszahlungsart auszahlungsart;
        private Renditevorgabe renditevorgabe;
        private Renditevorschlag renditevorschlag;
        private decimal individuelleRenditeVorSteuer;

        /// <summary>
        /// Runs base initialisation first, then creates the Versorgungsweg that addEvents,
        /// initKunde and the BAV setters dereference. TAGESGELD has no case of its own in
        /// getDefaultIndividuelleRenditeVorSteuer, so the start value is the default 0.0035.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            // Annahme: UKR hat immer einen Versorgungsweg, den Standard-Unterstützungskassenweg.
            // Deshalb müssen wir diesen bereits initialisieren.
            versorgungsWegBavUnterstuetzungskasse = new VersorgungsWegBAVUnterstuetzungskasse();
            versorgungsWegBavUnterstuetzungskasse.setSelektiert(true);
            versorgungsWegBavUnterstuetzungskasse.setIstAusgewaehlt(true);
            individuelleRenditeVorSteuer = getDefaultIndividuelleRenditeVorSteuer(Tool_Core.UKR.Types.Enums.Renditevorschlag.TAGESGELD);
        }

        /// <summary>
        /// Needs the Versorgungsweg from initSzenario or the setter; with a null field the second
        /// registration throws a NullReferenceException.
        /// </summary>
        public override void addEvents()
        {
            base.addEvents();
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegBavUnterstuetzungskasse.registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Clears the Versorgungsweg, so removeEvents has to run before this, as it deregisters on
        /// that object.
        /// </summary>
        public override void deinitSzenario()
        {
            // UnterstuetzungskasseSzenario - entfernen
            base.deinitSzenario();
            versorgungsWegBavUnterstuetzungskasse = null;
        }

        public override void removeEvents()
        {
            base.removeEvents();
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(doDataChangedEvent);
            versorgungsWegBavUnterstuetzungskasse.deregisterDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Hands the scenario's customer to the Versorgungsweg, then sets a start product
        /// contribution of 500 per month, which calculates with this customer, before base
        /// initialisation runs.
        /// </summary>
        public override void initKunde()
        {
            versorgungsWegBavUnterstuetzungskasse.setKunde(getKunde());
            setProduktbeitrag(500m);
            base.initKunde();
        }

        //
        // Szenariospezifische Methoden
        //

        public void setVersorgungsWegBAVUnterstuetzungskasse(VersorgungsWegBAVUnterstuetzungskasse value)
        {
            this.versorgungsWegBavUnterstuetzungskasse = value;
        }

        public VersorgungsWegBAVUnterstuetzungskasse getVersorgungsWegBAVUnterstuetzungskasse()
        {
            return versorgungsWegBavUnterstuetzungskasse;
        }

        public Auszahlungsart getAuszahlungsart()
        {
            return auszahlungsart;
        }

        public void setAuszahlungsart(Auszahlungsart value)
        {
            this.auszahlungsart = value;
        }

        public Renditevorgabe getRenditevorgabe()
        {
            return renditevorgabe;
        }

        public void setRenditevorgabe(Renditevorgabe value)
        {
            this.renditevorgabe = value;
        }

        public Renditevorschlag getRenditevorschlag()
        {
            return renditevorschlag;
        }

        public void setRenditevorschlag(Renditevorschlag value)
        {
            this.renditevorschlag = value;
        }

        public decimal getIndividuelleRenditeVorSteuer()
        {
            return individuelleRenditeVorSteuer;
        }

        public void setIndividuelleRenditeVorSteuer(decimal value)
        {
            this.individuelleRenditeVorSteuer = value;
        }

        /// <summary>
        /// Unlike setRenditevorschlag and the Renditevorschlag property, also resets the individual
        /// pre-tax return to the preset's default, overwriting any value entered before.
        /// </summary>
        public void setVorschlagRendite(Renditevorschlag value)
        {
            renditevorschlag = value;
            decimal initRendite = getDefaultIndividuelleRenditeVorSteuer(value);
            setIndividuelleRenditeVorSteuer(initRendite);
        }

        /// <summary>
        /// Returns the pre-tax return as a fraction, e.g. 0.0075 is 0.75 %; every value not listed,
        /// including TAGESGELD, gets 0.0035.
        /// </summary>
        public decimal getDefaultIndividuelleRenditeVorSteuer(Renditevorschlag value)
        {
            switch (value)
            {
                case Tool_Core.UKR.Types.Enums.Renditevorschlag.FESTGELD:
                    return 0.0075m;

                case Tool_Core.UKR.Types.Enums.Renditevorschlag.STAATSANLEIHEN:
                    return 0.01m;

                case Tool_Core.UKR.Types.Enums.Renditevorschlag.RENTENFONDS:
                    return 0.030m;

                case Tool_Core.UKR.Types.Enums.Renditevorschlag.AKTIENFONDS:
                    return 0.0510m;

                default:
                    return 0.0035m;
            }
        }

        /// <summary>
        /// value is a monthly amount: it is stored as a yearly amount on the BAV employer data,
        /// e.g. 500 becomes 6000. It enters only that way, since the input below carries 0m for
        /// both amounts. The fixed employer subsidy is read through the customer's scenario for
        /// VERSORGUNGSMITTELPUNKT. The service's monthly product contribution times twelve becomes
        /// the Versorgungsweg's savings for the current year.
        /// </summary>
        public void setProduktbeitrag(decimal value)
        {
            getBAVAGDaten().setEntgeltumwandlungVorgegeben(value * 12);

            IInputBAV inputBAV = new InputBAV(
                    getKunde(),
                    VIPA.VERSORGUNGSMITTELPUNKT,
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    Beitragsvorgabe.VORGABE_PRODUKTBEITRAG,
                    Rententyp.RENTE_LEBENSLANG_STEIGEND,
                    0m,
                    0m,
                    getKunde().getSzenario().getBAVAGDaten(VIPA.VERSORGUNGSMITTELPUNKT).getFixerArbeitgeberZuschuss(),
                    0);

            var bavService = new BAVService(inputBAV, false);
            versorgungsWegBavUnterstuetzungskasse.setSparleistungAktuellesJahr(bavService.getOutputBAV().getProduktbeitrag() * 12);
        }

        /// <summary>
        /// Writes the three employer subsidy settings first, then repeats the calculation of
        /// setProduktbeitrag and overwrites the stored yearly savings with its result.
        /// </summary>
        public void setAGZuschuss(decimal fixerArbeitgeberZuschussVorgabeProzent, decimal fixerArbeitgeberZuschussVorgabe, bool weitergabeAGSVErsparnis)
        {
            getBAVAGDaten().setProzentualerArbeitgeberZuschussEntgeltumwandlung(fixerArbeitgeberZuschussVorgabeProzent);
            getBAVAGDaten().setFixerArbeitgeberZuschuss(fixerArbeitgeberZuschussVorgabe);
            getBAVAGDaten().setWeitergabeAGSVErsparnis(weitergabeAGSVErsparnis);

            IInputBAV inputBAV = new InputBAV(
                    getKunde(),
                    VIPA.VERSORGUNGSMITTELPUNKT,
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    Beitragsvorgabe.VORGABE_PRODUKTBEITRAG,
                    Rententyp.RENTE_LEBENSLANG_STEIGEND,
                    0m,
                    0m,
                    getKunde().getSzenario().getBAVAGDaten(VIPA.VERSORGUNGSMITTELPUNKT).getFixerArbeitgeberZuschuss(),
                    0);

            var bavService = new BAVService(inputBAV, false);
            versorgungsWegBavUnterstuetzungskasse.setSparleistungAktuellesJahr(bavService.getOutputBAV().getProduktbeitrag() * 12);
        }

        /// <summary>
        /// Properties only forward to the get/set methods, so both paths run the same code.
        /// </summary>
        public VersorgungsWegBAVUnterstuetzungskasse VersorgungsWegBAVUnterstuetzungskasse
        {
            get { return getVersorgungsWegBAVUnterstuetzungskasse(); }
            set { setVersorgungsWegBAVUnterstuetzungskasse(value); }
        }

        public Auszahlungsart Auszahlungsart
        {
            get { return getAuszahlungsart(); }
            set { setAuszahlungsart(value); }
        }

        public Renditevorgabe Renditevorgabe
        {
            get { return getRenditevorgabe(); }
            set { setRenditevorgabe(value); }
        }

        public decimal IndividuelleRenditeVorSteuer
        {
            get { return getIndividuelleRenditeVorSteuer(); }
            set { setIndividuelleRenditeVorSteuer(value); }
        }

        /// <summary>
        /// Goes through the plain setter, so unlike setVorschlagRendite it leaves the individual
        /// return unchanged.
        /// </summary>
        public Renditevorschlag Renditevorschlag
        {
            get { return getRenditevorschlag(); }
            set { setRenditevorschlag(value); }
        }
    }
}
