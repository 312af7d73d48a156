/*
 * Computes a 2014 tax result for a single person or a married couple from one shared input object,
 * and does it in the constructor, so both outputs are complete when it returns. calculate picks
 * the cheaper of the flat capital-income rate and the marginal-rate option. It repeats until the
 * church tax it feeds back into the input changes by less than 1. Each candidate run goes through
 * berechne, which decides whether to use the Riester contribution, and berechneII, which decides
 * for how many children the allowance replaces the child benefit. Helpers overwrite input fields
 * before their runs, so the order of calls matters.
 */
using System;
using ZaldeNor.Steuer;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2014;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Steuer
{
    public class SteuerService2014 : ISteuerService
    {
        /// <summary>
        /// Shared, mutable input: every calculator run reads it, and many steps here write
        /// overrides into it between runs.
        /// </summary>
        private readonly IInputSteuer input;
        /// <summary>
        /// Core parameters for the year 2014: rates, allowances, child benefit stages and
        /// solidarity limits.
        /// </summary>
        private readonly IKernparameterST kernparameter;
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;
        /// <summary>
        /// Reassigned by every berechne result that calculate keeps; helpers such as
        /// ermittleKirchensteuer and ermittleSoliGrenzsteuersatz write into whichever object it
        /// holds at the time.
        /// </summary>
        private OutputSteuer output;


        /// <summary>
        /// Runs the whole calculation at once, so the getters return finished results.
        /// </summary>
        public SteuerService2014(IInputSteuer input1)
        {
            input = input1;
            output = new OutputSteuer();
            outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            kernparameter = KernparameterST.getKernparameter(2014);

            calculate();
        }

        #region ISteuerService Member

        public IOutputSteuer getOutput()
        {
            return output;
        }

        public IOutputAbgeltungSteuer getOutputAbgeltungSteuer()
        {
            return outputAbgeltungSteuer;
        }

        #endregion

        /// <summary>
        /// Order matters here: church tax is found by fixed-point iteration, then the final run is
        /// made, then the solidarity surcharge. The solidarity surcharge sets the solidarity
        /// marginal rate that the church marginal rate then reads.
        /// </summary>
        private void calculate()
        {
            //Abgeltungssteuer berechnen
            if (input.getEinkuenfteKapital() > 0)
            {
                var abgeltungsteuer = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                abgeltungsteuer.calculate();
                // The flat capital tax is written back into the input so later runs see it.
                // ermittleKirchensteuer zeroes it only for its own run; ermittleSoli zeroes it and
                // leaves it at zero.
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }

            //Abgeltungssteuertarif
            bool gefunden = false;
            decimal kirchensteuerPrev = 0;
            Abgeltungssteuertarif abgeltungssteuertarif;

            // Saved here because each loop pass forces the known-zvE flag off; it is put back once
            // the loop ends.
            bool tmpZVEBekannt = input.isZVEBekannt();
            // When married, church tax is computed if either spouse is liable; otherwise only the
            // main person counts.
            bool jpKiSt = input.getPersonVI().isKirchensteuerpflichtig();
            if (input.isVerheiratet())
                jpKiSt = input.getPersonVI().isKirchensteuerpflichtig() ||
                         input.getPersonPA().isKirchensteuerpflichtig();
            decimal kirchensteuer;

            // Each pass stores the church tax in the input, so the next pass runs with it. The
            // loop stops once two passes differ by less than 1. When no one is liable, the church
            // tax stays 0, which equals the starting value, so one pass is enough. The loop has no
            // pass limit.
            do
            {
                kirchensteuer = 0;
                input.setZVEBekannt(false);

                if (input.getEinkuenfteKapital() > 0)
                {
                    OutputSteuer output1 = berechne(Abgeltungssteuertarif.Abgeltungsteuersatz);
                    OutputSteuer output2 = berechne(Abgeltungssteuertarif.GrenzsteuersatzDesZvE);

                    // The lower annual tax wins; on a tie, the marginal-rate option is kept.
                    if (output2.getJahressteuer() > output1.getJahressteuer())
                    {
                        output = output1;
                        abgeltungssteuertarif = Abgeltungssteuertarif.Abgeltungsteuersatz;

                        if (jpKiSt)
                        {
                            // ermittleKirchensteuer also stores the church share rate on the
                            // output just chosen.
                            kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.Abgeltungsteuersatz,
                                output.isRiester());
                        }
                    }
                    else
                    {
                        output = output2;
                        if (jpKiSt)
                        {
                            kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.GrenzsteuersatzDesZvE,
                                output.isRiester());
                        }
                        abgeltungssteuertarif = Abgeltungssteuertarif.GrenzsteuersatzDesZvE;
                    }
                }
                else
                {
                    abgeltungssteuertarif = Abgeltungssteuertarif.Abgeltungsteuersatz;
                    output = berechne(Abgeltungssteuertarif.Abgeltungsteuersatz);
                    if (jpKiSt)
                        kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.Abgeltungsteuersatz, output.isRiester());
                }

                // Example: passes giving 512.40 and then 511.90 differ by 0.50, so the loop ends
                // and 511.90 is kept.
                if (Math.Abs(kirchensteuer - kirchensteuerPrev) < 1)
                    gefunden = true;
                kirchensteuerPrev = kirchensteuer;
                input.setKirchensteuer(kirchensteuerPrev);
            }
            while (!gefunden);
            outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungssteuertarif);
            input.setZVEBekannt(tmpZVEBekannt);

            // Captured before the final berechne, because that run replaces output with a fresh
            // object that lacks the share rate from the loop.
            decimal kISTAnteilig = output.getKISTAnteilig();

            if (abgeltungssteuertarif == Abgeltungssteuertarif.GrenzsteuersatzDesZvE)
            {
                // Under the marginal-rate option, the church tax on capital income is added on top
                // before the final run.
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }
            // Final run with the chosen option; its church tax is then computed again and set
            // directly.
            output = berechne(abgeltungssteuertarif);

            if (jpKiSt)
            {
                kirchensteuer = ermittleKirchensteuer(abgeltungssteuertarif, output.isRiester());
                output.setKirchensteuer(kirchensteuer);
            }

            //Kindergeld
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

            //Soli
            decimal soli = ermittleSoli(abgeltungssteuertarif);
            // Under the marginal-rate option, the capital surcharge from the flat-rate calculation
            // is added to it.
            output.setSolidaritaetszuschlag(soli);
            if (abgeltungssteuertarif == Abgeltungssteuertarif.GrenzsteuersatzDesZvE)
            {
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() +
                                                outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            //Grenzsteuersätze
            if (jpKiSt)
            {
                // Must follow ermittleSoli, because the iteration reads the solidarity marginal
                // rate that ermittleSoli stores on output.
                ermittleKirchenGrenzsteuersatz(kISTAnteilig);
            }

            //ertmittle Durchschnittssteuersatz
            ermittleDurschschnittsSteuersatz();

            //Abgeltungsteuersatz        
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());
        }

        /// <summary>
        /// Combined flat rate including the surcharge and church tax, per person. Spouses' rates
        /// are averaged, then rounded to four places.
        /// </summary>
        private decimal ermittleAbgeltungsteuersatz()
        {
            decimal abschlagsSteuersatzEinkommensteuer = getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
            decimal abschlagsSteuersatzGesamt = getAbschlagsSteuersatzGesamt(VIPA.VI,
                abschlagsSteuersatzEinkommensteuer);

            if (input.isVerheiratet())
            {
                decimal abschlagsSteuersatzEinkommensteuerPA = getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
                decimal abschlagsSteuersatzGesamtPA = getAbschlagsSteuersatzGesamt(VIPA.PA,
                    abschlagsSteuersatzEinkommensteuerPA);
                return MathUtilsJN.round((abschlagsSteuersatzGesamt + abschlagsSteuersatzGesamtPA)/2, 4);
            }

            return MathUtilsJN.round(abschlagsSteuersatzGesamt, 4);
        }

        /// <summary>
        /// Scales the income-tax part by one plus the surcharge rate, plus the church rate of the
        /// person's state if they are liable. Example: part 0.2445, surcharge 0.055, church 0.09
        /// gives 0.2445 * 1.145 ≈ 0.2800.
        /// </summary>
        private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
                return abschlagsSteuersatzEinkommensteuer*
                       (1 + kernparameter.getSolidaritaetszuschlagSatz() +
                        kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            return abschlagsSteuersatzEinkommensteuer*(1 + kernparameter.getSolidaritaetszuschlagSatz());
        }

        /// <summary>
        /// Flat income-tax part: 0.25 without church tax, otherwise 1/(4 + church rate). Example: a
        /// church rate of 0.09 gives 1/4.09 ≈ 0.2445.
        /// </summary>
        private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
                return 1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            return (decimal) 25/100;
        }

        /// <summary>
        /// Divides income tax, church tax and surcharge by zvE plus capital income. If that sum is
        /// 0, the undivided total is stored, rounded to four places.
        /// </summary>
        private void ermittleDurschschnittsSteuersatz()
        {
            decimal durschnittssteuersatz = output.getJahressteuer() + output.getKirchensteuer() +
                                            output.getSolidaritaetszuschlag();
            if (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST() != 0)
            {
                durschnittssteuersatz /= output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST();
            }
            output.setDurschschnittSteuersatz(MathUtilsJN.round(durschnittssteuersatz, 4));
        }


        /// <summary>
        /// With a Riester contribution from either spouse, runs both variants and keeps the lower
        /// annual tax. A tie keeps the Riester variant. The chosen flag is stored on the result.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            bool riester = false;
            OutputSteuer output;
            decimal riesterbeitrag = input.getPersonVI().getRiesterbeitrag();
            if (input.isVerheiratet())
            {
                riesterbeitrag += input.getPersonPA().getRiesterbeitrag();
            }

            if (riesterbeitrag > 0)
            {
                OutputSteuer outputRiester = berechneII(abgeltungssteuertarif, true);
                OutputSteuer outputOhneRiester = berechneII(abgeltungssteuertarif, false);
                if (outputRiester.getJahressteuer() > outputOhneRiester.getJahressteuer())
                {
                    output = outputOhneRiester;
                }
                else
                {
                    riester = true;
                    output = outputRiester;
                }
            }
            else
            {
                output = berechneII(abgeltungssteuertarif, false);
            }
            output.setRiester(riester);
            return output;
        }

        /// <summary>
        /// Starts from a run with no child allowance. It then grants the allowance to one more
        /// child at a time while the net burden keeps falling. The net burden is tax minus the
        /// benefit of the children left without the allowance.
        /// </summary>
        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester)
        {
            input.setKindergeld(0);
            input.setKinderfreibetrag(0);
            // This one output object is refilled by every calculator run below, so it always holds
            // the last run.
            OutputSteuer output = new OutputSteuer();
            var calculator = new CalculatorSteuer(input, output, abgeltungssteuertarif, riester, true);
            calculator.calculate();

            if (input.getKindergeldberechigteKinder().size() > 0)
            {
                IListJN<IKind> kind = input.getKindergeldberechigteKinder();
                int size = input.getKindergeldberechigteKinder().size();
                // steuer2 and kindergeldTmp hold the previous step's tax and remaining benefit; at
                // the start that is zero allowances and the full benefit.
                decimal steuer2 = output.getJahressteuer();
                int anzahlKinder = 0;
                decimal summeKindergeld = getSummeKindergeld(size);
                decimal kindergeldTmp = summeKindergeld;
                for (int i = 0; i < kind.size(); i++)
                {
                    anzahlKinder = i + 1;
                    input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinder));
                    calculator = new CalculatorSteuer(input, output, abgeltungssteuertarif, riester, true);
                    calculator.calculate();
                    decimal steuer1 = output.getJahressteuer();
                    decimal kindergeld = summeKindergeld - getSummeKindergeld(anzahlKinder);
                    // Example: base tax 10000 with 4000 benefit nets 6000. With one allowance, tax
                    // 8500 and 2000 remaining benefit nets 6500. 6000 <= 6500, so the count drops
                    // back to 0.
                    if (steuer2 - kindergeldTmp <= steuer1 - kindergeld)
                    {
                        anzahlKinder--;
                        break;
                    }
                    steuer2 = steuer1;
                    kindergeldTmp = kindergeld;
                }

                // If the loop never breaks, anzahlKinder equals the child count. The final run
                // sets the benefit and the allowance for the same first anzahlKinder children.
                input.setKindergeld(getSummeKindergeld(anzahlKinder));
                input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinder));
                calculator = new CalculatorSteuer(input, output, abgeltungssteuertarif, riester, true);
                calculator.calculate();
            }
            return output;
        }

        /// <summary>
        /// Benefit for the first anzahlKinder children in list order. Children one and two use
        /// stage 1, the third stage 2 and every later one stage 3, each times the child's factor
        /// sum. Example: four children with factor 1 give 2*S1 + S2 + S3.
        /// </summary>
        private decimal getSummeKindergeld(int anzahlKinder)
        {
            int index = 0;
            decimal kindergeld = 0;
            foreach (IKind kind in input.getKindergeldberechigteKinder())
            {
                if (index < anzahlKinder)
                {
                    if (index < 2)
                        kindergeld += (kernparameter.getKindergeldStufe1()*kind.getSummeKinderfreibetragFaktoren());
                    else if (index == 2)
                        kindergeld += (kernparameter.getKindergeldStufe2()*kind.getSummeKinderfreibetragFaktoren());
                    else
                        kindergeld += (kernparameter.getKindergeldStufe3()*kind.getSummeKinderfreibetragFaktoren());
                    index++;
                }
            }
            return kindergeld;
        }

        /// <summary>
        /// Allowance times factor sum for the first anzahlKinder children in list order; 0 gives 0.
        /// </summary>
        private decimal getKinderfreibetraege(int anzahlKinder)
        {
            decimal kinderfreibetraege = 0;
            int index = 0;
            foreach (IKind kind in input.getKindergeldberechigteKinder())
            {
                if (index < anzahlKinder)
                {
                    kinderfreibetraege += (kernparameter.getKinderfreibetrag()*kind.getSummeKinderfreibetragFaktoren());
                }
                index++;
            }
            return kinderfreibetraege;
        }

        /// <summary>
        /// Computes church tax from an income tax run with no flat capital tax, full child
        /// allowances and no child benefit. The three input values are restored before returning.
        /// It also stores the applied church share rate on the current output.
        /// </summary>
        private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester)
        {
            decimal kirchensteuer = 0;

            decimal tmpAbgeltungsteuer = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0);
            decimal tmpKinderfreibetrag = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            decimal tmpKindergeld = input.getKindergeld();
            input.setKindergeld(0);
            var outputSteuer = new OutputSteuer();
            var calculator = new CalculatorSteuer(input, outputSteuer, abgeltungssteuertarif, mitRiester, true);
            calculator.calculate();
            decimal kISTAnteilig = 0;
            // The main person's state sets the rate used for joint liability, a single person, or
            // the main person's share.
            decimal kistsatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
            if (input.isVerheiratet())
            {
                if (input.getPersonVI().isKirchensteuerpflichtig() &&
                    input.getPersonPA().isKirchensteuerpflichtig())
                {
                    kirchensteuer = outputSteuer.getJahressteuer()*kistsatz;
                    kISTAnteilig = kistsatz;
                }
                else
                {
                    decimal kistsatzPA = kernparameter.getKirchensteuerSatz(input
                        .getPersonPA().getBundesland());

                    // Outside Bayern, each spouse's tax is found by a separate run with a known
                    // zvE equal to that spouse's income sum. Riester is off for these runs, and
                    // input church tax is zeroed for them and then restored.
                    if (input.getPersonVI().getBundesland() != Bundesland.Bayern)
                    {
                        bool tmpzveBekannt = input.isZVEBekannt();
                        decimal tmpzveBekanntWert = input.getZVEBekanntWert();
                        decimal tmpKirchensteuer = input.getKirchensteuer();
                        input.setKirchensteuer(0);
                        input.setZVEBekannt(true);
                        input.setZVEBekanntWert(outputSteuer.getSummeEinkuenfteVI());
                        var outputVI = new OutputSteuer();
                        calculator = new CalculatorSteuer(input, outputVI, abgeltungssteuertarif, false, false);
                        calculator.calculate();
                        var outputPA = new OutputSteuer();
                        input.setZVEBekanntWert(outputSteuer.getSummeEinkuenftePA());
                        calculator = new CalculatorSteuer(input, outputPA, abgeltungssteuertarif, false, false);
                        calculator.calculate();
                        input.setZVEBekannt(tmpzveBekannt);
                        input.setZVEBekanntWert(tmpzveBekanntWert);
                        input.setKirchensteuer(tmpKirchensteuer);
                        if (!input.getPersonVI().isKirchensteuerpflichtig() &&
                            input.getPersonPA().isKirchensteuerpflichtig())
                        {
                            // Example: 6000 and 2000 give the partner a share of 0.25. A joint tax
                            // of 7000 then yields floor(1750) = 1750, times the partner's rate. If
                            // both taxes are 0, church tax and share rate stay 0.
                            if (outputVI.getJahressteuer() + outputPA.getJahressteuer() != 0)
                            {
                                decimal percentPA = MathUtilsJN.round(outputPA.getJahressteuer() /
                                                                      (outputVI.getJahressteuer() +
                                                                       outputPA.getJahressteuer()),
                                    4);
                                kISTAnteilig = kistsatzPA*percentPA;
                                decimal steuer = Math.Floor(outputSteuer.getJahressteuer()*percentPA);
                                //steuerliche Hinundherrechnerei wg. Rundung verhindern			
                                kirchensteuer = steuer*kistsatzPA;
                            }
                        }
                        else
                        {
                            // Also reached when neither spouse is liable; it then applies the main
                            // person's share and rate.
                            if (outputVI.getJahressteuer() + outputPA.getJahressteuer() != 0)
                            {
                                decimal percentVI = MathUtilsJN.round(outputVI.getJahressteuer() /
                                                                      (outputVI.getJahressteuer() +
                                                                       outputPA.getJahressteuer()),
                                    4);
                                kISTAnteilig = kistsatz*percentVI;
                                decimal steuer = Math.Floor(outputSteuer.getJahressteuer()*percentVI);
                                kirchensteuer = steuer*kistsatz;
                            }
                        }
                    }
                    else
                    {
                        // In Bayern the split uses the spouses' income sums instead of separate
                        // tax runs.
                        if (!input.getPersonVI().isKirchensteuerpflichtig() &&
                            input.getPersonPA().isKirchensteuerpflichtig())
                        {
                            if (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
                            {
                                decimal percentPA = MathUtilsJN.round(outputSteuer.getSummeEinkuenftePA() /
                                                                      (outputSteuer.getSummeEinkuenfteVI() +
                                                                       output.getSummeEinkuenftePA()),
                                    4);
                                kISTAnteilig = kistsatzPA*percentPA;
                                decimal steuer = Math.Floor(outputSteuer.getJahressteuer()*percentPA);
                                kirchensteuer = steuer*kistsatzPA;
                            }
                        }
                        else
                        {
                            if (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
                            {
                                decimal percentVI = MathUtilsJN.round(outputSteuer.getSummeEinkuenfteVI() /
                                                                      (outputSteuer.getSummeEinkuenfteVI() +
                                                                       output.getSummeEinkuenftePA()),
                                    4);
                                kISTAnteilig = kistsatz*percentVI;
                                decimal steuer = Math.Floor(outputSteuer.getJahressteuer()*percentVI);
                                kirchensteuer = steuer*kistsatz;
                            }
                        }
                    }
                }
            }
            else
            {
                kirchensteuer = outputSteuer.getJahressteuer()*kistsatz;
                kISTAnteilig = kistsatz;
            }
            output.setKISTAnteilig(kISTAnteilig);

            input.setAbgeltungsteuer(tmpAbgeltungsteuer);
            input.setKinderfreibetrag(tmpKinderfreibetrag);
            input.setKindergeld(tmpKindergeld);
            return kirchensteuer;
        }

        /// <summary>
        /// Fixed point of rate = share * (1 - income tax marginal * (1 + surcharge marginal +
        /// rate)), at most 5 passes. Example: share 0.09, income tax 0.42, surcharge 0.055 goes
        /// 0.0467, 0.0484, 0.0483, 0.0483 and stops.
        /// </summary>
        private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig)
        {
            int index = 0;
            decimal startWert = 0;
            if (!input.isKirchensteuerIstSonderausgabe())
            {
                // When church tax is not treated as a special expense, the share rate is the
                // marginal rate unchanged.
                output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
                return;
            }

            if (!input.isVerheiratet())
            {
                if (!input.getPersonVI().isKirchensteuerpflichtig())
                {
                    output.setGrenzsteuersatzKirchensteuer(0);
                    return;
                }
            }
            decimal endWert = kistAnteilig;

            // startWert begins at 0 against endWert = share, so the loop only runs when the share
            // does not round to 0.
            while (MathUtilsJN.round(startWert, 4) != MathUtilsJN.round(endWert, 4) && index < 5)
            {
                startWert = MathUtilsJN.round(endWert, 4);
                endWert = kistAnteilig*
                          (1 -
                           (output.getGrenzsteuersatzEinkommensteuer()*
                            (1 + output.getGrenzsteuersatzSoli() + startWert)));
                index++;
            }

            output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(endWert, 4));
        }


        /// <summary>
        /// The surcharge is the lesser of the full rate times income tax and 20% of the tax above
        /// the limit, which is doubled for married couples. Example: limit 1000 and tax 1100 give
        /// min(20, 60.50) = 20 at rate 0.055.
        /// </summary>
        private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            // These overrides are not restored, so the input keeps them after the call.
            input.setAbgeltungsteuer(0);
            input.setKindergeld(0);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            var output = new OutputSteuer();
            var calculator = new CalculatorSteuer(input, output, abgeltungssteuertarif, this.output.isRiester(), true);
            calculator.calculate();

            //allgemeine Freibetragsgrenze
            decimal freibetragsgrenze = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            if (input.isVerheiratet())
                freibetragsgrenze *= 2;

            decimal schmutzklausel = (Math.Max(output.getJahressteuer() - freibetragsgrenze, 0))*
                                     0.2m;

            decimal ungemilderterSoli = output.getJahressteuer()*kernparameter.getSolidaritaetszuschlagSatz();
            decimal soli = Math.Min(schmutzklausel, ungemilderterSoli);
            // Stores the solidarity marginal rate on this.output, not on the local result.
            ermittleSoliGrenzsteuersatz(output.getZVEinkommen());
            return MathUtilsJN.roundOff(soli);
        }

        /// <summary>
        /// Rate ramps linearly between the lower and upper zvE limits. It uses half the zvE when
        /// married, minus the basic-allowance increase, floored. Example: limits 10000 and 20000
        /// with 15000 give half the full rate.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(decimal zuverstEink)
        {
            decimal unteresGrenzsteuersatz = kernparameter.getUntereZuversteuerndeEinkommenSoliFreigrenze();
            decimal obereGrenzsteuersatz = kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();
            decimal grenzsteuersatz;
            decimal einkuenftePrivilegiert = zuverstEink;
            if (input.isVerheiratet())
                einkuenftePrivilegiert = einkuenftePrivilegiert/2;
            einkuenftePrivilegiert = Math.Floor(einkuenftePrivilegiert - input.getErhoehungGrundfreibetrag());
            if (einkuenftePrivilegiert <= unteresGrenzsteuersatz)
                grenzsteuersatz = 0;
            else if ((einkuenftePrivilegiert > unteresGrenzsteuersatz) && (einkuenftePrivilegiert <= obereGrenzsteuersatz))
            {
                decimal demenominator = obereGrenzsteuersatz - unteresGrenzsteuersatz;
                grenzsteuersatz = Math.Min((einkuenftePrivilegiert - unteresGrenzsteuersatz)/
                                           demenominator, 1)*kernparameter.getSolidaritaetszuschlagSatz();
            }
            else
                grenzsteuersatz = kernparameter.getSolidaritaetszuschlagSatz();
            output.setGrenzsteuersatzSoli(MathUtilsJN.round(grenzsteuersatz, 4));
        }
    }
}
