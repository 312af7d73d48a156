/*
 * Computes Abgeltungsteuer, Kirchensteuer and Solidaritaetszuschlag on capital income for one
 * person or a married couple, using the parameter set fetched for 2021. ermittleEinkuenfte reduces
 * each person's capital income by the saver allowance through the two getKapitalEinkuenfte
 * overloads. calculate then derives each person's tax, church tax and surcharge from that amount.
 * PA figures stay zero unless input.isVerheiratet(), and output receives only the sums over both
 * persons.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Steuer.ST2021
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
            this.kernparameter = KernparameterST.getKernparameter(2021);
        }

        public void calculate()
        {
            if (validateInput())
            {
                InternalOutput einkuenfte = ermittleEinkuenfte();
                decimal kirchensteuerSatz = 0;
                // The church tax rate depends on getBundesland. It stays 0 for a person who is not
                // liable, which leaves the divisor below at 4.
                if (input.getPersonVI().isKirchensteuerpflichtig() == true)
                {
                    kirchensteuerSatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }
                decimal steuerAbAusland = input.getPersonVI().getKapitalSteuerAusland();
                // The tax is (capital income − 4 × foreign tax) / (4 + church rate), rounded by
                // roundDefault and floored at 0. For income 1000 with no foreign tax and no church
                // tax it is 250; with rate 0.09 it is about 244.50. A foreign tax of 300 makes the
                // numerator −200, so the tax becomes 0.
                decimal vi_gesamtSteuerAbkOhneKirche = Math.Max(MathUtilsJN.roundDefault((einkuenfte.getSummeEinkuenfteVI() - (4m * steuerAbAusland)) / (4.0m + kirchensteuerSatz)), 0);
                decimal vi_kir = 0m;
                if (input.getPersonVI().isKirchensteuerpflichtig() == true)
                {
                    // Church tax and surcharge both use the tax before church tax as their base.
                    // The surcharge is rounded with roundOff, not roundDefault.
                    vi_kir = MathUtilsJN.roundDefault(vi_gesamtSteuerAbkOhneKirche * kirchensteuerSatz);
                }
                decimal vi_soli = MathUtilsJN.roundOff(vi_gesamtSteuerAbkOhneKirche * kernparameter.getSolidaritaetszuschlagSatz());

                decimal pa_gesamtSteuerAbkOhneKirche = 0;
                decimal pa_kir = 0;
                decimal pa_soli = 0;
                // Repeats the same steps for PA with PA's own church liability, Bundesland and
                // foreign tax.
                if (input.isVerheiratet() == true)
                {
                    decimal kirchsteuerSatzPA = 0;
                    if (input.getPersonPA().isKirchensteuerpflichtig() == true)
                    {
                        kirchsteuerSatzPA = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    }
                    decimal steuerAbAuslandPA = input.getPersonPA().getKapitalSteuerAusland();
                    pa_gesamtSteuerAbkOhneKirche = Math.Max(MathUtilsJN.roundDefault((einkuenfte.getSummeEinkuenftePA() - (4m * steuerAbAuslandPA)) / (4.0m + kirchsteuerSatzPA)), 0);
                    if (input.getPersonPA().isKirchensteuerpflichtig() == true)
                    {
                        pa_kir = MathUtilsJN.roundDefault(pa_gesamtSteuerAbkOhneKirche * kirchsteuerSatzPA);
                    }
                    pa_soli = MathUtilsJN.roundOff(pa_gesamtSteuerAbkOhneKirche * kernparameter.getSolidaritaetszuschlagSatz());
                }
                // Each output value is the sum over both persons; PA adds 0 for single input.
                output.setEinkommenAST(einkuenfte.getSummeEinkuenfteVI() + einkuenfte.getSummeEinkuenftePA());
                output.setAbgeltungsteuer(vi_gesamtSteuerAbkOhneKirche + pa_gesamtSteuerAbkOhneKirche);
                output.setAbgeltungsteuerKIST(vi_kir + pa_kir);
                output.setAbgeltungsteuerSOLI(vi_soli + pa_soli);
            }
        }

        /// <summary>
        /// Only capital income counts here, always after the allowance; unlike the income-tax path,
        /// no mode check zeroes it.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();
            // VIPA VI
            decimal vi_kapital = getKapitalEinkuenfte(Common_Base_Calc.Types.Enums.VIPA.VI);
            decimal summeEinkuenfteVI = vi_kapital;

            // VIPA PA
            decimal pa_kapital = 0;
            decimal summeEinkuenftePA = 0;
            if (input.isVerheiratet())
            {
                // VIPA PA
                pa_kapital = getKapitalEinkuenfte(Common_Base_Calc.Types.Enums.VIPA.PA);
                summeEinkuenftePA = pa_kapital;
            }
            // out
            internalOutput.setSummeEinkuenfteVI(summeEinkuenfteVI);
            internalOutput.setSummeEinkuenftePA(summeEinkuenftePA);

            return internalOutput;
        }

        /// <summary>
        /// For single input it uses VI whatever vipa was, and passes PA's amount as 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(Common_Base_Calc.Types.Enums.VIPA vipa)
        {
            decimal einkuenfteKapitel;
            if (input.isVerheiratet())
            {
                einkuenfteKapitel = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                einkuenfteKapitel = getKapitalEinkuenfte(input.isVerheiratet(), Common_Base_Calc.Types.Enums.VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0m);
            }
            return einkuenfteKapitel;
        }

        /// <summary>
        /// Each married person starts with allowance S. One whose income is below S keeps that
        /// income as allowance, and the other gets 2S minus it; the VI test runs second and wins
        /// when both are below S. With S = 1000, VI 2500 and PA 400 the results are 900 and 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, Common_Base_Calc.Types.Enums.VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal einkuenfteKapital;
            if (isVerheiratet)
            {
                decimal paSparerfreibetrag = kernparameter.getSparerfreibetrag();
                decimal viSparerfreibetrag = kernparameter.getSparerfreibetrag();
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    paSparerfreibetrag = einkuenfteKapitalPA;
                    viSparerfreibetrag = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - paSparerfreibetrag;
                }
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    viSparerfreibetrag = einkuenfteKapitalVI;
                    paSparerfreibetrag = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - viSparerfreibetrag;
                }
                if (vipa == Common_Base_Calc.Types.Enums.VIPA.VI)
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalVI - viSparerfreibetrag, 0);
                }
                else
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalPA - paSparerfreibetrag, 0);
                }
            }
            else
            {
                einkuenfteKapital = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return einkuenfteKapital;
        }

        /// <summary>
        /// Every input passes as shown, so calculate always runs its body.
        /// </summary>
        private bool validateInput()
        {
            return true;
        }
    }
}
