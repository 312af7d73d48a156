/*
 * Computes AN and AG amounts and rates for two kinds of contribution, chosen by
 * isPflegeBerechnung. With the flag set, it uses Pflege rates from SV_Tools by Bundesland plus an
 * optional kinderlos surcharge on the AN side. Without it, it uses GKV rates, or the reduced ones
 * for Rentner, plus the individual Zusatzbeitrag on the AN side. berechnePflichtversichert sends
 * Azubi cases to berechneAzubi, which writes straight to the output field. Otherwise it bands
 * SVBrutto through berechneArbeitnehmer and copies the returned InternalOutput. berechneDefault
 * also writes the brutto values to the output field as a side effect.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public abstract class BaseCalculatorGKVPV2018<T> where T : IInputGKVPV
    {

        protected readonly T input;
        protected readonly IOutputGKVPV output;
        /// <summary>
        /// Built directly as KernparameterSV2018 instead of through the year lookup used by the
        /// AV/RV base.
        /// </summary>
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2018(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            this.kernparameter = new KernparameterSV2018();
        }

        /// <summary>
        /// Brutto outputs are not set here; on the non-Azubi path only berechneDefault writes them,
        /// so Minijob and Gleitzone cases leave them untouched.
        /// </summary>
        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(isPflegeBerechnung);
                return;
            }

            InternalOutput internalOutput = berechneArbeitnehmer(isPflegeBerechnung, false);
            output.setBeitragAN(internalOutput.getBeitragAN());
            output.setBeitragAG(internalOutput.getBeitragAG());
            output.setBeitragGesamt(internalOutput.getBeitragGesamt());
            output.setBeitragssatzAN(internalOutput.getBeitragssatzAN());
            output.setBeitragssatzAG(internalOutput.getBeitragssatzAG());
        }

        /// <summary>
        /// Bands SVBrutto as follows: at or below the Minijobgrenze it is handled inline; at or
        /// below the Midijobgrenze it goes to berechneGleitzone; above that it goes to
        /// berechneDefault. isBerechnungRentner only matters in the two delegated bands.
        /// </summary>
        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput internalOutput = new InternalOutput();
            decimal zusatzbeitrag = 0;
            // In the Minijob band the AN pays nothing. For Pflege the AG also pays nothing. For KV
            // the AG pays a flat rate, for example 400 × 0.13 = 52.00, which is also the total.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                internalOutput.setBeitragssatzAN(0);
                internalOutput.setBeitragAN(0);
                if (isPflegeBerechnung)
                {
                    internalOutput.setBeitragAG(0);
                    internalOutput.setBeitragssatzAG(0);
                }
                else
                {
                    zusatzbeitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobKV());
                    internalOutput.setBeitragAG(zusatzbeitrag);
                    internalOutput.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobKV());
                }
                internalOutput.setBeitragGesamt(zusatzbeitrag);
            }
            else
            {
                if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
                {
                    return berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
                }
                return berechneDefault(isPflegeBerechnung, isBerechnungRentner);
            }
            // Only the Minijob band reaches here. These lines restate the AG amount and the total
            // as zusatzbeitrag, which stays 0 for Pflege.
            internalOutput.setBeitragAG(zusatzbeitrag);
            internalOutput.setBeitragAN(0);
            internalOutput.setBeitragGesamt(zusatzbeitrag);
            return internalOutput;
        }

        /// <summary>
        /// The bases are capped at BBGGKV. Below the cap, the AN base is the Gleitzone entgelt and
        /// the AG base is SVBrutto. The base rate and the AN-only extra (kinderlos surcharge or
        /// Zusatzbeitrag) are rounded separately and then added. Example: AN base 3000, rate 0.073
        /// and Zusatzbeitrag 0.01 give 219.00 + 30.00 = 249.00, with an AN rate of 0.083.
        /// </summary>
        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            decimal bruttoAN, bruttoAG, beitragssatzAN, beitragssatzAG;
            decimal zusatzbeitragAN = 0;
            InternalOutput internalOutput;
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                bruttoAN = input.getBBGGKV();
                bruttoAG = input.getBBGGKV();
            }
            else
            {
                bruttoAN = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
                bruttoAG = input.getSVBrutto();
            }

            output.setBruttoAN(bruttoAN);
            output.setBruttoAG(bruttoAG);

            internalOutput = new InternalOutput();

            if (isPflegeBerechnung)
            {
                beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

                if (input.isPflegezuschlag())
                {
                    internalOutput.setBeitragssatzAN(beitragssatzAN);
                    zusatzbeitragAN = MathUtilsJN.roundDefault(bruttoAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    internalOutput.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    internalOutput.setBeitragssatzAN(beitragssatzAN);
                }
            }
            else
            {
                // Rentner cases swap in the reduced GKV rates for both sides. The Zusatzbeitrag is
                // still added in full on the AN side.
                if (isBerechnungRentner)
                {
                    beitragssatzAN = kernparameter.getBeitragssatzGKVErmaessigt_AN();
                    beitragssatzAG = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                }
                else
                {
                    beitragssatzAN = kernparameter.getBeitragssatzGKV_AN();
                    beitragssatzAG = kernparameter.getBeitragssatzGKV_AG();
                }
                zusatzbeitragAN = MathUtilsJN.roundDefault(bruttoAN * input.getZusatzBeitrag());
                internalOutput.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag());
            }
            // The AN amount uses only the base rate. The extra stays in zusatzbeitragAN so it is
            // added once in the totals below.
            decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * beitragssatzAN);
            decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * beitragssatzAG);

            internalOutput.setBeitragAG(beitragAG);
            internalOutput.setBeitragAN(beitragAN + zusatzbeitragAN);
            internalOutput.setBeitragGesamt(beitragAN + zusatzbeitragAN + beitragAG);
            internalOutput.setBeitragssatzAG(beitragssatzAG);
            return internalOutput;
        }

        /// <summary>
        /// The local output shadows the field, so results reach the caller only through the
        /// returned object. Both shares are first computed on the reduced Gleitzone wage and
        /// summed. The AG's actual share is then taken on the full SVBrutto and held in
        /// zusatzbeitragAN, and the AN receives the difference. Example: reduced wage 800, SVBrutto
        /// 1000, rates 0.073 each and Zusatzbeitrag 0.01 give 66.40 + 58.40 = 124.80. The AG pays
        /// 73.00, the AN pays 51.80, and the AN rate is 0.0518.
        /// </summary>
        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput output = new InternalOutput();
            decimal bruttoGleitzone = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal beitragAN, zusatzbeitragAN, beitragAG, beitragssatzAG, beitragGesamt, beitrag;

            if (isPflegeBerechnung)
            {
                beitragAN = MathUtilsJN.roundDefault(bruttoGleitzone * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                if (input.isPflegezuschlag())
                {
                    beitragAN = beitragAN + MathUtilsJN.roundDefault(bruttoGleitzone * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                beitragAG = MathUtilsJN.roundDefault(bruttoGleitzone * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                // Despite its name, this holds the AG share computed on the full SVBrutto.
                zusatzbeitragAN = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                output.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                if (isBerechnungRentner)
                {
                    beitragssatzAG = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                    beitragAN = MathUtilsJN.roundDefault(bruttoGleitzone * kernparameter.getBeitragssatzGKVErmaessigt_AN());

                }
                else
                {
                    beitragssatzAG = kernparameter.getBeitragssatzGKV_AG();
                    beitragAN = MathUtilsJN.roundDefault(bruttoGleitzone * kernparameter.getBeitragssatzGKV_AN());
                }
                beitragAN = beitragAN + MathUtilsJN.roundDefault(bruttoGleitzone * input.getZusatzBeitrag());
                beitragAG = MathUtilsJN.roundDefault(bruttoGleitzone * beitragssatzAG);
                zusatzbeitragAN = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzAG);
                output.setBeitragssatzAG(beitragssatzAG);
            }

            beitrag = beitragAN + beitragAG;
            beitragGesamt = beitrag - zusatzbeitragAN;
            // Reached only when SVBrutto is above the Minijobgrenze. The effective AN rate is
            // rounded to 5 decimal places.
            output.setBeitragssatzAN(MathUtilsJN.round(beitragGesamt / input.getSVBrutto(), 5));
            output.setBeitragAG(zusatzbeitragAN);
            output.setBeitragAN(beitragGesamt);
            output.setBeitragGesamt(beitragGesamt + zusatzbeitragAN);
            return output;
        }

        /// <summary>
        /// Writes directly to the output field and caps both bases at BBGGKV. At or below the
        /// Geringverdienergrenze, the AG carries everything. For Pflege that means both halves plus
        /// any kinderlos surcharge. For KV it means the total GKV rate plus the Zusatzbeitrag from
        /// the core parameters instead of the input's Zusatzbeitrag. Above that limit the split
        /// follows the normal rates.
        /// </summary>
        private void berechneAzubi(bool isPflegeBerechnung)
        {
            decimal bruttoAN, bruttoAG, beitragssatzAN, beitragssatzAG, zusatzBeitragAN, zusatzBeitragAG;
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                bruttoAN = input.getBBGGKV();
                bruttoAG = input.getBBGGKV();
            }
            else
            {
                bruttoAN = input.getSVBrutto();
                bruttoAG = input.getSVBrutto();
            }

            output.setBruttoAN(bruttoAN);
            output.setBruttoAG(bruttoAG);

            // Starting at zero leaves the AN amount at 0 in the Geringverdiener case, because
            // beitragssatzAN is never assigned there.
            beitragssatzAN = 0;
            beitragssatzAG = 0;
            zusatzBeitragAN = 0;
            zusatzBeitragAG = 0;
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragssatzAN(0);
                if (isPflegeBerechnung)
                {
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        zusatzBeitragAG = MathUtilsJN.roundDefault(bruttoAG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAG(beitragssatzAG + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAG(beitragssatzAG);
                    }
                }
                else
                {
                    zusatzBeitragAG = MathUtilsJN.roundDefault(bruttoAG * kernparameter.getZusatzBeitragGKV());
                    beitragssatzAG = kernparameter.getBeitragssatzGKV();
                    output.setBeitragssatzAG(beitragssatzAG + kernparameter.getZusatzBeitragGKV());
                }
            }
            else
            {
                if (isPflegeBerechnung)
                {
                    beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        zusatzBeitragAN = MathUtilsJN.roundDefault(bruttoAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAN(beitragssatzAN);
                    }
                }
                else
                {
                    beitragssatzAN = kernparameter.getBeitragssatzGKV_AN();
                    beitragssatzAG = kernparameter.getBeitragssatzGKV_AG();
                    output.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag());
                    zusatzBeitragAN = MathUtilsJN.roundDefault(bruttoAN * input.getZusatzBeitrag());
                }
                output.setBeitragssatzAG(beitragssatzAG);
            }
            // Every base amount and every extra is rounded on its own before summing, so the total
            // equals AN plus AG exactly.
            decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * beitragssatzAN);
            decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * beitragssatzAG);
            output.setBeitragAN(beitragAN + zusatzBeitragAN);
            output.setBeitragAG(beitragAG + zusatzBeitragAG);
            output.setBeitragGesamt(beitragAN + zusatzBeitragAN + beitragAG + zusatzBeitragAG);
        }
    }
}
