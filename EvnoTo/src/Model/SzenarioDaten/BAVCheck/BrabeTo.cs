/*
 * Keeps a product recommendation, a value-development object and a product line for a
 * pension-check scenario, and derives pension product defaults from the recommended product line.
 * initSzenario creates the two sub-objects. addEvents hooks their data-changed notifications onto
 * this scenario's own event, removeEvents unhooks them, and deinitSzenario drops both references.
 * initKunde hands the customer to both sub-objects, runs the base setup and then forces
 * setRentenprodukteDefault. That method copies the first eligible product line into the pension
 * gap and all five pension routes, picks default product variants and marks the recommendation and
 * routes dirty.
 */
using System;
using Common_Core.Basisklassen;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using EvnoTo.Model.Types.Enums;
using Common_Base.Delegates;
using EvnoTo.Service;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvnoTo.Common.IF;

namespace EvnoTo.Model.SzenarioDaten.BAVCheck 
{
    [Serializable]
    public class BrabeTo : BAVCheckSzenario, IWertentwicklung
    {
        /// <summary>
        /// Created in initSzenario and set to null in deinitSzenario; addEvents, removeEvents,
        /// initKunde and setRentenprodukteDefault dereference it without a null check, so they need
        /// initSzenario to have run first.
        /// </summary>
        private Produktempfehlung produktempfehlung;
        private Wertentwicklung wertentwicklung;

        private Produktlinie produktlinie = Produktlinie.PRODUKTLINIE2;
        
        /// <summary>
        /// Constructor
        /// </summary>
        public BrabeTo()
            : base()
        {
          
        }

        #region Private / Internal

        protected override void initSzenario()
        {
            base.initSzenario();
            setProduktempfehlung(new Produktempfehlung());
            setWertentwicklung(new Wertentwicklung());
        }

        /// <summary>
        /// Cleanup of existing szenario
        /// </summary>
        public override void deinitSzenario()
        {
            base.deinitSzenario();

            // Both references are cleared after base.deinitSzenario; the methods that dereference
            // them then need initSzenario again.
            if (getProduktempfehlung() != null)
                setProduktempfehlung(null);
            if (getWertentwicklung() != null)
                setWertentwicklung(null);
        }

        /// <summary>
        /// Add events for dataChanged
        /// </summary>
        public override void addEvents()
        {
            base.addEvents();

            // Both sub-objects report changes through this scenario's doDataChangedEvent, so an
            // edit in either raises the scenario's own data-changed event.
            getProduktempfehlung().registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            getWertentwicklung().registerDataChangedEvent(new DataChanged(doDataChangedEvent));
        }

       /// <summary>
       /// Remove events for dataChanged
       /// </summary>
        public override void removeEvents()
        {
            base.removeEvents();

            getProduktempfehlung().deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            getWertentwicklung().deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
        }

        /// <summary>
        /// Init Kunde
        /// </summary>
        public override void initKunde()
        {
            // The customer reaches the sub-objects before base.initKunde. setRentenprodukteDefault
            // runs last with always set to true, so the product defaults are rebuilt on every
            // customer init even when the product line is unchanged.
            getProduktempfehlung().setKunde(getKunde());
            getWertentwicklung().setKunde(getKunde());
            base.initKunde();
            setRentenprodukteDefault(true, false);
        }
        #endregion

        #region Properties

        public Produktempfehlung Produktempfehlung
        {
            get { return getProduktempfehlung(); }
            set { setProduktempfehlung(value); }
        }

        public Produktlinie Produktlinie
        {
            get { return getProduktlinie(); }
            set { setProduktlinie(value); }
        }

        public Wertentwicklung Wertentwicklung
        {
            get { return getWertentwicklung(); }
            set { setWertentwicklung(value); }
        }
        #endregion


        public void setProduktempfehlung(Produktempfehlung value)
        {
            
            produktempfehlung = value;
        }
        public Produktempfehlung getProduktempfehlung()
        {
            
            return produktempfehlung;
        }

        public void setWertentwicklung(Wertentwicklung value)
        {
            
            wertentwicklung = value;
        }
        public Wertentwicklung getWertentwicklung()
        {
            
            return wertentwicklung;
        }

        public void setProduktlinie(Produktlinie value)
        {
            Produktlinie tmpProduktlinie = produktlinie;
            produktlinie = value;
            // Raises the data-changed event only on a real change; setting PRODUKTLINIE2 while
            // PRODUKTLINIE2 is stored raises nothing.
            if (!tmpProduktlinie.Equals(produktlinie))
                base.doDataChangedEvent();
        }
        public Produktlinie getProduktlinie()
        {
            return produktlinie;
        }

        /// <summary>
        /// always forces the route update even when the product line stays the same;
        /// setDefaultFENTATIA is passed through to the basic and classic routes.
        /// </summary>
        public void setRentenprodukteDefault(bool always, bool setDefaultFENTATIA)
        {
            Produktlinie tmpProduktlinie = produktlinie;

            // The line is taken from the first entry of the eligibility list and written straight
            // to the field, so unlike setProduktlinie no data-changed event is raised; with no
            // list the current line is kept.
            if (getProduktempfehlung().getEignungProduktlinien() != null)
                produktlinie = getProduktempfehlung().getEignungProduktlinien().get(0).Key;

            if (!tmpProduktlinie.Equals(produktlinie) || always)
            {

                ProduktlinienService produktlinienService = new ProduktlinienService();

                bool bFreieMittel = false;
                // The free-funds flag is true only when both the line stored in the pension gap
                // and the new line are PRODUKTLINIE2, 3 or 4. For example, gap PRODUKTLINIE3 with
                // new PRODUKTLINIE2 gives true, while gap PRODUKTLINIE1 gives false. The gap must
                // be read before the next statement overwrites it.
                switch (((VersorgungsLueckeVALBEREL)(getVersorgungsluecke())).getProduktlinie())
                {
                    case Produktlinie.PRODUKTLINIE2:
                    case Produktlinie.PRODUKTLINIE3:
                    case Produktlinie.PRODUKTLINIE4:
                        switch (produktlinie)
                        {
                            case Produktlinie.PRODUKTLINIE2:
                            case Produktlinie.PRODUKTLINIE3:
                            case Produktlinie.PRODUKTLINIE4:
                                bFreieMittel = true;
                                break;
                        }
                        break;
                }
                ((VersorgungsLueckeVALBEREL)(getVersorgungsluecke())).setProduktlinie(produktlinie);

                // Only the classic pension route receives the free funds flag; the three
                // occupational routes always get true as the last argument, while basic and
                // classic follow setDefaultFENTATIA.
                produktlinienService.setProduktlinie(produktlinie, getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente(), getKunde().isVerheiratet(), false, setDefaultFENTATIA);
                produktlinienService.setProduktlinie(produktlinie, getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente(), getKunde().isVerheiratet(), bFreieMittel, setDefaultFENTATIA);
                produktlinienService.setProduktlinie(produktlinie, getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge(), getKunde().isVerheiratet(), false, true);
                produktlinienService.setProduktlinie(produktlinie, getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage(), getKunde().isVerheiratet(), false, true);
                produktlinienService.setProduktlinie(produktlinie, getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse(), getKunde().isVerheiratet(), false, true);

                // PRODUKTLINIE1 gets Basis and PrivatplanU, PRODUKTLINIE2 to 4 get Invest and
                // PrivatplanA; any other line keeps the previous default variants.
                switch (produktlinie)
                {
                    case Produktlinie.PRODUKTLINIE1:
                        getEmpfehlungBAVProdukte().setDefaultProduktVariante(ProduktVariante.Basis);
                        getEmpfehlungBAVProdukte().setDefaultProduktVariantePrivateRente(ProduktVariante.PrivatplanU);
                        break;
                    case Produktlinie.PRODUKTLINIE2:
                        getEmpfehlungBAVProdukte().setDefaultProduktVariante(ProduktVariante.Invest);
                        getEmpfehlungBAVProdukte().setDefaultProduktVariantePrivateRente(ProduktVariante.PrivatplanA);
                        break;
                    case Produktlinie.PRODUKTLINIE3:
                    case Produktlinie.PRODUKTLINIE4:
                        getEmpfehlungBAVProdukte().setDefaultProduktVariante(ProduktVariante.Invest);
                        getEmpfehlungBAVProdukte().setDefaultProduktVariantePrivateRente(ProduktVariante.PrivatplanA);
                        break;
                }



                // Runs only after every route has been updated: the recommendation and each of the
                // five routes are flagged dirty, and the recommendation is also flagged for
                // cleanup.
                getEmpfehlungBAVProdukte().setDirty(true);
                getEmpfehlungBAVProdukte().setNeedCleanup(true);
                getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().setDirty(true);
                getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().setDirty(true);
                getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().setDirty(true);
                getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().setDirty(true);
                getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().setDirty(true);

            }
        }

    }
}
