/*
 * Abstract base for the 2019 health and care calculators, where a flag picks care rates or health
 * rates plus the input's additional contribution. berechnePflichtversichert sends apprentices to
 * berechneAzubi, which writes straight to output. Everyone else goes through berechneArbeitnehmer,
 * which sorts the gross into mini-job, transition band or normal and returns an InternalOutput
 * whose five amount and rate values are copied to output. The gross bases are instead written to
 * output directly, inside berechneDefault and berechneAzubi.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2018;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public abstract class BaseCalculatorGKVPV2019<T> where T : IInputGKVPV
    {
        protected readonly T input;
        protected readonly IOutputGKVPV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2019(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            // The parameter set is constructed directly here, unlike the other 2019 calculators,
            // which look it up by year.
            this.kernparameter = new KernparameterSV2019();
        }

        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(isPflegeBerechnung);
                return;
            }
            // This local output shadows the field; this.output below refers to the shared output
            // object.
            var output = berechneArbeitnehmer(isPflegeBerechnung, false);

            this.output.setBeitragAN(output.getBeitragAN());
            this.output.setBeitragAG(output.getBeitragAG());
            this.output.setBeitragGesamt(output.getBeitragGesamt());
            this.output.setBeitragssatzAN(output.getBeitragssatzAN());
            this.output.setBeitragssatzAG(output.getBeitragssatzAG());
        }

        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput output = new InternalOutput();
            decimal beitraegeAG = 0;

            // For a gross at or below the mini-job limit the employee pays nothing. For care the
            // employer also pays nothing; for health the employer pays the flat mini-job rate on
            // the gross. beitraegeAG starts at 0, so the care case reports a total of 0.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragssatzAN(0);
                output.setBeitragAN(0);

                if (isPflegeBerechnung)
                {
                    output.setBeitragAG(0);
                    output.setBeitragssatzAG(0);
                }
                else
                {
                    beitraegeAG = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobKV());
                    output.setBeitragAG(beitraegeAG);
                    output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobKV());
                }
                output.setBeitragGesamt(beitraegeAG);
                return output;
            }

            // The checks run in order, so this branch covers mini-job limit < gross ≤ midi-job
            // limit; anything higher goes to berechneDefault.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                return berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
            }

            return berechneDefault(isPflegeBerechnung, isBerechnungRentner);
        }

        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            decimal ansatzAN, ansatzAG;
            // Normal employment uses bases equal to the gross capped at BBGGKV. These bases go
            // straight to the shared output, while rates and amounts go into a fresh
            // InternalOutput.
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                ansatzAN = input.getBBGGKV();
                ansatzAG = input.getBBGGKV();
            }
            else
            {
                // When reached from berechneArbeitnehmer the gross is above the midi-job limit, so
                // the formula returns it unchanged and both bases match.
                ansatzAN = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
                ansatzAG = input.getSVBrutto();
            }

            this.output.setBruttoAN(ansatzAN);
            this.output.setBruttoAG(ansatzAG);

            var output = new InternalOutput();
            decimal gkvZusatzbeitragAN = 0, gkvZusatzbeitragAG = 0;
            decimal beitragssatzAN, beitragssatzAG;
            if (isPflegeBerechnung)
            {
                // For care, SV_Tools splits the rate by Bundesland. The childless surcharge falls
                // on the employee only, both as an amount on the employee base and in the reported
                // employee rate.
                beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

                if (input.isPflegezuschlag())
                {
                    output.setBeitragssatzAN(beitragssatzAN);
                    gkvZusatzbeitragAN = MathUtilsJN.roundDefault(ansatzAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    output.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    output.setBeitragssatzAN(beitragssatzAN);
                }

                output.setBeitragssatzAG(beitragssatzAG);
            }
            else // KV-Berechnung
            {
                // For health, isBerechnungRentner selects the reduced rates. The input's
                // additional contribution is split evenly, added to each reported rate and charged
                // as its own rounded amount.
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

                gkvZusatzbeitragAN = MathUtilsJN.roundDefault(ansatzAN * input.getZusatzBeitrag() / 2.0M);
                gkvZusatzbeitragAG = MathUtilsJN.roundDefault(ansatzAG * input.getZusatzBeitrag() / 2.0M);
                output.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag() / 2.0M);
                output.setBeitragssatzAG(beitragssatzAG + input.getZusatzBeitrag() / 2.0M);
            }
            // Each part is rounded on its own before summing. Base 3000, employee rate 0.073 and
            // additional contribution 0.01 give 219.00 + 15.00 = 234.00 for the employee.
            decimal beitraegeAN = MathUtilsJN.roundDefault(ansatzAN * beitragssatzAN);
            decimal beitraegeAG = MathUtilsJN.roundDefault(ansatzAG * beitragssatzAG);
            output.setBeitragAN(beitraegeAN + gkvZusatzbeitragAN);
            output.setBeitragAG(beitraegeAG + gkvZusatzbeitragAG);
            output.setBeitragGesamt(beitraegeAN + gkvZusatzbeitragAN + beitraegeAG + gkvZusatzbeitragAG);
            return output;
        }

        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            var output = new InternalOutput();
            // In the transition band, contributions for both sides are first worked out on the
            // reduced base to give the total. The employer then pays its rate on the actual gross,
            // and the employee pays whatever is left.
            decimal ansatz = SV_Tools.getGleitzonenEntgelt(input, kernparameter);

            decimal beitragAN, beitragAG;
            decimal beitragssatzGesamt;
            decimal beitraegeAG;
            decimal beitraegeAN;
            if (isPflegeBerechnung)
            {
                // The childless surcharge is added only to the employee part of the total, so
                // after the subtraction below the employee bears all of it.
                beitragAN = MathUtilsJN.roundDefault(ansatz * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                if (input.isPflegezuschlag())
                {
                    beitragAN += MathUtilsJN.roundDefault(ansatz * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                beitragAG = MathUtilsJN.roundDefault(ansatz * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));

                // beitraegeAG is what the employer actually pays, on the full gross; beitragAG
                // only feeds the total.
                beitraegeAG = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                output.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));

            } 
            else // KV-Berechnung
            {
                decimal beitragssatzAG;
                if (isBerechnungRentner)
                {
                    beitragssatzAG = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                    beitragAN = MathUtilsJN.roundDefault(ansatz * kernparameter.getBeitragssatzGKVErmaessigt_AN());
                }
                else
                {
                    beitragssatzAG = kernparameter.getBeitragssatzGKV_AG();
                    beitragAN = MathUtilsJN.roundDefault(ansatz * kernparameter.getBeitragssatzGKV_AN());
                }

                // The employee half of the additional contribution is rounded separately, whereas
                // the employer part rounds base times combined rate in one step.
                beitragAN = beitragAN + MathUtilsJN.roundDefault(ansatz * input.getZusatzBeitrag() / 2.0M);


                beitragAG = MathUtilsJN.roundDefault(ansatz * (beitragssatzAG + input.getZusatzBeitrag() / 2.0M));
                beitraegeAG = MathUtilsJN.roundDefault(input.getSVBrutto() * (beitragssatzAG + input.getZusatzBeitrag() / 2.0M));
                output.setBeitragssatzAG(beitragssatzAG + input.getZusatzBeitrag() / 2.0M);
            }

            // beitragssatzGesamt holds an amount: the sum of both contributions on the reduced
            // base. For health with employer rate 0.073 and additional contribution 0.01, reduced
            // base 700 gives 54.60 + 54.60 = 109.20. On a gross of 800 the employer pays 62.40,
            // leaving 46.80 for the employee.
            beitragssatzGesamt = beitragAN + beitragAG;
            beitraegeAN = beitragssatzGesamt - beitraegeAG;

            // The employee rate is derived from the result rather than a parameter: 46.80 / 800 =
            // 0.0585, rounded to five places.
            output.setBeitragssatzAN(MathUtilsJN.round(beitraegeAN / input.getSVBrutto(), 5));
            output.setBeitragAG(beitraegeAG);
            output.setBeitragAN(beitraegeAN);
            output.setBeitragGesamt(beitraegeAN + beitraegeAG);
            return output;
        }

        /// <summary>
        /// Apprentices get no transition-band adjustment. Their bases are the gross capped at
        /// BBGGKV, written straight to the shared output.
        /// </summary>
        private void berechneAzubi(bool isPflegeBerechnung)
        {
            decimal ansatzAN, ansatzAG;
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                ansatzAN = input.getBBGGKV();
                ansatzAG = input.getBBGGKV();
            }
            else
            {
                ansatzAN = input.getSVBrutto();
                ansatzAG = input.getSVBrutto();
            }
            
            output.setBruttoAN(ansatzAN);
            output.setBruttoAG(ansatzAG);

            decimal beitragssatzAN = 0;
            decimal beitragssatzAG = 0;
            decimal gkvZusatzbeitragAN = 0;
            decimal gkvZusatzbeitragAG = 0;
            // At or below the low-earner limit, the employee rate and amounts keep their initial 0
            // and the employer carries everything.
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragssatzAN(0);

                if (isPflegeBerechnung)
                {
                    // Adding both SV_Tools shares gives the employer the full care rate, and here
                    // the childless surcharge also falls on the employer.
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        gkvZusatzbeitragAG = MathUtilsJN.roundDefault(ansatzAG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAG(beitragssatzAG + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAG(beitragssatzAG);
                    }
                }
                else
                {
                    // Health on this path uses the parameters' total rate and additional
                    // contribution, not the input's additional contribution.
                    gkvZusatzbeitragAG = MathUtilsJN.roundDefault(ansatzAG * kernparameter.getZusatzBeitragGKV());
                    beitragssatzAG = kernparameter.getBeitragssatzGKV();
                    output.setBeitragssatzAG(beitragssatzAG + kernparameter.getZusatzBeitragGKV());
                }
            }
            else
            {
                // Above the limit the split matches berechneDefault, except that there are no
                // reduced pensioner rates.
                if (isPflegeBerechnung)
                {
                    beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

                    if (input.isPflegezuschlag())
                    {
                        gkvZusatzbeitragAN = MathUtilsJN.roundDefault(ansatzAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAN(beitragssatzAN);
                    }

                    output.setBeitragssatzAG(beitragssatzAG);
                }
                else
                {
                    beitragssatzAN = kernparameter.getBeitragssatzGKV_AN();
                    beitragssatzAG = kernparameter.getBeitragssatzGKV_AG();

                    output.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag() / 2.0M);
                    output.setBeitragssatzAG(beitragssatzAG + input.getZusatzBeitrag() / 2.0M);

                    gkvZusatzbeitragAN = MathUtilsJN.roundDefault(ansatzAN * input.getZusatzBeitrag() / 2.0M);
                    gkvZusatzbeitragAG = MathUtilsJN.roundDefault(ansatzAG * input.getZusatzBeitrag() / 2.0M);
                }
            }
            // Rounding and summing follow berechneDefault, but the results go directly to output.
            decimal beitraegeAN = MathUtilsJN.roundDefault(ansatzAN * beitragssatzAN);
            decimal beitraegeAG = MathUtilsJN.roundDefault(ansatzAG * beitragssatzAG);
            output.setBeitragAN(beitraegeAN + gkvZusatzbeitragAN);
            output.setBeitragAG(beitraegeAG + gkvZusatzbeitragAG);
            output.setBeitragGesamt(beitraegeAN + gkvZusatzbeitragAN + beitraegeAG + gkvZusatzbeitragAG);

        }
    }
}
