/*
 * Computes Abgeltungsteuer with Kirchensteuer and Solidaritaetszuschlag for person VI and, when
 * the input is verheiratet, also for PA, always using the parameter set for 2014. calculate first
 * has ermittleEinkuenfte put each person's capital income after Sparerfreibetrag into an
 * InternalOutput, then applies one formula per person and writes the summed totals to the output
 * object. Married couples pool their two Sparerfreibetraege, so one partner's unused part raises
 * the other's allowance. Results appear only in the output object passed to the constructor.
 */
using System;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2014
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
            // The year is fixed, whatever the input, so every calculation uses that set's
            // Sparerfreibetrag, Kirchensteuer rates and Soli rate.
            this.kernparameter = KernparameterST.getKernparameter(2014);
        }

        public void calculate()
        {
            if (validateInput())
            {
                InternalOutput internalOutput = ermittleEinkuenfte();
                // Stays 0 for a person not liable to Kirchensteuer, which makes the divisor below
                // exactly 4.
                decimal kirchensteuerSatzVI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    kirchensteuerSatzVI = kernparameter.getKirchensteuerSatz((input.getPersonVI().getBundesland()));
                }
                decimal kapitalSteuerAuslandVI = input.getPersonVI().getKapitalSteuerAusland();
                // Tax = (income − 4 × foreign capital tax) / (4 + Kirchensteuer rate), then
                // rounded and floored at 0: income 4000 with no foreign tax and rate 0 gives 1000,
                // rate 0.08 gives about 980.39, and foreign tax of 1200 gives −200, so 0.
                decimal abgeltungSteuerVI = Math.Max(MathUtilsJN.roundDefault(
                        ((internalOutput.getSummeEinkuenfteVI() - 4 * kapitalSteuerAuslandVI)
                                / (4 + kirchensteuerSatzVI))), 0);

                // Kirchensteuer
                decimal abgeltungKirchensteuerVI = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Kirchensteuer is the rounded tax times the rate, for example 980.39 × 0.08 =
                    // 78.4312 before rounding.
                    abgeltungKirchensteuerVI = MathUtilsJN.roundDefault(abgeltungSteuerVI * kirchensteuerSatzVI);
                }
                // Soli
                decimal abgeltungSolidaritaetszuschlagVI = MathUtilsJN
                        .roundOff(abgeltungSteuerVI * kernparameter.getSolidaritaetszuschlagSatz());

                // PA amounts stay 0 unless verheiratet, so for a single person the totals written
                // below equal the VI values.
                decimal abgeltungsteuerPA = 0;
                decimal kirchensteuerPA = 0;
                decimal soliPA = 0;
                if (input.isVerheiratet())
                {
                    decimal kirchensteuerSatzPA = 0;
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        kirchensteuerSatzPA = kernparameter.getKirchensteuerSatz((input.getPersonPA().getBundesland()));
                    }
                    decimal kapitalSteuerAuslandPA = input.getPersonPA().getKapitalSteuerAusland();
                    
                    // Same formula as for VI, using PA's own Kirchensteuer rate and foreign tax.
                    abgeltungsteuerPA = Math.Max(MathUtilsJN.roundDefault(((internalOutput.getSummeEinkuenftePA() - 4 * kapitalSteuerAuslandPA)/ (4 + kirchensteuerSatzPA))), 0);
                    // Kirchensteuer
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        kirchensteuerPA = MathUtilsJN.roundDefault(abgeltungsteuerPA * kirchensteuerSatzPA);
                    }
                    // Soli
                    soliPA = MathUtilsJN.roundOff(abgeltungsteuerPA * kernparameter.getSolidaritaetszuschlagSatz());
                }

                // The total income written here is what remains after Sparerfreibetrag, summed
                // over both persons.
                output.setEinkommenAST(internalOutput.getSummeEinkuenfteVI() + internalOutput.getSummeEinkuenftePA());
                
                output.setAbgeltungsteuer(abgeltungSteuerVI + abgeltungsteuerPA);
                output.setAbgeltungsteuerKIST(abgeltungKirchensteuerVI + kirchensteuerPA);
                output.setAbgeltungsteuerSOLI(abgeltungSolidaritaetszuschlagVI + soliPA);
            }
        }

        /// <summary>
        /// PA income is only computed when verheiratet; otherwise its sum is set to 0.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();

            decimal summeEinkommenVI = getKapitalEinkuenfte(VIPA.VI);

            internalOutput.setSummeEinkuenfteVI(summeEinkommenVI);

            decimal summeEinkommenPA = 0;
            if (input.isVerheiratet())
            {
                summeEinkommenPA = getKapitalEinkuenfte(VIPA.PA);
            }
            internalOutput.setSummeEinkuenftePA(summeEinkommenPA);

            return internalOutput;
        }

        /**
         * Ermittelt die Einkünfte aus Kapitalvermögen nach Abzug des
         * Sparerfreibetrags für die Person VI/PA.
         */
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            // Unmarried input always passes VIPA.VI and 0 as PA income, and the overload ignores
            // vipa in that case.
            decimal result;
            if (input.isVerheiratet())
            {
                result =
                        getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(),
                                input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                result =
                        getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(),
                                0);
            }
            return result;
        }


        /// <summary>
        /// With allowance S: if PA earns less than S, PA's allowance shrinks to PA's income and VI
        /// gets 2S minus that; the VI check runs second and overrides. With S = 801, VI 2000 and PA
        /// 300 give allowances 1302 and 300, so results of 698 and 0. If both earn less than S,
        /// both results are 0 anyway.
        /// </summary>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI,
            decimal einkuenfteKapitalPA)
        {
            decimal result;
            if (isVerheiratet)
            {
                // Bei verheirateten wird der nicht benötigte/genutzte Freibetrag des
                // anderen Ehegatten genutzt
                decimal freibetragVI = kernparameter.getSparerfreibetrag();
                decimal freibetragPA = kernparameter.getSparerfreibetrag();
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    freibetragPA = einkuenfteKapitalPA;
                    freibetragVI = kernparameter.getSparerfreibetrag() +
                                   kernparameter.getSparerfreibetrag()
                                   - freibetragPA;
                }
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    freibetragVI = einkuenfteKapitalVI;
                    freibetragPA = kernparameter.getSparerfreibetrag() +
                                   kernparameter.getSparerfreibetrag()
                                   - freibetragVI;
                }
                // Negative remainders are clamped to 0, so an allowance larger than the income
                // never gives a loss.
                result = (vipa == VIPA.VI)
                    ? Math.Max(einkuenfteKapitalVI - freibetragVI, 0)
                    : Math.Max(einkuenfteKapitalPA - freibetragPA, 0);
            }
            else
            {
                // A single person gets one Sparerfreibetrag that is not shared with anyone.
                result = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return result;
        }


        private bool validateInput()
        {
            return true;
        }
    }
}
