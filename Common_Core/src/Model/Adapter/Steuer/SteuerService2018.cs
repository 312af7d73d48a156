/*
 * Computes a tax result for the year 2018 once, at construction, for VI alone or, when married,
 * for VI and PA, by running CalculatorSteuer many times over one shared, mutable IInputSteuer.
 * calculate first runs the flat-rate capital tax when there is capital income. It then loops,
 * taking the cheaper of the AST and EST tariffs and recomputing church tax until the value changes
 * by less than 1, because each church-tax figure is written back into the input for the next pass.
 * A last run with the chosen tariff yields church tax, child benefit, solidarity surcharge and the
 * marginal and average rates. Helpers overwrite input fields such as Abgeltungsteuer, Kindergeld,
 * Kinderfreibetrag and the ZVE flag, and restore only some of them, so the order of calls matters.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2018;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Util;
using System;


namespace Common_Core.Model.Adapter.Steuer
{
    public class SteuerService2018 : ISteuerService
    {

        /// <summary>
        /// Shared with every CalculatorSteuer created here; methods write intermediate values into
        /// it, so its state after construction differs from what the caller passed in.
        /// </summary>
        private readonly IInputSteuer input;
        /// <summary>
        /// Rates and amounts for 2018: child benefit stages, child allowance, church tax rate per
        /// Bundesland, and solidarity surcharge rate and thresholds.
        /// </summary>
        private readonly IKernparameterST kernparameter;

        /// <summary>
        /// Filled by CalculatorAbgeltungsteuer only when capital income is positive; otherwise it
        /// keeps its defaults, apart from the tariff set at the end of calculate.
        /// </summary>
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;

        /// <summary>
        /// Replaced several times during calculate; after construction it holds the result of the
        /// final berechne call, with church tax, child benefit, soli and rates added.
        /// </summary>
        private OutputSteuer output;

        /// <summary>
        /// All work happens here, so the getters only return results that are already finished.
        /// </summary>
        public SteuerService2018(IInputSteuer input1)
        {
            this.input = input1;
            this.output = new OutputSteuer();
            this.outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            // Must be loaded before calculate runs, because every helper reads rates from
            // kernparameter.
            this.kernparameter = KernparameterST.getKernparameter(2018);
            this.calculate();
        }

      public IOutputSteuer getOutput()
        {
            return output;
        }

        public IOutputAbgeltungSteuer getOutputAbgeltungSteuer()
        {
            return outputAbgeltungSteuer;
        }

        private void calculate()
        {

            // The flat-rate tax is computed once, before the loop, and stored in input, so each
            // later calculation run sees it.
            if (input.getEinkuenfteKapital() > 0)
            {
                CalculatorAbgeltungsteuer calc = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                calc.calculate();
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }

            bool ready = false;
            Decimal kirchensteuer = 0;
            Decimal kirchensteuervorher = 0;
            Abgeltungssteuertarif abgeltungsSteuertarif;
            // Saved so it can be restored after the loop, which forces the flag to false.
            bool zveBekannt = input.isZVEBekannt();
            // The church-tax path runs when VI is liable or, for a married couple, when either
            // spouse is liable.
            bool pflichtig = input.getPersonVI().isKirchensteuerpflichtig();
            if (input.isVerheiratet())
            {
                pflichtig = input.getPersonVI().isKirchensteuerpflichtig() || input.getPersonPA().isKirchensteuerpflichtig();
            }

            do
            {
                kirchensteuer = 0;
                // Cleared on each pass so the calculators derive taxable income from the incomes
                // rather than from a given value.
                input.setZVEBekannt(false);
                if (input.getEinkuenfteKapital() > 0)
                {
                    OutputSteuer OSteuerASTja = berechne(Abgeltungssteuertarif.AST);
                    OutputSteuer OSteuerASTnein = berechne(Abgeltungssteuertarif.EST);
                    // Only a strictly lower AST result wins; on a tie the EST variant is kept.
                    if (OSteuerASTnein.getJahressteuer() > OSteuerASTja.getJahressteuer())
                    {
                        this.output = OSteuerASTja;
                        abgeltungsSteuertarif = Abgeltungssteuertarif.AST;
                        if (pflichtig)
                        {
                            kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.AST, output.isRiester());
                        }
                    }
                    else
                    {
                        this.output = OSteuerASTnein;
                        if (pflichtig)
                        {
                            kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.EST, output.isRiester());
                        }
                        abgeltungsSteuertarif = Abgeltungssteuertarif.EST;
                    }

                }
                else
                {
                    abgeltungsSteuertarif = Abgeltungssteuertarif.AST;
                    this.output = berechne(Abgeltungssteuertarif.AST);
                    if (pflichtig)
                    {
                        kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.AST, output.isRiester());
                    }
                }

                // Prüfen, ob Kirchensteuer konvergiert
                if (Math.Abs(kirchensteuer - kirchensteuervorher) < 1)
                {
                    ready = true;
                }
                kirchensteuervorher = kirchensteuer;
                // Feeds the new church tax into the next pass, which changes the tax that the
                // following pass computes.
                input.setKirchensteuer(kirchensteuervorher);
            } while (!ready);

            outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungsSteuertarif);
            input.setZVEBekannt(zveBekannt);

            Decimal KISTAnteilig = output.getKISTAnteilig();
            if (abgeltungsSteuertarif == Abgeltungssteuertarif.EST)
            {
                // Under the EST tariff, the church tax computed for capital income is added to the
                // church tax in input before the final run.
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }

            // Final run, with the original ZVE flag restored and the converged church tax in
            // input.
            this.output = berechne(abgeltungsSteuertarif);

            if (pflichtig)
            {
                kirchensteuer = ermittleKirchensteuer(abgeltungsSteuertarif, output.isRiester());
                output.setKirchensteuer(kirchensteuer);
            }

            // Reports child benefit for every eligible child, whatever allowance split berechneII
            // chose.
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

            // Must run before ermittleKirchenGrenzsteuersatz, which reads the soli marginal rate
            // that this call stores on output.
            Decimal soli = ermittleSoli(abgeltungsSteuertarif);
            output.setSolidaritaetszuschlag(soli);
            if (abgeltungsSteuertarif == Abgeltungssteuertarif.EST)
            {
                // Under the EST tariff, the soli on capital income computed by
                // CalculatorAbgeltungsteuer is added to the soli on the other income.
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() + outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            if (pflichtig)
            {
                ermittleKirchenGrenzsteuersatz(KISTAnteilig);
            }

            ermittleDurschschnittsSteuersatz();
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());

        }

        /// <summary>
        /// Derives an effective flat-rate tax rate that includes soli and, where due, church tax.
        /// For a married couple it is the mean of the two spouses' rates, rounded to 4 places.
        /// </summary>
        private Decimal ermittleAbgeltungsteuersatz()
        {
            Decimal abschlagsSteuersatzEinkommensteuerVI = getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
            Decimal abschlagsSteuersatzGesamtVI = getAbschlagsSteuersatzGesamt(VIPA.VI, abschlagsSteuersatzEinkommensteuerVI);


            if (input.isVerheiratet())
            {
                Decimal abschlagsSteuersatzEinkommensteuerPA = getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
                Decimal abschlagsSteuersatzGesamtPA = getAbschlagsSteuersatzGesamt(VIPA.PA, abschlagsSteuersatzEinkommensteuerPA);
                return MathUtilsJN.round((abschlagsSteuersatzGesamtVI + abschlagsSteuersatzGesamtPA) / 2, 4);
            }
            else
            {
                return MathUtilsJN.round(abschlagsSteuersatzGesamtVI, 4);
            }
        }

        /// <summary>
        /// Example with a soli rate of 0.055 and a church rate of 0.09: a liable person gets
        /// 0.244499 × 1.145 = 0.279951, and a person who is not liable gets 0.25 × 1.055 = 0.26375.
        /// </summary>
        private Decimal getAbschlagsSteuersatzGesamt(VIPA vipa, Decimal abschlagsSteuersatzEinkommensteuer)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
            {
                return abschlagsSteuersatzEinkommensteuer * (1 + kernparameter.getSolidaritaetszuschlagSatz() + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }
            else
            {
                return abschlagsSteuersatzEinkommensteuer * (1 + kernparameter.getSolidaritaetszuschlagSatz());
            }
        }

        private Decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
            {
                // Lowers the 25% base rate when church tax applies; with a church rate of 0.09 the
                // result is 1 / 4.09 = 0.244499.
                return 1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }
            else
            {
                return 0.25M;
            }
        }

        /// <summary>
        /// Divides annual tax plus church tax plus soli by taxable income plus flat-rate income.
        /// Example: 12000 over 50000 + 0 gives 0.24. When the divisor is zero, the division is
        /// skipped.
        /// </summary>
        private void ermittleDurschschnittsSteuersatz()
        {
            Decimal steuern = output.getJahressteuer() + output.getKirchensteuer() + output.getSolidaritaetszuschlag();
            if (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST() != 0)
            {
                steuern = steuern / (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST());
            }
            output.setDurschschnittSteuersatz(MathUtilsJN.round(steuern, 4));
          

        }

        /// <summary>
        /// Works out whether claiming the Riester contributions of VI, plus PA when married, lowers
        /// the tax. If the total is above zero, both variants are computed and the one with the
        /// lower annual tax is kept, with a tie going to the Riester variant. The chosen flag is
        /// stored on the result.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            bool mitRiester = false;
            OutputSteuer output;
            Decimal summeRiester = input.getPersonVI().getRiesterbeitrag();
            if (input.isVerheiratet())
            {
                summeRiester += input.getPersonPA().getRiesterbeitrag();
            }
            if (summeRiester > 0)
            {
                OutputSteuer outputOmRiesterBerechnung = berechneII(abgeltungssteuertarif, true);
                OutputSteuer outputOhneRiesterBerechnung = berechneII(abgeltungssteuertarif, false);
                if (outputOmRiesterBerechnung.getJahressteuer() > outputOhneRiesterBerechnung.getJahressteuer())
                {
                    output = outputOhneRiesterBerechnung;
                }
                else
                {
                    mitRiester = true;
                    output = outputOmRiesterBerechnung;
                }
            }
            else
            {

                output = berechneII(abgeltungssteuertarif, false);
            }
            output.setRiester(mitRiester);
            return output;
        }

        /// <summary>
        /// Computes a tax result for the given tariff and Riester choice. When there are eligible
        /// children, it also picks how many of them, in list order, receive the child allowance
        /// instead of child benefit. The OutputSteuer is reused by each calculator run, so each run
        /// overwrites it.
        /// </summary>
        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester)
        {
            // Both are reset so the first run is a baseline with no child allowance and no benefit
            // offset.
            input.setKindergeld(0);
            input.setKinderfreibetrag(0);
            OutputSteuer Output = new OutputSteuer();
            CalculatorSteuer calc = new CalculatorSteuer(input, Output, abgeltungssteuertarif, riester, true);
            calc.calculate();
            if (input.getKindergeldberechigteKinder().size() > 0)
            {

                // Erklärung Berechnung
                // Solange mit- bzw. ohne Kindform rechnen bis das Kindergeld gegengerechnet bessere ist als
                // die Berechnung ohne Kindform
                EvraRia.Collection.Interfaces.IListJN<IKind> listKinder = input.getKindergeldberechigteKinder();
                int anzahlKinder = input.getKindergeldberechigteKinder().size();
                // Tax so far with no allowances; the variable after it holds the benefit for the
                // children still on benefit, which at first is all of them.
                Decimal kalkuliertesteuerMitAlleKinderKF = Output.getJahressteuer();

                int anzahlKinderMitKinderfreibetrag = 0;
                Decimal summeKindergeldMitAlleKinder = getSummeKindergeld(anzahlKinder);
                Decimal kalkuliertesteuerMitAlleKinderKG = summeKindergeldMitAlleKinder;

                for (int i = 0; i < listKinder.size(); i++)
                {
                    // On each pass the first i+1 children get the allowance, and the remaining
                    // children keep their benefit.
                    anzahlKinderMitKinderfreibetrag = i + 1;

                    // Berücksichtigung Kinderfreibeträge
                    input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderMitKinderfreibetrag));
                    calc = new CalculatorSteuer(input, Output, abgeltungssteuertarif, riester, true);
                    calc.calculate();
                    Decimal steuerMitKF = Output.getJahressteuer();

                    // Example: with 3 children and 2 of them on the allowance, this is the benefit
                    // of all 3 minus that of the first 2, which is the third child's benefit.
                    Decimal kindergeld = getSummeKindergeld(anzahlKinder) - getSummeKindergeld(anzahlKinderMitKinderfreibetrag);

                    // Stops as soon as tax minus the remaining benefit is no better than in the
                    // previous step. Example: a baseline of 10000 − 4000 = 6000 against 8500 −
                    // 2000 = 6500 breaks with a count of 0. If no pass breaks, all children get
                    // the allowance.
                    if (kalkuliertesteuerMitAlleKinderKF - kalkuliertesteuerMitAlleKinderKG <= steuerMitKF - kindergeld)
                    {
                        anzahlKinderMitKinderfreibetrag--;
                        break;
                    }

                    kalkuliertesteuerMitAlleKinderKF = steuerMitKF;
                    kalkuliertesteuerMitAlleKinderKG = kindergeld;
                }

                // The final run uses the chosen count both for the allowance and for the benefit
                // of those same children.
                input.setKindergeld(getSummeKindergeld(anzahlKinderMitKinderfreibetrag));
                input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderMitKinderfreibetrag));
                calc = new CalculatorSteuer(input, Output, abgeltungssteuertarif, riester, true);
                calc.calculate();

            }
            return Output;
        }



        /// <summary>
        /// Adds up benefit for the first anzahlKinder eligible children in list order. Children 1
        /// and 2 use stage 1, child 3 uses stage 2, and every later child uses stage 3, each scaled
        /// by that child's factor sum. A count of 0 yields 0.
        /// </summary>
        private Decimal getSummeKindergeld(int anzahlKinder)
        {
            int counter = 0;
            Decimal summeKindergeld = 0;
            foreach (IKind k in input.getKindergeldberechigteKinder())
            {
                if (counter < anzahlKinder)
                {
                    if (counter < 2)
                    {
                        summeKindergeld += kernparameter.getKindergeldStufe1() * k.getSummeKinderfreibetragFaktoren();
                    }
                    else if (counter == 2)
                    {
                        summeKindergeld += kernparameter.getKindergeldStufe2() * k.getSummeKinderfreibetragFaktoren();
                    }
                    else
                    {
                        summeKindergeld += kernparameter.getKindergeldStufe3() * k.getSummeKinderfreibetragFaktoren();
                    }
                    counter++;
                }
            }
            return summeKindergeld;
        }

        /// <summary>
        /// Adds up the child allowance scaled by each child's factor sum for the first anzahlKinder
        /// children in list order; there is no staging.
        /// </summary>
        private Decimal getKinderfreibetraege(int anzahlKinder)
        {
            Decimal summeKinderfreibetraege = 0;
            int counter = 0;
            foreach (IKind k in input.getKindergeldberechigteKinder())
            {
                if (counter < anzahlKinder)
                {
                    summeKinderfreibetraege += kernparameter.getKinderfreibetrag() * k.getSummeKinderfreibetragFaktoren();
                }
                counter++;
            }
            return summeKinderfreibetraege;

        }
        /// <summary>
        /// Computes church tax from a run with no flat-rate tax, allowances for all children and no
        /// benefit. It saves and restores those three input fields, and stores the liable share of
        /// the church rate on output as KISTAnteilig.
        /// </summary>
        private Decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester)
        {
            Decimal kirchensteuer = 0;
            Decimal abgelttungssteuer = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0);
            Decimal kinderfreibetrag = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            Decimal kindergeld = input.getKindergeld();
            input.setKindergeld(0);
            OutputSteuer outputsteuerAlt = new OutputSteuer();
            CalculatorSteuer calc = new CalculatorSteuer(input, outputsteuerAlt, abgeltungssteuertarif, mitRiester, true);
            calc.calculate();

            Decimal kistAnteilig = 0;
            // The rate follows VI's Bundesland; the couple branch below uses PA's Bundesland when
            // PA is the liable spouse.
            Decimal KistSatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
            if (input.isVerheiratet())
            {
                if (input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                {
                    // When both spouses are liable, or for VI alone, the full joint tax is charged
                    // at the full rate, and the share equals the rate.
                    kirchensteuer = outputsteuerAlt.getJahressteuer() * KistSatz;
                    kistAnteilig = KistSatz;
                }
                else
                {
                    Decimal KistSatzZuNichtPflichtigerPerson = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    // Outside Bayern, the tax is split by separately computed taxes for each
                    // spouse; in Bayern, the split uses income sums instead.
                    if (input.getPersonVI().getBundesland() != Bundesland.BAYERN)
                    {

                        bool zveBekannt = input.isZVEBekannt();
                        Decimal zveBekanntWert = input.getZVEBekanntWert();
                        Decimal KistVorUmrechng = input.getKirchensteuer();
                        input.setKirchensteuer(0);
                        // Each spouse's income sum is fed in as a known taxable income, with
                        // church tax cleared and no Riester deduction, so each run gives that
                        // spouse's own tax.
                        input.setZVEBekannt(true);

                        input.setZVEBekanntWert(outputsteuerAlt.getSummeEinkuenfteVI());
                        OutputSteuer outputsteuerFuerVI = new OutputSteuer();
                        calc = new CalculatorSteuer(input, outputsteuerFuerVI, abgeltungssteuertarif, false, false);
                        calc.calculate();

                        OutputSteuer outputsteuerFuerPA = new OutputSteuer();
                        input.setZVEBekanntWert(outputsteuerAlt.getSummeEinkuenftePA());
                        calc = new CalculatorSteuer(input, outputsteuerFuerPA, abgeltungssteuertarif, false, false);
                        calc.calculate();

                        // Restores the three fields changed above, so the outer loop still sees
                        // its own church tax and ZVE settings.
                        input.setZVEBekannt(zveBekannt);
                        input.setZVEBekanntWert(zveBekanntWert);
                        input.setKirchensteuer(KistVorUmrechng);

                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                        {
                            if (outputsteuerFuerVI.getJahressteuer() + outputsteuerFuerPA.getJahressteuer() != 0)
                            {
                                // Example: separate taxes of 6000 (VI) and 2000 (PA) with PA
                                // liable give a share of 0.25. A joint tax of 7000 then gives
                                // floor(1750) × 0.09 = 157.5, and a KISTAnteilig of 0.0225.
                                Decimal anteil = MathUtilsJN.round(outputsteuerFuerPA.getJahressteuer() / (outputsteuerFuerVI.getJahressteuer() + outputsteuerFuerPA.getJahressteuer()), 4);
                                kistAnteilig = KistSatzZuNichtPflichtigerPerson * anteil;

                                Decimal steuerFuerPersonMitKistPflicht = Math.Floor(outputsteuerAlt.getJahressteuer() * anteil);
                                kirchensteuer = steuerFuerPersonMitKistPflicht * KistSatzZuNichtPflichtigerPerson;

                            }
                        }
                        else
                        {
                            // Here VI is taken as the liable spouse and charged at VI's Bundesland
                            // rate; if the separate taxes sum to zero, church tax and share stay
                            // 0.
                            if (outputsteuerFuerVI.getJahressteuer() + outputsteuerFuerPA.getJahressteuer() != 0)
                            {
                                Decimal anteil = MathUtilsJN.round(outputsteuerFuerVI.getJahressteuer() / (outputsteuerFuerVI.getJahressteuer() + outputsteuerFuerPA.getJahressteuer()), 4);
                                kistAnteilig = KistSatz * anteil;

                                Decimal steuerFuerPersonMitKistPflicht = Math.Floor(outputsteuerAlt.getJahressteuer() * anteil);
                                kirchensteuer = steuerFuerPersonMitKistPflicht * KistSatz;

                            }
                        }
                    }
                    else
                    {
                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())

                        {
                            // The Bayern split uses each spouse's income sum in place of a
                            // separate tax run, with the same floor and rate steps as above.
                            if (outputsteuerAlt.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
                            {
                                Decimal anteil = MathUtilsJN.round(outputsteuerAlt.getSummeEinkuenftePA() / (outputsteuerAlt.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);

                                kistAnteilig = KistSatzZuNichtPflichtigerPerson * anteil;

                                Decimal steuerFuerPersonMitKistPflicht = Math.Floor(outputsteuerAlt.getJahressteuer() * anteil);
                                kirchensteuer = steuerFuerPersonMitKistPflicht * KistSatzZuNichtPflichtigerPerson;
                            }
                        }
                        else
                        {
                            if (outputsteuerAlt.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
                            {

                                Decimal anteil = MathUtilsJN.round(outputsteuerAlt.getSummeEinkuenfteVI() / (outputsteuerAlt.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);

                                kistAnteilig = KistSatz * anteil;

                                Decimal steuerFuerPersonMitKistPflicht = Math.Floor(outputsteuerAlt.getJahressteuer() * anteil);
                                kirchensteuer = steuerFuerPersonMitKistPflicht * KistSatz;
                            }
                        }
                    }
                }
            }
            else
            {
                kirchensteuer = outputsteuerAlt.getJahressteuer() * KistSatz;
                kistAnteilig = KistSatz;
            }

            // Written to the current output field, which calculate reads or replaces afterwards.
            output.setKISTAnteilig(kistAnteilig);


            input.setAbgeltungsteuer(abgelttungssteuer);
            input.setKinderfreibetrag(kinderfreibetrag);
            input.setKindergeld(kindergeld);
            return kirchensteuer;

        }

        /**
         * KiSt Grenzsteuersatz
         *
         * Der durch die Kirchensteuer entstehende zusätzliche Steuersatz auf
         * zusätzliche Einkünfte. Ist die Kirchensteuer als Sonderausgabe
         * abziehbar, wird der Satz iterativ um die Entlastung aus
         * Einkommensteuer-Grenzsteuersatz, Soli-Grenzsteuersatz und
         * Kirchensteuer gemindert.
         */
        private void ermittleKirchenGrenzsteuersatz(Decimal kistAnteilig)
        {
            // Caps the fixed-point loop below at 5 passes.
            int abbruch = 0;
            Decimal gstKistJeKistSatzS = 0;

            // Wenn die Kirchensteuer keine Sonderausgabe ist, gibt es auch keine Steuerersparnis
            if (!input.isKirchensteuerIstSonderausgabe())
            {
                output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
                return;
            }

            // Wenn nicht verheiratet , dann gibt es keine Grenzsteuersatzkirchensteuer, wenn keine Kirchensteuerpflichtigkeit
            if (!input.isVerheiratet() && !input.getPersonVI().isKirchensteuerpflichtig())
            {
                output.setGrenzsteuersatzKirchensteuer(0);
                return;
            }

            // Repeats new = share × (1 − income-tax marginal × (1 + soli marginal + previous))
            // until two rounded values match. Example with 0.09, 0.42 and 0.055: 0.0467, 0.0484,
            // 0.0483, 0.0483, so the result is 0.0483. A share that rounds to 0 skips the loop and
            // gives 0.
            Decimal kistAnteiligNeu = kistAnteilig;
            while ((((MathUtilsJN.round(gstKistJeKistSatzS, 4)).CompareTo(MathUtilsJN.round(kistAnteiligNeu, 4)) != 0) && (abbruch < 5)))
            {
                gstKistJeKistSatzS = MathUtilsJN.round(kistAnteiligNeu, 4);
                kistAnteiligNeu = kistAnteilig * (1 - output.getGrenzsteuersatzEinkommensteuer()
                        * (1 + output.getGrenzsteuersatzSoli() + gstKistJeKistSatzS));
                abbruch++;
            }
            output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(kistAnteiligNeu, 4));


        }

        /// <summary>
        /// Computes the solidarity surcharge from a run with no flat-rate tax, no benefit and
        /// allowances for all children, then stores the soli marginal rate. These input changes are
        /// not reverted here.
        /// </summary>
        private Decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            input.setAbgeltungsteuer(0);
            input.setKindergeld(0);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            OutputSteuer OSEST2 = new OutputSteuer();
            CalculatorSteuer calc =
                    new CalculatorSteuer(input, OSEST2, abgeltungssteuertarif, output.isRiester(), true);
            calc.calculate();
            Decimal soliFreigrenze = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            if (input.isVerheiratet())
            {
                // For a married couple the threshold is doubled.
                soliFreigrenze = soliFreigrenze * 2;
            }

            // The surcharge is the smaller of 20% of the tax above the threshold and the full rate
            // on the whole tax. Example with a threshold of 972: a tax of 1000 gives min(5.6, 55)
            // = 5.6.
            Decimal soliUeberschreitung = Math.Max(OSEST2.getJahressteuer() - soliFreigrenze, 0) * 0.2M;
            Decimal soliVollerSatz = OSEST2.getJahressteuer() * kernparameter.getSolidaritaetszuschlagSatz();
            Decimal soli = Math.Min(soliUeberschreitung, soliVollerSatz);
            ermittleSoliGrenzsteuersatz(OSEST2.getZVEinkommen());

            return MathUtilsJN.roundOff(soli);

        }

        /// <summary>
        /// Derives the soli marginal rate from taxable income: 0 up to the lower bound, a linear
        /// share of the full rate between the bounds, and the full rate above the upper bound.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(Decimal zuverstEink)
        {

            Decimal untereFreigrenze = kernparameter.getUntereZuversteuerndeEinkommenSoliFreigrenze();
            Decimal obereFreigrenze = kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();
            Decimal soliGrenzsteuersatz;
            Decimal y = zuverstEink;
            if (input.isVerheiratet())
            {
                // For a married couple, taxable income is halved before it is compared against the
                // single-person bounds.
                y = y / 2;
            }

            // The increase of the basic allowance is subtracted, and the result is rounded down to
            // whole units.
            y = Math.Floor(y - input.getErhoehungGrundfreibetrag());

            if (y <= untereFreigrenze)
            {
                soliGrenzsteuersatz = 0;
            }
            else if (y > untereFreigrenze && y <= obereFreigrenze)
            {
                // Example with bounds of 10000 and 20000: y = 15000 gives 0.5 × the soli rate.
                // Inside this range the fraction never exceeds 1.
                soliGrenzsteuersatz = Math.Min((y - untereFreigrenze) / (obereFreigrenze - untereFreigrenze), 1) * kernparameter.getSolidaritaetszuschlagSatz();
            }
            else
            {
                soliGrenzsteuersatz = kernparameter.getSolidaritaetszuschlagSatz();
            }
            output.setGrenzsteuersatzSoli(MathUtilsJN.round(soliGrenzsteuersatz, 4));
        }

    }
}
