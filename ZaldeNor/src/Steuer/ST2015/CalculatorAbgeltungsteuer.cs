/*
 * Computes the 2015 flat tax on capital income, with its church tax and solidarity surcharge, for
 * VI and, if married, PA. ermittleEinkuenfte gives each person's capital income net of a saver's
 * allowance that can shift between spouses. calculate then derives each person's tax, church tax
 * and surcharge, and writes the sums for both persons to the output. Capital income is included
 * here without any flat-tax mode check.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Steuer.ST2015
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

            kernparameter = KernparameterST.getKernparameter(2015);
        }

        public void calculate()
        {
            if (validateInput())
            {
                // Einkuenfte 
                InternalOutput internalOutput = ermittleEinkuenfte();

                // The rate depends on the person's Bundesland and stays 0 when the person is not
                // liable for church tax.
                decimal kirchensteuerSatzVI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    kirchensteuerSatzVI = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }
                decimal steuerAuslandVI = input.getPersonVI().getKapitalSteuerAusland();
                // Tax = (income − 4 × foreign tax) / (4 + church rate), rounded and never below 0.
                // With rate 0 and income 1000, foreign tax 20 gives (1000 − 80) / 4 = 230. A
                // positive church rate enlarges the divisor and lowers the tax.
                decimal abgeltungsteuerVI = Math.Max(MathUtilsJN.roundDefault((internalOutput.getSummeEinkuenfteVI() - 4 * steuerAuslandVI)
                        / (4 + kirchensteuerSatzVI)), 0);
                decimal abgeltungsteuerKISTVI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Church tax and the surcharge are both derived from the flat tax just
                    // computed, using different rounding helpers.
                    abgeltungsteuerKISTVI = MathUtilsJN.roundDefault(abgeltungsteuerVI * kirchensteuerSatzVI);
                }
                decimal abgeltungsteuerSOLIVI = MathUtilsJN.roundOff(abgeltungsteuerVI
                        * kernparameter.getSolidaritaetszuschlagSatz());

                // PA
                decimal kirchensteuerSatzPA = 0.0m;
                decimal abgeltungsteuerPA = 0;
                decimal abgeltungsteuerKISTPA = 0;
                decimal abgeltungsteuerSOLIPA = 0;
                // PA's amounts stay 0 unless married, so for a single person the output sums equal
                // VI's figures.
                if (input.isVerheiratet())
                {
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        kirchensteuerSatzPA = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    }
                    decimal steuerAuslandPA = input.getPersonPA().getKapitalSteuerAusland();
                    abgeltungsteuerPA = Math.Max(MathUtilsJN.roundDefault((internalOutput.getSummeEinkuenftePA() - 4
                            * steuerAuslandPA)
                            / (4 + kirchensteuerSatzPA)), 0);
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        abgeltungsteuerKISTPA = MathUtilsJN.roundDefault(abgeltungsteuerPA * kirchensteuerSatzPA);
                    }
                    abgeltungsteuerSOLIPA = MathUtilsJN.roundOff(abgeltungsteuerPA
                            * kernparameter.getSolidaritaetszuschlagSatz());

                }

                output.setEinkommenAST(internalOutput.getSummeEinkuenfteVI() + internalOutput.getSummeEinkuenftePA());

                output.setAbgeltungsteuer(abgeltungsteuerVI + abgeltungsteuerPA);
                output.setAbgeltungsteuerKIST(abgeltungsteuerKISTVI + abgeltungsteuerKISTPA);
                output.setAbgeltungsteuerSOLI(abgeltungsteuerSOLIVI + abgeltungsteuerSOLIPA);
            }
        }

        /// <summary>
        /// Only capital income counts. esVIKapital is reused for PA after VI's sum has been taken.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput retInternalOutput = new InternalOutput();

            decimal esVIKapital = getKapitalEinkuenfte(VIPA.VI);
            decimal summeEinkuenfteVI = esVIKapital;

            decimal summeEinkuenftePA = 0;
            if (input.isVerheiratet())
            {
                esVIKapital = getKapitalEinkuenfte(VIPA.PA);
                summeEinkuenftePA = esVIKapital;
            }

            retInternalOutput.setSummeEinkuenfteVI(summeEinkuenfteVI);
            retInternalOutput.setSummeEinkuenftePA(summeEinkuenftePA);

            return retInternalOutput;
        }

        /// <summary>
        /// A single person uses VI's capital, with PA's taken as 0, whatever vipa is.
        /// </summary>
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            decimal ret;
            if (input.isVerheiratet())
            {
                ret = getKapitalEinkuenfte(input.isVerheiratet(), vipa,
                        input.getPersonVI().getEinkuenfteKapital(),
                        input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                ret = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return ret;
        }

        /// <summary>
        /// Each spouse starts with the full allowance S, and the unused part of one share is added
        /// to the other's. Example with S = 100, VI 30 and PA 300: VI keeps 30 and PA gets 170, so
        /// the results are 0 and 130. Neither result goes below 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal ret;
            if (isVerheiratet)
            {
                decimal sparfreibetragVI = kernparameter.getSparerfreibetrag();
                decimal sparfreibetragPA = kernparameter.getSparerfreibetrag();

                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    sparfreibetragPA = einkuenfteKapitalPA;
                    sparfreibetragVI = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparfreibetragPA;
                }

                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    sparfreibetragVI = einkuenfteKapitalVI;
                    sparfreibetragPA = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparfreibetragVI;
                }
                if (vipa == VIPA.VI)
                {
                    ret = Math.Max(einkuenfteKapitalVI - sparfreibetragVI, 0);
                }
                else
                {
                    ret = Math.Max(einkuenfteKapitalPA - sparfreibetragPA, 0);
                }
            }
            else
            {
                ret = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return ret;
        }

        /// <summary>
        /// calculate proceeds only when this is true, which holds for every input.
        /// </summary>
        private bool validateInput()
        {
            return true;
        }
    }
}
