/*
 * A retirement calculation scenario that adds a product line and a value development object to its
 * base scenario and keeps the single-premium recommendation routes in line with them. initSzenario
 * creates the value development object and presets the classic routes and fund accumulation rates.
 * addEvents and removeEvents attach and detach its change notification, and deinitSzenario drops
 * it. initKunde and setValues push the general value development into both fund routes. setValues
 * runs a product line through ProduktlinienService for three routes, sets the default variants and
 * marks those routes dirty. It finishes with setProduktlinie, which raises the data-changed event
 * only when the value actually changes.
 */
using System;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.ASt.Model.SzenarioDaten;
using EvnoTo.Model.Types.Enums;
using EvnoTo.Service;
using EvnoTo.Common.IF;

namespace EvnoTo.Model.SzenarioDaten.ASt {
    [Serializable]
    public class AStRechnerSzenarioCL : AStRechnerSzenario, IWertentwicklung {

        #region Attributes

        /// <summary>
        /// verwendete Produktlinie
        /// </summary>
        private Produktlinie produktlinie = Produktlinie.PRODUKTLINIE2;

        /// <summary>
        /// Wertentwicklung
        /// </summary>
        private Wertentwicklung wertentwicklung = null;
        #endregion


        #region ASt-Szenario-Daten
        /// <summary>
        /// Szenario
        /// </summary>
        public AStRechnerSzenarioCL() {
        }

        /// <summary>
        /// The event fires only when the new product line differs from the old one. Setting the
        /// same value again stays silent.
        /// </summary>
        public void setProduktlinie(Produktlinie value) {
            Produktlinie oldValue = this.produktlinie;
            this.produktlinie = value;
            if (!oldValue.Equals(this.produktlinie)) {
                doDataChangedEvent();
            }
        }

        public Produktlinie getProduktlinie() {
            return produktlinie;
        }

        public void setWertentwicklung(Wertentwicklung value) {
            wertentwicklung = value;
        }

        public Wertentwicklung getWertentwicklung() {
            return wertentwicklung;
        }

        /// <summary>
        /// Szenario bauen
        /// </summary>
        protected override void initSzenario() {
            // The base scenario is built first, then a fresh Wertentwicklung is created. The later
            // calls read getWertentwicklungAllgemein from it, so it must exist before the fund
            // routes are seeded.
            base.initSzenario();
            wertentwicklung = new Wertentwicklung();
            base.getEmpfehlungRentenProdukteEinmalBeitrag().setDefaultProduktVariantePrivateRente(ProduktVariante.KLASSISCH);
            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setProduktVariante(ProduktVariante.KLASSISCH);
            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setAnlageform(Anlageform.STANDARD);

            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setProduktVariante(ProduktVariante.KLASSISCH);
            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setAnlageform(Anlageform.STANDARD);

            // >>>>>>>>>>>>>> Sachkapitalverzehr AKTIENFONDS
            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphaseManuell(true);
            // <<<<<<<<<<<<<< Sachkapitalverzehr AKTIENFONDS

            // >>>>>>>>>>>>>> Sachkapitalverzehr RENTENFONDS
            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphaseManuell(true);
            // <<<<<<<<<<<<<< Sachkapitalverzehr RENTENFONDS

            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
        }


        #region Load Data

        public override void validateAfterLoadSavedData() {
            base.validateAfterLoadSavedData();

            setValues(produktlinie, true, false);
        }
        #endregion Load Data
       

        #region Events
        public override void addEvents() {
            base.addEvents();
            // Changes in the value development are forwarded as this scenario's data-changed
            // event. The call dereferences the field, so it needs a non-null Wertentwicklung, as
            // left by initSzenario.
            this.wertentwicklung.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
        }

        public override void deinitSzenario() {
            base.deinitSzenario();
            // Once the field is null, addEvents, removeEvents, initKunde and setValues would
            // dereference null. They can only run again after initSzenario has recreated the
            // object.
            if (this.wertentwicklung != null) {
                this.wertentwicklung = null;
            }
        }

        public override void removeEvents() {
            base.removeEvents();
            // The new delegate wraps the same instance and method as the one registered in
            // addEvents. .NET delegates compare equal on that basis. The field is dereferenced
            // here, so this must run before deinitSzenario clears it.
            this.wertentwicklung.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
        }
        #endregion Events
        #endregion ASt-Szenario-Daten

        public override void initKunde() {
            // Only the equity fund route's manual flag is checked. If it is off, both fund routes
            // are switched to manual and seeded from the general value development. The customer
            // is then handed to the value development object before base.initKunde runs.
            if (!base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().isZinsAnsparphaseManuell()) {
                // >>>>>>>>>>>>>> Sachkapitalverzehr AKTIENFONDS
                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphaseManuell(true);
                // <<<<<<<<<<<<<< Sachkapitalverzehr AKTIENFONDS

                // >>>>>>>>>>>>>> Sachkapitalverzehr RENTENFONDS
                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphaseManuell(true);
                // <<<<<<<<<<<<<< Sachkapitalverzehr RENTENFONDS

                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
            }

            wertentwicklung.setKunde(base.getKunde());

            base.initKunde();
        }

        /// <summary>
        /// The block runs when the product line differs from the current one or ignorePruefung is
        /// set. Suppose the current line is PRODUKTLINIE2. Calling (PRODUKTLINIE2, false, x) skips
        /// everything and raises no event. Calling (PRODUKTLINIE3, false, true) configures the
        /// routes, sets KLASSISCHFONDSGEBUNDEN, marks them dirty and raises the change event.
        /// </summary>
        public void setValues(Produktlinie produktlinie1, Boolean ignorePruefung, Boolean setDefaultFKP) {
    
            if (!produktlinie1.Equals(produktlinie) || ignorePruefung) {
                ProduktlinienService produktlinienService = new ProduktlinienService();

                // The same three routes are passed to the service in both branches, but the last
                // two boolean arguments are swapped: (true, false) when the check is ignored,
                // (false, true) otherwise.
                if (ignorePruefung) {
                    produktlinienService.setProduktlinie(produktlinie1, base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), base.getKunde().isVerheiratet(), true, false);
                    produktlinienService.setProduktlinie(produktlinie1, base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), base.getKunde().isVerheiratet(), true, false);
                    produktlinienService.setProduktlinie(produktlinie1, base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital(), base.getKunde().isVerheiratet(), true, false);
                } else {
                    produktlinienService.setProduktlinie(produktlinie1, base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), base.getKunde().isVerheiratet(), false, true);
                    produktlinienService.setProduktlinie(produktlinie1, base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), base.getKunde().isVerheiratet(), false, true);
                    produktlinienService.setProduktlinie(produktlinie1, base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital(), base.getKunde().isVerheiratet(), false, true);
                }

                switch (produktlinie1) {
                    case Produktlinie.PRODUKTLINIE2: {
                            base.getEmpfehlungRentenProdukteEinmalBeitrag().setDefaultProduktVariante(ProduktVariante.STANDARD);
                            base.getEmpfehlungRentenProdukteEinmalBeitrag().setDefaultProduktVariantePrivateRente(ProduktVariante.KLASSISCH);
                            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
                            base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
                            break;
                        }
                    case Produktlinie.PRODUKTLINIE3:
                    case Produktlinie.PRODUKTLINIE4:
                    case Produktlinie.PRODUKTLINIE_AST_FKP:
                        base.getEmpfehlungRentenProdukteEinmalBeitrag().setDefaultProduktVariante(ProduktVariante.STANDARD);

                        if (setDefaultFKP) {
                            base.getEmpfehlungRentenProdukteEinmalBeitrag().setDefaultProduktVariantePrivateRente(ProduktVariante.KLASSISCHFONDSGEBUNDEN);
                        } else {
                            base.getEmpfehlungRentenProdukteEinmalBeitrag().setDefaultProduktVariantePrivateRente(ProduktVariante.KLASSISCH);
                        }
                        
                        base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());
                        base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphase(wertentwicklung.getWertentwicklungAllgemein());

                        break;
                }

                // The three routes just handed to the service are flagged dirty regardless of
                // which switch case ran.
                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().setDirty(true);
                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setDirty(true);
                base.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setDirty(true);
            }

            // This comes last, so the change event fires only after the routes are configured.
            // When the block was skipped, the value equals the current one and no event fires.
            setProduktlinie(produktlinie1);
        }

        #region IF IWertentwicklung

        /// <summary>
        /// This property goes through setProduktlinie, so it raises the change event, but unlike
        /// setValues it does not reconfigure the routes.
        /// </summary>
        public Produktlinie Produktlinie { get { return getProduktlinie(); } set { setProduktlinie(value); } }
        public Wertentwicklung Wertentwicklung { get { return getWertentwicklung(); } set { setWertentwicklung(value); } }

        #endregion
    }
}
