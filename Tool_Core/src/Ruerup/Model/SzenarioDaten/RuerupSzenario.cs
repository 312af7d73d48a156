/*
 * Scenario that owns a VersorgungsWegBasisrente and a VersorgungswegKlassischeRente path and
 * forwards their change events, and those of the global settings, to its own change event.
 * Lifecycle order matters: initSzenario creates the paths, addEvents and initKunde need them, and
 * removeEvents must run before deinitSzenario sets them to null. The path getters, and the
 * properties built on them, are not plain reads: each call marks the path selected and, while the
 * user has not changed the contribution, rewrites it from the default savings rate.
 */
using Common_Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.SzenarioDaten;
using Delegates = Common_Base.Delegates;

namespace Tool_Core.Ruerup.Model.SzenarioDaten {
    public class RuerupSzenario : Szenario {
        /// <summary>
        /// Default amount of 3600 written into paths whose contribution the user has not changed:
        /// for the Basisrente path it goes into the VIPA.V net contribution when
        /// defaultBeitragsvorgabe is BEITRAG, and otherwise into the current-year savings.
        /// </summary>
        private decimal defaultSparrate = 3600m;
        private Beitragsvorgabe defaultBeitragsvorgabe = Beitragsvorgabe.BEITRAG;
        /// <summary>
        /// Start age of the payout phase; only setBeginnLeistungsphase raises the change event for
        /// it, and only when the value differs.
        /// </summary>
        private int beginnLeistungsphase = 65;

        private VersorgungsWegBasisrente versorgungsWegBasisrente;
        private VersorgungswegKlassischeRente versorgungswegKlassischeRente;

    
        /// <summary>
        /// Initialisiert die Basisrente wegen vielen VertragVariationen
        /// </summary>
        override protected void initSzenario() {
            base.initSzenario();
            versorgungsWegBasisrente = new VersorgungsWegBasisrente();
            versorgungswegKlassischeRente = new VersorgungswegKlassischeRente();
            base.setAuswertungTabellenData(new AuswertungTabellenDataRuerup());
        }

        override public void addEvents() {
            base.addEvents();

            // All three sources report to the same handler, so a change in the global settings or
            // in either path raises the scenario's change event; removeEvents must deregister this
            // identical handler.
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(base.doDataChangedEvent);
            versorgungsWegBasisrente.registerDataChangedEvent(base.doDataChangedEvent);
            versorgungswegKlassischeRente.registerDataChangedEvent(base.doDataChangedEvent);
        }

        override public void deinitSzenario() {
            base.deinitSzenario();

            // From here on the getters, initKunde and removeEvents would dereference null, so
            // events must be removed before this runs.
            versorgungsWegBasisrente = null;
            versorgungswegKlassischeRente = null;
        }

        override public void removeEvents() {
            base.removeEvents();

            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(base.doDataChangedEvent);
            versorgungsWegBasisrente.deregisterDataChangedEvent(base.doDataChangedEvent);
            versorgungswegKlassischeRente.deregisterDataChangedEvent(base.doDataChangedEvent);
        }

        override public void initKunde() {
            versorgungsWegBasisrente.setKunde(base.getKunde());
            versorgungswegKlassischeRente.setKunde(base.getKunde());

            base.initKunde();
        }

        public void setVersorgungsWegBasisrente(VersorgungsWegBasisrente value) {
            // Replaces the path without moving event registrations: handlers added in addEvents
            // stay on the previous object.
            versorgungsWegBasisrente = value;
        }

        /// <summary>
        /// Hier werden noch ermittlungsrelevanten Eingaben für ungeaenderten Beitrag gepflegt
        /// -> VersorgungsWegBasisrente
        /// </summary>
        /// <returns></returns>
        public VersorgungsWegBasisrente getVersorgungsWegBasisrente() {
            versorgungsWegBasisrente.setSelektiert(true);

            //wenn der Beitrag nicht vom Berater manuelle geändert wurde, kann man ihm hier mit dem Frage für default Vermögenvorgabe updaten
            if (!versorgungsWegBasisrente.isBeitragDurchUserGeaendert()) {
                Beitragsvorgabe vorgabe = DefaultBeitragsvorgabe;
                if (vorgabe == Beitragsvorgabe.BEITRAG) {
                    versorgungsWegBasisrente.setBeitragsvorgabe(DefaultBeitragsvorgabe);
                    versorgungsWegBasisrente.setNettobeitrag(VIPA.V, defaultSparrate);
                } else {
                    // For any other Beitragsvorgabe only the current-year savings is set, and the
                    // path's own Beitragsvorgabe is left as it was.
                    versorgungsWegBasisrente.setSparleistungAktuellesJahr(defaultSparrate);
                }
            }
            return versorgungsWegBasisrente;
        }

        public void setVersorgungswegKlassischeRente(VersorgungswegKlassischeRente value) {
            versorgungswegKlassischeRente = value;
        }

        /// <summary>
        /// Hier werden noch ermittlungsrelevanten Eingaben für ungeaenderten Beitrag gepflegt
        /// -> VersorgungswegKlassischeRente
        /// </summary>
        public VersorgungswegKlassischeRente getVersorgungswegKlassischeRente() {
            versorgungswegKlassischeRente.setSelektiert(true);
            //wenn der Beitrag nicht vom Berater manuelle geändert wurde, kann man ihm hier mit dem Frage für default Vermögenvorgabe updaten
            if (!versorgungswegKlassischeRente.isBeitragDurchUserGeaendert()) {
                // Unlike the Basisrente path, the default rate always goes into the current-year
                // savings here, whatever defaultBeitragsvorgabe holds.
                versorgungswegKlassischeRente.setSparleistungAktuellesJahr(defaultSparrate);
            }
            return versorgungswegKlassischeRente;
        }

        public void setBeginnLeistungsphase(int value) {
            int oldValue = beginnLeistungsphase;
            beginnLeistungsphase = value;
            if (oldValue != beginnLeistungsphase) {
                doDataChangedEvent();
            }
        }

        public int getBeginnLeistungsphase() {
            return beginnLeistungsphase;
        }

        public decimal getDefaultSparrate() {
            return defaultSparrate;
        }

        /// <summary>
        /// Raises no change event; the new rate reaches the paths only on their next getter call.
        /// </summary>
        public void setDefaultSparrate(decimal defaultSparrate) {
            this.defaultSparrate = defaultSparrate;
        }

        public Beitragsvorgabe getDefaultBeitragsvorgabe() {
            return defaultBeitragsvorgabe;
        }

        public void setDefaultBeitragsvorgabe(Beitragsvorgabe defaultBeitragsvorgabe) {
            this.defaultBeitragsvorgabe = defaultBeitragsvorgabe;
        }

        public VersorgungsWegBasisrente VersorgungsWegBasisrente {
            // Reading the property runs the getter with its side effects: it selects the path and
            // may reset its contribution.
            get { return getVersorgungsWegBasisrente(); }
            set { setVersorgungsWegBasisrente(value); }
        }

        public VersorgungswegKlassischeRente VersorgungswegKlassischeRente {
            get { return getVersorgungswegKlassischeRente(); }
            set { setVersorgungswegKlassischeRente(value); }
        }

        public int BeginnLeistungsphase {
            get { return getBeginnLeistungsphase(); }
            set { setBeginnLeistungsphase(value); }
        }

        public decimal DefaultSparrate {
            get { return getDefaultSparrate(); }
            set { setDefaultSparrate(value); }
        }

        public Beitragsvorgabe DefaultBeitragsvorgabe {
            get { return getDefaultBeitragsvorgabe(); }
            set { setDefaultBeitragsvorgabe(value); }
        }
    }
}
