using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2020
{
    /// <summary>
    /// <para>Die Abgeltungsteuer soll im Zuge der Zwischenveranlagung mit einberechnet werden.
    /// Da im Dokument Einkuenfte_2019 bei der Abgeltungsteuer ein bestimmtes Dokument nicht eingearbeitet wurde, soll es hier berücksichtigt werden.
    /// </para>
    /// <para>
    /// Das Dokument ist folgendes:
    /// </para>
    /// <para>
    /// "Kapitaleinkünfte, die einem niedrigeren Steuersatz als 25 % unterliegen, können durch Zwischenveranlagung zum niedrigeren Steuersatz versteuert werden."
    /// </para>
    /// <para> bei der Lückenanalyse der Dokumente von 2019 fehlt hier der Teil:</para>
    /// <para>"...wird auf Antrag des Steuerpflichtigen anstelle der Abgeltungsteuer..."</para>
    /// <para> Hier nun die berechnete Abgeltungsteuer am Bruttobetrag: </para>
    /// <para> ((ABG-2020) Kapitale / Kapitaleinkünfte ./. Sparerpauschbetrag - 4*ABG)
    /// / (4 + Kirchensteuer in Prozent) </para>
    /// </summary>
    public class CalculatorAbgeltungsteuer
    {
        /// <summary>
        /// Same logic as the 2019 flat-tax calculator, with the 2020 parameters.
        /// </summary>
        private readonly IInputSteuer input;
        private readonly IOutputAbgeltungSteuer output;
        private readonly IKernparameterST kernparameter;

        public CalculatorAbgeltungsteuer(IInputSteuer inputSteuer, IOutputAbgeltungSteuer outputSteuer)
        {
            input = inputSteuer;
            output = outputSteuer;
            // Loads the 2020 parameters, so rates and the saver's allowance come from that year's
            // table.
            kernparameter = Steuer.Input.Kernparameter.KernparameterST.getKernparameter(2020);
        }

        public void calculate()
        {
            if (validateInput())
            {
                InternalOutput internalOutput = ermittleEinkuenfte();

                // Abgeltungssteuer VI
                decimal ktstvi = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    ktstvi = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }

                decimal kapst_ausland_vi = input.getPersonVI().getKapitalSteuerAusland();
                // (income - 4 * foreign tax) / (4 + church rate). Example: 10,000 with church rate
                // 0.08 gives 10,000 / 4.08 = 2,450.98.
                decimal ast_vi = System.Math.Max(MathUtilsJN.roundDefault((internalOutput.getSummeEinkuenfteVI() - 4 * (kapst_ausland_vi)) / (4 + ktstvi)), 0);

                decimal kist_vi = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Church tax is taken from the already rounded flat tax.
                    kist_vi = MathUtilsJN.roundDefault(ast_vi * ktstvi);
                }

                // Surcharge rate comes from the 2020 parameters and is rounded with roundOff.
                decimal soli_vi = MathUtilsJN.roundOff(ast_vi * kernparameter.getSolidaritaetszuschlagSatz());

                // Abgeltungssteuer PA
                decimal ast_pa = 0;
                decimal kist_pa = 0;
                decimal soli_pa = 0;
                // The partner's values stay 0 when not married.
                if (input.isVerheiratet())
                {
                    // Abgeltungssteuer PA
                    decimal ktstpa = 0;
                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        ktstpa = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    }

                    decimal kapst_ausland_pa = input.getPersonPA().getKapitalSteuerAusland();
                    ast_pa = System.Math.Max(MathUtilsJN.roundDefault((internalOutput.getSummeEinkuenftePA() - 4 * (kapst_ausland_pa)) / (4 + ktstpa)), 0);

                    if (input.getPersonPA().isKirchensteuerpflichtig())
                    {
                        kist_pa = MathUtilsJN.roundDefault(ast_pa * ktstpa);
                    }

                    soli_pa = MathUtilsJN.roundOff(ast_pa * kernparameter.getSolidaritaetszuschlagSatz());
                }

                output.setEinkommenAST(internalOutput.getSummeEinkuenfteVI() + internalOutput.getSummeEinkuenftePA());
                output.setAbgeltungsteuer(ast_vi + ast_pa);
                output.setAbgeltungsteuerKIST(kist_vi + kist_pa);
                output.setAbgeltungsteuerSOLI(soli_vi + soli_pa);
            }
        }
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();

            decimal einkuenfteKapital = getKapitalEinkuenfte(VIPA.VI);
            decimal summeEinkuenfteVI = einkuenfteKapital;

            decimal summeEinkuenftePA = 0;
            if (input.isVerheiratet())
            {
                // The variable is reused for the partner after summeEinkuenfteVI has been taken.
                einkuenfteKapital = getKapitalEinkuenfte(VIPA.PA);
                summeEinkuenftePA = einkuenfteKapital;
            }

            internalOutput.setSummeEinkuenfteVI(summeEinkuenfteVI);
            internalOutput.setSummeEinkuenftePA(summeEinkuenftePA);

            return internalOutput;
        }

        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            decimal einkuenfteKapital;
            if (input.isVerheiratet())
            {
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            { // Alleinstehende
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0M);
            }

            return einkuenfteKapital;
        }

        /// <summary>
        /// Married couples share twice the allowance. The VI check runs last and overrides the PA
        /// split when both are below the allowance.
        /// </summary>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal summeKapEink;
            if (isVerheiratet)
            {

                // hier sollen wieder bis zu 2 x Sparerfreibetrag verteilt werden

                // maximal kann der Sparerfreibetrag komplett auf einmal abgezogen werden
                decimal spfr_vi = kernparameter.getSparerfreibetrag();
                decimal spfr_pa = kernparameter.getSparerfreibetrag();

                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    spfr_pa = einkuenfteKapitalPA;
                    // der andere bekommt dann alles was für den Sparerfreibetrag für den Partner übrig ist
                    spfr_vi = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - spfr_pa;
                }

                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    spfr_vi = einkuenfteKapitalVI;
                    spfr_pa = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - spfr_vi;
                }

                if (vipa == VIPA.VI)
                {
                    // Clamped at 0 so unused allowance never produces negative income.
                    summeKapEink = System.Math.Max(einkuenfteKapitalVI - spfr_vi, 0);
                }
                else
                {
                    summeKapEink = System.Math.Max(einkuenfteKapitalPA - spfr_pa, 0);
                }
            }
            else
            {
                // Single: one allowance.
                summeKapEink = System.Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return summeKapEink;
        }

        private bool validateInput()
        {
            return true;
        }
    }
}
