/*
 * Computes statutory health or care contributions with 2015 parameters. One flag selects care
 * instead of health, and another selects the reduced health rates used for pensioners.
 * berechnePflichtversichert sends trainees to berechneAzubi, which writes straight to the shared
 * output. Everyone else goes to berechneArbeitnehmer, which picks the minijob, transition-zone or
 * default band by gross and returns an InternalOutput that is then copied over. The default and
 * trainee routines write contribution bases to the shared output directly, while rates and amounts
 * travel in the InternalOutput.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;

using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
    public abstract class BaseCalculatorGKVPV2015<T>
        where T : IInputGKVPV
    {
        protected readonly T input;
        protected readonly IOutputGKVPV output;

        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2015(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            // Every routine reads its limits, rates and factors from this instance; the health
            // add-on rate comes from the input instead, except for low-earning trainees.
            this.kernparameter = new KernparameterSV2015();
        }

        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(isPflegeBerechnung);
                return;
            }

            // Non-trainees are calculated with the regular, not the reduced, health rates. The
            // returned rates and amounts replace the output's values, while any bases were already
            // written by berechneDefault.
            var beitrag = berechneArbeitnehmer(isPflegeBerechnung, false);
            output.setBeitragAN(beitrag.getBeitragAN());
            output.setBeitragAG(beitrag.getBeitragAG());
            output.setBeitragGesamt(beitrag.getBeitragGesamt());
            output.setBeitragssatzAN(beitrag.getBeitragssatzAN());
            output.setBeitragssatzAG(beitrag.getBeitragssatzAG());
        }

        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            // This local InternalOutput hides the output field, so the minijob branch leaves the
            // shared output untouched until the caller copies the result.
            var output = new InternalOutput();
            decimal beitragAG = 0m;
            // At or below the minijob limit the employee pays nothing, and for care the employer
            // pays nothing either. For health the employer pays a flat minijob rate on the gross;
            // 400 at 0.13 gives 52.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragssatzAN(0m);
                output.setBeitragAN(0m);
                if (isPflegeBerechnung)
                {
                    // Arbeitgeber zahlt nichts
                    output.setBeitragAG(0m);
                    output.setBeitragssatzAG(0m);
                }
                else
                {
                    // Arbeitgeber zahlt nur KV.
                    beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobKV());
                    output.setBeitragAG(beitragAG);
                    output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobKV());
                }
                output.setBeitragGesamt(beitragAG);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                // The transition zone runs from just above the minijob limit up to and including
                // the midijob limit.
                return berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
            }
            else
            {
                return berechneDefault(isPflegeBerechnung, isBerechnungRentner);
            }
            output.setBeitragAG(beitragAG);
            output.setBeitragAN(0m);
            output.setBeitragGesamt(beitragAG);
            return output;
        }

        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            decimal svBeitragAnteilAN;
            decimal svBeitragAnteilAG;
            decimal beitragssatzAN;
            decimal beitragssatzAG;
            decimal zusBeitrag = 0m;
            // Both bases are capped at the health ceiling. Below it, the employee base passes
            // through getGleitzonenEntgelt while the employer base stays the full gross.
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                svBeitragAnteilAN = input.getBBGGKV();
                svBeitragAnteilAG = input.getBBGGKV();
            }
            else
            {
                svBeitragAnteilAN = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
                svBeitragAnteilAG = input.getSVBrutto();
            }
            output.setBruttoAN(svBeitragAnteilAN);
            output.setBruttoAG(svBeitragAnteilAG);
            var result = new InternalOutput();

            // For care, the Saxony-dependent shares apply, and a childless surcharge is charged as
            // a separately rounded amount on the employee base and added only to the employee
            // amount and rate.
            if (isPflegeBerechnung)
            {
                beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

                if (input.isPflegezuschlag())
                {
                    result.setBeitragssatzAN(beitragssatzAN);
                    zusBeitrag = MathUtilsJN.roundDefault(svBeitragAnteilAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    result.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    result.setBeitragssatzAN(beitragssatzAN);
                }
            }
            else
            {
                // For health, pensioner runs use the reduced rate pair. The input's individual
                // add-on rate is charged to the employee only, as its own rounded amount.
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
                zusBeitrag = MathUtilsJN.roundDefault(svBeitragAnteilAN * input.getZusatzBeitrag());
                result.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag());
            }

            // Example: base 3000, employee rate 0.073, add-on 0.009 and employer rate 0.073 give
            // 219 + 27 = 246 for the employee, 219 for the employer and 465 in total.
            var beitragAN = MathUtilsJN.roundDefault(svBeitragAnteilAN * beitragssatzAN);
            var beitragAG = MathUtilsJN.roundDefault(svBeitragAnteilAG * beitragssatzAG);
            result.setBeitragAG(beitragAG);
            result.setBeitragAN(beitragAN + zusBeitrag);
            result.setBeitragGesamt(beitragAN + zusBeitrag + beitragAG);
            result.setBeitragssatzAG(beitragssatzAG);

            return result;
        }

        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)

        {
            var gleitzonenEntgelt = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            var output = new InternalOutput();
            // Pflegebeitrag
            decimal beitragAN;
            decimal beitragAGInklZusatz;
            decimal beitragAG;
            // Both shares are first computed on the reduced base, with the care surcharge or the
            // health add-on going to the employee share; their sum is the total due.
            if (isPflegeBerechnung)
            {
                beitragAN = MathUtilsJN.roundDefault(gleitzonenEntgelt * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                if (input.isPflegezuschlag())
                {
                    beitragAN += MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                beitragAG = MathUtilsJN.roundDefault(gleitzonenEntgelt * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                // The employer pays its normal rate on the full gross, and the employee is left
                // with the total minus that amount.
                beitragAGInklZusatz = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                output.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                decimal beitragssatzAG;
                if (isBerechnungRentner)
                {
                    beitragssatzAG = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                    beitragAN = MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzGKVErmaessigt_AN());
                }
                else
                {
                    beitragssatzAG = kernparameter.getBeitragssatzGKV_AG();
                    beitragAN = MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzGKV_AN());
                }
                beitragAN += MathUtilsJN.roundDefault(gleitzonenEntgelt * input.getZusatzBeitrag());
                beitragAG = MathUtilsJN.roundDefault(gleitzonenEntgelt * beitragssatzAG);
                beitragAGInklZusatz = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzAG);
                output.setBeitragssatzAG(beitragssatzAG);
            }
            var beitragGesamt = beitragAN + beitragAG;
            // Example: reduced base 500, gross 600 and care rates of 0.01 each give 5 + 5 = 10 in
            // total; the employer pays 6 on the full gross, leaving 4 for the employee.
            var beitragAGDiff = beitragGesamt - beitragAGInklZusatz; // AG-Anteil ist Beitrag bei normalen Bruttogehalt.
            // Gesamtbeitrag - AG-Anteil = AN-Anteil
            output.setBeitragssatzAN(MathUtilsJN.round(beitragAGDiff/input.getSVBrutto(),5));

            output.setBeitragAG(beitragAGInklZusatz);
            output.setBeitragAN(beitragAGDiff);
            output.setBeitragGesamt(beitragAGDiff + beitragAGInklZusatz);

            return output;
        }

        private void berechneAzubi(bool isPflegeBerechnung)
        {
            decimal svBeitragAnteilAN;
            decimal svBeitragAnteilAG;
            // Trainees get no transition-zone reduction; both bases are the gross capped at the
            // health ceiling.
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                svBeitragAnteilAN = input.getBBGGKV();
                svBeitragAnteilAG = input.getBBGGKV();
            }
            else
            {
                svBeitragAnteilAN = input.getSVBrutto();
                svBeitragAnteilAG = input.getSVBrutto();
            }
            output.setBruttoAN(svBeitragAnteilAN);
            output.setBruttoAG(svBeitragAnteilAG);

            decimal beitragAN;
            decimal beitragAG;
            decimal beitragssatzAG;
            decimal beitragssatzAN = 0m;
            // beitragssatzAGZusatz and beitragssatzANZusatz hold rounded amounts, not rates. The
            // employee rate stays zero in the low-earner branch, so the employee amount there is
            // zero.
            decimal beitragssatzAGZusatz = 0m;
            decimal beitragssatzANZusatz = 0m;

            // At or below the low-earner limit the employer carries everything. For care that
            // means both Saxony-dependent shares plus any childless surcharge. For health it means
            // the general rate plus the add-on taken from the parameters rather than the input.
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragssatzAN(0m);
                if (isPflegeBerechnung)
                {
                    // Arbeitgeber zahlt alles
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland())
                                     + SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        beitragssatzAGZusatz = MathUtilsJN.roundDefault(svBeitragAnteilAG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAG(beitragssatzAG + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAG(beitragssatzAG);
                    }
                }
                else
                {
                    beitragssatzAGZusatz = MathUtilsJN.roundDefault(svBeitragAnteilAG * kernparameter.getZusatzBeitragGKV());
                    beitragssatzAG = kernparameter.getBeitragssatzGKV();
                    output.setBeitragssatzAG(beitragssatzAG + kernparameter.getZusatzBeitragGKV());
                }
            }
            else
            {
                // Fallunterscheidung dann doch AN teilen sich die Zahlung
                if (isPflegeBerechnung)
                {
                    // Above that limit the shares split as for other employees, with the care
                    // surcharge or the input's add-on charged to the employee only.
                    beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        beitragssatzANZusatz = MathUtilsJN.roundDefault(svBeitragAnteilAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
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
                    beitragssatzANZusatz = MathUtilsJN.roundDefault(svBeitragAnteilAN * input.getZusatzBeitrag());
                }
                output.setBeitragssatzAG(beitragssatzAG);
            }
            // Base amounts and extras are rounded separately and then summed, so each side is
            // round(base*rate) plus its rounded extra.
            beitragAN = MathUtilsJN.roundDefault(svBeitragAnteilAN * beitragssatzAN);
            beitragAG = MathUtilsJN.roundDefault(svBeitragAnteilAG * beitragssatzAG);
            output.setBeitragAN(beitragAN + beitragssatzANZusatz);
            output.setBeitragAG(beitragAG + beitragssatzAGZusatz);
            output.setBeitragGesamt(beitragAN + beitragssatzANZusatz + beitragAG + beitragssatzAGZusatz);
        }
    }
}
