using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2019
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
        /// Both partners' capital income feeds the flat-tax formula in calculate; nothing is added
        /// here on top of the allowance deduction.
        /// </summary>
        private readonly IInputSteuer input;
        private readonly IOutputAbgeltungSteuer output;
        private readonly IKernparameterST kernparameter;

        /// <summary>
        /// Parameters are fixed to the 2019 table, so this calculator always applies 2019 rates
        /// whatever year the input describes.
        /// </summary>
        public CalculatorAbgeltungsteuer(IInputSteuer inputSteuer, IOutputAbgeltungSteuer outputSteuer)
        {
            input = inputSteuer;
            output = outputSteuer;
            kernparameter = Steuer.Input.Kernparameter.KernparameterST.getKernparameter(2019);
        }

        public void calculate()
        {
            if (validateInput())
            {
                InternalOutput internalOutput = ermittleEinkuenfte();

                // Abgeltungssteuer VI
                decimal ktstvi = 0;
                // The church rate stays 0 for a person not liable, which reduces the divisor to 4,
                // i.e. a plain 25 % rate.
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    ktstvi = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
                }

                decimal kapst_ausland_vi = input.getPersonVI().getKapitalSteuerAusland();
                // Flat tax on the net capital income: (income - 4 * foreign tax) / (4 + church
                // rate). Example: 10,000 income, no foreign tax, church rate 0.09 gives 10,000 /
                // 4.09 = 2,444.99.
                decimal ast_vi = System.Math.Max(MathUtilsJN.roundDefault((internalOutput.getSummeEinkuenfteVI() - 4 * (kapst_ausland_vi)) / (4 + ktstvi)), 0);

                decimal kist_vi = 0;
                if (input.getPersonVI().isKirchensteuerpflichtig())
                {
                    // Church tax is taken from the already rounded flat tax, so rounding happens
                    // twice; reordering changes cents.
                    kist_vi = MathUtilsJN.roundDefault(ast_vi * ktstvi);
                }

                // The solidarity surcharge uses roundOff while the tax itself uses roundDefault;
                // keep the two rounding modes apart.
                decimal soli_vi = MathUtilsJN.roundOff(ast_vi * kernparameter.getSolidaritaetszuschlagSatz());

                // Abgeltungssteuer PA
                decimal ast_pa = 0;
                decimal kist_pa = 0;
                decimal soli_pa = 0;
                // The partner's shares stay 0 when single, so the sums below equal the first
                // person's values alone.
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

                // The reported income is the sum after the saver's allowance, not the gross
                // capital income.
                output.setEinkommenAST(internalOutput.getSummeEinkuenfteVI() + internalOutput.getSummeEinkuenftePA());
                output.setAbgeltungsteuer(ast_vi + ast_pa);
                output.setAbgeltungsteuerKIST(kist_vi + kist_pa);
                output.setAbgeltungsteuerSOLI(soli_vi + soli_pa);
            }
        }
        /// <summary>
        /// Returns capital income after the saver's allowance per person; the partner value is 0
        /// when not married.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();

            decimal einkuenfteKapital = getKapitalEinkuenfte(VIPA.VI);
            decimal summeEinkuenfteVI = einkuenfteKapital;

            decimal summeEinkuenftePA = 0;
            if (input.isVerheiratet())
            {
                // The variable is reused for the partner; summeEinkuenfteVI was taken before, so this does not
                // alter the first person's sum.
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
                // Single: only the first person's income counts and the partner slot is passed as
                // 0.
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0M);
            }

            return einkuenfteKapital;
        }

        /// <summary>
        /// Married couples share up to twice the allowance; any share one partner cannot use goes
        /// to the other. Example with allowance 801: VI 300, PA 2,000 gives spfr_vi 300, spfr_pa
        /// 1,302, PA taxable 698.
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

                // This check runs after the PA check and overwrites its result; when both are
                // below the allowance, VI's amount decides the split.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    spfr_vi = einkuenfteKapitalVI;
                    spfr_pa = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - spfr_vi;
                }

                if (vipa == VIPA.VI)
                {
                    // Clamped at 0 so unused allowance never turns into negative income.
                    summeKapEink = System.Math.Max(einkuenfteKapitalVI - spfr_vi, 0);
                }
                else
                {
                    summeKapEink = System.Math.Max(einkuenfteKapitalPA - spfr_pa, 0);
                }
            }
            else
            {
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
