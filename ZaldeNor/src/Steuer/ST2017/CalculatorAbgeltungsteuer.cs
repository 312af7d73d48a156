/*
 * Works out flat-rate tax on capital income, plus church tax and solidarity surcharge, for a
 * single person or a married couple under the 2017 parameters. The two getKapitalEinkuenfte
 * overloads reduce each spouse's capital income by the saver's allowance, letting an unused share
 * pass to the other spouse. ermittleEinkuenfte collects the per-spouse results in an
 * InternalOutput. calculate turns each spouse's amount into tax using foreign tax and the church
 * tax rate of that spouse's federal state, then writes couple totals for income, tax, church tax
 * and surcharge to the output. Parameters are loaded once when the object is built.
 */
using System;

using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;

using Common_Base_Calc.Types.Enums;

using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2017
{
    public class CalculatorAbgeltungsteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputAbgeltungSteuer output;
        /// <summary>
        /// Loaded for 2017 in the constructor and read by each calculation step.
        /// </summary>
        private readonly IKernparameterST kernparameter;

        public CalculatorAbgeltungsteuer(IInputSteuer inputSteuer, IOutputAbgeltungSteuer outputSteuer)
        {
            input = inputSteuer;
            output = outputSteuer;
            kernparameter = KernparameterST.getKernparameter(2017);
        }

        public void calculate()
        {
            // validateInput returns true unconditionally, so every call reaches the calculation.
            if (validateInput())
            {
                InternalOutput iO = ermittleEinkuenfte();

                // Zero unless VI pays church tax; zero leaves the divisor at 4.
                decimal factorTarifBeruecksichtigung = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    factorTarifBeruecksichtigung = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }
                decimal steuerAusland = input.getPersonVI().getKapitalSteuerAusland();
                // Income minus four times foreign tax, divided by 4 plus the church tax rate.
                // Income 8000, foreign tax 200 and no church tax give (8000 - 800) / 4 = 1800. The
                // result is clamped at zero when foreign tax is large.
                decimal steuerAbgeltungVI = Math.Max(MathUtilsJN.roundDefault((iO.getSummeEinkuenfteVI() - 4 * steuerAusland) / (4 + factorTarifBeruecksichtigung)), 0);
                decimal steuerAbgeltungKiStVI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Church tax uses the rounded tax and the same rate that entered the divisor.
                    steuerAbgeltungKiStVI = MathUtilsJN.roundDefault(steuerAbgeltungVI * factorTarifBeruecksichtigung);
                }
                // The surcharge rate applies to the tax only, rounded with roundOff.
                decimal steuerAbgeltungSoliVI = MathUtilsJN.roundOff(steuerAbgeltungVI * kernparameter.getSolidaritaetszuschlagSatz());

                decimal steuerAbgeltungPA = 0;
                decimal steuerAbgeltungKiStPA = 0;
                decimal steuerAbgeltungSoliPA = 0;
                // Without marriage, the PA taxes remain zero and add nothing to the totals.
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
                // Totals are couple sums; for a single person they equal VI's values.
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
            // Captured before kapitalVI is reassigned to the PA result, so VI's amount is kept.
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
                // The allowance split needs both incomes, since one spouse's unused allowance
                // raises the other's.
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
                // If PA income is below the allowance, PA uses only its own income and VI gets
                // twice the allowance minus that amount; for example, allowance 1000 and PA 250
                // give VI an allowance of 1750.
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    // transfer to VI
                    sparerfreibetragPA = einkuenfteKapitalPA;
                    sparerfreibetragVI = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparerfreibetragPA;
                }
                // Evaluated after the PA branch, so it wins if both incomes fall short; the
                // taxable results are then zero for both.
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
            // Always returns true, so calculate never skips.
            return true;
        }
    }
}
