/*
 * Splits a full contribution rate, passed in by a subclass, into AN and AG halves and writes
 * amounts and rates to the output. Parameters come from KernparameterSV.getKernparameter(2017) in
 * the constructor. The input supplies the gross, BBGGRV and the isIstRentner flag. Bases are also
 * written except in berechneGleitzone and the low-earner branch of berechneAzubi.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.Input.Base;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    public abstract class BaseCalculatorAVRV2017<T> where T : IInputAVRV
    {
        protected readonly T input;
        protected readonly IOutputSV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorAVRV2017(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            kernparameter = KernparameterSV.getKernparameter(2017);
        }

        /// <summary>
        /// Above BBGGRV both bases are capped; otherwise AN is based on
        /// SV_Tools.getGleitzonenEntgelt and AG on the full gross. Example with rate 0.187 and both
        /// bases 3000: the half rate 0.0935 gives 280.50 on each side and a total of 561.00. For
        /// isIstRentner the AN amount and rate become 0 while AG keeps its share, so the total is
        /// the AG share alone.
        /// </summary>
        protected void berechneDefault(decimal beitragsatz)
        {
            decimal bruttoAN, bruttoAG, beitragssatzAN, beitragAN, beitragAG;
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
            beitragssatzAN = getHalberBeitragsatz(beitragsatz);
            // Each side is rounded on its own, so the total is the sum of two rounded halves.
            beitragAN = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAN, getHalberBeitragsatz(beitragsatz)));
            beitragAG = MathUtilsJN.roundDefault(MathUtilsJN.multiply(bruttoAG, getHalberBeitragsatz(beitragsatz)));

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
        /// The total is twice the rounded half-rate charge on the Gleitzonen entgelt, the AG pays
        /// half the rate on the full gross, and AN gets the remainder. Example with rate 0.187,
        /// entgelt 500 and gross 600: 46.75 doubled to 93.50, AG 56.10, AN 37.40.
        /// </summary>
        protected void berechneGleitzone(decimal beitragsatz)
        {
            decimal gleitzonenEntgelt = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal gleitbeitrag = MathUtilsJN.roundDefault(gleitzonenEntgelt * getHalberBeitragsatz(beitragsatz));
            decimal beitragGesamt = gleitbeitrag * 2;
            output.setBeitragGesamt(beitragGesamt);

            decimal beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto() * getHalberBeitragsatz(beitragsatz));
            output.setBeitragAG(beitragAG);
            decimal beitragAN = beitragGesamt - beitragAG;

            if (input.isIstRentner())
            {
                beitragAN = 0;
                output.setBeitragGesamt(beitragAG);
                output.setBeitragssatzAN(0);
            }
            else
            {
                output.setBeitragssatzAN(beitragAN / input.getSVBrutto());
            }

            output.setBeitragAN(beitragAN);
            // This replaces the rate set in the branch above, so the AN rate always ends as
            // beitragAN / gross, which is 0 for isIstRentner; a gross of 0 throws
            // DivideByZeroException.
            output.setBeitragssatzAN(beitragAN / input.getSVBrutto());
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// At or below getGeringverdienergrenze the AG pays the whole rate and AN nothing (e.g. 300
        /// * 0.187 = 56.10), and no bases are written. Above it the split matches berechneDefault
        /// except that the AN base is the full gross rather than the Gleitzonen entgelt.
        /// </summary>
        protected void berechneAzubi(decimal beitragsatz)
        {
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragAN(0);
                decimal verguetung = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragsatz);
                output.setBeitragAG(verguetung);
                output.setBeitragGesamt(verguetung);
                output.setBeitragssatzAN(0);
                output.setBeitragssatzAG(beitragsatz);
            }
            else
            {
                decimal bruttoAN, bruttoAG, beitragssatzAN, beitragAN;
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
                beitragssatzAN = getHalberBeitragsatz(beitragsatz);
                beitragAN = MathUtilsJN.roundDefault(bruttoAN * getHalberBeitragsatz(beitragsatz));
                decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * getHalberBeitragsatz(beitragsatz));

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
            
        }

        private decimal getHalberBeitragsatz(decimal beitragsatz)
        {
            return beitragsatz / 2;
        }

    }
}
