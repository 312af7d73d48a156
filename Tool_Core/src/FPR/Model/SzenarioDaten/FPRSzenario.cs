/*
 * A Szenario subclass that owns one Basisrente provision path and derives break-even figures and
 * pre- and post-tax yields from that path's payout phase. Setters that change a yield input store
 * the value only when it differs, set the dirty flag and raise doDataChangedEvent; customer
 * changes also set the flag. Each result getter first calls cleanUp, which recomputes the chart
 * data and the yield reduction only while the flag is set, then clears it. initSzenario creates
 * the provision path, and addEvents, removeEvents, initKunde and the calculations all dereference
 * it, so they must run between initSzenario and deinitSzenario.
 */
using System;
using ZaldeNor.Sozialversicherung;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Steuer.Output;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Tool_Core.FPR.Types.Enums;

namespace Tool_Core.FPR.Model.SzenarioDaten
{
    public class FPRSzenario : Szenario
    {
        /// <summary>
        /// Default yearly savings amount handed to the new provision path in initSzenario.
        /// </summary>
        private const Decimal SPARRATE_DEFAULT = 6000M;

        private VersorgungsWegBasisrente versorgungsWegBasisrente = null;

        /// <summary>
        /// Age at which the payout phase starts; its setter raises the data-changed event but does
        /// not set the dirty flag itself.
        /// </summary>
        private int beginnLeistungsphase = 65;

        /// <summary>
        /// Running total of net pensions keyed by age, rebuilt as a new list on every
        /// recomputation.
        /// </summary>
        private IListJN<KeyValuePairJN<int, decimal>> summeNettorenten = null;

        private int breakEvenAlter;

        private decimal breakEvenRentenSumme;

        private int breakEvenAnzahlJahre;

        private decimal renditeVorSteuer;

        private decimal renditeNachSteuer;

        private decimal renditeMinderungSteuer;

        /// <summary>
        /// Reset to true at the start of each chart calculation and cleared at the first payout
        /// year whose cumulative net pension reaches the net contributions.
        /// </summary>
        private bool breakEventNichtErreicht = false;

        private decimal breakEvenBruttoRentenSumme;

        private decimal breakEvenStererSozialversicherungsbelastungSumme;

        private Renditevorgabe renditevorgabe;
        private Renditevorschlag renditevorschlag;
        private decimal individuelleRenditeVorSteuer;

        /// <summary>
        /// Marks the cached results as stale; cleanUp recomputes only while it is true.
        /// </summary>
        private bool dirty;

        public FPRSzenario()
        {
            setRenditevorschlag(Renditevorschlag.TAGESGELD);

            // Forces the first result getter to calculate, whether or not the preceding call
            // changed the individual yield.
            this.dirty = true;
        }

        protected override void initSzenario()
        {
            base.initSzenario();
            this.versorgungsWegBasisrente = new VersorgungsWegBasisrente();
            this.versorgungsWegBasisrente.setSelektiert(true);
            this.versorgungsWegBasisrente.setSparleistungAktuellesJahr(SPARRATE_DEFAULT);
            setAuswertungTabellenData(new AuswertungTabellenDataFPR());
        }

        public override void addEvents()
        {
            base.addEvents();
            // The same handler is registered with the global settings and with the provision path,
            // and removeEvents deregisters it from both.
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(doDataChangedEvent);
            this.versorgungsWegBasisrente.registerDataChangedEvent(doDataChangedEvent);
        }

        public override void deinitSzenario()
        {
            base.deinitSzenario();
            // removeEvents dereferences this field, so it has to run before deinitSzenario.
            this.versorgungsWegBasisrente = null;
        }

        public override void removeEvents()
        {
            base.removeEvents();
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(doDataChangedEvent);
            this.versorgungsWegBasisrente.deregisterDataChangedEvent(doDataChangedEvent);
        }

        public override void initKunde()
        {
            // The provision path receives the scenario's customer before the base customer
            // initialization runs.
            this.versorgungsWegBasisrente.setKunde(this.getKunde());
            base.initKunde();
        }

        public void setVersorgungsWegBasisrente(VersorgungsWegBasisrente value)
        {
            this.versorgungsWegBasisrente = value;
        }

        public VersorgungsWegBasisrente getVersorgungsWegBasisrente()
        {
            return this.versorgungsWegBasisrente;
        }

        public void setBeginnLeistungsphase(int value)
        {
            if (this.beginnLeistungsphase != value)
            {
                this.beginnLeistungsphase = value;
                doDataChangedEvent();
            }
        }

        public int getBeginnLeistungsphase()
        {
            return this.beginnLeistungsphase;
        }

        public void setProduktauswahl(Produktvergleichsauswahl value)
        {
            // The event is raised only when the product selection actually changes, and this
            // method does not set the dirty flag.
            if (getProduktauswahl() != value)
            {
                base.setProduktauswahl(value);
                doDataChangedEvent();
            }
        }

        public Renditevorgabe getRenditevorgabe()
        {
            return this.renditevorgabe;
        }

        public void setRenditevorgabe(Renditevorgabe value)
        {
            if (this.renditevorgabe != value)
            {
                this.renditevorgabe = value;
                this.dirty = true;
                doDataChangedEvent();
            }
        }

        public Renditevorschlag getRenditevorschlag()
        {
            return this.renditevorschlag;
        }

		override public void Kunde_DataChangedEvent()
        {
			base.Kunde_DataChangedEvent ();
			// Customer data supplies the birth year and the tax rate used by both calculations, so
			// a change marks the results stale.
			this.dirty = true;
		}

        /// <summary>
        /// Always stores the proposal and resets the individual yield to that proposal's default,
        /// for example AKTIENFONDS gives 0.051. If the default equals the current yield, no event
        /// fires and the flag is not set.
        /// </summary>
        public void setRenditevorschlag(Renditevorschlag value)
        {
            this.renditevorschlag = value;

            decimal renditevorschlagValue = getDefaultIndividuelleRenditeVorSteuer(value);
            setIndividuelleRenditeVorSteuer(renditevorschlagValue);

        }

        public decimal getDefaultIndividuelleRenditeVorSteuer(Renditevorschlag value)
        {

            // Yields are decimal fractions, so 0.0075 means 0.75 percent; TAGESGELD and any
            // unlisted value fall through to 0.0035.
            switch (value)
            {
                case Renditevorschlag.FESTGELD:
                    return 0.0075M;
                case Renditevorschlag.STAATSANLEIHEN:
                    return 0.01M;
                case Renditevorschlag.RENTENFONDS:
                    return 0.030M;
                case Renditevorschlag.AKTIENFONDS:
                    return 0.051M;
                case Renditevorschlag.TAGESGELD:
                default:
                    return 0.0035M;
            }
        }

        /// <summary>
        /// Stores the proposal only, leaving the individual yield, the dirty flag and the event
        /// untouched.
        /// </summary>
        public void setRenditevorschlagOhneDataChange(Renditevorschlag value)
        {
            if (this.renditevorschlag != value)
            {
                this.renditevorschlag = value;
            }
        }

        public decimal getIndividuelleRenditeVorSteuer()
        {
            return this.individuelleRenditeVorSteuer;
        }

        public void setIndividuelleRenditeVorSteuer(decimal value)
        {
            // Only a real change marks the results stale and notifies listeners.
            if (this.individuelleRenditeVorSteuer != value)
            {
                this.individuelleRenditeVorSteuer = value;
                this.dirty = true;
                doDataChangedEvent();
            }
        }



        /// <summary>
        /// Both calculations share the single dirty flag, so they are always refreshed together;
        /// results stay cached until a flagged change occurs.
        /// </summary>
        protected void cleanUp()
        {
            if (dirty == false)
            {
                return;
            }

            calculateChartData();
            calculateRenditeminderung();

            this.dirty = false;
        }

        private void calculateChartData()
        {

            // A new list is built each time, so lists returned earlier keep their old values.
            this.summeNettorenten = new ListJN<KeyValuePairJN<int, decimal>>();

            decimal summeNettorente = new decimal(0);
            decimal summeBruttorente = new decimal(0);
            decimal summeSozialversicherungsbelastung = new decimal(0);

            this.breakEventNichtErreicht = true;

            // Ages use calendar years only: a payout in 2040 for a customer born in 1975 is
            // recorded as age 65.
            int geburtsjahr = getKunde().getInteressent().getGeburtsdatum().getYear();

            ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types.Versorgungsweg vsg = this.versorgungsWegBasisrente.getVersorgungswegeOutput().getVersorgungGesamt();
            // Sums accumulate over the payout entries in the order returned, so each list entry
            // holds the net total up to that year.
            foreach (var lp in vsg.getLeistungsphase())
            {
                summeBruttorente += lp.getBruttorente();
                // Tax and social-insurance charges are combined into one running sum.
                summeSozialversicherungsbelastung += lp.getSteuerbelastung() + lp.getSozialversicherungsbelastung();
                summeNettorente += lp.getNettorente();

                this.summeNettorenten.add(new KeyValuePairJN<int, decimal>(lp.getAuszahlungsjahr() - geburtsjahr, summeNettorente));

                // Only the first year whose cumulative net reaches the net contributions is
                // captured. With contributions of 100000 and running sums of 96000 then 104000,
                // the second year wins with 104000. If no year reaches it, the break-even fields
                // keep their previous values and the flag stays true.
                if (this.breakEventNichtErreicht &&
                    (summeNettorente >= this.versorgungsWegBasisrente.getNettoBeitraege()))
                {
                    this.breakEvenRentenSumme = summeNettorente;
                    this.breakEvenAlter = lp.getAuszahlungsjahr() - getKunde().getInteressent().getGeburtsdatum().getYear();
                    // Counts the payout years inclusively: a start in 2040 and a crossing in 2042
                    // give 3 years.
                    this.breakEvenAnzahlJahre = lp.getAuszahlungsjahr() - this.versorgungsWegBasisrente.getRentenbeginnJahr().getYear() + 1;
                    this.breakEvenBruttoRentenSumme = summeBruttorente;
                    this.breakEvenStererSozialversicherungsbelastungSumme = summeSozialversicherungsbelastung;

                    this.breakEventNichtErreicht = false;
                }
            }
        }

        private void calculateRenditeminderung()
        {
            // A tax service built from the customer supplies the flat-rate capital gains tax rate.
            ZaldeNor.Steuer.Input.IInputSteuer inputSteuer = new InputSteuer(getKunde());

            SteuerService steuerService = new SteuerService(inputSteuer);

            Decimal steuersatz = steuerService.getOutput().getAbgeltungsteuersatz();
            Decimal netto = this.versorgungsWegBasisrente.getNettorendite();

            // All three yields are reset so that they read zero whenever the guard below fails.
            this.renditeVorSteuer = new decimal(0);
            this.renditeMinderungSteuer = new decimal(0);
            this.renditeNachSteuer = new decimal(0);

            // A rate below 1 keeps the division by (1 - rate) defined, and a negative net yield
            // leaves every yield at zero in both branches.
            if ((steuersatz < new decimal(1)) &&
                (netto >= new decimal(0)))
            {
                if (this.renditevorgabe == Renditevorgabe.GESAMTRENDITE)
                {
                    // Grosses the net yield up: a net yield of 0.03 at a rate of 0.25 gives 0.04
                    // before tax and a reduction of 0.01, so the after-tax value returns to the
                    // net yield.
                    this.renditeVorSteuer = this.versorgungsWegBasisrente.getNettorendite() / (1 - steuersatz);
                    this.renditeMinderungSteuer = this.renditeVorSteuer * steuersatz;
                    this.renditeNachSteuer = this.renditeVorSteuer - this.renditeMinderungSteuer;
                }
                else
                {
                    // Applies the tax to the user's yield: 0.051 at a rate of 0.25 gives a
                    // reduction of 0.01275 and 0.03825 after tax.
                    this.renditeVorSteuer = this.individuelleRenditeVorSteuer;
                    this.renditeMinderungSteuer = this.individuelleRenditeVorSteuer * steuersatz;
                    this.renditeNachSteuer = this.individuelleRenditeVorSteuer - this.renditeMinderungSteuer;
                }
            }
        }

        /// <summary>
        /// Uses the same formula as the individual branch, but with a caller-supplied tax output,
        /// and changes no state.
        /// </summary>
        public decimal calculateRenditeMinderung(IOutputSteuer outputSteuer, decimal rendite)
        {

            Decimal steuersatz = outputSteuer.getAbgeltungsteuersatz();

            return rendite * steuersatz;
        }

        /// <summary>
        /// Returns rendite times (1 - rate), for example 0.04 at 0.25 gives 0.03; no fields are
        /// touched.
        /// </summary>
        public decimal calculateRenditeNachSteuer(IOutputSteuer outputSteuer, decimal rendite)
        {

            Decimal steuersatz = outputSteuer.getAbgeltungsteuersatz();

            return rendite - (rendite * steuersatz);
        }

        public int getBreakEvenAlter()
        {
            // Every result getter recalculates first when the flag is set, so values read after a
            // flagged change are current.
            this.cleanUp();
            return this.breakEvenAlter;
        }

        public decimal getBreakEvenRentenSumme()
        {
            this.cleanUp();
            return this.breakEvenRentenSumme;
        }

        public decimal getRenditeVorSteuer()
        {
            this.cleanUp();
            return this.renditeVorSteuer;
        }

        public decimal getRenditeNachSteuer()
        {
            this.cleanUp();
            return this.renditeNachSteuer;
        }

        public decimal getRenditeMinderungSteuer()
        {
            this.cleanUp();
            return this.renditeMinderungSteuer;
        }

        public int getBreakEvenAnzahlJahre()
        {
            this.cleanUp();
            return this.breakEvenAnzahlJahre;
        }

        public IListJN<KeyValuePairJN<int, decimal>> getSummeNettorenten()
        {
            this.cleanUp();
            return this.summeNettorenten;
        }

        public decimal getSummeNettobeitragGesamt()
        {
            this.cleanUp();
            // Returns the last running total, which is the net pension summed over the whole
            // payout phase; this needs at least one payout entry.
            return this.summeNettorenten.get(this.summeNettorenten.size() - 1).getValue();
        }

        public bool getBreakEventNichtErreicht()
        {
            this.cleanUp();
            return this.breakEventNichtErreicht;
        }

        public decimal getBreakEvenBruttoRentenSumme()
        {
            this.cleanUp();
            return this.breakEvenBruttoRentenSumme;
        }

        public decimal getBreakEvenStererSozialversicherungsbelastungSumme()
        {
            this.cleanUp();
            return this.breakEvenStererSozialversicherungsbelastungSumme;
        }

        /// <summary>
        /// The properties delegate to the get/set methods, so the change checks and events apply to
        /// them as well.
        /// </summary>
        public VersorgungsWegBasisrente VersorgungsWegBasisrente
        {
            get { return this.getVersorgungsWegBasisrente(); }
            set { this.setVersorgungsWegBasisrente(value); }
        }

        public int BeginnLeistungsphase
        {
            get { return this.getBeginnLeistungsphase(); }
            set { this.setBeginnLeistungsphase(value); }
        }



        public Renditevorgabe Renditevorgabe
        {
            get { return this.getRenditevorgabe(); }
            set { this.setRenditevorgabe(value); }
        }

        public decimal IndividuelleRenditeVorSteuer
        {
            get { return this.getIndividuelleRenditeVorSteuer(); }
            set { this.setIndividuelleRenditeVorSteuer(value); }
        }

        public Renditevorschlag Renditevorschlag
        {
            get { return this.getRenditevorschlag(); }
            // Assigning through the property uses the variant without a data change, so it leaves
            // the individual yield and the dirty flag as they are.
            set { this.setRenditevorschlagOhneDataChange(value); }
        }
    }
}
