/*
 * Bundles the data for one loan and pension-insurance scenario: the adviser, loan details, income
 * and tax-rate data, two pension-insurance objects, and the fixed-loan-with-insurance data. The
 * constructor creates all of these parts. addEvents and removeEvents attach the scenario's own
 * change handler to four of the parts and detach it again. initKunde hands the current customer to
 * every part and can seed the customer's individual marginal rate for capital payouts.
 * checkDarlehensbetrag limits the loan term and contribution duration by the customer's age and
 * enforces a minimum loan amount. The web connector is created on first access.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Model.Beraterdaten;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Web;
using Tool_Core.BRASANOR.Web.Interfaces;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten {
    public class BRASANORSzenario : Szenario {
        private Berufstaetiger berater;
        private Darlehensangaben darlehensangaben;
        /// <summary>
        /// Set to null by deinitSzenario, together with festdarlehenUndVersicherung.
        /// </summary>
        private BRASANOREinkommensdaten brasanorEinkommensdaten;
        private Rentenversicherung rentenversicherung;
        /// <summary>
        /// Receives the customer in initKunde, but addEvents does not register it, so changes to it
        /// are not forwarded as scenario changes.
        /// </summary>
        private Rentenversicherung rentenversicherungFuerGesamtkapital;
        private FestDarlehenUndVersicherung festdarlehenUndVersicherung;
        private bool istNeuerKunde;
        private bool istFirmenkunde;
        /// <summary>
        /// Only stored and returned here. Subclasses can override the virtual accessors.
        /// </summary>
        private bool preserveZinssatzNachFestschreibung = false;
        private decimal defaultZinssatzNachFestschreibung = 0.0m;
        /// <summary>
        /// Stays null until getWebConnector or setWebConnector is called.
        /// </summary>
        protected IWebServiceConnector webConnector;
        /// <summary>
        /// A new scenario starts with empty parts and counts as a new customer.
        /// </summary>
        public BRASANORSzenario() : base() {
            berater = new Berufstaetiger();
            darlehensangaben = new Darlehensangaben();
            brasanorEinkommensdaten = new BRASANOREinkommensdaten();
            rentenversicherung = new Rentenversicherung();
            rentenversicherungFuerGesamtkapital = new Rentenversicherung();
            festdarlehenUndVersicherung = new FestDarlehenUndVersicherung();
            istNeuerKunde = true;
        }
        /// <summary>
        /// Forwards change events from the loan, income, pension and fixed-loan parts to this
        /// scenario's listeners. removeEvents must deregister the same objects, so replacing a part
        /// through its setter while events are attached leaves the old part registered.
        /// </summary>
        public override void addEvents() {
            base.addEvents();
            darlehensangaben.registerDataChangedEvent(this.doDataChangedEvent);
            brasanorEinkommensdaten.registerDataChangedEvent(this.doDataChangedEvent);
            rentenversicherung.registerDataChangedEvent(this.doDataChangedEvent);
            festdarlehenUndVersicherung.registerDataChangedEvent(this.doDataChangedEvent);
        }
        public override void removeEvents() {
            base.removeEvents();
            darlehensangaben.deregisterDataChangedEvent(this.doDataChangedEvent);
            brasanorEinkommensdaten.deregisterDataChangedEvent(this.doDataChangedEvent);
            rentenversicherung.deregisterDataChangedEvent(this.doDataChangedEvent);
            festdarlehenUndVersicherung.deregisterDataChangedEvent(this.doDataChangedEvent);
        }
        /// <summary>
        /// The customer is handed to every part first, because
        /// getGrenzsteuersatzHeuteUeberschrieben reads the customer to choose its church-tax
        /// variant. The base initKunde runs last. Each call marks the customer as new again.
        /// </summary>
        public override void initKunde() {
            darlehensangaben.setKunde(getKunde());
            brasanorEinkommensdaten.setKunde(getKunde());
            rentenversicherung.setKunde(getKunde());
            rentenversicherungFuerGesamtkapital.setKunde(getKunde());
            festdarlehenUndVersicherung.setKunde(getKunde());
            istNeuerKunde = true;
            // The rate is copied only when the customer has not entered a capital-payout rate and
            // the rate is not meant to be computed, so entered values are never overwritten.
            if (!getKunde().getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben() && !brasanorEinkommensdaten.isGrenzsteuersatzHeuteBerechnen())
            {
                getKunde().getSteuerdatenAllgemein().setGrenzsteuersatzKapitalauszahlungIndividuell(brasanorEinkommensdaten.getGrenzsteuersatzHeuteUeberschrieben());
            }
            base.initKunde();
        }
        /// <summary>
        /// After this call, addEvents, removeEvents and initKunde would fail with a
        /// NullReferenceException on the nulled parts, so none of them may be called again.
        /// </summary>
        public override void deinitSzenario() {
            base.deinitSzenario();
            brasanorEinkommensdaten = null;
            festdarlehenUndVersicherung = null;
        }
        /// <summary>
        /// For single customers the base initialisation is skipped, so no separate marginal rate is
        /// stored for them.
        /// </summary>
        protected override void initKundePA() {
            //Beim Alleinstehenden keinen abweichenden Grenzsteuersatz hinterlegen
            if (getKunde().isVerheiratet())
            {
                base.initKundePA();
            }
        }
        public void setBerater(Berufstaetiger value) {
            this.berater = value;
        }
        public Berufstaetiger getBerater() {
            return berater;
        }
        public void setDarlehensangaben(Darlehensangaben value) {
            darlehensangaben = value;
        }
        public Darlehensangaben getDarlehensangaben() {
            return darlehensangaben;
        }
        public void setBRASANOREinkommensdaten(BRASANOREinkommensdaten value) {
            brasanorEinkommensdaten = value;
        }
        public BRASANOREinkommensdaten getBRASANOREinkommensdaten() {
            return brasanorEinkommensdaten;
        }
        public void setRentenversicherung(Rentenversicherung value) {
            rentenversicherung = value;
        }
        public virtual Rentenversicherung getRentenversicherung() {
            return rentenversicherung;
        }
        public virtual Rentenversicherung getRentenversicherungFuerGesamtkapital() {
            return rentenversicherungFuerGesamtkapital;
        }
        public void setRentenversicherungFuerGesamtkapital(Rentenversicherung value) {
            rentenversicherungFuerGesamtkapital = value;
        }
        public void setFestDarlehenUndVersicherung(FestDarlehenUndVersicherung value) {
            festdarlehenUndVersicherung = value;
        }
        public FestDarlehenUndVersicherung getFestDarlehenUndVersicherung() {
            return festdarlehenUndVersicherung;
        }
        public void setIstNeuerKunde(bool value) {
            istNeuerKunde = value;
        }
        public bool getIstNeuerKunde() {
            return istNeuerKunde;
        }
        public void setWebConnector(IWebServiceConnector value) {
            webConnector = value;
        }
        /// <summary>
        /// Always returns a connector, creating the default one if none was set.
        /// </summary>
        public IWebServiceConnector getWebConnector() {
            initWebServiceConnector();
            return webConnector;
        }
        /// <summary>
        /// Creates the default connector only when the field is null, so a connector passed to
        /// setWebConnector is kept. Subclasses can supply a different one.
        /// </summary>
        protected virtual void initWebServiceConnector() {
            if (webConnector == null)
            {
                webConnector = new ObvaraWebServiceConnector();
            }
        }
        public void setIstFirmenkunde(bool value) {
            istFirmenkunde = value;
        }
        public bool getIstFirmenkunde() {
            return istFirmenkunde;
        }
        /// <summary>
        /// Reads the scenario through the customer rather than through this instance. Age is taken
        /// as the difference in calendar years only. Example: a customer born 40 years before the
        /// calculation year gets min(80 − 40, 50) = 40, so a 45-year term becomes 40.
        /// </summary>
        public virtual void checkDarlehensbetrag() {
            BRASANORSzenario szenario = (BRASANORSzenario)getKunde().getSzenario();
            int maxAlter = getMaxAlter();
            int altersabstand = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - getKunde().getInteressent().getGeburtsdatum().getYear();
            int maxLaufzeit = System.Math.Min(maxAlter - altersabstand, 50);
            if (szenario.getDarlehensangaben().getLaufzeit() > maxLaufzeit)
            {
                szenario.getDarlehensangaben().setLaufzeit(maxLaufzeit);
            }

            // Runs after the term is clamped, so the minimum of 1000 per year uses the clamped
            // term. Example: with 40 years, a loan of 30000 is raised to 40000.
            if (szenario.getDarlehensangaben().getDarlehensbetrag() < szenario.getDarlehensangaben().getLaufzeit() * 1000m)
            {
                szenario.getDarlehensangaben().setDarlehensbetrag(szenario.getDarlehensangaben().getLaufzeit() * 1000m);
            }
            // The pension contribution duration is capped by the same limit as the loan term.
            if ( szenario.getRentenversicherung().getBeitragsZahlungsDauer() > maxLaufzeit)
            {
                szenario.getRentenversicherung().setBeitragsZahlungsDauer( maxLaufzeit );
            }
        }

        /// <summary>
        /// Subclasses override this to change the maximum age used in checkDarlehensbetrag.
        /// </summary>
        public virtual int getMaxAlter() {
            return 80;
        }

        public virtual bool isPreserveZinssatzNachFestschreibung() {
            return preserveZinssatzNachFestschreibung;
        }
        public virtual void setPreserveZinssatzNachFestschreibung(bool value) {
            this.preserveZinssatzNachFestschreibung = value;
        }
        public virtual decimal getDefaultZinssatzNachFestschreibung() {
            return defaultZinssatzNachFestschreibung;
        }
        public virtual void setDefaultZinssatzNachFestschreibung(decimal value) {
            this.defaultZinssatzNachFestschreibung = value;
        }
        /// <summary>
        /// Property wrappers over the get/set methods. The pension object for total capital and the
        /// web connector have no property.
        /// </summary>
        public Berufstaetiger Berater { get => getBerater(); set => setBerater(value); }
        public Darlehensangaben Darlehensangaben { get => getDarlehensangaben(); set => setDarlehensangaben(value); }
        public BRASANOREinkommensdaten BRASANOREinkommensdaten { get => getBRASANOREinkommensdaten(); set => setBRASANOREinkommensdaten(value); }
        public Rentenversicherung Rentenversicherung { get => getRentenversicherung(); set => setRentenversicherung(value); }
        public bool IstNeuerKunde { get => getIstNeuerKunde(); set => setIstNeuerKunde(value); }
        public bool IstFirmenkunde { get => getIstFirmenkunde(); set => setIstFirmenkunde(value); }
        public bool PreserveZinssatzNachFestschreibung { get => isPreserveZinssatzNachFestschreibung(); set => setPreserveZinssatzNachFestschreibung (value); }
        public decimal DefaultZinssatzNachFestschreibung { get => getDefaultZinssatzNachFestschreibung(); set => setDefaultZinssatzNachFestschreibung (value); }
       
    }
}
