/*
 * Computes the 2018 flat-rate capital tax, with church tax and solidarity surcharge, for one
 * person or a married couple, and writes the totals to an IOutputAbgeltungSteuer.
 * ermittleEinkuenfte reduces each person's capital income by the saver's allowance, which is
 * shared between partners when married. calculate then applies one per-person formula to VI and,
 * for married inputs, to PA, and sums the results.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Steuer.ST2018
{
    public class CalculatorAbgeltungsteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputAbgeltungSteuer output;
        private readonly IKernparameterST kernparameter;

        public CalculatorAbgeltungsteuer(IInputSteuer inputSteuer, IOutputAbgeltungSteuer outputSteuer)
        {
            this.input = inputSteuer;
            this.output = outputSteuer;
            // The year is fixed here, so every rate and allowance comes from the 2018 parameter
            // set.
            this.kernparameter = KernparameterST.getKernparameter(2018);
        }

        public void calculate()
        {
            if (validateInput())
            {
                // Only capital income is collected here. It is computed without any flat-tax mode
                // switch, unlike in the income tax calculator.
                InternalOutput interneZahlen = ermittleEinkuenfte();

                //VI
                decimal abgeltungsteuerSatz;
                // The church rate stays 0 for a person without church tax, so the divisor below is
                // 4.
                decimal kirchensteuerSatz = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    kirchensteuerSatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }
                abgeltungsteuerSatz = 4 + kirchensteuerSatz;
                decimal kapitalSteuerAusland = input.getPersonVI().getKapitalSteuerAusland();
                // The tax is (income - 4 × foreign tax) / (4 + church rate), rounded and clamped
                // at 0. Example: income 10000 with no foreign tax and no church tax gives 2500,
                // and foreign tax 100 gives 9600 / 4 = 2400. With a church rate of 0.09 the
                // divisor is 4.09, so 10000 gives about 2444.99.
                decimal abgeltungsteuerVI = System.Math.Max(MathUtilsJN.roundDefault((interneZahlen.getSummeEinkuenfteVI() - 4 * kapitalSteuerAusland) / abgeltungsteuerSatz), 0);
                decimal abgeltungSteuerKIST_VI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Church tax is the rounded tax times the church rate; in the example above
                    // that is about 2444.99 × 0.09, roughly 220.05.
                    abgeltungSteuerKIST_VI = MathUtilsJN.roundDefault(abgeltungsteuerVI * kirchensteuerSatz);
                }
                // The surcharge is taken from the tax for each person whether or not church tax
                // applies. It uses roundOff, not roundDefault.
                decimal abgeltungSteuerSOLI_VI = MathUtilsJN.roundOff(abgeltungsteuerVI * kernparameter.getSolidaritaetszuschlagSatz());

                //PA
                decimal abgeltungsteuerPA = 0;
                decimal abgeltungSteuerKIST_PA = 0;
                decimal abgeltungSteuerSOLI_PA = 0;
                // The partner branch repeats the VI formula with PA's own church status,
                // Bundesland and foreign tax. For unmarried inputs the three PA amounts stay 0.
                if (input.isVerheiratet())
                {
                    decimal abgeltungsteuerSatzPA;
                    decimal kirchensteuerSatzPA = 0;
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        kirchensteuerSatzPA = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    }
                    abgeltungsteuerSatzPA = 4 + kirchensteuerSatzPA;
                    decimal kapitalSteuerAuslandPA = input.getPersonPA().getKapitalSteuerAusland();
                    abgeltungsteuerPA = System.Math.Max(MathUtilsJN.roundDefault((interneZahlen.getSummeEinkuenftePA() - 4 * kapitalSteuerAuslandPA) / abgeltungsteuerSatzPA), 0);
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        abgeltungSteuerKIST_PA = MathUtilsJN.roundDefault(abgeltungsteuerPA * kirchensteuerSatzPA);
                    }
                    abgeltungSteuerSOLI_PA = MathUtilsJN.roundOff(abgeltungsteuerPA * kernparameter.getSolidaritaetszuschlagSatz());
                }

                // Reports capital income after the allowance, not the raw input amounts.
                output.setEinkommenAST(interneZahlen.getSummeEinkuenfteVI() + interneZahlen.getSummeEinkuenftePA());
                output.setAbgeltungsteuer(abgeltungsteuerVI + abgeltungsteuerPA);
                output.setAbgeltungsteuerKIST(abgeltungSteuerKIST_VI + abgeltungSteuerKIST_PA);
                output.setAbgeltungsteuerSOLI(abgeltungSteuerSOLI_VI + abgeltungSteuerSOLI_PA);
            }
        }

        private InternalOutput ermittleEinkuenfte() 
        {
            InternalOutput interneZahlen = new InternalOutput();

            //Einkommen VI
            decimal einkuenfteKapitalVI = getKapitalEinkuenfte(VIPA.VI);
            decimal summeEinkuenfteVI = einkuenfteKapitalVI;

            //Einkommen PA
            decimal einkuenfteKapitalPA = 0;
            decimal summeEinkuenftePA = 0;
            if (input.isVerheiratet())
            {
                einkuenfteKapitalPA = getKapitalEinkuenfte(VIPA.PA);
                summeEinkuenftePA = einkuenfteKapitalPA;
            }
            interneZahlen.setSummeEinkuenfteVI(summeEinkuenfteVI);
            interneZahlen.setSummeEinkuenftePA(summeEinkuenftePA);

            return interneZahlen;
        }

        /// <summary>
        /// Unmarried inputs request VI with a PA amount of 0, so vipa matters only for married
        /// inputs.
        /// </summary>
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            decimal kapitalEinkuenfte;
            if(input.isVerheiratet())
            {
                kapitalEinkuenfte 
                    = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                kapitalEinkuenfte 
                    = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return kapitalEinkuenfte;
        }

        /// <summary>
        /// Shares a joint allowance of twice getSparerfreibetrag: a partner below one allowance
        /// keeps only their own income as allowance and passes the rest on. Example with an
        /// allowance of 1000, VI 2000 and PA 300: PA gets 300 and VI gets 1700, which leaves VI 300
        /// and PA 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(
            bool isVerheiratet,
            VIPA vipa,
            decimal einkuenfteKapitalVI,
            decimal einkuenfteKapitalPA
        )
        {
            decimal kapitalEinkuenfte;
            if (isVerheiratet)
            {
                decimal freibetragVI = kernparameter.getSparerfreibetrag();
                decimal freibetragPA = kernparameter.getSparerfreibetrag();
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    freibetragPA = einkuenfteKapitalPA;
                    freibetragVI = kernparameter.getSparerfreibetrag() * 2 - freibetragPA;
                }
                // If both partners are below one allowance, this check overrides the first one;
                // both results are still 0.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    freibetragVI = einkuenfteKapitalVI;
                    freibetragPA = kernparameter.getSparerfreibetrag() * 2 - freibetragVI;
                }
                if (vipa == VIPA.VI)
                {
                    kapitalEinkuenfte = System.Math.Max(
                            einkuenfteKapitalVI - freibetragVI,
                            0
                    );
                }
                else
                {
                    kapitalEinkuenfte = System.Math.Max(
                            einkuenfteKapitalPA - freibetragPA,
                            0
                    );
                }
            }
            else
            {
                // Single filers get one allowance, and the result never drops below 0.
                kapitalEinkuenfte = System.Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }

            return kapitalEinkuenfte;
        }

        private bool validateInput()
        {
            return true;
        }


    }
}
