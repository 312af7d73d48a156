/*
 * Computes one person's or one married couple's yearly tax result from an IInputSteuer, using the
 * parameter set for 2017. All the work runs in the constructor, so the getters only hand out
 * results that are already finished. CalculatorSteuer is run many times, and each time the cheaper
 * alternative is kept: flat or regular treatment of capital income, with or without Riester, and
 * child allowances or Kindergeld for a given number of children. Church tax is computed, written
 * back into the input and computed again until it stops changing. After that come the solidarity
 * surcharge, the marginal rates and the average rate. The input object is shared, mutable state
 * that most methods change for a while and then reset.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2017;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using System.Linq;

namespace Common_Core.Model.Adapter.Steuer
{
    public class SteuerService2017 : ISteuerService
    {
        /// <summary>
        /// Shared with every CalculatorSteuer run. Several methods change its Kindergeld,
        /// Kinderfreibetrag, Abgeltungsteuer, ZVEBekannt and Kirchensteuer values while they work,
        /// so the order of the calls in calculate matters.
        /// </summary>
        private readonly IInputSteuer input;
        private readonly IKernparameterST kernparameter;
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;
        /// <summary>
        /// Not readonly, because each berechne result in calculate replaces it.
        /// ermittleKirchensteuer also writes KISTAnteilig into whichever instance it holds at the
        /// time of the call.
        /// </summary>
        private OutputSteuer output;
        

        public SteuerService2017(IInputSteuer input1)
        {
            // The input is stored, not copied, so the caller's object ends up carrying the
            // Kirchensteuer and ZVEBekannt values that calculate writes into it.
            this.input = input1;
            this.output = new OutputSteuer();
            this.outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            this.kernparameter = KernparameterST.getKernparameter(2017);
            // Runs the whole calculation at once, so the constructor fails if any step throws and
            // no partial result can be read.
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

            // The separate flat-rate calculation only runs when there is positive capital income.
            // Its tax is stored on the input so that later CalculatorSteuer runs can use it.
            if (input.getEinkuenfteKapital() > 0) 
            {
                CalculatorAbgeltungsteuer calculatorAbgTest = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                calculatorAbgTest.calculate();
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }        

            Boolean found = false;
            decimal previousKirchensteuer = 0;        
            Abgeltungssteuertarif abgeltungssteuertarif;
            // The loop forces ZVEBekannt to false, and ermittleKirchensteuer toggles it as well,
            // so the caller's setting is kept here and restored after the loop.
            Boolean zveBekanntBackup = input.isZVEBekannt();
            Boolean kirchesteuerzahler = input.getPersonVI().isKirchensteuerpflichtig();

            if (input.isVerheiratet()) 
            {
                // For a married couple, church tax is computed if either spouse is liable.
                // ermittleKirchensteuer then works out each spouse's share.
                kirchesteuerzahler = input.getPersonVI().isKirchensteuerpflichtig() || input.getPersonPA().isKirchensteuerpflichtig();
            }

            decimal newKirchensteuer;

            // Fixed-point loop. The church tax found in one pass is stored on the input before the
            // next pass. The loop ends once two passes differ by less than 1. If nobody is liable,
            // newKirchensteuer stays 0, which equals the starting value of 0, so the loop ends
            // after the first pass.
            do {

                newKirchensteuer = 0;
                input.setZVEBekannt(false);

                if (input.getEinkuenfteKapital() > 0) 
                {
                    // Both treatments of capital income are computed in full, each with its own
                    // Riester choice inside berechne.
                    OutputSteuer outputAbgTrue = berechne(Abgeltungssteuertarif.OPTIONAL);
                    OutputSteuer outputAbgFalse = berechne(Abgeltungssteuertarif.REGULAER);

                    // OPTIONAL wins only if REGULAER gives a strictly higher yearly tax. On a tie,
                    // REGULAER is kept.
                    if (outputAbgFalse.getJahressteuer() > outputAbgTrue.getJahressteuer()) 
                    {
                        output = outputAbgTrue;
                        abgeltungssteuertarif = Abgeltungssteuertarif.OPTIONAL;

                        if (kirchesteuerzahler) {
                            newKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.OPTIONAL, output.isRiester());
                        }
                    } 
                    else 
                    {
                        output = outputAbgFalse;

                        if (kirchesteuerzahler) {
                            newKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.REGULAER, output.isRiester());
                        }
                        abgeltungssteuertarif = Abgeltungssteuertarif.REGULAER;
                    }                
                }
                else
                {
                    abgeltungssteuertarif = Abgeltungssteuertarif.OPTIONAL;
                    output = berechne(Abgeltungssteuertarif.OPTIONAL);
                    if (kirchesteuerzahler) 
                    {
                        newKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.OPTIONAL, output.isRiester());
                    }
                }                
               
                // For example, with passes giving 0, then 812.40, then 811.90: the second pass
                // differs by 812.40 and continues, and the third differs by 0.50 and stops.
                if (Math.Abs(newKirchensteuer - previousKirchensteuer) < 1) {
                    found = true;
                }
        
                previousKirchensteuer = newKirchensteuer;
                input.setKirchensteuer(previousKirchensteuer);
            } while (!found);
    
            outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungssteuertarif);
            input.setZVEBekannt(zveBekanntBackup);
            // Read before the final berechne replaces output. At this point it holds the share
            // that the last ermittleKirchensteuer in the loop wrote.
            decimal KISTAnteilig =  output.getKISTAnteilig();
                
            // Under REGULAER, the church tax from the flat-rate calculation is added to the
            // input's church tax before the final run.
            if (abgeltungssteuertarif == Abgeltungssteuertarif.REGULAER) 
            {
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }
            
            // Final run using the chosen treatment. It replaces output again, so church tax,
            // Kindergeld and Soli have to be set on this new instance afterwards.
            output = berechne(abgeltungssteuertarif);
            
            if (kirchesteuerzahler) 
            {
                previousKirchensteuer = ermittleKirchensteuer(abgeltungssteuertarif, output.isRiester());
                output.setKirchensteuer(previousKirchensteuer);
            }
            
            // The Kindergeld shown is the sum for every eligible child, whatever split berechneII
            // chose internally.
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

            // ermittleSoli changes the input and does not reset it, so it has to follow the final
            // berechne and the church-tax step.
            decimal soli = ermittleSoli(abgeltungssteuertarif);
            output.setSolidaritaetszuschlag(soli);
            
            if (abgeltungssteuertarif == Abgeltungssteuertarif.REGULAER) 
            {
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() + outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            if (kirchesteuerzahler) 
            {
                ermittleKirchenGrenzsteuersatz(KISTAnteilig);
            }
            
            ermittleDurschschnittsSteuersatz();
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());

        }


        /// <summary>
        /// Returns a combined flat rate rounded to four places. For a couple, it is the plain
        /// average of both partners' combined rates. For example, 0.279951 for a church member and
        /// 0.26375 for a non-member give 0.2719.
        /// </summary>
        private decimal ermittleAbgeltungsteuersatz() 
        {
            decimal abschlagsSteuersatzEinkommensteuer = getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
            decimal abschlagsSteuersatzGesamt = getAbschlagsSteuersatzGesamt(VIPA.VI, abschlagsSteuersatzEinkommensteuer);
    
            if (input.isVerheiratet()) 
            {
                decimal abschlagsSteuersatzEinkommensteuerPA = getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
                decimal abschlagsSteuersatzGesamtPA = getAbschlagsSteuersatzGesamt(VIPA.PA, abschlagsSteuersatzEinkommensteuerPA);
                return MathUtilsJN.round(((abschlagsSteuersatzGesamt + abschlagsSteuersatzGesamtPA) / 2), 4);
            }

            return MathUtilsJN.round(abschlagsSteuersatzGesamt, 4);
        }


        /// <summary>
        /// Adds the surcharge on top of the income-tax share. With a Soli rate of 0.055 and a
        /// church rate of 0.09 as example values, 0.244499 × 1.145 gives 0.279951. Without church
        /// tax, 0.25 × 1.055 gives 0.26375.
        /// </summary>
        private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer) 
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig()) 
            {
                return abschlagsSteuersatzEinkommensteuer *
                        ((1 + kernparameter.getSolidaritaetszuschlagSatz() + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland())));
            } 
            else 
            {
                return abschlagsSteuersatzEinkommensteuer *
                        (1 + kernparameter.getSolidaritaetszuschlagSatz());
            }
        }


        /// <summary>
        /// With church tax the share becomes 1/(4+k). For example, k = 0.09 gives 1/4.09 =
        /// 0.244499, which is lower than the fixed 0.25 used otherwise.
        /// </summary>
        private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa) 
        {
            if (input.getPerson(vipa).isKirchensteuerpflichtig()) 
            {
                return 1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            } 
            else 
            {
                return 0.25m;
            }
        }


        /// <summary>
        /// The tax, church tax and Soli are divided by the taxable income plus the income taxed at
        /// the flat rate. For example, (10000 + 900 + 550) / 50000 gives 0.229. If the divisor is
        /// 0, the undivided sum is stored as it is.
        /// </summary>
        private void ermittleDurschschnittsSteuersatz() 
        {
            decimal hoehe = output.getJahressteuer() + output.getKirchensteuer() + output.getSolidaritaetszuschlag();

            if (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST() != 0) 
            {
                hoehe /= (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST());
            }

            output.setDurschschnittSteuersatz(MathUtilsJN.round(hoehe, 4));
        }


        /// <summary>
        /// When any Riester contribution exists, the calculation runs with and without it. Riester
        /// is used unless it gives a strictly higher yearly tax, so a tie keeps it.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif) 
        {
             bool riester = false;
             OutputSteuer test;

             decimal riesterbeitrag = input.getPersonVI().getRiesterbeitrag();

             if (input.isVerheiratet()) 
             {
                 riesterbeitrag += input.getPersonPA().getRiesterbeitrag();
             }

             if (riesterbeitrag > 0) 
             {
                 OutputSteuer newRiesterTrue = berechneII(abgeltungssteuertarif, true);
                 OutputSteuer newRiesterFalse = berechneII(abgeltungssteuertarif, false);

                 if (newRiesterTrue.getJahressteuer() > newRiesterFalse.getJahressteuer()) {
                     test = newRiesterFalse;
                 } else {
                     riester = true;
                     test = newRiesterTrue;
                 }
             } 
             else 
             {
                 test = berechneII(abgeltungssteuertarif, false);
             }

             test.setRiester(riester);        
             return test;
        }


        /// <summary>
        /// The local output hides the field. Every CalculatorSteuer run in this method writes into
        /// the same new instance, and the last run decides what is returned. It starts from a
        /// baseline with no Kindergeld and no child allowance.
        /// </summary>
        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, Boolean riester) 
        {
            input.setKindergeld(0);
            input.setKinderfreibetrag(0);
            OutputSteuer output = new OutputSteuer();
            CalculatorSteuer calculatorSt = new CalculatorSteuer(input, output, abgeltungssteuertarif, riester, true);
            calculatorSt.calculate();

            if (input.getKindergeldberechigteKinder().size() > 0) 
            {
    
                // The loop finds how many children, taken in list order, should use the allowance.
                // It stops as soon as one more child does not lower the yearly tax minus the
                // Kindergeld of the remaining children.
                IListJN<IKind> kindergeldListe = input.getKindergeldberechigteKinder();
                int freibetraege = input.getKindergeldberechigteKinder().size();
                decimal previousST = output.getJahressteuer();
                int anzahlKinderBestKindergeld = 0;
                decimal maxKindergeld = getSummeKindergeld(freibetraege);
                decimal previousKGHoehe = maxKindergeld;

                for (int i1 = 0; i1 < kindergeldListe.size(); i1++) 
                {
                    anzahlKinderBestKindergeld = i1 + 1;

                    input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderBestKindergeld));
                    calculatorSt = new CalculatorSteuer(input, output, abgeltungssteuertarif, riester, true);
                    calculatorSt.calculate();
                    decimal newST = output.getJahressteuer();
                    // KGhoehe is the Kindergeld of the children after the first n. For example,
                    // with two children at a level-1 amount K each, n = 1 gives 2K − K = K.
                    decimal KGhoehe = maxKindergeld - getSummeKindergeld(anzahlKinderBestKindergeld);

                    // With the example above, the test compares previousST − 2K with newST − K.
                    // This holds, and the loop stops with a count of 0, when the tax saved by the
                    // first allowance is at most K.
                    if (previousST - previousKGHoehe <= newST - KGhoehe) 
                    {
                        // Steps back to the last count that still gave an improvement. If the loop
                        // never breaks, the count stays equal to the list size.
                        anzahlKinderBestKindergeld--;
                        break;
                    }
                    previousST = newST;
                    previousKGHoehe = KGhoehe;

                }

                input.setKindergeld(getSummeKindergeld(anzahlKinderBestKindergeld));
                input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderBestKindergeld));

                // The final run with the chosen count, so output holds the tax for exactly the
                // Kindergeld and allowance that were set.
                calculatorSt = new CalculatorSteuer(input, output, abgeltungssteuertarif, riester, true);
                calculatorSt.calculate();

            }

            return output;
        }


        /// <summary>
        /// Only the first anzahlKinder children in list order are counted. Children one and two use
        /// level 1, child three uses level 2, and any further child uses level 3, each scaled by
        /// that child's factor sum. For example, four children with factor 1 give 2×S1 + S2 + S3.
        /// </summary>
        private decimal getSummeKindergeld(int anzahlKinder) 
        {
            int i = 0;
            decimal rt = 0;
    
            foreach (IKind k in input.getKindergeldberechigteKinder()) {
                if (i < anzahlKinder) {
                    if (i < 2) 
                    {
                        rt += kernparameter.getKindergeldStufe1() * k.getSummeKinderfreibetragFaktoren();
                    } 
                    else if (i == 2) 
                    {
                        rt += kernparameter.getKindergeldStufe2() * k.getSummeKinderfreibetragFaktoren();
                    } 
                    else 
                    {
                        rt += kernparameter.getKindergeldStufe3() * k.getSummeKinderfreibetragFaktoren();
                    }
                    i++;
                }
            }
            return rt;
        }


        /// <summary>
        /// The allowance is the same for every child. The first anzahlKinder children each add the
        /// parameter times their factor sum.
        /// </summary>
        private decimal getKinderfreibetraege(int anzahlKinder) 
        {
            decimal rt = 0;
            int i = 0;
    
            foreach (IKind k in input.getKindergeldberechigteKinder()) 
            {
                if (i < anzahlKinder) 
                {
                    rt += kernparameter.getKinderfreibetrag() * k.getSummeKinderfreibetragFaktoren();
                }
                i++;
            }
    
            return rt;
        }


        /// <summary>
        /// Computes the church tax from a base with no flat-rate tax, the full child allowance for
        /// every child and no Kindergeld. The three input values are saved first and restored at
        /// the end. As a side effect, it stores the church-tax share in the output field.
        /// </summary>
        private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, Boolean mitRiester) 
        {
            decimal rt = 0;

            decimal ast = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0);

            decimal kinderfreibetraege = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));

            decimal kindergeld = input.getKindergeld();
            input.setKindergeld(0);

            OutputSteuer outputST = new OutputSteuer();
            CalculatorSteuer calculatorSt = new CalculatorSteuer(input, outputST, abgeltungssteuertarif, mitRiester, true);
            calculatorSt.calculate();

            decimal KISTAnteilig = 0;

            // This rate comes from the VI person's Bundesland, whatever the variable is called.
            // The PA person's rate is read separately into kirchensteuerSatzPA2.
            decimal kirchensteuerSatzPA = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());

            if (input.isVerheiratet()) 
            {
                // When both spouses are liable, or for a single person below, the church tax is
                // simply the full yearly tax times the rate, and the share equals the rate.
                if (input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) 
                {
                    rt = outputST.getJahressteuer() * (kirchensteuerSatzPA);
                    KISTAnteilig = kirchensteuerSatzPA;
                } 
                else 
                {
                    decimal kirchensteuerSatzPA2 = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());

                    // Outside Bayern, when only one spouse is liable, the joint tax is split by
                    // the ratio of two separate runs on each spouse's income sum, using the
                    // known-income mode. Church tax is set to 0 for these runs so it does not feed
                    // in.
                    if (input.getPersonVI().getBundesland() != Bundesland.BAYERN) 
                    {
                        Boolean zvebekanntBackup = input.isZVEBekannt();
                        decimal zvebekanntWertBackup = input.getZVEBekanntWert();
                        decimal KISTBackup = input.getKirchensteuer();
                        input.setKirchensteuer(0);
                        input.setZVEBekannt(true);
                        input.setZVEBekanntWert(outputST.getSummeEinkuenfteVI());

                        OutputSteuer outputTestVI = new OutputSteuer();
                        calculatorSt = new CalculatorSteuer(input, outputTestVI, abgeltungssteuertarif, false, false);
                        calculatorSt.calculate();

                        OutputSteuer outputTestPA = new OutputSteuer();
                        input.setZVEBekanntWert(outputST.getSummeEinkuenftePA());
                        calculatorSt = new CalculatorSteuer(input, outputTestPA, abgeltungssteuertarif, false, false);
                        calculatorSt.calculate();

                        // These restores have to come before the next steps, because the calling
                        // loop depends on the ZVEBekannt and Kirchensteuer values being unchanged.
                        input.setZVEBekannt(zvebekanntBackup);
                        input.setZVEBekanntWert(zvebekanntWertBackup);
                        input.setKirchensteuer(KISTBackup);

                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) 
                        {
                            if ((outputTestVI.getJahressteuer() + outputTestPA.getJahressteuer()) != 0) 
                            {
                                // For example, with separate taxes of 6000 for VI and 4000 for PA,
                                // the PA share is 0.4. A joint tax of 9000 gives floor(3600) =
                                // 3600, and at a rate of 0.09 that is 324. If both separate taxes
                                // are 0, the result and the share stay 0.
                                decimal KISTAnteiligTemp = MathUtilsJN.round(outputTestPA.getJahressteuer() / (outputTestVI.getJahressteuer() + outputTestPA.getJahressteuer()), 4);
                                KISTAnteilig = kirchensteuerSatzPA2 * KISTAnteiligTemp;
                                decimal jahressteuer1 = Math.Floor(outputST.getJahressteuer() * KISTAnteiligTemp);
                                rt = jahressteuer1 * kirchensteuerSatzPA2;
                            }
                        } 
                        else 
                        {
                            // This branch is for the case where VI is liable and PA is not.
                            // Callers only get here when at least one spouse is liable, and the
                            // case where both are liable is handled above.
                            if ((outputTestVI.getJahressteuer() + outputTestPA.getJahressteuer()) != 0) 
                            {
                                decimal KISTAnteiligTemp = MathUtilsJN.round(outputTestVI.getJahressteuer() / (outputTestVI.getJahressteuer() + outputTestPA.getJahressteuer()), 4);
                                KISTAnteilig = kirchensteuerSatzPA * KISTAnteiligTemp;
                                decimal jahressteuer1 = Math.Floor(outputST.getJahressteuer() * KISTAnteiligTemp);
                                rt = jahressteuer1 * kirchensteuerSatzPA;
                            }
                        }
                    } 
                    else 
                    {
                        // In Bayern, the split uses the ratio of the spouses' income sums instead
                        // of separate tax runs, followed by the same floor-and-multiply step.
                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) 
                        {
                            if ((outputST.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()) != 0) 
                            {
                                decimal KISTAnteiligTemp = MathUtilsJN.round(outputST.getSummeEinkuenftePA() / (outputST.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                                KISTAnteilig = kirchensteuerSatzPA2 * KISTAnteiligTemp;
                                decimal jahressteuer1 = Math.Floor(outputST.getJahressteuer() * KISTAnteiligTemp);
                                rt = jahressteuer1 * kirchensteuerSatzPA2;
                            }
                        } 
                        else 
                        {
                            if ((outputST.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()) != 0) 
                            {
                                decimal KISTAnteiligTemp = MathUtilsJN.round(outputST.getSummeEinkuenfteVI() / (outputST.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                                KISTAnteilig = kirchensteuerSatzPA * KISTAnteiligTemp;
                                decimal jahressteuer1 = Math.Floor(outputST.getJahressteuer() * KISTAnteiligTemp);
                                rt = jahressteuer1 * kirchensteuerSatzPA;
                            }
                        }
                    }
                }
            } 
            else 
            {
                rt = outputST.getJahressteuer() * (kirchensteuerSatzPA);
                KISTAnteilig = kirchensteuerSatzPA;
            }

            output.setKISTAnteilig(KISTAnteilig);
            input.setAbgeltungsteuer(ast);
            input.setKinderfreibetrag(kinderfreibetraege);
            input.setKindergeld(kindergeld);
            return rt;
        }


        /// <summary>
        /// If church tax is not a special expense, the marginal rate equals the share. A single
        /// person without church tax gets 0.
        /// </summary>
        private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig) 
        {
            int i = 0;
            decimal tmp = 0;
    
            if (!input.isKirchensteuerIstSonderausgabe()) 
            {
                output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
                return;
            }
    
            if (!input.isVerheiratet() && !input.getPersonVI().isKirchensteuerpflichtig()) 
            {
                output.setGrenzsteuersatzKirchensteuer(0);
                return;
            }
    
            // Fixed-point iteration t = k·(1 − g·(1 + s + t)), capped at five rounds and stopped
            // when two rounded values match. For example, k = 0.09, g = 0.42 and s = 0.055 give
            // 0.0467, 0.0484, 0.0483, 0.0483, so the result is 0.0483. If k is 0, the loop does
            // not run.
            decimal test = kistAnteilig;
            while (MathUtilsJN.round(tmp, 4) != MathUtilsJN.round(test, 4) && i < 5) 
            {
                tmp = MathUtilsJN.round(test, 4);
                test = kistAnteilig
                        * (1 - output.getGrenzsteuersatzEinkommensteuer()
                        * (1 + output.getGrenzsteuersatzSoli() + tmp));
                i++;
            }
            output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(test, 4));
        }


        /// <summary>
        /// Sets the flat-rate tax and Kindergeld to 0 and the full child allowance on the input,
        /// and leaves them set. The Soli is then computed from the resulting yearly tax.
        /// </summary>
        private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif) 
        {
            input.setAbgeltungsteuer(0);
            input.setKindergeld(0);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));

            OutputSteuer outputST = new OutputSteuer();
            CalculatorSteuer calculatorSt = new CalculatorSteuer(input, outputST, abgeltungssteuertarif, output.isRiester(), true);
            calculatorSt.calculate();

            decimal sfg = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();

            if (input.isVerheiratet()) 
            {
                sfg = sfg * 2;
            }

            // The result is the lower of 20% of the tax above the limit and the normal rate. With
            // a limit of 1000 and a rate of 0.055: a tax of 1500 gives min(100, 82.5) = 82.5, and
            // a tax of 1100 gives min(20, 60.5) = 20. A tax at or below the limit gives 0.
            decimal zweiMalGrenze = Math.Max(outputST.getJahressteuer() - sfg, 0) * 0.2M;
            decimal SOLDEFG20 = outputST.getJahressteuer() * kernparameter.getSolidaritaetszuschlagSatz();
            decimal addSoli = Math.Min(zweiMalGrenze, SOLDEFG20);

            ermittleSoliGrenzsteuersatz(outputST.getZVEinkommen());
            return MathUtilsJN.roundOff(addSoli);

        }


        /// <summary>
        /// The income is halved for couples, reduced by the raised basic allowance and floored. It
        /// is 0 up to the lower bound and rises linearly to the full rate at the upper bound. For
        /// example, bounds of 10000 and 20000 with an income of 15000 give half the rate.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(decimal zuverstEink) 
        {
            decimal unterg = kernparameter.getUntereZuversteuerndeEinkommenSoliFreigrenze();
            decimal oberg = kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();
            decimal gssoli;
            decimal tmpZUVerstEinkommen = zuverstEink;
    
            if (input.isVerheiratet()) 
            {
                tmpZUVerstEinkommen = tmpZUVerstEinkommen / 2;
            }
    
            tmpZUVerstEinkommen = Math.Floor(tmpZUVerstEinkommen - input.getErhoehungGrundfreibetrag());
    
            if (tmpZUVerstEinkommen <= unterg) 
            {
                gssoli = 0;
            } 
            else if (tmpZUVerstEinkommen > unterg && tmpZUVerstEinkommen <= oberg) 
            {
                gssoli = Math.Min((tmpZUVerstEinkommen - unterg) / (oberg - unterg), 1) * kernparameter.getSolidaritaetszuschlagSatz();
            } 
            else 
            {
                gssoli = kernparameter.getSolidaritaetszuschlagSatz();
            }
    
            output.setGrenzsteuersatzSoli(MathUtilsJN.round(gssoli, 4));
        }
    }
}
