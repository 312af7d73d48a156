/*
 * Computes a set of tax results from a mutable IInputSteuer using the 2015 parameter set, and
 * exposes them through two output objects. The constructor runs the whole calculation, so both
 * getters return finished results. calculate drives the work: it repeats CalculatorSteuer runs
 * until the value written back through input.setKirchensteuer changes by less than 1, then
 * recomputes once with the chosen tariff and adds Kindergeld, Soli, marginal rates and the average
 * rate. The helpers share the input object as state and temporarily overwrite setters such as
 * Kindergeld, Kinderfreibetrag and Abgeltungsteuer, so the order of calls matters.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Steuer.Input.Kernparameter;
using System;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2015;
using ZaldeNor.Steuer.Input;

namespace Common_Core.Model.Adapter.Steuer
{
    public class SteuerService2015 : ISteuerService
    {
        /// <summary>
        /// Shared with every calculator run; many steps write intermediate values into it through
        /// its setters before the next run reads them.
        /// </summary>
        private readonly IInputSteuer input;
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Filled by CalculatorAbgeltungsteuer when there is capital income; its tariff,
        /// Kirchensteuer and Soli parts are later folded into the main result.
        /// </summary>
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;

        /// <summary>
        /// Replaced after each pass of calculate; ermittleKirchensteuer and the marginal-rate
        /// helpers write into whichever instance is current.
        /// </summary>
        private OutputSteuer output;

        public SteuerService2015(IInputSteuer input1)
        {
            input = input1;
            this.output = new OutputSteuer();
            outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            // The parameter set must be loaded before calculate runs, because every helper reads
            // rates and amounts from it.
            kernparameter = KernparameterST.getKernparameter(2015);
            calculate();
        }


        /// <summary>
        /// Valid right after construction, since the constructor has already run calculate.
        /// </summary>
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
            // Capital income is computed first so its Abgeltungsteuer is on the input before any
            // income tax run.
            if (input.getEinkuenfteKapital() > 0)
            {
                CalculatorAbgeltungsteuer calculatorAbgeltungssteuer = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                calculatorAbgeltungssteuer.calculate();
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }


            bool done = false;
            decimal currentKirchensteuerStep = 0;
            // Remembered here because the loop forces ZVEBekannt to false and the original value
            // is restored after the loop.
            bool zveIsKnown = input.isZVEBekannt();
            Abgeltungssteuertarif abgeltungssteuertarif = Abgeltungssteuertarif.OHNE_ABZUEGE;
            bool mitKirchensteuer = input.getPersonVI().isKirchensteuerpflichtig();
            // For married input the Kirchensteuer path is taken if either partner is liable;
            // otherwise only the VI person counts.
            if (input.isVerheiratet())
            {
                mitKirchensteuer = input.getPersonVI().isKirchensteuerpflichtig() || input.getPersonPA().isKirchensteuerpflichtig();
            }

            decimal ermittelteKirchensteuer;

            // Fixed-point loop: each pass recomputes tax with the Kirchensteuer found in the
            // previous pass. Example: pass one yields 312.4 against a start of 0, so it continues;
            // pass two yields 312.9, a difference of 0.5, so it stops.
            while (!done)
            {
                ermittelteKirchensteuer = 0;
                input.setZVEBekannt(false);
                if (input.getEinkuenfteKapital() > 0)
                {
                    // With capital income both tariffs are computed and the lower Jahressteuer
                    // wins; on a tie the MIT_ABZUEGE result is kept.
                    OutputSteuer outputOhne = berechne(Abgeltungssteuertarif.OHNE_ABZUEGE);
                    OutputSteuer outputMit = berechne(Abgeltungssteuertarif.MIT_ABZUEGE);
                    if (outputMit.getJahressteuer() > outputOhne.getJahressteuer())
                    {
                        output = outputOhne;
                        abgeltungssteuertarif = Abgeltungssteuertarif.OHNE_ABZUEGE;
                        if (mitKirchensteuer)
                        {
                            ermittelteKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.OHNE_ABZUEGE, output.isRiester());
                        }
                    }
                    else
                    {
                        output = outputMit;
                        if (mitKirchensteuer)
                        {
                            ermittelteKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.MIT_ABZUEGE, output.isRiester());
                        }
                        abgeltungssteuertarif = Abgeltungssteuertarif.MIT_ABZUEGE;
                        // Only this branch sets the tariff on the Abgeltungsteuer output inside
                        // the loop; the final choice is stored after the loop either way.
                        outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungssteuertarif);
                    }
                }
                else
                {
                    abgeltungssteuertarif = Abgeltungssteuertarif.OHNE_ABZUEGE;
                    output = berechne(Abgeltungssteuertarif.OHNE_ABZUEGE);
                    if (mitKirchensteuer)
                    {
                        ermittelteKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.OHNE_ABZUEGE, output.isRiester());
                    }
                }




                // The loop ends only when the new value differs from the previous one by less than
                // 1.
                if (Math.Abs(ermittelteKirchensteuer - currentKirchensteuerStep) < 1)
                {
                    done = true;
                }
                currentKirchensteuerStep = ermittelteKirchensteuer;
                // Feeds the newest value into the input so the next pass, and the final recompute,
                // see it.
                input.setKirchensteuer(currentKirchensteuerStep);
            }
            outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungssteuertarif);

            input.setZVEBekannt(zveIsKnown);

            // Read from the last loop result before output is replaced below; it is later passed
            // to ermittleKirchenGrenzsteuersatz.
            decimal kistAnteilig = output.getKISTAnteilig();


            // Under MIT_ABZUEGE the Kirchensteuer portion of the Abgeltungsteuer is added to the
            // input before the final run.
            if (abgeltungssteuertarif == Abgeltungssteuertarif.MIT_ABZUEGE)
            {
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }

            // Final run with the chosen tariff; everything after this step works on this new
            // output instance.
            output = berechne(abgeltungssteuertarif);
            if (mitKirchensteuer)
            {
                currentKirchensteuerStep = ermittleKirchensteuer(abgeltungssteuertarif, output.isRiester());
                output.setKirchensteuer(currentKirchensteuerStep);
            }
            // The Kindergeld figure here uses all eligible children, regardless of how berechneII
            // split them.
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

            decimal soli = ermittleSoli(abgeltungssteuertarif);
            output.setSolidaritaetszuschlag(soli);
            // Under MIT_ABZUEGE the Soli from the Abgeltungsteuer is added on top of the income
            // tax Soli.
            if (abgeltungssteuertarif == Abgeltungssteuertarif.MIT_ABZUEGE)
            {
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() + outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            if (mitKirchensteuer)
            {
                // Needs the Soli marginal rate, which ermittleSoli stored on output just above, so
                // this call must follow it.
                ermittleKirchenGrenzsteuersatz(kistAnteilig);
            }

            ermittleDurschschnittsSteuersatz();

            //Diese Angabe ist gedacht als Hinweis für den Steuerberater wegen Besteuerung auf Basis des Tarifs ohne Optionslösung unabhängig vom getteten Tarif
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());
        }


        /// <summary>
        /// Returns the combined flat rate for the VI person, or, for married input, the plain
        /// average of both partners' rates, rounded to 4 places.
        /// </summary>
        private decimal ermittleAbgeltungsteuersatz()
        {
            decimal abschlagsSteuersatzEinkommensteuer = getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
            decimal abschlagsSteuersatzGesamt = getAbschlagsSteuersatzGesamt(VIPA.VI, abschlagsSteuersatzEinkommensteuer);
            if (input.isVerheiratet())
            {
                decimal abschlagsSteuersatzEinkommensteuerPA = getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
                decimal abschlagsSteuersatzGesamtPA = getAbschlagsSteuersatzGesamt(VIPA.PA, abschlagsSteuersatzEinkommensteuerPA);
                return MathUtilsJN.round((abschlagsSteuersatzGesamt + abschlagsSteuersatzGesamtPA) / 2, 4);
            }
            return MathUtilsJN.round(abschlagsSteuersatzGesamt, 4);
        }

        /// <summary>
        /// Scales the base rate by Soli plus, if liable, the Kirchensteuer rate of the person's
        /// Bundesland. Example: 0.2451 × (1 + 0.055 + 0.08) ≈ 0.2782.
        /// </summary>
        private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
            {
                return abschlagsSteuersatzEinkommensteuer * (1 + kernparameter.getSolidaritaetszuschlagSatz() + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }
            return abschlagsSteuersatzEinkommensteuer * (1 + kernparameter.getSolidaritaetszuschlagSatz());
        }

        /// <summary>
        /// Without Kirchensteuer the base rate is 0.25; with it the rate is 1 / (4 + k), so k =
        /// 0.08 gives 1 / 4.08 ≈ 0.2451.
        /// </summary>
        private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa)
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig())
            {
                return 1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }
            return 0.25m;


        }

        /// <summary>
        /// Adds Jahressteuer, Kirchensteuer and Soli and divides by taxable income plus capital
        /// income. When that denominator is 0, the unscaled sum itself is rounded and stored.
        /// </summary>
        private void ermittleDurschschnittsSteuersatz()
        {

            decimal duschschnitsteuersatz = output.getJahressteuer() + output.getKirchensteuer() + output.getSolidaritaetszuschlag();

            if (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST() != 0)
            {
                duschschnitsteuersatz /= output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST();

            }
            output.setDurschschnittSteuersatz(MathUtilsJN.round(duschschnitsteuersatz, 4));
        }


        /// <summary>
        /// Combines both partners' Riester amounts for married input. If there is any, it computes
        /// with and without Riester and keeps the lower Jahressteuer; on a tie the Riester result
        /// is chosen. The choice is recorded on the result via setRiester.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            bool riester = false;
            OutputSteuer output1;
            decimal inputRiester = input.getPersonVI().getRiesterbeitrag();
            if (input.isVerheiratet())
            {
                inputRiester += input.getPersonPA().getRiesterbeitrag();
            }
            if (inputRiester > 0)
            {
                OutputSteuer outputMitRIESTER = berechneII(abgeltungssteuertarif, true);
                OutputSteuer outputOhneRIESTER = berechneII(abgeltungssteuertarif, false);
                if (outputMitRIESTER.getJahressteuer() > outputOhneRIESTER.getJahressteuer())
                {
                    output1 = outputOhneRIESTER;
                }
                else
                {
                    riester = true;
                    output1 = outputMitRIESTER;
                }
            }
            else
            {
                output1 = berechneII(abgeltungssteuertarif, false);
            }

            output1.setRiester(riester);
            return output1;
        }

        /// <summary>
        /// First run uses no Kindergeld and no Kinderfreibetrag. With eligible children it then
        /// applies the Freibetrag to one more child per step, as long as Jahressteuer minus the
        /// Kindergeld of the remaining children keeps falling. One o1 instance is reused by every
        /// run, so only the last run's values survive.
        /// </summary>
        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester)
        {
            input.setKindergeld(0);
            input.setKinderfreibetrag(0);

            OutputSteuer o1 = new OutputSteuer();
            CalculatorSteuer cs = new CalculatorSteuer(input, o1, abgeltungssteuertarif, riester, true);
            cs.calculate();

            if (input.getKindergeldberechigteKinder().size() > 0)
            {
                IListJN<IKind> kindergeldberechigteKinder = input.getKindergeldberechigteKinder();
                int lengthKinder = input.getKindergeldberechigteKinder().size();

                // Baseline for the comparison: tax with no Freibetrag against the Kindergeld of
                // all children.
                decimal sollJahressteuer = o1.getJahressteuer();
                int kompZaehler = 0;
                decimal sollKindergeld = getSummeKindergeld(lengthKinder);
                decimal kompSollKindergeld = sollKindergeld;
                for (int i = 0; i < kindergeldberechigteKinder.size(); i++)
                {
                    // kompZaehler is the number of leading children that get the Freibetrag in
                    // this step; if the loop never breaks it ends equal to the child count.
                    kompZaehler = i + 1;
                    input.setKinderfreibetrag(getKinderfreibetraege(kompZaehler));
                    cs = new CalculatorSteuer(input, o1, abgeltungssteuertarif, riester, true);
                    cs.calculate();
                    decimal kompJahressteuer = o1.getJahressteuer();
                    // Kindergeld still owed for the children past kompZaehler.
                    decimal kompKindergeld = sollKindergeld - getSummeKindergeld(kompZaehler);
                    // If the new net figure is not lower than the previous one, the step is undone
                    // and the search stops. Example: previous 5000 − 2000 = 3000 and new 4100 −
                    // 1000 = 3100 gives 3000 ≤ 3100, so the count drops back by one.
                    if (sollJahressteuer - kompSollKindergeld <= kompJahressteuer - kompKindergeld)
                    {
                        kompZaehler--;
                        break;
                    }
                    else
                    {
                        sollJahressteuer = kompJahressteuer;
                        kompSollKindergeld = kompKindergeld;
                    }
                }

                // Last run uses the chosen count for both the Kindergeld and the Kinderfreibetrag
                // settings on the input.
                input.setKindergeld(getSummeKindergeld(kompZaehler));
                input.setKinderfreibetrag(getKinderfreibetraege(kompZaehler));
                cs = new CalculatorSteuer(input, o1, abgeltungssteuertarif, riester, true);
                cs.calculate();
            }

            return o1;
        }


        /// <summary>
        /// Walks the children in list order and sums the first anzahlKinder. The first two use
        /// Stufe1, the third Stufe2 and any later child Stufe3, each times the child's factor sum.
        /// Example with factor 1 and three children: 2 × Stufe1 + Stufe2.
        /// </summary>
        private decimal getSummeKindergeld(int anzahlKinder)
        {
            int countKinder = 0;
            decimal kindergeldsumme = 0;
            foreach (IKind k in input.getKindergeldberechigteKinder())
            {
                if (countKinder < anzahlKinder)
                {
                    if (countKinder < 2)
                    {
                        kindergeldsumme += kernparameter.getKindergeldStufe1() * k.getSummeKinderfreibetragFaktoren();
                    }
                    else if (countKinder == 2)
                    {
                        kindergeldsumme += kernparameter.getKindergeldStufe2() * k.getSummeKinderfreibetragFaktoren();
                    }
                    else
                    {
                        kindergeldsumme += kernparameter.getKindergeldStufe3() * k.getSummeKinderfreibetragFaktoren();
                    }
                    countKinder++;
                }
            }
            return kindergeldsumme;
        }

        /// <summary>
        /// Flat amount per child times its factor sum, for the first anzahlKinder children in list
        /// order; there is no staging as in getSummeKindergeld.
        /// </summary>
        private decimal getKinderfreibetraege(int anzahlKinder)
        {
            decimal kinderfreibetrag = 0;
            int countKinder = 0;
            foreach (IKind k in input.getKindergeldberechigteKinder())
            {

                if (countKinder < anzahlKinder)
                {
                    kinderfreibetrag += kernparameter.getKinderfreibetrag() * k.getSummeKinderfreibetragFaktoren();
                }
                countKinder++;
            }
            return kinderfreibetrag;
        }




        /// <summary>
        /// Runs a side calculation with no Abgeltungsteuer, no Kindergeld and the Freibetrag for
        /// every child, then restores those three input values before returning. Returns the
        /// Kirchensteuer amount and stores the effective rate m on the current output as
        /// KISTAnteilig, so output must already be assigned.
        /// </summary>
        private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester)
        {
            decimal kistAnteilig = 0;
            decimal inAbgeltungsteuer = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0);
            decimal inKinderfreibetrag = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            decimal inKindergeld = input.getKindergeld();
            input.setKindergeld(0);

            OutputSteuer stOutput = new OutputSteuer();
            CalculatorSteuer cs = new CalculatorSteuer(input, stOutput, abgeltungssteuertarif, mitRiester, true);
            cs.calculate();

            decimal m = 0;
            decimal krSatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
            if (input.isVerheiratet())
            {

                // Both partners liable, or single: the rate of the VI Bundesland applies to the
                // whole Jahressteuer.
                if (input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                {
                    kistAnteilig = stOutput.getJahressteuer() * krSatz;
                    m = krSatz;
                }
                else
                {
                    decimal pakrSatz = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());

                    // For this Bundesland the split uses the share of summed income. Example:
                    // incomes 30000 and 10000 give a PA share of 0.25, so the tax is floored after
                    // multiplying by 0.25 and then multiplied by the partner's rate.
                    if (input.getPersonVI().getBundesland() == Bundesland.Baden_Wuerttemberg)
                    {
                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                        {
                            if (stOutput.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
                            {
                                decimal anteil = MathUtilsJN.round(stOutput.getSummeEinkuenftePA() / (stOutput.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                                m = pakrSatz * anteil;
                                decimal einkommensteuerAufteilung = Math.Floor(stOutput.getJahressteuer() * anteil);
                                kistAnteilig = einkommensteuerAufteilung * pakrSatz;
                            }
                        }
                        else
                        {
                            if (stOutput.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
                            {
                                decimal anteil = MathUtilsJN.round(stOutput.getSummeEinkuenfteVI() / (stOutput.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                                m = krSatz * anteil;
                                decimal einkommensteuerAufteilung = Math.Floor(stOutput.getJahressteuer() * anteil);
                                kistAnteilig = einkommensteuerAufteilung * krSatz;
                            }
                        }

                    }
                    else
                    {
                        // Other Bundesländer split by separate tax runs on each partner's income.
                        // ZVEBekannt, its value and Kirchensteuer are overwritten for these runs
                        // and restored right after.
                        bool zveIsKnown = input.isZVEBekannt();
                        decimal zveBekanntWert = input.getZVEBekanntWert();
                        decimal kirchensteuerBackup = input.getKirchensteuer();
                        input.setKirchensteuer(0);

                        input.setZVEBekannt(true);
                        input.setZVEBekanntWert(stOutput.getSummeEinkuenfteVI());
                        OutputSteuer stOutputVI = new OutputSteuer();
                        // The last two constructor arguments are false here, unlike the main runs.
                        cs = new CalculatorSteuer(input, stOutputVI, abgeltungssteuertarif, false, false);
                        cs.calculate();

                        OutputSteuer stOutputPA = new OutputSteuer();
                        input.setZVEBekanntWert(stOutput.getSummeEinkuenftePA());
                        cs = new CalculatorSteuer(input, stOutputPA, abgeltungssteuertarif, false, false);
                        cs.calculate();

                        input.setZVEBekannt(zveIsKnown);
                        input.setZVEBekanntWert(zveBekanntWert);
                        input.setKirchensteuer(kirchensteuerBackup);


                        // Only the PA partner is liable: the PA tax share and the PA Bundesland
                        // rate are used; otherwise the VI share and rate.
                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig())
                        {
                            // When both separate taxes are 0 no share is computed and both results
                            // stay 0.
                            if (stOutputVI.getJahressteuer() + stOutputPA.getJahressteuer() != 0)
                            {
                                decimal anteil = MathUtilsJN.round(stOutputPA.getJahressteuer() / (stOutputVI.getJahressteuer() + stOutputPA.getJahressteuer()), 4);
                                m = pakrSatz * anteil;
                                decimal einkommensteuerAufteilung = Math.Floor(stOutput.getJahressteuer() * anteil);
                                kistAnteilig = einkommensteuerAufteilung * pakrSatz;
                            }
                        }
                        else
                        {

                            if (stOutputVI.getJahressteuer() + stOutputPA.getJahressteuer() != 0)
                            {
                                decimal anteil = MathUtilsJN.round(stOutputVI.getJahressteuer() / (stOutputVI.getJahressteuer() + stOutputPA.getJahressteuer()), 4);
                                m = krSatz * anteil;
                                decimal einkommensteuerAufteilung = Math.Floor(stOutput.getJahressteuer() * anteil);
                                kistAnteilig = einkommensteuerAufteilung * krSatz;
                            }
                        }

                    }
                }
            }
            else
            {

                kistAnteilig = stOutput.getJahressteuer() * krSatz;
                m = krSatz;
            }

            output.setKISTAnteilig(m);
            input.setAbgeltungsteuer(inAbgeltungsteuer);
            input.setKinderfreibetrag(inKinderfreibetrag);
            input.setKindergeld(inKindergeld);
            return kistAnteilig;
        }


        /// <summary>
        /// If Kirchensteuer is not a Sonderausgabe, the rate from the loop is stored as is; a
        /// single person who is not liable gets 0.
        /// </summary>
        private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig)
        {
            int bestendeAnzahlIterationen = 0;
            decimal lastKirchensteuern = 0;
            if (!input.isKirchensteuerIstSonderausgabe())
            {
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
            decimal kirchGrenzsteuersatz = kistAnteilig;
            // Fixed-point iteration: rate = kistAnteilig × (1 − income tax marginal rate × (1 +
            // Soli marginal rate + previous rate)). It stops when two rounded values match, or
            // after 5 steps at most.
            while (MathUtilsJN.round(lastKirchensteuern, 4) != MathUtilsJN.round(kirchGrenzsteuersatz, 4) && bestendeAnzahlIterationen < 5)
            {
                lastKirchensteuern = MathUtilsJN.round(kirchGrenzsteuersatz, 4);
                kirchGrenzsteuersatz = kistAnteilig * (1 - output.getGrenzsteuersatzEinkommensteuer() * (1 + output.getGrenzsteuersatzSoli() + lastKirchensteuern));
                bestendeAnzahlIterationen++;
            }

            output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(kirchGrenzsteuersatz, 4));
        }

        /// <summary>
        /// Leaves the input with Abgeltungsteuer 0, Kindergeld 0 and the full Kinderfreibetrag;
        /// these are not restored here. It also stores the Soli marginal rate on output as a side
        /// effect.
        /// </summary>
        private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            input.setAbgeltungsteuer(0);
            input.setKindergeld(0);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            OutputSteuer _output = new OutputSteuer();
            CalculatorSteuer cs = new CalculatorSteuer(input, _output, abgeltungssteuertarif, output.isRiester(), true);
            cs.calculate();

            decimal freigrenzeSOLI = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            if (input.isVerheiratet())
            {
                // Married input doubles the exemption limit.
                freigrenzeSOLI *= 2;
            }

            // Soli is the smaller of 20% of the tax above the limit and the tax times the full
            // rate. Example: limit 1000, tax 1200, rate 0.055 gives min(40, 66) = 40.
            decimal soli1a = Math.Max(_output.getJahressteuer() - freigrenzeSOLI, 0);

            decimal soli1 = soli1a * 0.2m;
            decimal soli2 = _output.getJahressteuer() * kernparameter.getSolidaritaetszuschlagSatz();
            decimal soli = Math.Min(soli1, soli2);
            ermittleSoliGrenzsteuersatz(_output.getZVEinkommen());

            return MathUtilsJN.roundOff(soli);
        }

        /// <summary>
        /// Income is halved for married input, then reduced by the Grundfreibetrag increase and
        /// floored. The rate is 0 up to the lower limit, rises linearly to the full rate at the
        /// upper limit, and stays at the full rate above it. Example: limits 1000 and 2000 with x =
        /// 1500 give half the rate.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(decimal zuverstEink)
        {

            decimal untereZuversteuerndeEinkommenSoliFreigrenze = kernparameter.getUntereZuversteuerndeEinkommenSoliFreigrenze();
            decimal obereZuversteuerndeEinkommenSoliFreigrenze = kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();

            decimal grenzsteuersatz;
            decimal x = zuverstEink;
            if (input.isVerheiratet())
            {
                x /= 2;
            }
            x = Math.Floor(x - input.getErhoehungGrundfreibetrag());
            if (x <= untereZuversteuerndeEinkommenSoliFreigrenze)
            {
                grenzsteuersatz = 0;
            }
            else if (x > untereZuversteuerndeEinkommenSoliFreigrenze && x <= obereZuversteuerndeEinkommenSoliFreigrenze)
            {
                grenzsteuersatz = Math.Min((x - untereZuversteuerndeEinkommenSoliFreigrenze) / (obereZuversteuerndeEinkommenSoliFreigrenze - untereZuversteuerndeEinkommenSoliFreigrenze), 1) * kernparameter.getSolidaritaetszuschlagSatz();
            }
            else
            {
                grenzsteuersatz = kernparameter.getSolidaritaetszuschlagSatz();
            }

            output.setGrenzsteuersatzSoli(MathUtilsJN.round(grenzsteuersatz, 4));
        }
    }
}
