/*
 * Computes the AV/RV contribution split between an AN share and an AG share for 2014, writing
 * straight into the injected output. A subclass picks one of three paths and passes the full rate:
 * berechneDefault for normal earnings, berechneGleitzone for the reduced band, and berechneAzubi.
 * Each path halves the rate with getHalberBeitragsatz, rounds each side's amount separately, and
 * sets amounts, total and both rates on the output. For a Rentner the AN share and rate become 0
 * while the AG share stays.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public abstract class BaseCalculatorAVRV2014<T> where T : IInputAVRV
    {
        /// <summary>
        /// Input and output are shared by all three paths; every path writes its results into the
        /// same output object.
        /// </summary>
        protected readonly T input;
        protected readonly IOutputSV output;
        protected readonly IKernparameterSV kernparameter;

        /// <summary>
        /// The parameter set is fixed to the year 2014 whatever the input holds.
        /// </summary>
        protected BaseCalculatorAVRV2014(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            kernparameter = KernparameterSV.getKernparameter(2014);
        }

        /// <summary>
        /// Above the BBG both sides pay on the capped BBG amount; otherwise the AN side uses the
        /// Gleitzone-adjusted pay and the AG side the full SV brutto. Example: rate 0.03 and both
        /// bruttos 1000 give 15.00 per side and a total of 30.00.
        /// </summary>
        protected void berechneDefault(decimal beitragsatz)
        {
            decimal bruttoAN;
            decimal bruttoAG;
            // The comparison is strict, so a brutto exactly equal to the BBG takes the uncapped
            // branch.
            if (input.getSVBrutto()>input.getBBGGRV())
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
            // Each side is rounded on its own, so the total is the sum of two rounded halves.
            decimal beitragAN = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAN, getHalberBeitragsatz(beitragsatz)));
            decimal beitragAG = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAG, getHalberBeitragsatz(beitragsatz)));
            // For a Rentner only the AG share is kept, so the total then equals the AG share.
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
        /// The total comes from the Gleitzone pay: the half share is rounded and doubled. The AG
        /// pays half the rate on the full SV brutto, and the AN gets the remainder. Example:
        /// Gleitzone pay 700, SV brutto 800, rate 0.03 give a half share of 10.50, a total of
        /// 21.00, an AG share of 12.00, an AN share of 9.00 and an AN rate of 9/800 = 0.01125.
        /// </summary>
        protected void berechneGleitzone(decimal beitragsatz)
        {
            decimal gleitzonenbrutto = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal beitragsanteil = MathUtilsJN.roundDefault(gleitzonenbrutto*getHalberBeitragsatz(beitragsatz));
            decimal beitragsgesamt= beitragsanteil*2;
            output.setBeitragGesamt(beitragsgesamt);
            decimal beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto()*getHalberBeitragsatz(beitragsatz));
            output.setBeitragAG(beitragAG);
            decimal beitragAN = beitragsgesamt - beitragAG;
            if (input.isIstRentner())
            {
                beitragAN = 0;
                output.setBeitragGesamt(beitragAG);
                output.setBeitragssatzAN(0);
            }else
            {
                // Dividing by SV brutto needs it to be non-zero; CalculatorAV only reaches this
                // band above the Minijob limit.
                output.setBeitragssatzAN(beitragAN/input.getSVBrutto());
            }
            output.setBeitragAN(beitragAN);
            // Runs in both cases; for a Rentner beitragAN is 0, so the stored AN rate is 0 either
            // way.
            output.setBeitragssatzAN(beitragAN/input.getSVBrutto());
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// Berechnet die Beiträge für Auszubildende.
        /// </summary>
        /// <param name="beitragsatz">Gesamter Beitragssatz</param>
        protected void berechneAzubi(decimal beitragsatz)
        {
            // At or below this limit the AG pays the whole, unhalved rate alone. This early return
            // leaves the brutto fields untouched.
            if (input.getSVBrutto()<=kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragAN(0);
                decimal AGRV = MathUtilsJN.roundDefault((input.getSVBrutto() * beitragsatz));
                output.setBeitragAG(AGRV);
                output.setBeitragGesamt(AGRV);
                output.setBeitragssatzAN(0);
                output.setBeitragssatzAG(beitragsatz);
                return;
            }
            decimal berechnungsBrutto;
            decimal arbeitgeberbrutto;
            // Azubis pay on their actual brutto (capped at the BBG), not on a Gleitzone-reduced
            // amount.
            if (input.getSVBrutto() > input.getBBGGRV())
            {
                berechnungsBrutto = input.getBBGGRV();
                arbeitgeberbrutto = input.getBBGGRV();
            }
            else
            {
                berechnungsBrutto = input.getSVBrutto();
                arbeitgeberbrutto = input.getSVBrutto();
            }
            output.setBruttoAN(berechnungsBrutto);
            output.setBruttoAG(arbeitgeberbrutto);
            decimal beitragssatzAN = getHalberBeitragsatz(beitragsatz);
            decimal beitrag = MathUtilsJN.roundDefault(berechnungsBrutto * getHalberBeitragsatz(beitragsatz));
            decimal beitragAN = beitrag;
            if (input.isIstRentner())
            {
                beitragAN = 0;
                beitragssatzAN = 0;
            }
            output.setBeitragAN(beitragAN);
            output.setBeitragAG(beitrag);
            output.setBeitragGesamt(beitrag + beitragAN);
            output.setBeitragssatzAN(beitragssatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// Plain division with no rounding; rounding is applied only to the resulting amounts.
        /// </summary>
        private decimal getHalberBeitragsatz(decimal beitragsatz){
            return beitragsatz / 2;
        }

    }
}
