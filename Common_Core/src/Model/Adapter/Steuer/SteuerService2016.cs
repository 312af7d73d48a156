/*
 * Computes a 2016 income tax result, with church tax, solidarity surcharge and the related rates,
 * for one person or a married couple by running CalculatorSteuer many times over one shared,
 * mutable input object. The constructor runs the whole calculation, and the two getters return the
 * finished results. calculate first handles flat tax on capital income, then repeats the main
 * calculation until the church tax settles. Each pass picks the cheaper of regular and flat
 * tariff; berechne picks with or without Riester, and berechneII picks how many children get the
 * allowance instead of child benefit. Helpers overwrite input fields before their own calculator
 * runs, so the order of calls in calculate matters.
 */
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2016;
using System;
namespace Common_Core.Model.Adapter.Steuer
{
    /// <summary>
    /// All work happens in the constructor, so a constructed instance already holds its final
    /// results and nothing is recomputed on later calls.
    /// </summary>
    public class SteuerService2016 : ISteuerService
    {
        /// <summary>
        /// The setters called during calculate act on the object passed to the constructor. The
        /// fields it holds at any moment reflect whichever helper wrote last.
        /// </summary>
        private readonly IInputSteuer input;

        private readonly IKernparameterST kernparameter;

        /// <summary>
        /// Filled by CalculatorAbgeltungsteuer only when capital income is positive; otherwise it
        /// stays as created.
        /// </summary>
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;

        /// <summary>
        /// Not readonly because calculate replaces it with each berechne result; getOutput returns
        /// the last one assigned.
        /// </summary>
        private OutputSteuer output;

        public SteuerService2016(IInputSteuer input1)
        {
            input = input1;
            output = new OutputSteuer();
            outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            // Must be set before calculate runs, because every helper reads rates, allowances and
            // thresholds from it.
            kernparameter = KernparameterST.getKernparameter(2016);
            calculate();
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
            // Flat tax is computed once, before the loop, and written into input so later
            // CalculatorSteuer runs see it. With zero or negative capital income this step is
            // skipped.
            if (input.getEinkuenfteKapital() > 0m)
            {
                CalculatorAbgeltungsteuer calculatorAbgeltungsteuer = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                calculatorAbgeltungsteuer.calculate();
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }

            var found = false;
            decimal previousKirchensteuer = 0m;
            var abgeltungssteuertarif = Abgeltungssteuertarif.REGELSTEUER;
            // The caller's flag is saved here because the loop forces it to false; it is restored
            // after the loop ends.
            var zVEBekannt = input.isZVEBekannt();
            var kirchensteuerpflichtig = input.getPersonVI().isKirchensteuerpflichtig();
            // For a married couple, church tax is computed if either partner is liable.
            if (input.isVerheiratet())
            {
                kirchensteuerpflichtig = input.getPersonVI().isKirchensteuerpflichtig() || input.getPersonPA().isKirchensteuerpflichtig();
            }

            decimal newKirchensteuer;
            // Iterates church tax: the amount found in one pass is written to input and used by
            // the next pass. Example: 0, then 480 (change 480), then 470 (change 10), then 469.5
            // (change 0.5, stop). Without church tax liability, newKirchensteuer stays 0 and the
            // loop ends after one pass.
            do
            {
                newKirchensteuer = 0m;
                // Forces a full calculation from incomes on every pass instead of a known taxable
                // income.
                input.setZVEBekannt(false);
                if (input.getEinkuenfteKapital() > 0m)
                {
                    var outputSteuer = berechne(Abgeltungssteuertarif.REGELSTEUER);
                    var outputSteuer2 = berechne(Abgeltungssteuertarif.ABGELTUNGSSTEUER);
                    // Keeps the tariff with the lower annual tax. On a tie the strict comparison
                    // falls to the flat tariff.
                    if (outputSteuer2.getJahressteuer() > outputSteuer.getJahressteuer())
                    {
                        output = outputSteuer;
                        abgeltungssteuertarif = Abgeltungssteuertarif.REGELSTEUER;
                        if (kirchensteuerpflichtig)
                        {
                            newKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.REGELSTEUER, output.isRiester());
                        }
                    }
                    else
                    {
                        output = outputSteuer2;
                        if (kirchensteuerpflichtig)
                        {
                            newKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.ABGELTUNGSSTEUER, output.isRiester());
                        }

                        abgeltungssteuertarif = Abgeltungssteuertarif.ABGELTUNGSSTEUER;
                    }
                }
                else
                {
                    abgeltungssteuertarif = Abgeltungssteuertarif.REGELSTEUER;
                    output = berechne(Abgeltungssteuertarif.REGELSTEUER);
                    if (kirchensteuerpflichtig)
                    {
                        newKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.REGELSTEUER, output.isRiester());
                    }
                }

                // Compares against the previous pass; on the first pass the previous value is 0.
                if (Math.Abs(newKirchensteuer - previousKirchensteuer) < 1m)
                {
                    found = true;
                }

                previousKirchensteuer = newKirchensteuer;
                input.setKirchensteuer(previousKirchensteuer);
            } while (!found);

            // The caller's known-income flag is restored before the final calculation, so that
            // calculation may use a known taxable income.
            outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungssteuertarif);
            input.setZVEBekannt(zVEBekannt);
            // Read from the last loop result, on which ermittleKirchensteuer stored it, before
            // output is replaced below.
            var kISTAnteilig = output.getKISTAnteilig();
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUER)
            {
                // Under the flat tariff, the church tax on capital income is added to the
                // converged church tax before the final run.
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }

            // Final run with the chosen tariff; this is the object that getOutput returns.
            output = berechne(abgeltungssteuertarif);
            if (kirchensteuerpflichtig)
            {
                previousKirchensteuer = ermittleKirchensteuer(abgeltungssteuertarif, output.isRiester());
                output.setKirchensteuer(previousKirchensteuer);
            }

            // Records child benefit for all eligible children, whatever number berechneII granted
            // the allowance to.
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));
            // Must run after the final berechne: ermittleSoli overwrites Abgeltungsteuer,
            // Kindergeld and Kinderfreibetrag in input. It also sets the marginal surcharge rate
            // that ermittleKirchenGrenzsteuersatz reads.
            var soli = ermittleSoli(abgeltungssteuertarif);
            output.setSolidaritaetszuschlag(soli);
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUER)
            {
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() + outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            if (kirchensteuerpflichtig)
            {
                ermittleKirchenGrenzsteuersatz(kISTAnteilig);
            }

            ermittleDurschschnittsSteuersatz();
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());
        }

        /// <summary>
        /// Computes the flat-tax rate with surcharge and church tax per person and, for a married
        /// couple, averages the two partners' rates. Example with a surcharge rate of 0.055 and a
        /// church rate of 0.09: 1 / 4.09 = 0.24450, times 1.145 = 0.27995, which rounds to 0.2800.
        /// </summary>
        private decimal ermittleAbgeltungsteuersatz()
        {
            var abschlagsSteuersatzEinkommensteuer = getAbschlagsSteuersatzEinkommensteuer(VIPA.V);
            var abschlagsSteuersatzGesamt = getAbschlagsSteuersatzGesamt(VIPA.V, abschlagsSteuersatzEinkommensteuer);

            if (input.isVerheiratet())
            {
                var abschlagsSteuersatzEinkommensteuer2 = getAbschlagsSteuersatzEinkommensteuer(VIPA.P);
                var abschlagsSteuersatzGesamt2 = getAbschlagsSteuersatzGesamt(VIPA.P, abschlagsSteuersatzEinkommensteuer2);
                return MathUtilsJN.round((abschlagsSteuersatzGesamt + abschlagsSteuersatzGesamt2) / 2m, 4);
            }

            return MathUtilsJN.round(abschlagsSteuersatzGesamt, 4);
        }

        /// <summary>
        /// Raises the income tax part by the surcharge rate, plus the person's state church rate if
        /// that person is liable.
        /// </summary>
        private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
            {
                return abschlagsSteuersatzEinkommensteuer * (1m + kernparameter.getSolidaritaetszuschlagSatz() + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }

            return abschlagsSteuersatzEinkommensteuer * (1m + kernparameter.getSolidaritaetszuschlagSatz());
        }

        /// <summary>
        /// For a liable person the base rate is 1 / (4 + church rate); with a church rate of 0 this
        /// equals the 0.25 returned for everyone else.
        /// </summary>
        private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
            {
                return 1m / (4m + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }

            return 0.25m;
        }

        /// <summary>
        /// Divides total tax, church tax and surcharge by taxable income plus flat-tax income. If
        /// that sum is 0, the undivided total is stored as the rate.
        /// </summary>
        private void ermittleDurschschnittsSteuersatz()
        {
            var durchschnittsSteuersatz = output.getJahressteuer() + output.getKirchensteuer() + output.getSolidaritaetszuschlag();
            if (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST() != 0m)
            {
                durchschnittsSteuersatz /= output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST();
            }

            output.setDurschschnittSteuersatz(MathUtilsJN.round(durchschnittsSteuersatz, 4));
        }

        /// <summary>
        /// Adds the Riester contributions of both partners when married. If the total is positive,
        /// it calculates both variants and keeps the lower annual tax, with a tie going to the
        /// Riester variant. The chosen flag is stored on the result.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            var mitRiester = false;
            OutputSteuer result;
            var riesterbeitrag = input.getPersonVI().getRiesterbeitrag();
            if (input.isVerheiratet())
            {
                riesterbeitrag += input.getPersonPA().getRiesterbeitrag();
            }

            if (riesterbeitrag > 0m)
            {
                var outputSteuer = berechneII(abgeltungssteuertarif, riester: true);
                var outputSteuer2 = berechneII(abgeltungssteuertarif, riester: false);
                if (outputSteuer.getJahressteuer() > outputSteuer2.getJahressteuer())
                {
                    result = outputSteuer2;
                }
                else
                {
                    mitRiester = true;
                    result = outputSteuer;
                }
            }
            else
            {
                result = berechneII(abgeltungssteuertarif, riester: false);
            }
            result.setRiester(mitRiester);
            return result;
        }

        /// <summary>
        /// The first run uses neither child benefit nor allowance. Children then get the allowance
        /// one at a time in list order. Each step compares annual tax minus the benefit of the
        /// children still without the allowance, and the count stops at the first step that does
        /// not lower it.
        /// </summary>
        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester)
        {
            // Cleared so the base run ignores children; the input keeps whatever values the last
            // run below sets.
            input.setKindergeld(0m);
            input.setKinderfreibetrag(0m);
            var outputSteuer = new OutputSteuer();
            var calculatorSteuer = new CalculatorSteuer(input, outputSteuer, abgeltungssteuertarif, riester, true);
            calculatorSteuer.calculate();
            if (input.getKindergeldberechigteKinder().size() > 0)
            {
                var kindergeldberechigteKinder = input.getKindergeldberechigteKinder();
                var size = input.getKindergeldberechigteKinder().size();
                var previousJahressteuer = outputSteuer.getJahressteuer();
                var anzahlKinderMitFreibetrag = 0;
                var maxKindergeld = getSummeKindergeld(size);
                var previousRestKindergeld = maxKindergeld;
                // Example with benefit of 2000 per child for two children: base tax 10000 gives
                // 10000 - 4000 = 6000. If one allowance gives tax 8900, then 8900 - 2000 = 6900 is
                // not lower, so the count drops back to 0. If the loop never breaks, every child
                // keeps the allowance.
                for (var i = 0;
                     i < kindergeldberechigteKinder.size();
                     i++)
                {
                    anzahlKinderMitFreibetrag = i + 1;
                    input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderMitFreibetrag));
                    // Reuses the same outputSteuer, so each run overwrites the previous figures.
                    calculatorSteuer = new CalculatorSteuer(input, outputSteuer, abgeltungssteuertarif, riester, true);
                    calculatorSteuer.calculate();
                    var newJahressteuer = outputSteuer.getJahressteuer();
                    var restKindergeld = maxKindergeld - getSummeKindergeld(anzahlKinderMitFreibetrag);
                    if (previousJahressteuer - previousRestKindergeld <= newJahressteuer - restKindergeld)
                    {
                        anzahlKinderMitFreibetrag--;
                        break;
                    }

                    previousJahressteuer = newJahressteuer;
                    previousRestKindergeld = restKindergeld;
                }

                // Final run with the chosen split: input holds the benefit and the allowances of
                // the children granted the allowance.
                input.setKindergeld(getSummeKindergeld(anzahlKinderMitFreibetrag));
                input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderMitFreibetrag));
                calculatorSteuer = new CalculatorSteuer(input, outputSteuer, abgeltungssteuertarif, riester, true);
                calculatorSteuer.calculate();
            }

            return outputSteuer;
        }

        /// <summary>
        /// Sums child benefit for the first anzahlKinder children in list order. Positions 0 and 1
        /// use level 1, position 2 uses level 2, and later positions use level 3, each multiplied
        /// by the child's factor sum. Example: 4 children with factor 1 and anzahlKinder 3 gives 2
        /// × level 1 + level 2. With anzahlKinder 0 the result is 0.
        /// </summary>
        private decimal getSummeKindergeld(int anzahlKinder)
        {
            var kindIndex = 0;
            var summeKindergeld = 0m;
            foreach (var item in input.getKindergeldberechigteKinder())
            {
                // Once the index reaches the limit, it stops incrementing, so every later child is
                // skipped.
                if (kindIndex >= anzahlKinder)
                {
                    continue;
                }
                if (kindIndex < 2)
                {
                    summeKindergeld += kernparameter.getKindergeldStufe1() * item.getSummeKinderfreibetragFaktoren();
                }
                else if (kindIndex == 2)
                {
                    summeKindergeld += kernparameter.getKindergeldStufe2() * item.getSummeKinderfreibetragFaktoren();
                }
                else
                {
                    summeKindergeld += kernparameter.getKindergeldStufe3() * item.getSummeKinderfreibetragFaktoren();
                }
                kindIndex++;
            }

            return summeKindergeld;
        }

        /// <summary>
        /// Each of the first anzahlKinder children adds the allowance times its factor sum. Unlike
        /// child benefit, the amount does not depend on position.
        /// </summary>
        private decimal getKinderfreibetraege(int anzahlKinder)
        {
            var summeKinderfreibetraege = 0m;
            var kindIndex = 0;
            foreach (var item in input.getKindergeldberechigteKinder())
            {
                if (kindIndex < anzahlKinder)
                {
                    summeKinderfreibetraege += kernparameter.getKinderfreibetrag() * item.getSummeKinderfreibetragFaktoren();
                }
                kindIndex++;
            }

            return summeKinderfreibetraege;
        }

        /// <summary>
        /// Runs a base calculation with no flat tax, the allowance for every child and no child
        /// benefit, then restores those three input fields. A single person pays the state rate on
        /// the annual tax, and so does a couple where both are liable, using VI's state. If only
        /// one partner is liable, that partner's share of the joint tax, rounded down, is
        /// multiplied by that partner's rate. The rate share is stored on the output field.
        /// </summary>
        private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester)
        {
            var kirchensteuerBetrag = 0m;
            var abgeltungsteuer = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0m);
            var kinderfreibetrag = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            var kindergeld = input.getKindergeld();
            input.setKindergeld(0m);
            var outputSteuer = new OutputSteuer();
            var calculatorSteuer = new CalculatorSteuer(input, outputSteuer, abgeltungssteuertarif, mitRiester, true);
            calculatorSteuer.calculate();
            decimal kistAnteilig = 0m;
            var kirchensteuerSatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
            if (input.isVerheiratet())
            {
                if (input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                {
                    kirchensteuerBetrag = outputSteuer.getJahressteuer() * kirchensteuerSatz;
                    kistAnteilig = kirchensteuerSatz;
                }
                else
                {
                    var kirchensteuerSatzPA = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    // Reached when exactly one partner is liable. For any state other than HH,
                    // including no state, the share comes from separate tax runs per partner. For
                    // HH it comes from income sums.
                    if (input.getPersonVI().getBundesland() != Bundesland.HH || !input.getPersonVI().getBundesland().HasValue)
                    {
                        // Saved and restored around the separate runs. These runs set a known
                        // taxable income equal to each partner's income sum from the base run,
                        // with church tax 0 and without Riester.
                        var zVEBekannt = input.isZVEBekannt();
                        var zVEBekanntWert = input.getZVEBekanntWert();
                        var kirchensteuer = input.getKirchensteuer();
                        input.setKirchensteuer(0m);
                        input.setZVEBekannt(true);
                        input.setZVEBekanntWert(outputSteuer.getSummeEinkuenfteVI());
                        var outputSteuerVI = new OutputSteuer();
                        calculatorSteuer = new CalculatorSteuer(input, outputSteuerVI, abgeltungssteuertarif, false, false);
                        calculatorSteuer.calculate();
                        var outputSteuerPA = new OutputSteuer();
                        input.setZVEBekanntWert(outputSteuer.getSummeEinkuenftePA());
                        calculatorSteuer = new CalculatorSteuer(input, outputSteuerPA, abgeltungssteuertarif, false, false);
                        calculatorSteuer.calculate();
                        input.setZVEBekannt(zVEBekannt);
                        input.setZVEBekanntWert(zVEBekanntWert);
                        input.setKirchensteuer(kirchensteuer);
                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                        {
                            if (outputSteuerVI.getJahressteuer() + outputSteuerPA.getJahressteuer() != 0m)
                            {
                                // Example: separate taxes VI 6000 and PA 2000 give a share of
                                // 0.25. A joint tax of 7500 gives 1875, and at a rate of 0.09 the
                                // church tax is 168.75.
                                var anteilPA = MathUtilsJN.round(outputSteuerPA.getJahressteuer() / (outputSteuerVI.getJahressteuer() + outputSteuerPA.getJahressteuer()), 4);
                                kistAnteilig = kirchensteuerSatzPA * anteilPA;
                                var anteiligeJahressteuer = Math.Floor(outputSteuer.getJahressteuer() * anteilPA);
                                kirchensteuerBetrag = anteiligeJahressteuer * kirchensteuerSatzPA;
                            }
                        }
                        else if (outputSteuerVI.getJahressteuer() + outputSteuerPA.getJahressteuer() != 0m)
                        {
                            var anteilVI = MathUtilsJN.round(outputSteuerVI.getJahressteuer() / (outputSteuerVI.getJahressteuer() + outputSteuerPA.getJahressteuer()), 4);
                            kistAnteilig = kirchensteuerSatz * anteilVI;
                            var anteiligeJahressteuer = Math.Floor(outputSteuer.getJahressteuer() * anteilVI);
                            kirchensteuerBetrag = anteiligeJahressteuer * kirchensteuerSatz;
                        }
                    }
                    else if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        // Here the PA income sum is read from the output field, while the VI
                        // income sum and the joint tax come from the base run outputSteuer.
                        if (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0m)
                        {
                            var anteilPA = MathUtilsJN.round(outputSteuer.getSummeEinkuenftePA() / (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                            kistAnteilig = kirchensteuerSatzPA * anteilPA;
                            var anteiligeJahressteuer = Math.Floor(outputSteuer.getJahressteuer() * anteilPA);
                            kirchensteuerBetrag = anteiligeJahressteuer * kirchensteuerSatzPA;
                        }
                    }
                    else if (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0m)
                    {
                        var anteilVI = MathUtilsJN.round(outputSteuer.getSummeEinkuenfteVI() / (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                        kistAnteilig = kirchensteuerSatz * anteilVI;
                        var anteiligeJahressteuer = Math.Floor(outputSteuer.getJahressteuer() * anteilVI);
                        kirchensteuerBetrag = anteiligeJahressteuer * kirchensteuerSatz;
                    }
                }
            }
            else
            {
                kirchensteuerBetrag = outputSteuer.getJahressteuer() * kirchensteuerSatz;
                kistAnteilig = kirchensteuerSatz;
            }

            // Written to the output field, which is why calculate reads it before output is
            // replaced.
            output.setKISTAnteilig(kistAnteilig);
            input.setAbgeltungsteuer(abgeltungsteuer);
            input.setKinderfreibetrag(kinderfreibetrag);
            input.setKindergeld(kindergeld);
            return kirchensteuerBetrag;
        }

        /// <summary>
        /// If church tax is not a special-expense deduction, the rate share is the marginal rate.
        /// Otherwise it iterates g = share × (1 − income tax rate × (1 + surcharge rate + previous
        /// g)), at most 5 times, until two rounded values match. Example: share 0.09, income tax
        /// rate 0.42 and surcharge rate 0.055 settle at 0.0483 after four steps. A share of 0 skips
        /// the loop and gives 0.
        /// </summary>
        private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig)
        {
            var schritt = 0;
            var previousGrenzsteuersatz = 0m;
            if (!input.isKirchensteuerIstSonderausgabe())
            {
                output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
                return;
            }

            if (!input.isVerheiratet() && !input.getPersonVI().isKirchensteuerpflichtig())
            {
                output.setGrenzsteuersatzKirchensteuer(0m);
                return;
            }

            var grenzsteuersatz = kistAnteilig;
            for (; MathUtilsJN.round(previousGrenzsteuersatz, 4) != MathUtilsJN.round(grenzsteuersatz, 4) && schritt < 5; schritt++)
            {
                previousGrenzsteuersatz = MathUtilsJN.round(grenzsteuersatz, 4);
                grenzsteuersatz = kistAnteilig * (1m - output.getGrenzsteuersatzEinkommensteuer() * (1m + output.getGrenzsteuersatzSoli() + previousGrenzsteuersatz));
            }

            output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(grenzsteuersatz, 4));
        }

        /// <summary>
        /// Runs without flat tax or child benefit and with all child allowances; these input values
        /// are left in place afterward. The exemption limit doubles for couples. The surcharge is
        /// the lower of 20% of the tax above the limit and the full rate on the tax. Example with
        /// limit 972 and rate 0.055: tax 1500 gives min(105.6, 82.5) = 82.5, and tax below the
        /// limit gives 0.
        /// </summary>
        private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            input.setAbgeltungsteuer(0m);
            input.setKindergeld(0m);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            var outputSteuer = new OutputSteuer();
            var calculatorSteuer = new CalculatorSteuer(input, outputSteuer, abgeltungssteuertarif, output.isRiester(), true);
            calculatorSteuer.calculate();
            var freigrenze = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            if (input.isVerheiratet())
            {
                freigrenze *= 2m;
            }

            var gemilderterSoli = Math.Max(outputSteuer.getJahressteuer() - freigrenze, 0m) * 0.2m;
            var vollerSoli = outputSteuer.getJahressteuer() * kernparameter.getSolidaritaetszuschlagSatz();
            var soli = Math.Min(gemilderterSoli, vollerSoli);
            ermittleSoliGrenzsteuersatz(outputSteuer.getZVEinkommen());
            return MathUtilsJN.roundOff(soli);
        }

        /// <summary>
        /// Halves taxable income for couples, subtracts the basic-allowance increase and rounds
        /// down. The rate is 0 at or below the lower limit and the full rate above the upper limit.
        /// Between the two it rises linearly: with limits 10000 and 20000, income 15000 gives half
        /// the rate.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(decimal zuverstEink)
        {
            var untereZuversteuerndeEinkommenSoliFreigrenze = kernparameter.getUntereZuversteuerndeEinkommenSoliFreigrenze();
            var obereZuversteuerndeEinkommenSoliFreigrenze = kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();
            decimal grenzsteuersatzSoli;
            var einkommen = zuverstEink;
            if (input.isVerheiratet())
            {
                einkommen /= 2m;
            }

            einkommen = Math.Floor(einkommen - input.getErhoehungGrundfreibetrag());
            if (einkommen <= untereZuversteuerndeEinkommenSoliFreigrenze)
            {
                grenzsteuersatzSoli = 0m;
            }
            else if (einkommen > untereZuversteuerndeEinkommenSoliFreigrenze && einkommen <= obereZuversteuerndeEinkommenSoliFreigrenze)
            {
                grenzsteuersatzSoli = Math.Min((einkommen - untereZuversteuerndeEinkommenSoliFreigrenze) / (obereZuversteuerndeEinkommenSoliFreigrenze - untereZuversteuerndeEinkommenSoliFreigrenze), 1m) * kernparameter.getSolidaritaetszuschlagSatz();
            }
            else
            {
                grenzsteuersatzSoli = kernparameter.getSolidaritaetszuschlagSatz();
            }

            output.setGrenzsteuersatzSoli(MathUtilsJN.round(grenzsteuersatzSoli, 4));
        }
    }
}
