/*
 * Computes the flat-rate tax on capital income, plus church tax and solidarity surcharge, for one
 * person or a married couple, using the 2016 parameter set. calculate first asks
 * ermittleEinkuenfte for each spouse's capital income after the saver's allowance. The two
 * getKapitalEinkuenfte overloads work that income out, passing an unused share of one spouse's
 * allowance to the other. calculate then derives each spouse's tax from that income, foreign tax
 * and church tax rate, adds church tax and surcharge, and writes the couple totals to the output
 * object. All values come from the injected input and from parameters fetched once in the
 * constructor.
 */
using System;

using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;

using Common_Base_Calc.Types.Enums;

using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2016
{
    public class CalculatorAbgeltungsteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputAbgeltungSteuer output;
        /// <summary>
        /// Parameters for the fixed year 2016; they supply the saver's allowance, the church tax
        /// rate per federal state and the surcharge rate.
        /// </summary>
        private readonly IKernparameterST kernparameter;

        public CalculatorAbgeltungsteuer(IInputSteuer inputSteuer, IOutputAbgeltungSteuer outputSteuer)
        {
            input = inputSteuer;
            output = outputSteuer;
            kernparameter = KernparameterST.getKernparameter(2016);
        }

        public void calculate()
        {
            // validateInput always returns true, so the calculation runs for every input.
            if (validateInput())
            {
                InternalOutput iO = ermittleEinkuenfte();

                // Stays zero for a person without church tax, which makes the divisor below
                // exactly 4.
                decimal factorTarifBeruecksichtigung = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    factorTarifBeruecksichtigung = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }
                decimal steuerAusland = input.getPersonVI().getKapitalSteuerAusland();
                // Foreign tax counts four times against income, and the church tax rate raises the
                // divisor. For example, income 10000, no foreign tax and rate 0.09 give about
                // 2444.99 before roundDefault, and with no church tax the result is exactly 2500.
                // Math.Max clamps the result to zero when foreign tax outweighs the income.
                decimal steuerAbgeltungVI = Math.Max(MathUtilsJN.roundDefault((iO.getSummeEinkuenfteVI() - 4 * steuerAusland) / (4 + factorTarifBeruecksichtigung)), 0);
                decimal steuerAbgeltungKiStVI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Church tax is the already rounded tax times the same rate that lowered it
                    // above.
                    steuerAbgeltungKiStVI = MathUtilsJN.roundDefault(steuerAbgeltungVI * factorTarifBeruecksichtigung);
                }
                // The surcharge is based on the tax alone, not on tax plus church tax.
                decimal steuerAbgeltungSoliVI = MathUtilsJN.roundOff(steuerAbgeltungVI * kernparameter.getSolidaritaetszuschlagSatz());

                decimal steuerAbgeltungPA = 0;
                decimal steuerAbgeltungKiStPA = 0;
                decimal steuerAbgeltungSoliPA = 0;
                // For a single person the PA amounts stay zero, so the totals below equal the VI
                // values.
                if (input.isVerheiratet())
                {
                    decimal factorTarifBeruecksichtigungPA = 0;
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        factorTarifBeruecksichtigungPA = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    }
                    decimal steuerAuslandPA = input.getPersonPA().getKapitalSteuerAusland();
                    steuerAbgeltungPA = Math.Max(MathUtilsJN.roundDefault((iO.getSummeEinkuenftePA() - 4 * steuerAuslandPA) / (4 + factorTarifBeruecksichtigungPA)), 0);

                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        steuerAbgeltungKiStPA = MathUtilsJN.roundDefault(steuerAbgeltungPA * factorTarifBeruecksichtigungPA);
                    }
                    steuerAbgeltungSoliPA = MathUtilsJN.roundOff(steuerAbgeltungPA * kernparameter.getSolidaritaetszuschlagSatz());
                }
                output.setEinkommenAST(iO.getSummeEinkuenfteVI() + iO.getSummeEinkuenftePA());
                output.setAbgeltungsteuer(steuerAbgeltungVI + steuerAbgeltungPA);
                output.setAbgeltungsteuerKIST(steuerAbgeltungKiStVI + steuerAbgeltungKiStPA);
                output.setAbgeltungsteuerSOLI(steuerAbgeltungSoliVI + steuerAbgeltungSoliPA);
            }

        }

        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput iO = new InternalOutput();

            decimal kapitalVI = getKapitalEinkuenfte(VIPA.VI);
            // summeVI is taken before kapitalVI is reused for the PA result, so it keeps the VI
            // amount.
            decimal summeVI = kapitalVI;
            decimal kapitalPA = 0;
            if (input.isVerheiratet())
            {
                kapitalVI = getKapitalEinkuenfte(VIPA.PA);
                kapitalPA = kapitalVI;
            }

            iO.setSummeEinkuenfteVI(summeVI);
            iO.setSummeEinkuenftePA(kapitalPA);

            return iO;
        }

        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            decimal summeKapital;
            if (input.isVerheiratet())
            {
                // Both spouses' incomes are passed because the allowance left to one spouse
                // depends on the other's income.
                summeKapital = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                // Attention: In case of not married only VI is relevant
                summeKapital = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return summeKapital;
        }

        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal einkuenfteKapital;
            if (isVerheiratet)
            {
                // both spouses
                decimal sparerfreibetragVI = kernparameter.getSparerfreibetrag();
                decimal sparerfreibetragPA = kernparameter.getSparerfreibetrag();
                // An unused part of PA's allowance moves to VI. With an allowance of 1000, PA
                // income 300 and VI income 1500, PA keeps 300 and VI gets 1700, so both taxable
                // results are zero.
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    // transfer to VI
                    sparerfreibetragPA = einkuenfteKapitalPA;
                    sparerfreibetragVI = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparerfreibetragPA;
                }
                // This check runs after the PA check and overrides both values. If both incomes
                // are below the allowance, VI keeps its own income as allowance and PA gets the
                // rest of the double allowance, which still leaves both results at zero.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    // transfer to PA
                    sparerfreibetragVI = einkuenfteKapitalVI;
                    sparerfreibetragPA = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparerfreibetragVI;
                }
                if (vipa == VIPA.VI)
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalVI - sparerfreibetragVI, 0);
                }
                else
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalPA - sparerfreibetragPA, 0);
                }
            }
            else
            {
                // just one
                einkuenfteKapital = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return einkuenfteKapital;
        }

        private bool validateInput()
        {
            return true;
        }
    }
}
