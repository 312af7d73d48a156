/*
 * Keeps the DRAMEVAN scenario data for one customer on top of its base scenario: a product
 * recommendation, a value development, two investment data sets, the customer's investment
 * answers, the consulting choice and a product line. Most logic hinges on whether the consulting
 * choice is PRODUKTHINWEIS. With any other choice, the pension gap's product variant is copied to
 * all pension routes, Riester is enabled and one navigation page is skipped. With PRODUKTHINWEIS,
 * the first entry of the recommendation's product-line suitability drives ProduktlinienService and
 * the default variants. initSzenario creates the components that addEvents, removeEvents and
 * initKunde dereference, so it must run first. Kunde_DataChangedEvent keeps one fixed fund entry
 * in both investment data sets in step with the fund shares of the basic and private pension
 * routes.
 */
using System;
using EvnoTo.Common.IF;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using Common_Core.Model;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using EvnoTo.Model.Types.Enums;
using EvnoTo.Service;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base.Delegates;

namespace EvnoTo.Model.SzenarioDaten.DRAMEVAN
{   
    /// <summary>
    /// Fachliche Klasse für das DRAMEVAN Szenario, 
    /// abgeleitet von der Coresklasse.
    /// </summary>
    public class ZenveLin : DRAMEVANSzenario, IWertentwicklung
    {
        /// <summary>
        /// Supplies two things: per-product suitability, which getEignungProdukt uses in
        /// PRODUKTHINWEIS mode, and the product-line suitability list, which
        /// setRentenprodukteDefaultProduktVariante reads. It is created in initSzenario and set to
        /// null in deinitSzenario.
        /// </summary>
        private Produktempfehlung produktempfehlung;

        /// <summary>
        /// Holds the enum's default value until setBeratungsauswahl is called. Every branch in this
        /// class only tests whether it equals PRODUKTHINWEIS, so all other values behave alike.
        /// </summary>
        private eBeratungsauswahl beratungsauswahl;

        /// <summary>
        /// Eine Instanz für die Wertentwicklung des Vertrages
        /// </summary>
        private Wertentwicklung wertentwicklung;

        /// <summary>
        /// Die Investmentdaten zum favorisierten Vertrag
        /// </summary>
        private InvestmentData investmentDataGNR;

        /// <summary>
        /// Die Investmentdaten zum alternativen Vertrag
        /// </summary>
        private InvestmentData investmentDataXRP;

        /// <summary>
        /// Die Antworten auf die Investmentfragen des Kunden
        /// </summary>
        private InvestmentFragen investmentFragen;

        /// <summary>
        /// Ermittelte Produktlinien des Kunden.
        /// </summary>
        private Produktlinie produktlinie = Produktlinie.PRODUKTLINIE2;

        /// <summary>
        /// flag um Beim Umsetzungfähigkeitsrechnung mit Zusatlforderung 
        /// produktlinie null  zu setzten soll gemacht werden oder nicht
        /// </summary>
        private bool umsetzungSetzen = true;      

        /// <summary>
        /// Standardkonstruktor.
        /// </summary>
        public ZenveLin() : base()
        {
            ((VersorgungsLueckeVALBEREL)getVersorgungsluecke()).setBeratungsauswahl(eBeratungsauswahl.PRODUKTHINWEIS);
            // Puts the pension gap into PRODUKTHINWEIS mode and turns off second-tier splitting,
            // matching the else branch of setBeratungsauswahl. The beratungsauswahl field itself
            // is not assigned here.
            this.getAnlagewuensche().setZweiteSchichtTeilen(false);    
        }


        #region Zugriffsmethoden

        /// <summary>
        /// Only swaps the reference: no DataChanged event is raised, and registrations made by
        /// addEvents stay on the previous instance.
        /// </summary>
        public void setProduktempfehlung(Produktempfehlung value)
        {
            this.produktempfehlung = value;
        }

        public Produktempfehlung getProduktempfehlung()
        {
            return produktempfehlung;
        }

        /// <summary>
        /// Reconfigures the pension routes, the navigation and the pension gap for the new
        /// consulting choice. All of this runs even when the value is unchanged; only the dirty
        /// flag and the customer event at the end depend on a real change.
        /// </summary>
        public void setBeratungsauswahl(eBeratungsauswahl value) 
        {
            // Kept so that the comparison at the end can tell a real change from a repeated call
            // with the same value.
            eBeratungsauswahl tmp = this.beratungsauswahl;
            this.beratungsauswahl = value;
            if (this.beratungsauswahl != eBeratungsauswahl.PRODUKTHINWEIS)
            {
                // Any choice other than PRODUKTHINWEIS makes Riester available and makes the
                // recommendation work from the pension gap.
                getEmpfehlungRentenProdukte().getVersorgungsWegRiester().setSupported(true);
                getEmpfehlungRentenProdukte().setUseVersorgungsluecke(true);

                // Runs after beratungsauswahl is assigned, so with a customer present it takes the
                // branch that copies the pension gap's variant onto all routes. Without a customer
                // it does nothing.
                setRentenprodukteDefaultProduktVariante(true, false);

                // Riester is selected only after the variants are in place.
                getEmpfehlungRentenProdukte().getVersorgungsWegRiester().setSelektiert(true);
                this.getAnlagewuensche().setZweiteSchichtTeilen(true);
                // Navigation is touched only when a customer exists. Entry 8 is hidden, and
                // entries 7 and 9 point at each other, so paging moves 7 → 9 and back.
                if (getKunde() != null)
                {
                    getKunde().getAktuellesProgramm().getNavigation().get(8).setVisible(false);
                    getKunde().getAktuellesProgramm().getNavigation().get(7).setIndexNext(9);
                    getKunde().getAktuellesProgramm().getNavigation().get(9).setIndexPrevious(7);
                }

                // Collects the general company pension route and its four forms, so that a
                // contribution dynamic of exactly 0.0175 can be reset to zero on each.
                IListJN<VersorgungswegRente> list = new ListJN<VersorgungswegRente>();
                list.add(getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup());
                list.add(getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup());
                list.add(getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfondsOhneCleanup());
                list.add(getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasseOhneCleanup());
                list.add(getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup());

                foreach (VersorgungswegRente rente in list)
                {
                    // Each route checks VIP_ANPASSUNG_0102 first and VIP_ANPASSUNG_0103 only in
                    // the else branch, so at most one is reset per route. If both equal 0.0175,
                    // only 0102 becomes 0. Decimal equality ignores trailing zeros, so 0.01750
                    // matches but 0.0176 does not.
                    if (rente.getBeitragsDynamik(VIPA.VIP_ANPASSUNG_0102) == 0.0175M)
                    {
                        rente.setBeitragsDynamik(VIPA.VIP_ANPASSUNG_0102, 0);
                    }
                    else if (rente.getBeitragsDynamik(VIPA.VIP_ANPASSUNG_0103) == 0.0175M)
                    {
                        rente.setBeitragsDynamik(VIPA.VIP_ANPASSUNG_0103, 0);
                    }
                }
            }
            else
            {
                // PRODUKTHINWEIS reverses the setup: no splitting, no Riester, no use of the
                // pension gap. The following call then takes its product-line branch with
                // always=true.
                this.getAnlagewuensche().setZweiteSchichtTeilen(false);
                getEmpfehlungRentenProdukte().getVersorgungsWegRiester().setSupported(false);
                getEmpfehlungRentenProdukte().setUseVersorgungsluecke(false);
                setRentenprodukteDefaultProduktVariante(true, false);
                
                if (getKunde() != null)
                {
                    // Shows entry 8 again and restores the chain 7 → 8 → 9.
                    getKunde().getAktuellesProgramm().getNavigation().get(8).setVisible(true);
                    getKunde().getAktuellesProgramm().getNavigation().get(7).setIndexNext(8);
                    getKunde().getAktuellesProgramm().getNavigation().get(9).setIndexPrevious(8);
                }
            }
            ((VersorgungsLueckeVALBEREL)getVersorgungsluecke()).setBeratungsauswahl(this.beratungsauswahl);
            // Both branches end here. The pension gap gets the choice, and its selected product
            // becomes the configured UI text for the current default variant as a private pension,
            // keyed with Rententyp.PRIVATE.
            getVersorgungsluecke().setAusgewaehltesProdukt(
                new KeyValuePairJN<string,Enum>(
                    Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(getEmpfehlungRentenProdukte().getDefaultProduktVariante(), Rententyp.PRIVATE),
                    Rententyp.PRIVATE)
                );

            // Only a real change marks the recommendation dirty and raises the customer's
            // DataChanged event; this scenario's own doDataChangedEvent is not called here.
            if (this.beratungsauswahl != tmp)
            {
                getEmpfehlungRentenProdukte().setDirty(true);
                if (getKunde() != null)
                {
                    getKunde().doDataChangedEvent();
                }
            }
        }

        public eBeratungsauswahl getBeratungsauswahl()
        {
            return beratungsauswahl;
        }

        /// <summary>
        /// ProduktlinieVALBEREL wird gesetzt
        /// </summary>
        /// <param name="value"></param>
        public void setProduktlinie(Produktlinie value)
        {
            // Raises this scenario's DataChanged event only when the new line differs from the old
            // one. Product variants are not recalculated here; that happens in
            // setRentenprodukteDefaultProduktVariante, which may also overwrite this field.
            Produktlinie oldValue = this.produktlinie;
            
            this.produktlinie = value;

            if (!oldValue.Equals(this.produktlinie))
            {
                this.doDataChangedEvent();
            }
        }

        /// <summary>
        /// Gibt die Produktlinie zurück.
        /// </summary>
        /// <returns>ProduktlinieVALBEREL</returns>
        public Produktlinie getProduktlinie()
        {
            // Starts as PRODUKTLINIE2 until set directly or replaced by the first suitability
            // entry during the product-line calculation.
            return this.produktlinie;
        }

        /// <summary>
        /// Setzt die Komponente für die Wertenwicklung im DRAMEVAN
        /// </summary>
        /// <param name="value">Wertentwicklung</param>
        public void setWertentwicklung(Wertentwicklung value)
        {
            this.wertentwicklung = value;
        }

        /// <summary>
        /// Gibt die Wertentwicklung zurück.
        /// </summary>
        /// <returns>Die aktuelle Instanz der Klasse Wertentwicklung</returns>
        public Wertentwicklung getWertentwicklung()
        {
            return this.wertentwicklung;
        }

        /// <summary>
        /// Setzt die Investmentdaten für das GNR
        /// </summary>
        /// <param name="value">InvestmentData</param>
        public void setInvestmentDataGNR(InvestmentData value)
        {
            // initSzenario creates this object with Produktauswahl.GNR; an instance passed here
            // keeps whatever Produktauswahl it already has.
            this.investmentDataGNR = value;
        }

        /// <summary>
        /// Gibt die Investmentdaten für das GNR zurück.
        /// </summary>
        /// <returns>Die aktuelle Instanz der Klasse InvestmentDataGNR</returns>
        public InvestmentData getInvestmentDataGNR()
        {
            return this.investmentDataGNR;
        }

        /// <summary>
        /// Setzt die Investmentdaten für das XRP
        /// </summary>
        /// <param name="value">InvestmentDataXRP</param>
        public void setInvestmentDataXRP(InvestmentData value)
        {
            // The instance that initSzenario stores here is created with Produktauswahl.GNP.
            this.investmentDataXRP = value;
        }

        /// <summary>
        /// Gibt die Investmentdaten für das XRP zurück.
        /// </summary>
        /// <returns>Die aktuelle Instanz der Klasse InvestmentDataXRP</returns>
        public InvestmentData getInvestmentDataXRP()
        {
            return this.investmentDataXRP;
        }

        /// <summary>
        /// Setzt die Investmentfragen
        /// </summary>
        /// <param name="value">InvestmentFragen</param>
        public void setInvestmentFragen(InvestmentFragen value)
        {
            // Like the other setters, this only replaces the reference and moves no event
            // registration.
            this.investmentFragen = value;
        }

        /// <summary>
        /// Gibt die Investmentfragen zurück.
        /// </summary>
        /// <returns>Die aktuelle Instanz der Klasse InvestmentFragen</returns>
        public InvestmentFragen getInvestmentFragen()
        {
            return this.investmentFragen;
        }

        #endregion

        #region AbstractBaseObject
        
        /// <summary>
        /// Base initialisation runs first. Then fresh components replace any earlier ones; the two
        /// InvestmentData objects differ only in their Produktauswahl.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            this.produktempfehlung = new Produktempfehlung();
            this.wertentwicklung = new Wertentwicklung();


            this.investmentDataGNR = new InvestmentData();
            this.investmentDataGNR.setProduktauswahl(EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNR);
            this.investmentDataXRP = new InvestmentData();
            this.investmentDataXRP.setProduktauswahl(EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNP);
            this.investmentFragen = new InvestmentFragen();
        }

        /// <summary>
        /// Base cleanup runs first, then the five component references are set to null. After this,
        /// addEvents, removeEvents and initKunde cannot run until initSzenario creates the
        /// components again, since they dereference them.
        /// </summary>
        public override void deinitSzenario()
        {
            base.deinitSzenario();
            if (this.produktempfehlung != null)
            {
                this.produktempfehlung = null;
            }

            if (this.wertentwicklung != null)
            {
                this.wertentwicklung = null;
            }

            if (this.investmentDataGNR != null)
            {
                this.investmentDataGNR = null;
            }

            if (this.investmentDataXRP != null)
            {
                this.investmentDataXRP = null;
            }

            if (this.investmentFragen != null)
            {
                this.investmentFragen = null;
            }
        }

        /// <summary>
        /// Registriert nach der Basisklasse das DataChanged-Event an den
        /// internen Komponenten des Szenarios.
        /// </summary>
        public override void addEvents()
        {
            // After the base registrations, each of the five components forwards its changes to
            // this scenario's doDataChangedEvent. A change inside any of them therefore surfaces
            // as a scenario change.
            base.addEvents();
            this.produktempfehlung.registerDataChangedEvent(doDataChangedEvent);
            this.wertentwicklung.registerDataChangedEvent(doDataChangedEvent);
            this.investmentDataGNR.registerDataChangedEvent(doDataChangedEvent);
            this.investmentDataXRP.registerDataChangedEvent(doDataChangedEvent);
            this.investmentFragen.registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Ruft die removeEvents-Methode der Basisklasse auf und entfernt anschliessend
        /// das DataChanged-Event an den internen Komponenten des Szenarios.
        /// </summary>
        public override void removeEvents()
        {
            // Mirrors addEvents: the same handler is removed from the same five components, with
            // the base removal first.
            base.removeEvents();            
            this.produktempfehlung.deregisterDataChangedEvent(doDataChangedEvent);
            this.wertentwicklung.deregisterDataChangedEvent(doDataChangedEvent);
            this.investmentDataGNR.deregisterDataChangedEvent(doDataChangedEvent);
            this.investmentDataXRP.deregisterDataChangedEvent(doDataChangedEvent);
            this.investmentFragen.deregisterDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// The customer is handed to all five components before base.initKunde runs.
        /// </summary>
        public override void initKunde()
        {
            this.wertentwicklung.setKunde(getKunde());
            this.produktempfehlung.setKunde(getKunde());
            this.investmentDataGNR.setKunde(getKunde());
            this.investmentDataXRP.setKunde(getKunde());
            this.investmentFragen.setKunde(getKunde());

            base.initKunde();

            // umsetzungSetzen is cleared only for this call. The product-line branch then updates
            // variants and dirty flags but leaves the routes' Umsetzung alone. Afterwards the flag
            // is set back to true, whatever value it had before initKunde.
            this.umsetzungSetzen = false;
            setRentenprodukteDefaultProduktVariante(true, false);
            this.umsetzungSetzen = true;

            // Same navigation rewiring as in setBeratungsauswahl, but skipped when the navigation
            // is null or empty. Past that guard, get(9) needs at least ten entries.
            if (getKunde() != null)
            {
                if (this.beratungsauswahl != eBeratungsauswahl.PRODUKTHINWEIS)
                {
                    if (getKunde().getAktuellesProgramm().getNavigation() != null
                        && getKunde().getAktuellesProgramm().getNavigation().size()>0)
                    {
                        getKunde().getAktuellesProgramm().getNavigation().get(8).setVisible(false);
                        getKunde().getAktuellesProgramm().getNavigation().get(7).setIndexNext(9);
                        getKunde().getAktuellesProgramm().getNavigation().get(9).setIndexPrevious(7);
                    }
                }
                else
                {
                    if (getKunde().getAktuellesProgramm().getNavigation() != null
                        && getKunde().getAktuellesProgramm().getNavigation().size() > 0)
                    {
                        getKunde().getAktuellesProgramm().getNavigation().get(8).setVisible(true);
                        getKunde().getAktuellesProgramm().getNavigation().get(7).setIndexNext(8);
                        getKunde().getAktuellesProgramm().getNavigation().get(9).setIndexPrevious(8);
                    }
                }
            }
        }        

        #endregion        

        #region Interne Methoden

        /// <summary>
        /// Decides whether the product-line branch of setRentenprodukteDefaultProduktVariante
        /// clears Umsetzung on five routes. initKunde overrides it for one call.
        /// </summary>
        public void setUmsetzungSetzen(bool value)
        {
            this.umsetzungSetzen = value;
        }

        public bool isUmsetzungSetzen()
        {
            return this.umsetzungSetzen;
        }

        /// <summary>
        /// Setzt die Produktvarianten der Rentenprodukte gemäß der gültigen
        /// Regel R0026 und der Produktlinien, falls noch keine Produktvarianten
        /// gesetzt sind.
        /// </summary>
        public void setRentenprodukteDefaultProduktVariante(bool always, bool setDefaultFENTATIA)
        {
            // Does nothing without a customer. always forces the product-line work even when the
            // line has not changed, and setDefaultFENTATIA is passed through to
            // ProduktlinienService.
            if (getKunde() != null)
            {
                if (this.beratungsauswahl != eBeratungsauswahl.PRODUKTHINWEIS)
                {
                    // Outside PRODUKTHINWEIS, the pension gap's variant becomes the default, the
                    // private default and the variant of six routes. These setters are the
                    // variants that raise no data change. always and setDefaultFENTATIA play no
                    // role in this branch.
                    ProduktVariante prodVar = getVersorgungsluecke().getProduktVariante();
                    this.getEmpfehlungRentenProdukte().setDefaultProduktVariante(prodVar);
                    this.getEmpfehlungRentenProdukte().setDefaultProduktVariantePrivateRente(prodVar);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().setProduktVarianteOhneDataChange(prodVar);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setProduktVarianteOhneDataChange(prodVar);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setProduktVarianteOhneDataChange(prodVar);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setProduktVarianteOhneDataChange(prodVar);
                    this.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().setProduktVarianteOhneDataChange(prodVar);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegRiesterOhneCleanup().setProduktVarianteOhneDataChange(prodVar);

                    // Marks the pension gap and the recommendation as dirty and in need of
                    // cleanup, then marks five of the routes dirty, so everything is recalculated.
                    this.getVersorgungsluecke().setDirty(true);
                    this.getVersorgungsluecke().setNeedCleanup(true);

                    this.getEmpfehlungRentenProdukte().setDirty(true);
                    this.getEmpfehlungRentenProdukte().setNeedCleanup(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().setDirty(true);
                    // The early return means the product-line logic below only runs in
                    // PRODUKTHINWEIS mode.
                    return;
                }
                //this.produktlinie wird benutzt  bei berechnung
                Produktlinie tmpProdl = produktlinie;
                //führe noch mal berechnung  am Ende, um nicht immer wieder  die Umsetzung zu überscriben
                if (getProduktempfehlung().getEignungProduktlinien() != null)
                {
                    // The field takes the key of the first suitability entry. If the list is null,
                    // the field keeps its value and only always=true leads on. Example: field
                    // PRODUKTLINIE2, first entry PRODUKTLINIE3 → change detected even with
                    // always=false.
                    produktlinie = getProduktempfehlung().getEignungProduktlinien().get(0).Key;
                }      
                //wenn der produktlinie gewechselt wird oder wenn flag always=true
                if (!tmpProdl.Equals(this.produktlinie) || always)
                {                  
                    ProduktlinienService plS = new ProduktlinienService();                   
                    // The flag must be computed before the pension gap's line is overwritten. It
                    // is true when both the old line of the pension gap and the new line lie in
                    // 2..4. Example: gap 3, new 2 → true; gap 1, new 2 → false.
                    bool wechselInnerhalbProduktlinie2bis4 = false;
                    // wenn produktlinie geändert wird und zurück ist 2-b
                    //haben wir ein Problem jedesmal beim wechsel Produktlinie umsetzen für altersvorsore wird gelöscht 
                    //deswegen wenn ective produktlinie= 2b; und prod is auf 3 oder 4 -> diste wechselInnerhalbProduktlinie2bis4 =true
                    if ((((VersorgungsLueckeVALBEREL)this.getVersorgungsluecke()).getProduktlinie()== Produktlinie.PRODUKTLINIE2
                        || ((VersorgungsLueckeVALBEREL)this.getVersorgungsluecke()).getProduktlinie() == Produktlinie.PRODUKTLINIE3
                        || ((VersorgungsLueckeVALBEREL)this.getVersorgungsluecke()).getProduktlinie() == Produktlinie.PRODUKTLINIE4)                       
                        && (this.produktlinie == Produktlinie.PRODUKTLINIE2
                        || this.produktlinie == Produktlinie.PRODUKTLINIE3
                        || this.produktlinie == Produktlinie.PRODUKTLINIE4))
                    {
                        wechselInnerhalbProduktlinie2bis4 = true;
                    }     
                    ((VersorgungsLueckeVALBEREL)getVersorgungsluecke()).setProduktlinie(this.produktlinie);
                    // Only the private-pension product below receives the wechselInnerhalbProduktlinie2bis4 result; the basic
                    // pension and the three company-pension products always get false. The
                    // company-pension products are always passed true as the last argument,
                    // whatever setDefaultFENTATIA the caller gave.
                    plS.setProduktlinie(this.produktlinie, this.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup(), getKunde().isVerheiratet(), false, setDefaultFENTATIA);
                    plS.setProduktlinie(this.produktlinie, this.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup(), getKunde().isVerheiratet(), wechselInnerhalbProduktlinie2bis4, setDefaultFENTATIA);                    
                    plS.setProduktlinie(this.produktlinie, this.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup(), getKunde().isVerheiratet(), false, true);
                    plS.setProduktlinie(this.produktlinie, this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup(), getKunde().isVerheiratet(), false, true);
                    plS.setProduktlinie(this.produktlinie, this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup(), getKunde().isVerheiratet(), false, true);

                    switch (this.produktlinie)
                    {
                        case Produktlinie.PRODUKTLINIE1:
                            getEmpfehlungRentenProdukte().setDefaultProduktVariante(ProduktVariante.Garantiezeitrente);
                            getEmpfehlungRentenProdukte().setDefaultProduktVariantePrivateRente(ProduktVariante.GarantieRente);
                            break;
                        case Produktlinie.PRODUKTLINIE2:
                            getEmpfehlungRentenProdukte().setDefaultProduktVariante(ProduktVariante.BalanceBasis);
                            getEmpfehlungRentenProdukte().setDefaultProduktVariantePrivateRente(ProduktVariante.Garantiezeitrente);
                            break;
                        case Produktlinie.PRODUKTLINIE3:
                        case Produktlinie.PRODUKTLINIE4:
                            getEmpfehlungRentenProdukte().setDefaultProduktVariante(ProduktVariante.BalanceBasis);
                            getEmpfehlungRentenProdukte().setDefaultProduktVariantePrivateRente(ProduktVariante.Garantiezeitrente);
                            break;

                    }
                    // Same dirty and cleanup marking as in the other branch, so the new variants
                    // are recalculated.
                    this.getVersorgungsluecke().setDirty(true);
                    this.getVersorgungsluecke().setNeedCleanup(true);

                    this.getEmpfehlungRentenProdukte().setDirty(true);
                    this.getEmpfehlungRentenProdukte().setNeedCleanup(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setDirty(true);
                    this.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().setDirty(true);

                    // Skipped while initKunde has cleared the flag, so loading a customer does not
                    // reset Umsetzung.
                    if (isUmsetzungSetzen())
                    {
                        // wegen berechnung auf "Tarif 2" Keine von drei produktlinien is null
                        bool vorgesetzt = false;
                        // vorgesetzt becomes true if at least one product line has a suitability
                        // other than Keine; an empty list leaves it false.
                        foreach (KeyValuePairJN<Produktlinie, Eignung> pair in this.produktempfehlung.getEignungProduktlinien())
                        {
                            if (pair.Value != Eignung.Keine)
                            {
                                vorgesetzt = true;
                            }
                        }
                        if (vorgesetzt)
                        {
                            // Clears Umsetzung on basic pension, support fund, general company
                            // pension, direct commitment and classic pension. The recommendation
                            // is then told to set Umsetzung again.
                            this.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().setUmsetzung(false);
                            this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setUmsetzung(false);
                            this.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setUmsetzung(false);
                            this.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setUmsetzung(false);
                            this.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().setUmsetzung(false);
                            if (this.umsetzungSetzen)
                            {
                                getEmpfehlungRentenProdukte().setUmsetzungSetzen(true);
                            }                            
                        }
                    }
                }
            }

        }

        /// <summary>
        /// Gibt die Eignung des im Parameterangegebenen Produktes anhand der Empfehlung oder der Auswahl zurück.
        /// </summary>
        /// <param name="rententyp">Das Produkt</param>
        /// <returns></returns>
        public override Eignung getEignungProdukt(Rententyp rententyp)
        {
            // In PRODUKTHINWEIS mode suitability comes from the recommendation; otherwise the base
            // scenario decides.
            if (this.beratungsauswahl == eBeratungsauswahl.PRODUKTHINWEIS)
            {
                return getProduktempfehlung().getEignung(rententyp);
            }
            else
            {
                return base.getEignungProdukt(rententyp);
            }
        }

        public VersorgungswegRente getVersorgungswegFKPInUmsetzung()
        {
            // Returns the first implemented route that is a private pension with KlassischeRente,
            // in list order, or null if there is none.
            foreach (VersorgungswegRente aVersRente in getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList())
            {
                if (aVersRente.getRententyp() == Rententyp.PRIVATE &&
                    aVersRente.getProduktVariante() == ProduktVariante.KlassischeRente)
                {
                    return aVersRente;
                }
            }
            return null;
        }

        public VersorgungswegRente getVersorgungswegXRPInUmsetzung()
        {
            // Same search as above for a private pension with Garantiezeitrente.
            foreach (VersorgungswegRente aVersRente in getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList())
            {
                if (aVersRente.getRententyp() == Rententyp.PRIVATE &&
                    aVersRente.getProduktVariante() == ProduktVariante.Garantiezeitrente)
                {
                    return aVersRente;
                }
            }
            return null;
        }
        
        public VersorgungswegRente getVersorgungswegGNRInUmsetzung()
        {
            // Same search for a basic pension with BalanceBasis.
            foreach (VersorgungswegRente aVersRente in getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList())
            {
                if (aVersRente.getRententyp() == Rententyp.BASIS &&
                    aVersRente.getProduktVariante() == ProduktVariante.BalanceBasis)
                {
                    return aVersRente;
                }
            }
            return null;
        }

        #endregion

        /// <summary>
        /// After the base handling, and only when both this scenario and the recommendation have a
        /// customer, keeps a fixed fund ID in each investment data set matched to its pension
        /// route's FENTATIA fund share.
        /// </summary>
        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();

            if (getKunde() != null && getEmpfehlungRentenProdukte().getKunde() != null)
            {
                #region Kreditsicherung

                VersorgungsWegBasisrente basisrente = getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup();
                // Applies only to BalanceBasis with investment choice EFA. A positive share
                // updates the fund if it is present or adds it if not; zero or less removes it.
                // Example: share 20 with the fund absent → added at 20; a later share of 0 →
                // removed.
                if (basisrente.getProduktVariante() == ProduktVariante.BalanceBasis && getInvestmentDataGNR().getInvestmentwahl() == Investmentwahl.EFA)
                {
                    if (basisrente.getAnteilFENTATIAFonds() > 0)
                    {
                        if (getInvestmentDataGNR().isFondInAuswahl("{4482C231-ED19-4f43-9A59-C14AF73BF51F}"))
                        {
                            getInvestmentDataGNR().changeInvestmentFond("{4482C231-ED19-4f43-9A59-C14AF73BF51F}", basisrente.getAnteilFENTATIAFonds());
                        }
                        else
                        {
                            getInvestmentDataGNR().addInvestmentFond("{4482C231-ED19-4f43-9A59-C14AF73BF51F}", basisrente.getAnteilFENTATIAFonds());
                        }
                    }
                    else
                    {
                        getInvestmentDataGNR().removeInvestmentFond("{4482C231-ED19-4f43-9A59-C14AF73BF51F}");
                    }
                }

                VersorgungswegKlassischeRente klassischeRente = getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup();
                // Same rule for the classic pension route: with Garantiezeitrente and EFA, its
                // share drives the same fund ID in the XRP investment data.
                if (klassischeRente.getProduktVariante() == ProduktVariante.Garantiezeitrente && getInvestmentDataXRP().getInvestmentwahl() == Investmentwahl.EFA)
                {
                    if (klassischeRente.getAnteilFENTATIAFonds() > 0)
                    {
                        if (getInvestmentDataXRP().isFondInAuswahl("{4482C231-ED19-4f43-9A59-C14AF73BF51F}"))
                        {
                            getInvestmentDataXRP().changeInvestmentFond("{4482C231-ED19-4f43-9A59-C14AF73BF51F}", klassischeRente.getAnteilFENTATIAFonds());
                        }
                        else
                        {
                            getInvestmentDataXRP().addInvestmentFond("{4482C231-ED19-4f43-9A59-C14AF73BF51F}", klassischeRente.getAnteilFENTATIAFonds());
                        }
                    }
                    else
                    {
                        getInvestmentDataXRP().removeInvestmentFond("{4482C231-ED19-4f43-9A59-C14AF73BF51F}");
                    }
                }
                #endregion
            }
        }

    #region Zugriff über Properties
        #region IWertentwicklung Members

        /// <summary>
        /// These properties forward to the get/set pairs, so the setters carry the same side
        /// effects. For example, Beratungsauswahl rewires routes and navigation, and Produktlinie
        /// raises DataChanged on a change.
        /// </summary>
        public Produktempfehlung Produktempfehlung
        {
            get { return this.getProduktempfehlung(); }
            set { this.setProduktempfehlung(value); }
        }

        public eBeratungsauswahl Beratungsauswahl
        {
            get { return this.getBeratungsauswahl(); }
            set { this.setBeratungsauswahl(value); }
        }

        public Produktlinie Produktlinie
        {
            get { return this.getProduktlinie(); }
            set { this.setProduktlinie(value); }
        }

        public Wertentwicklung Wertentwicklung
        {
            get { return this.getWertentwicklung(); }
            set { this.setWertentwicklung(value); }
        }
        /// <summary>
        /// Forwards to setUmsetzungSetzen; initKunde still overwrites the value with true after its
        /// own call.
        /// </summary>
        public bool UmsetzungSetzen
        {
            get { return this.isUmsetzungSetzen(); }
            set { this.setUmsetzungSetzen(value); }
        }

        #endregion

        /// <summary>
        /// Plain property wrappers for the investment accessors, declared outside the
        /// IWertentwicklung region.
        /// </summary>
        public InvestmentData InvestmentDataGNR
        {
            get { return this.getInvestmentDataGNR(); }
            set { this.setInvestmentDataGNR(value); }
        }

        public InvestmentData InvestmentDataXRP
        {
            get { return this.getInvestmentDataXRP(); }
            set { this.setInvestmentDataXRP(value); }
        }

        public InvestmentFragen InvestmentFragen
        {
            get { return this.getInvestmentFragen(); }
            set { this.setInvestmentFragen(value); }
        }
    #endregion
    }
}
