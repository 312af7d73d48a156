/*
 * Defines a scenario that owns one detailed running-cost data object, and a Basisrente pathway
 * that installs its own calculation mapper. initSzenario builds the data object with eight cost
 * entries. initKunde, addEvents and removeEvents all dereference that object, so initSzenario must
 * run before them, and they must not be called after deinitSzenario has cleared it. Changes inside
 * the data object reach the scenario through its doDataChangedEvent handler.
 */
using Common_Core.Model.SzenarioDaten;
using Tool_Core.ELLEREL.Types;

namespace Tool_Core.ELLEREL.Model.SzenarioDaten
{
    /// <summary>
    /// Scenario for the detailed running-cost calculator; it owns one ELLERELDaten instance that is
    /// created in initSzenario and dropped in deinitSzenario.
    /// </summary>
    public class ELLERELSzenario : Szenario
    {
        /*
         * Die ELLEREL - Daten
         *
         */
        private ELLERELDaten ellerelDaten;

        public ELLERELSzenario()
        {
        }

        protected override void initSzenario()
        {
            base.initSzenario();
            this.ellerelDaten = new ELLERELDaten();
            // Eight entries are appended, one per cost type, each built from its type alone; the
            // list order follows the order of these calls.
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.HEIZUNG));
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.STROM));
            this.ellerelDaten.getNebenkostenDetailliertData().add((new NebenkostenDetailliertData(NebenkostenTypDetailliert.WASSER)));
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.VERSICHERUNG));
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.GRUNDSTEUER));
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.ABFALLGEBUEHREN));
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.KAMINKEHRER));
            this.ellerelDaten.getNebenkostenDetailliertData().add(new NebenkostenDetailliertData(NebenkostenTypDetailliert.SONSTIGES));
        }

        public override void deinitSzenario()
        {
            base.deinitSzenario();
            // Dropping the reference leaves initKunde, addEvents and removeEvents facing a null
            // field until initSzenario runs again.
            this.ellerelDaten = null;
        }

        public override void initKunde()
        {
            // The customer is handed to the data object before base.initKunde runs.
            this.ellerelDaten.setKunde(this.getKunde());
            base.initKunde();
        }

        public override void addEvents()
        {
            base.addEvents();
            this.ellerelDaten.registerDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
        }

        public override void removeEvents()

        {
            base.removeEvents();
            this.ellerelDaten.deregisterDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
        }

        public void setELLERELDaten(ELLERELDaten value)
        {
            // This only assigns: the new object is not registered for change forwarding until
            // addEvents is called again.
            this.ellerelDaten = value;
        }

        public ELLERELDaten getELLERELDaten()
        {
            return this.ellerelDaten;
        }

        public ELLERELDaten ELLERELDaten
        {
            get { return this.getELLERELDaten(); }
            set { this.setELLERELDaten(value); }
        }
    } // von class ELLERELSzenario

    public class VersorgungsWegBasisrenteELLEREL : VersorgungsWegBasisrente
    {
        public VersorgungsWegBasisrenteELLEREL()
        {
            // Each instance gets the ELLEREL-specific Basisrente mapper as part of construction.
            this.setBasisrenteMapper(new Tool_Core.ELLEREL.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper());
        }
    } // von class VersorgungsWegBasisrenteELLEREL
}
