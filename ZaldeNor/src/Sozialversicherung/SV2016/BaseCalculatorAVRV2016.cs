/*
 * Shared AV/RV contribution logic for 2016. The subclass supplies a total rate, and every path
 * splits it half and half between employee (AN) and employer (AG). A subclass chooses
 * berechneDefault, berechneGleitzone or berechneAzubi from its own case analysis, and each method
 * writes its bases, amounts and rates into the shared IOutputSV. The input and the 2016 parameters
 * are fixed at construction and only read. Pensioners (isIstRentner) keep the AG share but pay no
 * AN share.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
    /// <summary>
    /// Klasse Basis AV-RV-Calculator
    /// </summary>
    public abstract class BaseCalculatorAVRV2016<T> where T : IInputAVRV
    {
        protected readonly T input;
        protected readonly IOutputSV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorAVRV2016(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            // Parameters are looked up for the fixed year 2016, so every calculation from this
            // base uses that year's limits whatever the input.
            this.kernparameter = KernparameterSV.getKernparameter(2016);
        }

        /// <summary>
        /// berechnet die Sozialversicherungsbeiträge (Default)
        /// </summary>
        /// <param name="beitragsatz"></param>
        protected void berechneDefault(decimal beitragsatz)
        {
            decimal bruttoAN;
            decimal bruttoAG;

            // Above the RV Beitragsbemessungsgrenze both bases are capped at it. Below it the AN
            // base is the Gleitzone-adjusted amount and the AG base the real SVBrutto, so the two
            // can differ.
            if (input.getSVBrutto() > input.getBBGGRV())
            {
                bruttoAN = input.getBBGGRV();
                bruttoAG = input.getBBGGRV();
            }
            else
            {
                bruttoAN = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
                bruttoAG = input.getSVBrutto();
            }
            output.setBruttoAN(bruttoAN);
            output.setBruttoAG(bruttoAG);

            decimal beitragssatzAN = getHalberBeitragsatz(beitragsatz);
            // Each share is rounded on its own; with a rate of 0.2 and a base of 3000, AN and AG
            // each get 3000 × 0.1 = 300.00, so Gesamt is 600.00.
            decimal beitragAN = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAN, getHalberBeitragsatz(beitragsatz)));
            decimal beitragAG = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAG, getHalberBeitragsatz(beitragsatz)));

            // The AN rate is zeroed along with the amount, while the reported AG rate stays at
            // half the total rate.
            if (input.isIstRentner())
            {
                beitragAN = 0;
                beitragssatzAN = 0;
            }
            output.setBeitragAN(beitragAN);
            output.setBeitragAG(beitragAG);
            output.setBeitragGesamt(beitragAG + beitragAN);
            output.setBeitragssatzAN(beitragssatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// berechnet die RV-Beiträge (Gleitzone)
        /// </summary>
        /// <param name="beitragsatz"></param>
        protected void berechneGleitzone(decimal beitragsatz)
        {
            // The total is the full rate on the Gleitzone amount (twice the rounded half), the AG
            // pays half the rate on the real SVBrutto, and the AN gets the remainder. Example with
            // rate 0.2, SVBrutto 600 and a Gleitzone amount of 500: total 100.00, AG 60.00, AN
            // 40.00.
            decimal gleitzonenEntgelt = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal beitrag = MathUtilsJN.roundDefault(gleitzonenEntgelt * getHalberBeitragsatz(beitragsatz));
            decimal beitragAGUndAN = beitrag * 2;
            output.setBeitragGesamt(beitragAGUndAN);
            decimal beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto() * getHalberBeitragsatz(beitragsatz));
            output.setBeitragAG(beitragAG);
            decimal beitragAN = beitragAGUndAN - beitragAG;

            if (input.isIstRentner())
            {
                beitragAN = 0;
                // For pensioners the total becomes the AG share alone.
                output.setBeitragGesamt(beitragAG);
                output.setBeitragssatzAN(0);
            }
            else
            {
                output.setBeitragssatzAN(beitragAN / input.getSVBrutto());
            }
            output.setBeitragAN(beitragAN);

            // The stored AN rate is the effective one, amount over SVBrutto (40.00 / 600 ≈ 0.0667
            // above). From CalculatorAV this path is reached only with SVBrutto above the
            // Minijobgrenze.
            output.setBeitragssatzAN(beitragAN / input.getSVBrutto());
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// berechnet die Beiträge für Azubis (Lehrling/Praktikant)
        /// </summary>
        /// <param name="beitragsatz"></param>
        protected void berechneAzubi(decimal beitragsatz)
        {
            // At or below the Geringverdienergrenze the AG pays the full rate on the uncapped
            // SVBrutto. In this branch BruttoAN and BruttoAG are not written.
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragAN(0);
                decimal beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragsatz);
                output.setBeitragAG(beitrag);
                output.setBeitragGesamt(beitrag);
                output.setBeitragssatzAN((decimal)0.0);
                output.setBeitragssatzAG(beitragsatz);
            }
            else
            {
                decimal bruttoAN;
                decimal bruttoAG;
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    bruttoAN = input.getBBGGRV();
                    bruttoAG = input.getBBGGRV();
                }
                else
                {
                    // Above that limit Azubis use SVBrutto, capped at the BBG, for both sides,
                    // with no Gleitzone adjustment.
                    bruttoAN = input.getSVBrutto();
                    bruttoAG = input.getSVBrutto();
                }
                output.setBruttoAN(bruttoAN);
                output.setBruttoAG(bruttoAG);

                decimal beitragssatzAN = getHalberBeitragsatz(beitragsatz);
                decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * getHalberBeitragsatz(beitragsatz));
                decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * getHalberBeitragsatz(beitragsatz));

                if (input.isIstRentner())
                {
                    beitragAN = 0;
                    beitragssatzAN = 0;
                }
                output.setBeitragAN(beitragAN);
                output.setBeitragAG(beitragAG);
                output.setBeitragGesamt(beitragAN + beitragAG);
                output.setBeitragssatzAN(beitragssatzAN);
                output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
            }
        }

        private decimal getHalberBeitragsatz(decimal beitragsatz)
        {
            // Halving is exact in decimal, so the AN and AG rates always add up to the passed
            // rate; only the amounts are rounded.
            return beitragsatz / 2;
        }
    }
}
