/*
 * Holds the single-premium pension recommendation as seven provision-path objects (basis pension,
 * classic pension, classic pension capital and four fund-switch paths) and keeps their derived
 * values current. The constructor creates each path, subscribes this object's doDataChangedEvent
 * to it, preselects the basis and both classic paths, reads two default product variants from the
 * configuration and calls setUmsetzung. Each public get/property read first runs cleanUp. When a
 * customer is set and the object is dirty, cleanUp refills every path value the user has not
 * edited. It then copies contribution, single payment, dynamic, duration and dates from the basis
 * or classic pension into each enabled fund path, and clears the dirty flag.
 */
using System;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base.Delegates;


namespace Tool_Core.ASt.Model.SzenarioDaten
{
    /// <summary>
    /// Marks the fields for runtime serialization, so the seven path objects and both default
    /// variants must themselves be serializable types.
    /// </summary>
    [Serializable()]
    public class EmpfehlungRenteEinmalBeitrag : Common_Core.Basisklassen.AbstractBaseObject
    {
        /// <summary>
        /// Every property here forwards to a get/set pair, so reading one runs cleanUp and writing
        /// one subscribes the change handler to the new path.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente VersorgungsWegBasisrente
        {
            get { return this.getVersorgungsWegBasisrente(); }
            set { this.setVersorgungsWegBasisrente(value); }
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente VersorgungswegKlassischeRente
        {
            get { return this.getVersorgungswegKlassischeRente(); }
            set { this.setVersorgungswegKlassischeRente(value); }
        }
        /// <summary>
        /// The four fund properties share one type and differ only in the Rententyp given to their
        /// constructor.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel VersorgungsWegAktienFonds
        {
            get { return this.getVersorgungsWegAktienFonds(); }
            set { this.setVersorgungsWegAktienFonds(value); }
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel VersorgungsWegRentenFonds
        {
            get { return this.getVersorgungsWegRentenFonds(); }
            set { this.setVersorgungsWegRentenFonds(value); }
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel VersorgungsWegImmoFonds
        {
            get { return this.getVersorgungsWegImmoFonds(); }
            set { this.setVersorgungsWegImmoFonds(value); }
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel VersorgungsWegMischFonds
        {
            get { return this.getVersorgungsWegMischFonds(); }
            set { this.setVersorgungsWegMischFonds(value); }
        }
        /// <summary>
        /// The capital variant of the classic pension is refreshed together with the classic
        /// pension in cleanUp, under the classic pension's ignore flag.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRenteKapital VersorgungswegKlassischeRenteKapital
        {
            get { return this.getVersorgungswegKlassischeRenteKapital(); }
            set { this.setVersorgungswegKlassischeRenteKapital(value); }
        }

        /// <summary>
        /// Set in the constructor and dereferenced by cleanUp, setKunde and setUmsetzung without
        /// null checks, so none of the seven may be null while the object is in use.
        /// </summary>
        private Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente versorgungsWegBasisrente;
        private Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente versorgungswegKlassischeRente;
        private Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel versorgungsWegAktienFonds;
        private Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel versorgungsWegRentenFonds;
        private Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel versorgungsWegImmoFonds;
        private Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel versorgungsWegMischFonds;
        private Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRenteKapital versorgungswegKlassischeRenteKapital;

        /// <summary>
        /// Both defaults come from the same configuration call; cleanUp uses them only when the
        /// Versorgungsluecke setting is off.
        /// </summary>
        private ProduktVariante defaultProduktVariante;
        private ProduktVariante defaultProduktVariantePrivateRente;


        public EmpfehlungRenteEinmalBeitrag()
            : base()
        {
            // Each path is subscribed right after creation so that edits inside it reach
            // doDataChangedEvent on this object.
            this.versorgungsWegBasisrente = new Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente();
            this.versorgungsWegBasisrente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

            this.versorgungswegKlassischeRente = new Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente();
            this.versorgungswegKlassischeRente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

            // The Rententyp argument is the only thing that tells the four fund paths apart.
            this.versorgungsWegAktienFonds = new Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel(Common_Base_Calc.Types.Enums.Rententyp.AktienRente);
            this.versorgungsWegAktienFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

            this.versorgungsWegRentenFonds = new Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel(Common_Base_Calc.Types.Enums.Rententyp.RentenRente);
            this.versorgungsWegRentenFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

            this.versorgungsWegImmoFonds = new Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel(Common_Base_Calc.Types.Enums.Rententyp.ImmobilienRente);
            this.versorgungsWegImmoFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

            this.versorgungsWegMischFonds = new Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel(Common_Base_Calc.Types.Enums.Rententyp.AktiengemischteRente);
            this.versorgungsWegMischFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));  
          
            this.versorgungswegKlassischeRenteKapital = new Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRenteKapital();
            this.versorgungswegKlassischeRenteKapital.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

            // Only these three paths start selected; the four fund paths keep whatever selection
            // their own constructor gives them.
            this.versorgungsWegBasisrente.setSelektiert(true);
            this.versorgungswegKlassischeRente.setSelektiert(true);
            this.versorgungswegKlassischeRenteKapital.setSelektiert(true);

            this.defaultProduktVariante = ConfigManager.getInstance().getApplicationSettings().getDefaultProduktVariante_Enum();
            this.defaultProduktVariantePrivateRente = ConfigManager.getInstance().getApplicationSettings().getDefaultProduktVariante_Enum();

            // Must run after all paths exist, because setUmsetzung dereferences the basis and both
            // classic paths.
            setUmsetzung();
        }

        #region ### set/get ###

        /// <summary>
        /// Hands the same customer to the base object and to all seven paths. cleanUp does nothing
        /// until a customer is present here.
        /// </summary>
        public override void setKunde(Common_Core.Model.Kundendaten.Kunde k)
        {
            base.setKunde(k);
            this.versorgungsWegBasisrente.setKunde(k);
            this.versorgungswegKlassischeRente.setKunde(k);
            this.versorgungsWegAktienFonds.setKunde(k);
            this.versorgungsWegRentenFonds.setKunde(k);
            this.versorgungsWegImmoFonds.setKunde(k);
            this.versorgungsWegMischFonds.setKunde(k);
            this.versorgungswegKlassischeRenteKapital.setKunde(k);
        }

        /// <summary>
        /// Assigning null throws a NullReferenceException on the subscribe call, after the field
        /// has already been overwritten. The new path does not receive the customer here, so call
        /// setKunde again if it needs one.
        /// </summary>
        public void setVersorgungsWegBasisrente(Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente value)
        {
            this.versorgungsWegBasisrente = value;
            this.versorgungsWegBasisrente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        /// <summary>
        /// cleanUp runs before the return so the path carries recomputed values. It is skipped
        /// without a customer or when nothing has changed.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente getVersorgungsWegBasisrente()
        {
            this.cleanUp();
            return versorgungsWegBasisrente;
        }

        /// <summary>
        /// Same replace-and-subscribe pattern as the basis pension setter.
        /// </summary>
        public void setVersorgungswegKlassischeRente(Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente value)
        {
            this.versorgungswegKlassischeRente = value;
            this.versorgungswegKlassischeRente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente getVersorgungswegKlassischeRente()
        {
            this.cleanUp();
            return versorgungswegKlassischeRente;
        }

        /// <summary>
        /// Same replace-and-subscribe pattern for the share fund path.
        /// </summary>
        public void setVersorgungsWegAktienFonds(Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel value)
        {
            this.versorgungsWegAktienFonds = value;
            this.versorgungsWegAktienFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        /// <summary>
        /// Like every getter here, recomputes first through cleanUp.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel getVersorgungsWegAktienFonds()
        {
            cleanUp();
            return versorgungsWegAktienFonds;
        }

        public void setVersorgungsWegRentenFonds(Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel value)
        {
            this.versorgungsWegRentenFonds = value;
            this.versorgungsWegRentenFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel getVersorgungsWegRentenFonds()
        {
            cleanUp();
            return versorgungsWegRentenFonds;
        }

        public void setVersorgungsWegImmoFonds(Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel value)
        {
            this.versorgungsWegImmoFonds = value;
            this.versorgungsWegImmoFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel getVersorgungsWegImmoFonds()
        {
            cleanUp();
            return versorgungsWegImmoFonds;
        }

        public void setVersorgungsWegMischFonds(Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel value)
        {
            this.versorgungsWegMischFonds = value;
            this.versorgungsWegMischFonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegFondswechsel getVersorgungsWegMischFonds()
        {
            cleanUp();
            return versorgungsWegMischFonds;
        }

        public void setVersorgungswegKlassischeRenteKapital(Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRenteKapital value)
        {
            this.versorgungswegKlassischeRenteKapital = value;
            this.versorgungswegKlassischeRenteKapital.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRenteKapital getVersorgungswegKlassischeRenteKapital()
        {
            cleanUp();
            return versorgungswegKlassischeRenteKapital;
        }

        /// <summary>
        /// Returns the raw field without running cleanUp, so the values may be stale while the
        /// object is dirty.
        /// </summary>
        public Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente getVersorgungsWegBasisrenteDirty()
        {
            return this.versorgungsWegBasisrente;
        }
        public Common_Core.Model.SzenarioDaten.VersorgungswegKlassischeRente getVersorgungswegKlassischeRenteDirty()
        {
            return this.versorgungswegKlassischeRente;
        }

        /// <summary>
        /// Changing a default does not itself mark the object dirty, so cleanUp picks it up only
        /// after some other change sets the flag.
        /// </summary>
        public void setDefaultProduktVariante(ProduktVariante value)
        {
            this.defaultProduktVariante = value;
        }
        public ProduktVariante getDefaultProduktVariante()
        {
            return this.defaultProduktVariante;
        }

        public void setDefaultProduktVariantePrivateRente(ProduktVariante value)
        {
            this.defaultProduktVariantePrivateRente = value;
        }
        public ProduktVariante getDefaultProduktVariantePrivateRente()
        {
            return this.defaultProduktVariantePrivateRente;
        }

        #endregion

        /// <summary>
        /// berechnet die für einen Versorgungsweg benötigte Sparrate (=Beitrag * 12)
        /// </summary>
        /// <param name="weg"></param>
        /// <returns></returns>
        public decimal getNoetigeSparrate(Common_Core.Model.SzenarioDaten.VersorgungswegRente weg)
        {
            // Ignores the path argument and returns 300 * 12 = 3600 for every caller, so cleanUp
            // feeds the same 3600 into the basis, classic and classic capital paths.
            return 300 * 12;
        }

        public decimal getSparleistungMaximalFoerderbarBasisrente(EvraRia.Util.DateTimeJN versicherungsbeginn)
        {
            // A fresh mapper bound to this object's customer computes the maximum fundable
            // savings. Only the year of the start date is passed on, and a null start date throws
            // at getYear.
            Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper mapper = new Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper();
            mapper.setKunde(this.getKunde());
            return mapper.berechneSparleistungMaximalFoerderbar(versicherungsbeginn.getYear());            
        }

        /// <summary>
        /// Bereinigt die Empfehlung; Daten, die vom Softwareanwender in der Empfehlung eingegeben 
        /// worden, werden dabei nicht geändert. Alle restlichen Daten werden neu ermittelt.
        /// </summary>
        protected override void cleanUp()
        {
            // Later steps read the customer's scenario, so without a customer nothing is computed.
            // The dirty flag stays set, so the next getter tries again.
            if (this.getKunde() == null)
            {
                return;
            }

            // Every getter calls cleanUp, so this check keeps repeated reads from recomputing when
            // nothing has changed.
            if (!this.isDirty())
            {
                return;
            }

            //Globales Produkt mitsetzen (falls BRINONO): 
            ProduktVariante globalesProdukt = this.getDefaultProduktVariante();
            // Starts from the stored defaults with a dynamic of 0. With the Versorgungsluecke
            // setting on, both products and the dynamic are taken from the scenario's pension gap
            // instead.
            ProduktVariante globalesProduktPrivateRente = this.getDefaultProduktVariantePrivateRente();
            decimal dynamisierung_BRINONO = 0;
            if (ConfigManager.getInstance().getApplicationSettings().isUseVersorgungsluecke())
            {
                globalesProdukt = this.getKunde().getSzenario().getVersorgungsluecke().getProduktVariante();
                globalesProduktPrivateRente = this.getKunde().getSzenario().getVersorgungsluecke().getProduktVariante();
                dynamisierung_BRINONO = this.getKunde().getSzenario().getVersorgungsluecke().getDynamisierung();
            }

            //sonstige Basisdaten:
            if (!this.versorgungsWegBasisrente.isIgnore() && !this.versorgungsWegBasisrente.isBeitragDurchUserGeaendert())
            {                
                // A contribution the user has edited is left alone. Otherwise the path gets 3600
                // and the global product.
                this.versorgungsWegBasisrente.setValues(this.getNoetigeSparrate(versorgungsWegBasisrente), globalesProdukt, false);
            }

            // The capital path has no ignore check of its own; it is refreshed whenever the
            // classic pension is not ignored.
            if (!this.versorgungswegKlassischeRente.isIgnore())
            {
                if (!this.versorgungswegKlassischeRente.isBeitragDurchUserGeaendert())
                {
                    // Uses a constant euro amount of 3600, with the dynamic that is 0 unless the
                    // pension gap supplied one.
                    this.versorgungswegKlassischeRente.setValues(false, Beitragsvorgabe.Konstanter_Eurobetrag,
                        this.getNoetigeSparrate(this.versorgungswegKlassischeRente), dynamisierung_BRINONO, globalesProduktPrivateRente, false);
                }
                
                if (!this.versorgungswegKlassischeRenteKapital.isBeitragDurchUserGeaendert())
                {
                    this.versorgungswegKlassischeRenteKapital.setValues(false, Beitragsvorgabe.Konstanter_Eurobetrag,
                        this.getNoetigeSparrate(this.versorgungswegKlassischeRenteKapital), dynamisierung_BRINONO, globalesProduktPrivateRente, false);
                }
            }

            // Values to copy into the fund paths. If neither source block runs, the funds receive
            // 0 contribution, 0 single payment, 0 dynamic, no shortening and duration 0, and their
            // dates stay as they were.
            decimal beitrag = 0;
            decimal noetigeEinmalzahlung = 0;
            decimal beitragsdynamik = 0;
            int zahlungsdauer = 0;
            bool kuerzen = false;
            EvraRia.Util.DateTimeJN versBeginn = null;
            EvraRia.Util.DateTimeJN rentenbeginn = null;

            if (!this.versorgungsWegBasisrente.isIgnore())
            {
                // Splits the annual net contribution by the share paid as a lump sum in the start
                // year. Example: monthly net 300 with a share of 0.25 gives 300 * 12 * 0.25 = 900
                // single payment and 3600 * 0.75 = 2700 yearly contribution.
                noetigeEinmalzahlung = this.versorgungsWegBasisrente.getNettobeitrag() * 12 * this.versorgungsWegBasisrente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr();

                // For an immediate-pension variant the yearly contribution is 0, but the single
                // payment computed above is still passed on.
                if (this.versorgungsWegBasisrente.getBeitragsvariante() == Beitragsvariante.Sofortbeitragsrente)
                {
                    beitrag = 0;
                }
                else
                {
                    beitrag = this.versorgungsWegBasisrente.getNettobeitrag() * 12 * (1 - this.versorgungsWegBasisrente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr());
                }

                beitragsdynamik = this.versorgungsWegBasisrente.getBeitragsDynamik();

                kuerzen = this.versorgungsWegBasisrente.isBeitragsZahlungsdauerKuerzenVI();
                zahlungsdauer = this.versorgungsWegBasisrente.getBeitragsZahlungsdauerVI();

                // Dates are taken only when the tariff provides them; otherwise they stay null and
                // the fund paths keep their own dates.
                if (this.versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgungGesamt().getVersicherungsbeginnTarif() != null)
                {
                    versBeginn = this.versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgungGesamt().getVersicherungsbeginnTarif();
                }
                if (this.versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgungGesamt().getLeistungsbeginnTarif() != null)
                {
                    rentenbeginn = this.versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgungGesamt().getLeistungsbeginnTarif();
                }
                
            }

            // The classic block runs after the basis block and overwrites its amounts, dynamic and
            // duration when the scenario's selected product is the classic pension. Basis dates
            // survive when the classic tariff dates are null. A scenario that is not an
            // AStRechnerSzenario throws InvalidCastException here.
            if (!this.versorgungswegKlassischeRente.isIgnore() && ((AStRechnerSzenario)this.getKunde().getSzenario()).getSelectedRentenprodukt() == Rentenprodukt.Klassische_Rentenversicherung)
            {
                noetigeEinmalzahlung = this.versorgungswegKlassischeRente.getNettobeitrag() * 12 * this.versorgungswegKlassischeRente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr();

                if (this.versorgungswegKlassischeRente.getBeitragsvariante() == Beitragsvariante.Sofortbeitragsrente)
                {
                    beitrag = 0;
                }
                else
                {
                    beitrag = this.versorgungswegKlassischeRente.getNettobeitrag() * 12 * (1 - this.versorgungswegKlassischeRente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr());
                }

                beitragsdynamik = this.versorgungswegKlassischeRente.getBeitragsDynamik();

                kuerzen = this.versorgungswegKlassischeRente.isBeitragsZahlungsdauerKuerzenVI();
                zahlungsdauer = this.versorgungswegKlassischeRente.getBeitragsZahlungsdauerVI();

                if (this.versorgungswegKlassischeRente.getVersorgungswegKlassischeRV().getVersorgungGesamt().getVersicherungsbeginnTarif() != null)
                {
                    versBeginn = this.versorgungswegKlassischeRente.getVersorgungswegKlassischeRV().getVersorgungGesamt().getVersicherungsbeginnTarif();
                }
                if (this.versorgungswegKlassischeRente.getVersorgungswegKlassischeRV().getVersorgungGesamt().getLeistungsbeginnTarif() != null)
                {
                    rentenbeginn = this.versorgungswegKlassischeRente.getVersorgungswegKlassischeRV().getVersorgungGesamt().getLeistungsbeginnTarif();
                }
            }

            // Configuration switches 1 to 4 enable the share, bond, property and mixed fund paths
            // in that order. Each enabled path is refreshed only while the user has not edited its
            // contribution.
            if (ConfigManager.getInstance().getApplicationSettings().isUseInvestmentFonds1_AST() && !this.versorgungsWegAktienFonds.isBeitragDurchUserGeaendert())
            {
                this.versorgungsWegAktienFonds.setSparleistungAktuellesJahr(beitrag);
                this.versorgungsWegAktienFonds.setBeitragsDynamik(beitragsdynamik);
                this.versorgungsWegAktienFonds.setEinmalBeitrag(noetigeEinmalzahlung);

                this.versorgungsWegAktienFonds.setBeitragsZahlungsdauerKuerzen(kuerzen);
                this.versorgungsWegAktienFonds.setBeitragsZahlungsdauer(zahlungsdauer);

                // A null date leaves the fund's existing start or pension-start year untouched.
                if (versBeginn != null) { this.versorgungsWegAktienFonds.setBeitragsbeginn(versBeginn); }
                if (rentenbeginn != null) { this.versorgungsWegAktienFonds.setRentenbeginnJahr(rentenbeginn); }
            }
            // Receives the same values as the share fund path.
            if (ConfigManager.getInstance().getApplicationSettings().isUseInvestmentFonds2_AST() && !this.versorgungsWegRentenFonds.isBeitragDurchUserGeaendert())
            {
                this.versorgungsWegRentenFonds.setSparleistungAktuellesJahr(beitrag);
                this.versorgungsWegRentenFonds.setEinmalBeitrag(noetigeEinmalzahlung);
                this.versorgungsWegRentenFonds.setBeitragsDynamik(beitragsdynamik);

                this.versorgungsWegRentenFonds.setBeitragsZahlungsdauerKuerzen(kuerzen);
                this.versorgungsWegRentenFonds.setBeitragsZahlungsdauer(zahlungsdauer);
                
                if (versBeginn != null) { this.versorgungsWegRentenFonds.setBeitragsbeginn(versBeginn); }
                if (rentenbeginn != null) { this.versorgungsWegRentenFonds.setRentenbeginnJahr(rentenbeginn); }
            }
            // Same copy for the property fund path.
            if (ConfigManager.getInstance().getApplicationSettings().isUseInvestmentFonds3_AST() && !this.versorgungsWegImmoFonds.isBeitragDurchUserGeaendert())
            {
                this.versorgungsWegImmoFonds.setSparleistungAktuellesJahr(beitrag);
                this.versorgungsWegImmoFonds.setEinmalBeitrag(noetigeEinmalzahlung);
                this.versorgungsWegImmoFonds.setBeitragsDynamik(beitragsdynamik);

                this.versorgungsWegImmoFonds.setBeitragsZahlungsdauerKuerzen(kuerzen);
                this.versorgungsWegImmoFonds.setBeitragsZahlungsdauer(zahlungsdauer);

                if (versBeginn != null) { this.versorgungsWegImmoFonds.setBeitragsbeginn(versBeginn); }
                if (rentenbeginn != null) { this.versorgungsWegImmoFonds.setRentenbeginnJahr(rentenbeginn); }
            }
            // Same copy for the mixed fund path.
            if (ConfigManager.getInstance().getApplicationSettings().isUseInvestmentFonds4_AST() && !this.versorgungsWegMischFonds.isBeitragDurchUserGeaendert())
            {
                this.versorgungsWegMischFonds.setSparleistungAktuellesJahr(beitrag);
                this.versorgungsWegMischFonds.setEinmalBeitrag(noetigeEinmalzahlung);
                this.versorgungsWegMischFonds.setBeitragsDynamik(beitragsdynamik);

                this.versorgungsWegMischFonds.setBeitragsZahlungsdauerKuerzen(kuerzen);
                this.versorgungsWegMischFonds.setBeitragsZahlungsdauer(zahlungsdauer);

                if (versBeginn != null) { this.versorgungsWegMischFonds.setBeitragsbeginn(versBeginn); }
                if (rentenbeginn != null) { this.versorgungsWegMischFonds.setRentenbeginnJahr(rentenbeginn); }
            }

            // Cleared only at the end, so an exception in any step above leaves the object dirty
            // and the next getter reruns the whole pass.
            this.setDirty(false);
        }

        /// <summary>
        /// Turns implementation on only for supported paths and never turns it off. The capital
        /// path follows the classic pension's support flag, and the fund paths are not touched.
        /// </summary>
        public void setUmsetzung()
        {
            if (this.versorgungsWegBasisrente.isSupported())
            {
                this.versorgungsWegBasisrente.setUmsetzung(true);
            }
            if (this.versorgungswegKlassischeRente.isSupported())
            {
                this.versorgungswegKlassischeRente.setUmsetzung(true);
                this.versorgungswegKlassischeRenteKapital.setUmsetzung(true);
            }
        }
    }
}
