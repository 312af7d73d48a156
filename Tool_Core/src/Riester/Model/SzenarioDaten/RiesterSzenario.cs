/*
 * Defines a scenario built around a single Riester pathway, which is created in the constructor
 * and handed the customer in initKunde before the base runs. addEvents and removeEvents connect
 * both the pathway and the static general settings to the scenario's doDataChangedEvent.
 * initSzenario swaps in Riester-specific evaluation table data.
 */
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Tool_Core.Riester.Model.SzenarioDaten
{
    public class RiesterSzenario : Szenario
    {

        /*
         * 
         * Die Riester - Daten
         * 
         */
        private VersorgungsWegRiester versorgungsWegRiester;

        public RiesterSzenario()
            : base()
        {
            // Created here rather than in initSzenario, so once deinitSzenario clears it the field
            // stays null unless it is set again through setVersorgungsWegRiester.
            this.versorgungsWegRiester = new VersorgungsWegRiester();
        }

        protected override void initSzenario()
        {
            base.initSzenario();
            this.setAuswertungTabellenData(new AuswertungTabellenDataRiester());
        }

        public override void deinitSzenario() {
            base .deinitSzenario() ;
            this . versorgungsWegRiester = null;
	    }
    
		public override void removeEvents() {
			base.removeEvents();
			this.versorgungsWegRiester.deregisterDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
            Common_Core.Model.Einstellungen.AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
		}
    
		public override void addEvents() {
			base.addEvents();
			this.versorgungsWegRiester.registerDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
            // The settings are reached through the type, so this registration lives outside the
            // scenario; removeEvents undoes it.
            Common_Core.Model.Einstellungen.AllgemeingueltigeEinstellungen.registerDataChangedEvent(new Common_Base.Delegates.DataChanged( this.doDataChangedEvent));
		}
	
    	public override void initKunde() {
    		this.versorgungsWegRiester.setKunde(this.getKunde());
    		base.initKunde();
        }

        public void setVersorgungsWegRiester(VersorgungsWegRiester value)
        {
            this.versorgungsWegRiester = value;
            // Registers right away, so changes on the new pathway reach the scenario without
            // another addEvents call.
            this.versorgungsWegRiester.registerDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
        }

        public VersorgungsWegRiester getVersorgungsWegRiester()
        {
            //Selektiert immer mit aufnehmen
            this.versorgungsWegRiester.setSelektiert(true);
            return this.versorgungsWegRiester;
        }

        public IListJN<VersorgungswegRente> getRentenprodukteAsList()
        {
            // VersorgungswegRente-Liste bauen
            IListJN<VersorgungswegRente> vwListe = new ListJN<VersorgungswegRente>();
            // Reads the field directly, so building this one-element list does not set the
            // selected flag.
            vwListe.add(this.versorgungsWegRiester);
            return vwListe;
        }
        public VersorgungsWegRiester VersorgungsWegRiester
        {
            get { return this.getVersorgungsWegRiester(); }
            set { this.setVersorgungsWegRiester(value); }
        }
    } // von class RiesterSzenario
}
