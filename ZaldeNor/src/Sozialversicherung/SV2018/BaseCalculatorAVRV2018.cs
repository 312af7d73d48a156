/*
 * Splits a total contribution rate evenly between AN and AG and writes the amounts and rates to a
 * shared IOutputSV. Subclasses pick one of three procedures, berechneDefault, berechneGleitzone or
 * berechneAzubi, and pass in their own rate. The 2018 core parameters are loaded once in the
 * constructor. For all three, an isIstRentner input zeroes the AN side, except in the Azubi case
 * at or below the Geringverdienergrenze.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public abstract class BaseCalculatorAVRV2018<T> where T : IInputAVRV
    {
        protected readonly T input;
        protected readonly IOutputSV output;
        /// <summary>
        /// Core parameters for 2018; they supply the Gleitzone, Minijob, Midijob and
        /// Geringverdiener thresholds that the three procedures use.
        /// </summary>
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorAVRV2018(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            this.kernparameter = KernparameterSV.getKernparameter(2018);
        }

        /// <summary>
        /// Caps both bases at BBGGRV. Below the cap, the AN base comes from
        /// SV_Tools.getGleitzonenEntgelt and the AG base is the raw SVBrutto. Each side is rounded
        /// separately, so the total can differ by a cent from rounding the sum.
        /// </summary>
        protected void berechneDefault(decimal beitragsatz)
        {
            decimal bruttoAN, bruttoAG;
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
            decimal beitragANAV = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAN, getHalberBeitragsatz(beitragsatz)));
            decimal beitragAGAV = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAG, getHalberBeitragsatz(beitragsatz)));

            // Only the AN amount and AN rate are zeroed, so a Rentner still yields the full AG
            // share and a total equal to that share.
            if (input.isIstRentner())
            {
                beitragANAV = 0;
                beitragssatzAN = 0;
            }

            output.setBeitragAN(beitragANAV);
            output.setBeitragAG(beitragAGAV);
            output.setBeitragGesamt(beitragAGAV + beitragANAV);
            output.setBeitragssatzAN(beitragssatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// Computes a rounded half-rate amount on the reduced Gleitzone wage and doubles it. The AG
        /// pays half the rate on the full SVBrutto, and the AN pays what is left. Example: rate
        /// 0.03, reduced wage 900, SVBrutto 1000 gives 13.50, a total of 27.00, AG 15.00 and AN
        /// 12.00.
        /// </summary>
        protected void berechneGleitzone(decimal beitragsatz)
        {
            decimal brutto = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal beitrag = MathUtilsJN.roundDefault(brutto * getHalberBeitragsatz(beitragsatz));
            decimal beitragGesamt = beitrag * 2;
            output.setBeitragGesamt(beitragGesamt);

            decimal beitragAN, beitragAG;
            beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto() * getHalberBeitragsatz(beitragsatz));
            output.setBeitragAG(beitragAG);
            beitragAN = beitragGesamt - beitragAG;
            if (input.isIstRentner())
            {
                beitragAN = 0;
                output.setBeitragssatzAN(0);
            }
            else
            {
                // SVBrutto must be nonzero here, because decimal division by zero throws. The AN
                // rate is an effective rate, for example 12.00 / 1000 = 0.012.
                output.setBeitragssatzAN(beitragAN / input.getSVBrutto());
            }
            output.setBeitragAN(beitragAN);
            // Replaces the total set above with the sum of the two final shares.
            output.setBeitragGesamt(beitragAG + beitragAN);

            output.setBeitragssatzAN(beitragAN / input.getSVBrutto());
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// At or below the Geringverdienergrenze, the AG pays the full, unhalved rate on SVBrutto
        /// and no brutto outputs are written. Above it, both bases are the same capped SVBrutto,
        /// with no Gleitzone reduction.
        /// </summary>
        protected void berechneAzubi(decimal beitragsatz)
        {
            decimal bruttoAN, bruttoAG;
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragAN(0);
                decimal beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragsatz);
                output.setBeitragAG(beitrag);
                output.setBeitragGesamt(beitrag);
                output.setBeitragssatzAN(0);
                output.setBeitragssatzAG(beitragsatz);
                return;
            }

            if (input.getSVBrutto() > input.getBBGGRV())
            {
                bruttoAN = input.getBBGGRV();
                bruttoAG = input.getBBGGRV();
            }
            else
            {
                bruttoAN = input.getSVBrutto();
                bruttoAG = input.getSVBrutto();
            }

            output.setBruttoAN(bruttoAN);
            output.setBruttoAG(bruttoAG);

            decimal beitragssatzAN = getHalberBeitragsatz(beitragsatz);
            decimal beitragANAV = MathUtilsJN.roundDefault(bruttoAN * getHalberBeitragsatz(beitragsatz));
            decimal beitragAGAV = MathUtilsJN.roundDefault(bruttoAG * getHalberBeitragsatz(beitragsatz));

            if (input.isIstRentner())
            {
                beitragANAV = 0;
                beitragssatzAN = 0;
            }

            output.setBeitragAN(beitragANAV);
            output.setBeitragAG(beitragAGAV);
            output.setBeitragGesamt(beitragAGAV + beitragANAV);
            output.setBeitragssatzAN(beitragssatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// Example: 0.03 becomes 0.015. No rounding is applied, so the rate outputs keep full
        /// decimal precision.
        /// </summary>
        private decimal getHalberBeitragsatz(decimal beitragsatz)
        {
            return beitragsatz / 2;
        }
    }
}
