/*
 * Holds the capital values of one pension route at pension start, their split into shares, and a
 * set of fund-yield and tax figures that are only stored and read back here. The constructors that
 * take input, output and a route create a RechnerKapital over that input and output. They fill the
 * share values and the all-years series through one calculator call each, always passing the
 * route. The three-argument and per-person constructors also get both capital values from the
 * calculator, while the combined constructor adds up the capital values already held by the VI and
 * PA routes. The parameterless constructor computes nothing and leaves every number at zero; a new
 * Versorgungsweg starts with an instance built this way.
 */
namespace ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types
{
    using System.Runtime.CompilerServices;
    using ZaldeNor.Calc_Base_Versorgungswege.Input;
    using ZaldeNor.Calc_Base_Versorgungswege.Rechner;
    using ZaldeNor.Calc_Financial.Types;
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    /// <summary>
    /// Each instance belongs to one route. Its fields are written either by a constructor or by
    /// outside callers through the setters, and no getter computes anything.
    /// </summary>
    public class Kapitalwerte
    {
        /// <summary>
        /// Like most fields below, this is written only through its setter. No constructor here
        /// computes it, so it stays zero until a caller sets it.
        /// </summary>
        private decimal endSteuerabschlag;
        /// <summary>
        /// Input and output are stored by the constructors and handed to RechnerKapital.
        /// berechneGesamtKapital also writes the combined known capital into the input's total
        /// person.
        /// </summary>
        private VersorgungswegeInput input;
        /// <summary>
        /// Every constructor starts this as an empty list, so the getter returns a list rather than
        /// null until setErtragInvestmentfondsAlleJahre replaces it.
        /// </summary>
        private IListJN<ErtragInvestmentfonds> ertragInvestmentfondsAlleJahre;

        // steuerfreier Anteil bei DKM (= endSteuerabschlag wie in Excel Rechner Zinsen)
        private decimal ertragRentenbeginnjahrEndSteuerabschlagSteuerfrei;
        /// <summary>
        /// The ertragRentenbeginnjahr fields are reached through accessors whose names leave out
        /// Rentenbeginnjahr; for example, getErtragEndSteuerabschlag reads this field.
        /// </summary>
        private decimal ertragRentenbeginnjahrEndSteuerabschlag;
        private decimal ertragRentenbeginnjahrEndSteuerabschlagNachTeilfreistellung;
        private decimal ertragRentenbeginnjahrNachTeilfreistellung;
        private decimal ertragRentenbeginnjahrVorTeilfreistellung;
        private decimal ertragRentenbeginnjahrSteuerfrei;
        private decimal ertragRentenbeginnjahrSteuerpflichtig;
        private decimal ertragRentenbeginnjahrSteuerpflichtigerAnteil;
        /// <summary>
        /// teilfreistellung and satzTeilfreistellung are separate values with separate accessors,
        /// and nothing here derives one from the other.
        /// </summary>
        private decimal teilfreistellung;
        private decimal steuerfreierErtragNachTeilfreistellung;
        private decimal kapitalwertAnteilArbeitgeberfoerderung;
        /// <summary>
        /// Set by every computing constructor from berechneKapitalWertAlleJahre. It stays null in
        /// an instance built by the parameterless constructor.
        /// </summary>
        private OutputEndKapitalwertEinerZahlungsreihe kapitalwertAlleJahre;
        private decimal kapitalwertAnteilNettobeitrag;
        private decimal kapitalwertAnteilSteuerersparnis;
        private decimal kapitalwertAnteilSozialversicherungsersparnis;
        private decimal kapitalwertAnteilSonstigeFoerderung;
        private decimal kapitalwertAnteilZinsen;
        private decimal kapitalwertRentenBeginnJahr;
        private decimal kapitalwertRentenBeginnJahrVorSteuer;
        /// <summary>
        /// Only set through setKapitalWertVorEndSteuerabschlagAlleJahre. No constructor fills it,
        /// so it is null until a caller does.
        /// </summary>
        private OutputEndKapitalwertEinerZahlungsreihe kapitalwertVorEndSteuerabschlagAlleJahre;
        private decimal kapitalwertVorEndSteuerabschlagRentenbeginnJahr;
        private bool relevanterSteuersatzEntsprichtAbgeltungsteuersatz;
        private decimal satzTeilfreistellung;
        private decimal summeAusgabeaufschlag;
        private decimal summeErtragThesauriert;
        private decimal summeErtragThesauriertAlleJahre;
        private decimal summeErtragThesauriertOhneBestand2008;
        private decimal summeHochrechnungSteuerVorabpauschale;
        private decimal summeSteuerVorabpauschale;
        private decimal summeVorabpauschale;
        private Versorgungsweg versorgungsweg;
        /// <summary>
        /// Set only by the four-argument constructor and by setVIPA, and read by berechneKapital
        /// for its calculator. The other constructors leave it at the enum's default value.
        /// </summary>
        private Common_Base_Calc.Types.Enums.VIPA vipa;
        private decimal zinsAnsparphaseNachSofortSteuer;
        private VersorgungswegeOutput output;
        private decimal relevanterSteuersatz;

        /// <summary>
        /// Builds an empty holder with nothing computed. Versorgungsweg creates one this way, so a
        /// new route has a Kapitalwerte object that berechneGesamtKapital can write into.
        /// </summary>
        public Kapitalwerte()
        {
            this.ertragInvestmentfondsAlleJahre = new ListJN<ErtragInvestmentfonds>();
        }

        /// <summary>
        /// Input and output are assigned before the calculator is created, because the calculator
        /// is built from getInput and getOutput. Unlike berechneKapital, this path passes no VIPA
        /// to RechnerKapital, and the vipa field keeps its default. The nine calls below run in the
        /// same order as in berechneKapital.
        /// </summary>
        public Kapitalwerte(VersorgungswegeInput input, VersorgungswegeOutput output, Versorgungsweg versorgungsweg)
        {
            this.input = input;
            this.output = output;
            this.setVersorgungsweg(versorgungsweg);
            this.ertragInvestmentfondsAlleJahre = new ListJN<ErtragInvestmentfonds>();

            // One calculator instance serves all nine calls below.
            var rechner = new RechnerKapital(this.getInput(), this.getOutput());

            this.setKapitalwertRentenBeginnJahrVorSteuer(rechner.berechneKapitalWertRentenBeginnJahrVorSteuer(this.getVersorgungsweg()));
            this.setKapitalwertRentenBeginnJahr(rechner.berechneKapitalWertRentenBeginnJahr(this.getVersorgungsweg()));
            this.setKapitalwertAnteilNettobeitrag(rechner.berechneKapitalwertAnteilNettobeitrag(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSonstigeFoerderung(rechner.berechneKapitalwertAnteilSonstigeFoerderung(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSteuerersparnis(rechner.berechneKapitalwertAnteilSteuerersparnis(this.getVersorgungsweg()));
            this.setKapitalwertAnteilZinsen(rechner.berechneKapitalwertAnteilZinsen(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSozialversicherungsersparnis(rechner.berechneKapitalwertAnteilSozialversicherungsersparnis(this.getVersorgungsweg()));
            this.setKapitalwertAnteilArbeitgeberfoerderung(rechner.berechneKapitalwertAnteilArbeitgeberFoerderung(this.getVersorgungsweg()));
            this.setKapitalwertAlleJahre(rechner.berechneKapitalWertAlleJahre(this.getVersorgungsweg()));
        }

        /// <summary>
        /// vipa is assigned before berechneKapital runs, because that method reads it through
        /// getVIPA. berechneKapital is virtual, so an override in a derived class runs here, before
        /// that class's own constructor body.
        /// </summary>
        public Kapitalwerte(VersorgungswegeInput input, VersorgungswegeOutput output, Versorgungsweg versorgungsweg, Common_Base_Calc.Types.Enums.VIPA vipa)
        {
            this.input = input;
            this.output = output;
            this.vipa = vipa;
            this.setVersorgungsweg(versorgungsweg);
            this.ertragInvestmentfondsAlleJahre = new ListJN<ErtragInvestmentfonds>();
            this.berechneKapital();
        }

        /// <summary>
        /// Builds the combined result for both persons. berechneGesamtKapital adds up the capital
        /// values held by the VI and PA routes' Kapitalwerte, so those should be computed first. A
        /// route still holding its parameterless Kapitalwerte contributes zero to the sums.
        /// </summary>
        public Kapitalwerte(VersorgungswegeInput input, VersorgungswegeOutput output, Versorgungsweg versorgungsweg, Versorgungsweg versorgungswegVI, Versorgungsweg versorgungswegPA)
        {
            this.input = input;
            this.output = output;
            this.setVersorgungsweg(versorgungsweg);
            this.ertragInvestmentfondsAlleJahre = new ListJN<ErtragInvestmentfonds>();
            this.berechneGesamtKapital(versorgungswegVI, versorgungswegPA);
        }

        public void setVersorgungsweg(Versorgungsweg value)
        {
            this.versorgungsweg = value;
        }

        public Versorgungsweg getVersorgungsweg()
        {
            return this.versorgungsweg;
        }

        /// <summary>
        /// Changing vipa after construction recomputes nothing; it only affects a later
        /// berechneKapital call.
        /// </summary>
        public void setVIPA(Common_Base_Calc.Types.Enums.VIPA value)
        {
            this.vipa = value;
        }

        public Common_Base_Calc.Types.Enums.VIPA getVIPA()
        {
            return this.vipa;
        }

        /// <summary>
        /// Replacing input or output reruns no calculation, so the values already stored keep the
        /// earlier results.
        /// </summary>
        public void setInput(VersorgungswegeInput value)
        {
            this.input = value;
        }

        public VersorgungswegeInput getInput()
        {
            return this.input;
        }

        public void setOutput(VersorgungswegeOutput value)
        {
            this.output = value;
        }

        public VersorgungswegeOutput getOutput()
        {
            return this.output;
        }

        /// <summary>
        /// Per-person calculation. It needs input, output, route and VIPA to be set. The capital
        /// values, the shares and the yearly series each get their own calculator calls.
        /// </summary>
        protected virtual void berechneKapital()
        {
            // The calculator is created with this person's VIPA, unlike in the three-argument
            // constructor, and is reused for every call below.
            var rechner = new RechnerKapital(this.input, this.output, this.getVIPA());

            // The before-tax value comes from the same call that the other constructor uses for
            // the before-tax value.
            this.setKapitalwertRentenBeginnJahrVorSteuer(rechner.berechneKapitalWertRentenBeginnJahrVorSteuer(this.getVersorgungsweg()));
            // The after-tax capital at pension start comes from its own calculator call, so it can
            // differ from the before-tax value.
            this.setKapitalwertRentenBeginnJahr(rechner.berechneKapitalWertRentenBeginnJahr(this.getVersorgungsweg()));
            this.setKapitalwertAnteilNettobeitrag(rechner.berechneKapitalwertAnteilNettobeitrag(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSonstigeFoerderung(rechner.berechneKapitalwertAnteilSonstigeFoerderung(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSteuerersparnis(rechner.berechneKapitalwertAnteilSteuerersparnis(this.getVersorgungsweg()));
            this.setKapitalwertAnteilZinsen(rechner.berechneKapitalwertAnteilZinsen(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSozialversicherungsersparnis(rechner.berechneKapitalwertAnteilSozialversicherungsersparnis(this.getVersorgungsweg()));
            this.setKapitalwertAnteilArbeitgeberfoerderung(rechner.berechneKapitalwertAnteilArbeitgeberFoerderung(this.getVersorgungsweg()));
            // The all-years series is stored last, as the object the calculator returns.
            this.setKapitalwertAlleJahre(rechner.berechneKapitalWertAlleJahre(this.getVersorgungsweg()));
        }

        /// <summary>
        /// Adds up the per-person capital values and records the sums both on the route's attached
        /// Kapitalwerte and on this instance. The shares and the series then come from a calculator
        /// set to VIPAZusammen, not from the persons' values.
        /// </summary>
        protected void berechneGesamtKapital(Versorgungsweg versorgungswegVI, Versorgungsweg versorgungswegPA)
        {
            // VIPAZusammen is passed here, rather than this instance's vipa field, which this
            // constructor path never sets.
            var rechner = new RechnerKapital(this.input, this.output, VIPA.VIPAZusammen);

            // Writes into the Kapitalwerte that the route currently holds, which is not this
            // instance unless the route was given it earlier. For example, VI 60,000 plus PA
            // 40,000 before tax gives 100,000 stored on the route.
            this.getVersorgungsweg().getKapitalwerte().setKapitalwertRentenBeginnJahrVorSteuer(versorgungswegVI.getKapitalwerte().getKapitalwertRentenBeginnJahrVorSteuer() + versorgungswegPA.getKapitalwerte().getKapitalwertRentenBeginnJahrVorSteuer());
            this.getVersorgungsweg().getKapitalwerte().setKapitalwertRentenBeginnJahr(versorgungswegVI.getKapitalwerte().getKapitalwertRentenBeginnJahr() + versorgungswegPA.getKapitalwerte().getKapitalwertRentenBeginnJahr());

            // The total person's known capital at pension start is the sum of both persons'
            // values. The is-known flag is copied from VI alone, and PA's flag is not read.
            this.input.getPersonGesamt().setKapitalwertRentenBeginnjahrBekannt(this.input.getPersonendaten(VIPA.VI).getKapitalwertRentenBeginnjahrBekannt() + this.input.getPersonendaten(VIPA.PA).getKapitalwertRentenBeginnjahrBekannt());
            this.input.getPersonGesamt().setKapitalwertRentenBeginnjahrIstBekannt(this.input.getPersonendaten(VIPA.VI).isKapitalwertRentenBeginnjahrIstBekannt());

            // Reads the two sums back from the route's Kapitalwerte, so this instance holds the
            // same values as the route.
            this.setKapitalwertRentenBeginnJahrVorSteuer(this.getVersorgungsweg().getKapitalwerte().getKapitalwertRentenBeginnJahrVorSteuer());
            this.setKapitalwertRentenBeginnJahr(this.getVersorgungsweg().getKapitalwerte().getKapitalwertRentenBeginnJahr());
            // The share and series calls run only after the sums are on the route, and they all
            // use the VIPAZusammen calculator.
            this.setKapitalwertAnteilNettobeitrag(rechner.berechneKapitalwertAnteilNettobeitrag(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSonstigeFoerderung(rechner.berechneKapitalwertAnteilSonstigeFoerderung(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSteuerersparnis(rechner.berechneKapitalwertAnteilSteuerersparnis(this.getVersorgungsweg()));
            this.setKapitalwertAnteilZinsen(rechner.berechneKapitalwertAnteilZinsen(this.getVersorgungsweg()));
            this.setKapitalwertAnteilSozialversicherungsersparnis(rechner.berechneKapitalwertAnteilSozialversicherungsersparnis(this.getVersorgungsweg()));
            this.setKapitalwertAnteilArbeitgeberfoerderung(rechner.berechneKapitalwertAnteilArbeitgeberFoerderung(this.getVersorgungsweg()));
            this.setKapitalwertAlleJahre(rechner.berechneKapitalWertAlleJahre(this.getVersorgungsweg()));
        }

        /// <summary>
        /// berechneGesamtKapital calls this on the route's Kapitalwerte, not only on this instance,
        /// to store the summed value.
        /// </summary>
        public void setKapitalwertRentenBeginnJahrVorSteuer(decimal value)
        {
            this.kapitalwertRentenBeginnJahrVorSteuer = value;
        }

        public decimal getKapitalwertRentenBeginnJahrVorSteuer()
        {
            return this.kapitalwertRentenBeginnJahrVorSteuer;
        }

        public void setKapitalwertRentenBeginnJahr(decimal value)
        {
            this.kapitalwertRentenBeginnJahr = value;
        }

        public decimal getKapitalwertRentenBeginnJahr()
        {
            return this.kapitalwertRentenBeginnJahr;
        }

        public void setKapitalwertAnteilNettobeitrag(decimal value)
        {
            this.kapitalwertAnteilNettobeitrag = value;
        }

        public decimal getKapitalwertAnteilNettobeitrag()
        {
            return this.kapitalwertAnteilNettobeitrag;
        }

        public void setKapitalwertAnteilSteuerersparnis(decimal value)
        {
            this.kapitalwertAnteilSteuerersparnis = value;
        }

        public decimal getKapitalwertAnteilSteuerersparnis()
        {
            return this.kapitalwertAnteilSteuerersparnis;
        }

        public void setKapitalwertAnteilSonstigeFoerderung(decimal value)
        {
            this.kapitalwertAnteilSonstigeFoerderung = value;
        }

        public decimal getKapitalwertAnteilSonstigeFoerderung()
        {
            return this.kapitalwertAnteilSonstigeFoerderung;
        }

        public void setKapitalwertAnteilZinsen(decimal value)
        {
            this.kapitalwertAnteilZinsen = value;
        }

        public decimal getKapitalwertAnteilZinsen()
        {
            return this.kapitalwertAnteilZinsen;
        }

        public void setKapitalwertAnteilSozialversicherungsersparnis(decimal value)
        {
            this.kapitalwertAnteilSozialversicherungsersparnis = value;
        }

        public decimal getKapitalwertAnteilSozialversicherungsersparnis()
        {
            return this.kapitalwertAnteilSozialversicherungsersparnis;
        }

        public void setKapitalwertAnteilArbeitgeberfoerderung(decimal value)
        {
            this.kapitalwertAnteilArbeitgeberfoerderung = value;
        }

        public decimal getKapitalwertAnteilArbeitgeberfoerderung()
        {
            return this.kapitalwertAnteilArbeitgeberfoerderung;
        }

        /// <summary>
        /// Only filled from outside; no constructor sets this value.
        /// </summary>
        public void setKapitalwertVorEndSteuerabschlagRentenbeginnJahr(decimal value)
        {
            this.kapitalwertVorEndSteuerabschlagRentenbeginnJahr = value;
        }

        public decimal getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()
        {
            return this.kapitalwertVorEndSteuerabschlagRentenbeginnJahr;
        }

        public void setEndSteuerabschlag(decimal value)
        {
            this.endSteuerabschlag = value;
        }

        public decimal getEndSteuerabschlag()
        {
            return this.endSteuerabschlag;
        }

        public void setErtragEndSteuerabschlagSteuerfrei(decimal value)
        {
            this.ertragRentenbeginnjahrEndSteuerabschlagSteuerfrei = value;
        }

        public decimal getErtragEndSteuerabschlagSteuerfrei()
        {
            return this.ertragRentenbeginnjahrEndSteuerabschlagSteuerfrei;
        }

        public void setErtragEndSteuerabschlag(decimal value)
        {
            this.ertragRentenbeginnjahrEndSteuerabschlag = value;
        }

        public decimal getErtragEndSteuerabschlag()
        {
            return this.ertragRentenbeginnjahrEndSteuerabschlag;
        }

        public void setSatzTeilfreistellung(decimal value)
        {
            this.satzTeilfreistellung = value;
        }

        public decimal getSatzTeilfreistellung()
        {
            return this.satzTeilfreistellung;
        }

        public decimal getTeilfreistellung()
        {
            return this.teilfreistellung;
        }

        public void setTeilfreistellung(decimal teilfreistellung)
        {
            this.teilfreistellung = teilfreistellung;
        }

        public decimal getErtragVorTeilfreistellung()
        {
            return this.ertragRentenbeginnjahrVorTeilfreistellung;
        }

        /// <summary>
        /// Writes to ertragRentenbeginnjahrVorTeilfreistellung, whatever the parameter name says,
        /// not to any EndSteuerabschlag field.
        /// </summary>
        public void setErtragVorTeilfreistellung(decimal ertragEndSteuerabschlagVorTeilfreistellung)
        {
            this.ertragRentenbeginnjahrVorTeilfreistellung = ertragEndSteuerabschlagVorTeilfreistellung;
        }

        public decimal getErtragNachTeilfreistellung()
        {
            return this.ertragRentenbeginnjahrNachTeilfreistellung;
        }

        public void setErtragNachTeilfreistellung(decimal ertragNachTeilfreistellung)
        {
            this.ertragRentenbeginnjahrNachTeilfreistellung = ertragNachTeilfreistellung;
        }

        /// <summary>
        /// Backs ertragRentenbeginnjahrSteuerpflichtig. The separate
        /// ertragRentenbeginnjahrSteuerpflichtigerAnteil field has its own pair,
        /// getSteuerpflichtigerAnteil and setSteuerpflichtigerAnteil.
        /// </summary>
        public decimal getSteuerpflichtigerErtrag()
        {
            return this.ertragRentenbeginnjahrSteuerpflichtig;
        }

        public void setSteuerpflichtigerErtrag(decimal steuerpflichtigerErtrag)
        {
            this.ertragRentenbeginnjahrSteuerpflichtig = steuerpflichtigerErtrag;
        }

        /// <summary>
        /// Backs ertragRentenbeginnjahrSteuerfrei, which is separate from both
        /// steuerfreierErtragNachTeilfreistellung and
        /// ertragRentenbeginnjahrEndSteuerabschlagSteuerfrei.
        /// </summary>
        public decimal getSteuerfreierErtrag()
        {
            return this.ertragRentenbeginnjahrSteuerfrei;
        }

        public void setSteuerfreierErtrag(decimal steuerfreierErtrag)
        {
            this.ertragRentenbeginnjahrSteuerfrei = steuerfreierErtrag;
        }

        public decimal getSteuerfreierErtragNachTeilfreistellung()
        {
            return this.steuerfreierErtragNachTeilfreistellung;
        }

        public void setSteuerfreierErtragNachTeilfreistellung(decimal steuerfreierErtragNachTeilfreistellung)
        {
            this.steuerfreierErtragNachTeilfreistellung = steuerfreierErtragNachTeilfreistellung;
        }

        public decimal getSteuerpflichtigerAnteil()
        {
            return this.ertragRentenbeginnjahrSteuerpflichtigerAnteil;
        }

        public void setSteuerpflichtigerAnteil(decimal steuerpflichtigerAnteil)
        {
            this.ertragRentenbeginnjahrSteuerpflichtigerAnteil = steuerpflichtigerAnteil;
        }

        public void setErtragEndSteuerabschlagNachTeilfreistellung(decimal value)
        {
            this.ertragRentenbeginnjahrEndSteuerabschlagNachTeilfreistellung = value;
        }

        public decimal getErtragEndSteuerabschlagNachTeilfreistellung()
        {
            return this.ertragRentenbeginnjahrEndSteuerabschlagNachTeilfreistellung;
        }

        public void setZinsAnsparphaseNachSofortSteuer(decimal value)
        {
            this.zinsAnsparphaseNachSofortSteuer = value;
        }

        public decimal getZinsAnsparphaseNachSofortSteuer()
        {
            return this.zinsAnsparphaseNachSofortSteuer;
        }

        public void setSummeErtragThesauriert(decimal value)
        {
            this.summeErtragThesauriert = value;
        }

        public decimal getSummeErtragThesauriert()
        {
            return this.summeErtragThesauriert;
        }

        /// <summary>
        /// Stores the list reference it is given, so later changes to that list show here. A null
        /// argument makes the getter return null instead of the empty list set by the constructors.
        /// </summary>
        public void setErtragInvestmentfondsAlleJahre(IListJN<ErtragInvestmentfonds> value)
        {
            this.ertragInvestmentfondsAlleJahre = value;
        }

        public IListJN<ErtragInvestmentfonds> getErtragInvestmentfondsAlleJahre()
        {
            return this.ertragInvestmentfondsAlleJahre;
        }

        public void setSummeErtragThesauriertAlleJahre(decimal value)
        {
            this.summeErtragThesauriertAlleJahre = value;
        }

        public decimal getSummeErtragThesauriertAlleJahre()
        {
            return this.summeErtragThesauriertAlleJahre;
        }

        /// <summary>
        /// Only filled from outside, like the single-year value before the final tax deduction. The
        /// accessor name capitalises Wert, but the field does not.
        /// </summary>
        public void setKapitalWertVorEndSteuerabschlagAlleJahre(OutputEndKapitalwertEinerZahlungsreihe value)
        {
            this.kapitalwertVorEndSteuerabschlagAlleJahre = value;
        }

        public OutputEndKapitalwertEinerZahlungsreihe getKapitalWertVorEndSteuerabschlagAlleJahre()
        {
            return this.kapitalwertVorEndSteuerabschlagAlleJahre;
        }

        public void setRelevanterSteuersatz(decimal value)
        {
            this.relevanterSteuersatz = value;
        }

        public decimal getRelevanterSteuersatz()
        {
            return this.relevanterSteuersatz;
        }

        /// <summary>
        /// Defaults to false until a caller sets it; nothing here compares relevanterSteuersatz
        /// with any rate.
        /// </summary>
        public void setRelevanterSteuersatzEntsprichtAbgeltungsteuersatz(bool value)
        {
            this.relevanterSteuersatzEntsprichtAbgeltungsteuersatz = value;
        }

        public bool isRelevanterSteuersatzEntsprichtAbgeltungsteuersatz()
        {
            return this.relevanterSteuersatzEntsprichtAbgeltungsteuersatz;
        }

        /// <summary>
        /// Every computing constructor calls this last, after the share values have been stored.
        /// </summary>
        public void setKapitalwertAlleJahre(
            OutputEndKapitalwertEinerZahlungsreihe value)
        {
            this.kapitalwertAlleJahre = value;
        }

        public OutputEndKapitalwertEinerZahlungsreihe getKapitalwertAlleJahre()
        {
            return this.kapitalwertAlleJahre;
        }

        public void setSummeErtragThesauriertOhneBestand2008(decimal value)
        {
            this.summeErtragThesauriertOhneBestand2008 = value;
        }

        public decimal getSummeErtragThesauriertOhneBestand2008()
        {
            return this.summeErtragThesauriertOhneBestand2008;
        }

        public void setSummeVorabpauschale(decimal value)
        {
            this.summeVorabpauschale = value;
        }

        public decimal getSummeVorabpauschale()
        {
            return this.summeVorabpauschale;
        }

        public void setSummeSteuerVorabpauschale(decimal value)
        {
            this.summeSteuerVorabpauschale = value;
        }

        public decimal getSummeSteuerVorabpauschale()
        {
            return this.summeSteuerVorabpauschale;
        }

        public void setSummeHochrechnungSteuerVorabpauschale(decimal value)
        {
            this.summeHochrechnungSteuerVorabpauschale = value;
        }

        public decimal getSummeHochrechnungSteuerVorabpauschale()
        {
            return this.summeHochrechnungSteuerVorabpauschale;
        }

        /// <summary>
        /// Stored as given. Unlike the yield setters in Versorgungsweg, no setter in this class
        /// rounds its value.
        /// </summary>
        public void setSummeAusgabeaufschlag(decimal value)
        {
            this.summeAusgabeaufschlag = value;
        }

        public decimal getSummeAusgabeaufschlag()
        {
            return this.summeAusgabeaufschlag;
        }
    }
}
