/*
 * Holds income and expense figures for a risk analysis and derives the cover needed for the BU
 * case and for death. RisikoAnalyseDaten keeps nine income amounts, six expense amounts and an
 * existing death cover; each setter stores the value and passes the old and new values to the base
 * change handler. The derived getters recompute everything from the current inputs on every call.
 * BU need is expenses minus all income; death need uses income without the PBU amount, is scaled
 * by 200 and reduced by existing cover. Each result is floored at zero. RisikoAnalyseSzenario
 * creates the data object in initSzenario and forwards its changes in addEvents.
 */
using Common_Core.Model.SzenarioDaten;
using System;

namespace Tool_Core.RisikoAnalyse.Model.Szenariodaten
{
    /// <summary>
    /// All inputs and derived values are decimals that start at 0, so a new object reports zero for
    /// every sum and every need.
    /// </summary>
    [Serializable]
    public class RisikoAnalyseDaten : Common_Core.Basisklassen.AbstractBaseObject
    {
        /// <summary>
        /// Each setter below follows the same pattern: remember the old value, store the new one,
        /// then report both to the base.
        /// </summary>
        public void setEinnahmenAlterkasse(decimal value)
        {
            decimal alterEinnahmenAlterkasse = this.einnahmenAlterkasse;
            this.einnahmenAlterkasse = value;
            // Unlike the PVR and ELLEREL setters, no comparison is made here; the old and new
            // values both go to the base handler.
            base.doDataChangedEvent(alterEinnahmenAlterkasse, this.einnahmenAlterkasse);
        }

        public decimal getEinnahmenAlterkasse()
        {
            return this.einnahmenAlterkasse;
        }

        public void setEinnahmenBFA(decimal value)
        {
            decimal alterEinnahmenBFA = this.einnahmenBFA;
            this.einnahmenBFA = value;
            base.doDataChangedEvent(alterEinnahmenBFA, this.einnahmenBFA);
        }

        public decimal getEinnahmenBFA()
        {
            return this.einnahmenBFA;
        }

        public void setEinnahmenGebaeude(decimal value)
        {
            decimal alterEinnahmenGebaeude = this.einnahmenGebaeude;
            this.einnahmenGebaeude = value;
            base.doDataChangedEvent(alterEinnahmenGebaeude, this.einnahmenGebaeude);
        }

        public decimal getEinnahmenGebaeude()
        {
            return this.einnahmenGebaeude;
        }

        public void setEinnahmenFlaeche(decimal value)
        {
            decimal alterEinnahmenFlaeche = this.einnahmenFlaeche;
            this.einnahmenFlaeche = value;
            base.doDataChangedEvent(alterEinnahmenFlaeche, this.einnahmenFlaeche);
        }

        public decimal getEinnahmenFlaeche()
        {
            return this.einnahmenFlaeche;
        }

        public void setEinnahmenZinsenUmlauf(decimal value)
        {
            decimal alterEinnahmenZinsenUmlauf = this.einnahmenZinsenUmlauf;
            this.einnahmenZinsenUmlauf = value;
            base.doDataChangedEvent(alterEinnahmenZinsenUmlauf, this.einnahmenZinsenUmlauf);
        }

        public decimal getEinnahmenZinsenUmlauf()
        {
            return this.einnahmenZinsenUmlauf;
        }

        public void setEinnahmenZinsenPrivat(decimal value)
        {
            decimal alterEinnahmenZinsenPrivat = this.einnahmenZinsenPrivat;
            this.einnahmenZinsenPrivat = value;
            base.doDataChangedEvent(alterEinnahmenZinsenPrivat, this.einnahmenZinsenPrivat);
        }

        public decimal getEinnahmenZinsenPrivat()
        {
            return this.einnahmenZinsenPrivat;
        }

        public void setEinnahmenPBU(decimal value)
        {
            decimal alterEinnahmenPBU = this.einnahmenPBU;
            this.einnahmenPBU = value;
            base.doDataChangedEvent(alterEinnahmenPBU, this.einnahmenPBU);
        }

        public decimal getEinnahmenPBU()
        {
            return this.einnahmenPBU;
        }

        public void setEinnahmenPA(decimal value)
        {
            decimal alterEinnahmenPA = this.einnahmenPA;
            this.einnahmenPA = value;
            base.doDataChangedEvent(alterEinnahmenPA, this.einnahmenPA);
        }

        public decimal getEinnahmenPA()
        {
            return this.einnahmenPA;
        }

        public void setEinnahmenSontiges(decimal value)
        {
            decimal alterEinnahmenSontiges = this.einnahmenSontiges;
            this.einnahmenSontiges = value;
            base.doDataChangedEvent(alterEinnahmenSontiges, this.einnahmenSontiges);
        }

        public decimal getEinnahmenSontiges()
        {
            return this.einnahmenSontiges;
        }

        public void setAusgabenLeben(decimal value)
        {
            decimal alterAusgabenLeben = this.ausgabenLeben;
            this.ausgabenLeben = value;
            base.doDataChangedEvent(alterAusgabenLeben, this.ausgabenLeben);
        }

        public decimal getAusgabenLeben()
        {
            return this.ausgabenLeben;
        }

        public void setAusgabenNeben(decimal value)
        {
            decimal alterAusgabenNeben = this.ausgabenNeben;
            this.ausgabenNeben = value;
            base.doDataChangedEvent(alterAusgabenNeben, this.ausgabenNeben);
        }

        public decimal getAusgabenNeben()
        {
            return this.ausgabenNeben;
        }

        public void setAusgabenAltenteil(decimal value)
        {
            decimal alterAusgabenAltenteil = this.ausgabenAltenteil;
            this.ausgabenAltenteil = value;
            base.doDataChangedEvent(alterAusgabenAltenteil, this.ausgabenAltenteil);
        }

        public decimal getAusgabenAltenteil()
        {
            return this.ausgabenAltenteil;
        }

        public void setAusgabenKapital(decimal value)
        {
            decimal alterAusgabenKapital = this.ausgabenKapital;
            this.ausgabenKapital = value;
            base.doDataChangedEvent(alterAusgabenKapital, this.ausgabenKapital);
        }

        public decimal getAusgabenKapital()
        {
            return this.ausgabenKapital;
        }

        public void setAusgabenLeasing(decimal value)
        {
            decimal alterAusgabenLeasing = this.ausgabenLeasing;
            this.ausgabenLeasing = value;
            base.doDataChangedEvent(alterAusgabenLeasing, this.ausgabenLeasing);
        }

        public decimal getAusgabenLeasing()
        {
            return this.ausgabenLeasing;
        }

        public void setAusgabenSontiges(decimal value)
        {
            decimal alterAusgabenSontiges = this.ausgabenSontiges;
            this.ausgabenSontiges = value;
            base.doDataChangedEvent(alterAusgabenSontiges, this.ausgabenSontiges);
        }

        public decimal getAusgabenSontiges()
        {
            return this.ausgabenSontiges;
        }

        /// <summary>
        /// This is an input, not a derived value: it is the existing death cover that
        /// getBenoetigteAbsicherungTod subtracts.
        /// </summary>
        public void setVersicherungTodVorhanden(decimal value)
        {
            decimal alterVersicherungTodVorhanden = this.versicherungTodVorhanden;
            this.versicherungTodVorhanden = value;
            base.doDataChangedEvent(alterVersicherungTodVorhanden, this.versicherungTodVorhanden);
        }

        public decimal getVersicherungTodVorhanden()
        {
            return this.versicherungTodVorhanden;
        }

        public decimal getSummeEinnahmen()
        {
            // Sum of all nine income fields, recomputed on each call; the summeEinnahmen field
            // only holds the latest result.
            this.summeEinnahmen = this.getEinnahmenAlterkasse() + this.getEinnahmenBFA() + this.getEinnahmenGebaeude() + this.getEinnahmenFlaeche()
                + this.getEinnahmenZinsenUmlauf() + this.getEinnahmenZinsenPrivat() + this.getEinnahmenPBU() + this.getEinnahmenPA()
                + this.getEinnahmenSontiges();
            return this.summeEinnahmen;
        }

        public decimal getSummeEinnahmenOhnePBU()
        {
            // Same as getSummeEinnahmen without the PBU amount. Example: income totalling 2200
            // with PBU 500 gives 1700 here.
            this.summeEinnahmenOhnePBU = this.getEinnahmenAlterkasse() + this.getEinnahmenBFA() + this.getEinnahmenGebaeude() + this.getEinnahmenFlaeche()
                + this.getEinnahmenZinsenUmlauf() + this.getEinnahmenZinsenPrivat() + this.getEinnahmenPA()
                + this.getEinnahmenSontiges();
            return this.summeEinnahmenOhnePBU;
        }

        public decimal getSummeAusgaben()
        {
            // Sum of all six expense fields, recomputed on each call.
            this.summeAusgaben = this.getAusgabenLeben() + this.getAusgabenNeben()
                + this.getAusgabenAltenteil() + this.getAusgabenKapital()
                + this.getAusgabenLeasing() + this.getAusgabenSontiges();
            return this.summeAusgaben;
        }

        /// <summary>
        /// Cover need for the BU case; it calls both sum getters, so it always reflects the current
        /// inputs.
        /// </summary>
        public decimal getAbsicherungBU()
        {
            // Example: expenses 3000 and income 2200 give 800; with income 3500 the difference is
            // −500 and the check sets 0.
            this.absicherungBU = this.getSummeAusgaben() - this.getSummeEinnahmen();
            if (this.absicherungBU < 0) { this.absicherungBU = 0; }
            return this.absicherungBU;
        }

        public decimal getAbsicherungTod()
        {
            // Leaving PBU out means that with a non-negative PBU amount this need is never below
            // the BU need. Example: expenses 3000 and income 1700 without PBU give 1300.
            this.absicherungTod = this.getSummeAusgaben() - this.getSummeEinnahmenOhnePBU();
            if (this.absicherungTod < 0) { this.absicherungTod = 0; }
            return this.absicherungTod;
        }

        /// <summary>
        /// Scales the death need by a fixed factor before existing cover is subtracted.
        /// </summary>
        public decimal getVersicherungTod()
        {
            // Example: 1300 × 200 = 260000; a zero need gives 0.
            this.versicherungTod = this.getAbsicherungTod() * 200;
            return this.versicherungTod;
        }

        /// <summary>
        /// Final death-cover need. It calls getVersicherungTod, which recomputes the sums, so one
        /// call runs the whole chain from the inputs.
        /// </summary>
        public decimal getBenoetigteAbsicherungTod()
        {

            // Example: 260000 with existing cover 100000 leaves 160000; any cover above 260000
            // gives 0.
            this.benoetigteAbsicherungTod = this.getVersicherungTod() - this.getVersicherungTodVorhanden();
            if (this.benoetigteAbsicherungTod < 0) { this.benoetigteAbsicherungTod = 0; }
            return this.benoetigteAbsicherungTod;
        }

        protected override void cleanUp()
        {
        }

        /*
         * Die Einnahmen / Ausgaben
         *
         */

        private decimal einnahmenAlterkasse = 0.0M;
        /// <summary>
        /// Income inputs: getSummeEinnahmen adds all nine, and getSummeEinnahmenOhnePBU adds all
        /// but einnahmenPBU.
        /// </summary>
        private decimal einnahmenBFA = 0.0M;
        private decimal einnahmenGebaeude = 0.0M;
        private decimal einnahmenFlaeche = 0.0M;
        private decimal einnahmenZinsenUmlauf = 0.0M;
        private decimal einnahmenZinsenPrivat = 0.0M;
        /// <summary>
        /// einnahmenPBU is the one income left out of the death calculation, so it lowers the BU
        /// need but not the death need.
        /// </summary>
        private decimal einnahmenPBU = 0.0M;
        private decimal einnahmenPA = 0.0M;
        private decimal einnahmenSontiges = 0.0M;
        /// <summary>
        /// Expense inputs: getSummeAusgaben adds all six.
        /// </summary>
        private decimal ausgabenLeben = 0.0M;
        private decimal ausgabenNeben = 0.0M;
        private decimal ausgabenAltenteil = 0.0M;
        private decimal ausgabenKapital = 0.0M;
        private decimal ausgabenLeasing = 0.0M;
        private decimal ausgabenSontiges = 0.0M;

        /// <summary>
        /// Each derived getter assigns its field before returning it, and nothing else writes these
        /// fields, so each holds only its latest computed result or 0.
        /// </summary>
        private decimal summeEinnahmen = 0.0M;
        private decimal summeEinnahmenOhnePBU = 0.0M;
        private decimal summeAusgaben = 0.0M;
        private decimal absicherungBU = 0.0M;
        private decimal absicherungTod = 0.0M;
        private decimal versicherungTod = 0.0M;
        /// <summary>
        /// versicherungTodVorhanden sits among the results but is an input, written only through
        /// setVersicherungTodVorhanden.
        /// </summary>
        private decimal versicherungTodVorhanden = 0.0M;
        private decimal benoetigteAbsicherungTod = 0.0M;

        /// <summary>
        /// The properties route through the get and set methods, so assigning a property raises the
        /// same change notification as calling the setter.
        /// </summary>
        public decimal EinnahmenAlterkasse
        {
            get { return this.getEinnahmenAlterkasse(); }
            set { this.setEinnahmenAlterkasse(value); }
        }

        public decimal EinnahmenBFA
        {
            get { return this.getEinnahmenBFA(); }
            set { this.setEinnahmenBFA(value); }
        }

        public decimal EinnahmenGebaeude
        {
            get { return this.getEinnahmenGebaeude(); }
            set { this.setEinnahmenGebaeude(value); }
        }

        public decimal EinnahmenFlaeche
        {
            get { return this.getEinnahmenFlaeche(); }
            set { this.setEinnahmenFlaeche(value); }
        }

        public decimal EinnahmenZinsenUmlauf
        {
            get { return this.getEinnahmenZinsenUmlauf(); }
            set { this.setEinnahmenZinsenUmlauf(value); }
        }

        public decimal EinnahmenZinsenPrivat
        {
            get { return this.getEinnahmenZinsenPrivat(); }
            set { this.setEinnahmenZinsenPrivat(value); }
        }

        public decimal EinnahmenPBU
        {
            get { return this.getEinnahmenPBU(); }
            set { this.setEinnahmenPBU(value); }
        }

        public decimal EinnahmenPA
        {
            get { return this.getEinnahmenPA(); }
            set { this.setEinnahmenPA(value); }
        }

        public decimal EinnahmenSontiges
        {
            get { return this.getEinnahmenSontiges(); }
            set { this.setEinnahmenSontiges(value); }
        }

        public decimal AusgabenLeben
        {
            get { return this.getAusgabenLeben(); }
            set { this.setAusgabenLeben(value); }
        }

        public decimal AusgabenNeben
        {
            get { return this.getAusgabenNeben(); }
            set { this.setAusgabenNeben(value); }
        }

        public decimal AusgabenAltenteil
        {
            get { return this.getAusgabenAltenteil(); }
            set { this.setAusgabenAltenteil(value); }
        }

        public decimal AusgabenKapital
        {
            get { return this.getAusgabenKapital(); }
            set { this.setAusgabenKapital(value); }
        }

        public decimal AusgabenLeasing
        {
            get { return this.getAusgabenLeasing(); }
            set { this.setAusgabenLeasing(value); }
        }

        public decimal AusgabenSontiges
        {
            get { return this.getAusgabenSontiges(); }
            set { this.setAusgabenSontiges(value); }
        }

        public decimal VersicherungTodVorhanden
        {
            get { return this.getVersicherungTodVorhanden(); }
            set { this.setVersicherungTodVorhanden(value); }
        }

    }    // Klasse RisikoAnalyseDaten

    /// <summary>
    /// Scenario that owns one RisikoAnalyseDaten. initSzenario must run before addEvents, because
    /// addEvents registers on that object.
    /// </summary>
    [Serializable]
    public class RisikoAnalyseSzenario : Szenario
    {

        /*			
		 * Die RisikoAnalyse-Daten
		 * 
		 */
        private RisikoAnalyseDaten risikoAnalyseDaten;

        protected override void initSzenario()
        {
            base.initSzenario();
            // Each initialization starts from a new object with all amounts at 0.
            this.risikoAnalyseDaten = new RisikoAnalyseDaten();
        }

        public override void addEvents()
        {
            base.addEvents();
            // Forwards every change reported by the data object to the scenario's own change
            // handler.
            this.risikoAnalyseDaten.registerDataChangedEvent(new Common_Base.Delegates.DataChanged(this.doDataChangedEvent));
        }

        public void setRisikoAnalyseDaten(RisikoAnalyseDaten value)
        {
            // This only assigns: a replacement object is not registered for change forwarding
            // until addEvents runs again.
            this.risikoAnalyseDaten = value;
        }

        public RisikoAnalyseDaten getRisikoAnalyseDaten()
        {
            return this.risikoAnalyseDaten;
        }

        public RisikoAnalyseDaten RisikoAnalyseDaten
        {
            get { return this.getRisikoAnalyseDaten(); }
            // Writes the field directly, which has the same effect as setRisikoAnalyseDaten.
            set { this.risikoAnalyseDaten = value; }
        }

    } // von class RisikoAnalyseSzenario
} // von namespace
