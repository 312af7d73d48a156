/*
 * Shared KV and PV contribution logic for 2017 calculators, selected by isPflegeBerechnung. The
 * true case uses the PV rate split per Bundesland by SV_Tools plus the kinderlos surcharge. The
 * false case uses the GKV halves (reduced ones when isBerechnungRentner) plus the input's
 * Zusatzbeitrag on the AN side. In berechnePflichtversichert, isIstAzubi leads to berechneAzubi,
 * which writes straight to output; all other cases go through berechneArbeitnehmer, which sorts
 * the gross into three bands and returns an InternalOutput that is then copied to output. Only
 * berechneDefault and berechneAzubi write the AN and AG bases.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.Input.Base;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    public abstract class BaseCalculatorGKVPV2017<T> where T : IInputGKVPV
    {
        protected readonly T input;
        protected readonly IOutputGKVPV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2017(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            // Unlike the AVRV base, this class creates the 2017 parameters directly rather than
            // through KernparameterSV.getKernparameter.
            kernparameter = new KernparameterSV2017();
        }

        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(isPflegeBerechnung);
                return;
            }

            // Passing false for isBerechnungRentner means this path always uses the regular GKV
            // halves.
            InternalOutput internalOutput = berechneArbeitnehmer(isPflegeBerechnung, false);
            output.setBeitragAN(internalOutput.getBeitragAN());
            output.setBeitragAG(internalOutput.getBeitragAG());
            output.setBeitragGesamt(internalOutput.getBeitragGesamt());
            output.setBeitragssatzAN(internalOutput.getBeitragssatzAN());
            output.setBeitragssatzAG(internalOutput.getBeitragssatzAG());
        }

        /// <summary>
        /// Bands are chosen by gross with &lt;=. Up to getMinijobgrenze (450) AN pays nothing; for
        /// KV the AG pays getBeitragssatzAGMinijobKV on the gross (e.g. 400 * 0.13 = 52.00), while
        /// for PV everything stays 0. Up to getMidijobgrenze (850) the work goes to
        /// berechneGleitzone, and any higher gross to berechneDefault.
        /// </summary>
        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput result = new InternalOutput();
            decimal beitragAG = 0;
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                result.setBeitragssatzAN(0);
                result.setBeitragAN(0);
                if (isPflegeBerechnung)
                {
                    result.setBeitragAG(0);
                    result.setBeitragssatzAG(0);
                }
                else
                {
                    beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobKV());
                    result.setBeitragAG(beitragAG);
                    result.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobKV());
                }
                result.setBeitragGesamt(beitragAG);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                return berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
            }
            else
            {
                return berechneDefault(isPflegeBerechnung, isBerechnungRentner);
            }

            // These writes repeat the values already set in the band above; beitragAG is still 0
            // in the PV case.
            result.setBeitragAG(beitragAG);
            result.setBeitragAN(0);
            result.setBeitragGesamt(beitragAG);
            return result;
        }

        /// <summary>
        /// Bases are capped at the input's BBGGKV; below it AN uses SV_Tools.getGleitzonenEntgelt
        /// and AG the full gross, and both bases go to output directly. Example for KV, not
        /// Rentner, both bases 3000, input Zusatzbeitrag 0.011: AN 219.00 plus 33.00, AG 219.00,
        /// total 471.00, AN rate 0.084, AG rate 0.073.
        /// </summary>
        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            decimal bruttoAN, bruttoAG;
            decimal beitragssatzAN = 0;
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

            InternalOutput result = new InternalOutput();
            decimal agBeitragssatz, beitragPflegeZuschlag = 0;
            if (isPflegeBerechnung)
            {
                beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                agBeitragssatz = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                if (input.isPflegezuschlag())
                {
                    result.setBeitragssatzAN(beitragssatzAN);
                    // beitragPflegeZuschlag holds the AN-only surcharge in both branches: the
                    // kinderlos PV supplement here and the input Zusatzbeitrag in the KV branch.
                    beitragPflegeZuschlag = MathUtilsJN.roundDefault(bruttoAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    result.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    result.setBeitragssatzAN(beitragssatzAN);
                }
            }
            else
            {
                if (isBerechnungRentner)
                {
                    beitragssatzAN = kernparameter.getBeitragssatzGKVErmaessigt_AN();
                    agBeitragssatz = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                }
                else
                {
                    beitragssatzAN = kernparameter.getBeitragssatzGKV_AN();
                    agBeitragssatz = kernparameter.getBeitragssatzGKV_AG();
                }
                beitragPflegeZuschlag = MathUtilsJN.roundDefault(bruttoAN * input.getZusatzBeitrag());
                result.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag());
            }

            // Base charge and surcharge are rounded separately, so the AN amount can differ by a
            // cent from rounding their sum once.
            decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * beitragssatzAN);
            decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * agBeitragssatz);

            result.setBeitragAG(beitragAG);
            result.setBeitragAN(beitragAN + beitragPflegeZuschlag);
            result.setBeitragGesamt(beitragAN + beitragPflegeZuschlag + beitragAG);
            result.setBeitragssatzAG(agBeitragssatz);

            return result;
        }

        /// <summary>
        /// Charges AN and AG rates on the Gleitzonen entgelt and adds them to get the total. The AG
        /// then pays its rate on the full gross, and the AN carries the remainder, including any
        /// surcharge. Example for KV, not Rentner, entgelt 500, gross 600, Zusatzbeitrag 0.011: AN
        /// 36.50 + 5.50 = 42.00 and AG 36.50 give a total of 78.50. The AG's final charge is 43.80,
        /// leaving AN 34.70 and an AN rate of 34.70 / 600 rounded to 0.05783.
        /// </summary>
        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput result = new InternalOutput();

            decimal gleitzonenEntgelt = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal beitragAN, beitragAG, beitragssatzAG, beitragGesamt;

            if (isPflegeBerechnung)
            {
                beitragAN = MathUtilsJN.roundDefault(gleitzonenEntgelt * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                // The kinderlos supplement is added to beitragAN before the split, so it lands
                // entirely in the AN's net share.
                if (input.isPflegezuschlag())
                {
                    beitragAN += MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                beitragAG = MathUtilsJN.roundDefault(gleitzonenEntgelt * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                // beitragGesamt is the AG's charge on the full gross; it becomes the AG amount
                // below.
                beitragGesamt = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                result.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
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
                beitragAN = beitragAN + MathUtilsJN.roundDefault(gleitzonenEntgelt * input.getZusatzBeitrag());
                beitragAG = MathUtilsJN.roundDefault(gleitzonenEntgelt * beitragssatzAG);
                beitragGesamt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzAG);

                result.setBeitragssatzAG(beitragssatzAG);
            }

            decimal beitragGesamtNetto = beitragAN + beitragAG;
            // The AN share is whatever part of the entgelt-based total the AG charge does not
            // cover. The gross here is always above 450, so the division below cannot hit zero.
            decimal beitragANNetto = beitragGesamtNetto - beitragGesamt;

            // This rate is rounded to five decimal places, while the amounts use roundDefault.
            result.setBeitragssatzAN(MathUtilsJN.round(beitragANNetto / input.getSVBrutto(), 5));

            result.setBeitragAG(beitragGesamt);
            result.setBeitragAN(beitragANNetto);
            result.setBeitragGesamt(beitragANNetto + beitragGesamt);

            return result;
        }

        /// <summary>
        /// Caps both bases at BBGGKV and never uses the Gleitzonen entgelt. At or below
        /// getGeringverdienergrenze (325) the AN rate is 0 and the AG pays everything. For PV that
        /// is both SV_Tools halves plus the kinderlos supplement if flagged; for KV it is the full
        /// getBeitragssatzGKV plus the parameter's getZusatzBeitragGKV, e.g. 300 * 0.146 = 43.80
        /// plus 3.30, so the AG pays 47.10. Above that limit the AN pays its half plus any
        /// surcharge and the AG its half.
        /// </summary>
        private void berechneAzubi(bool isPflegeBerechnung)
        {
            decimal bruttoAN, bruttoAG;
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

            decimal beitragssatzAG;
            // Stays 0 in the low-earner branch, so beitragAN below rounds to 0 there.
            decimal beitragssatzAN = 0;
            decimal beitragZusatzAN = 0;
            decimal beitragZusatzAG = 0;
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragssatzAN(0);
                if (isPflegeBerechnung)
                {
                    // The AG carries both the AG and AN PV rates here, which keeps the AN side at
                    // 0.
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        beitragZusatzAG = MathUtilsJN.roundDefault(bruttoAG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAG(beitragssatzAG + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAG(beitragssatzAG);
                    }
                }
                else
                {
                    // Here the Zusatzbeitrag comes from the parameters rather than the input, and
                    // the AG pays it.
                    beitragZusatzAG = MathUtilsJN.roundDefault(bruttoAG * kernparameter.getZusatzBeitragGKV());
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
                        beitragZusatzAN = MathUtilsJN.roundDefault(bruttoAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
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
                    beitragZusatzAN = MathUtilsJN.roundDefault(bruttoAN * input.getZusatzBeitrag());
                }
                output.setBeitragssatzAG(beitragssatzAG);
            }

            decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * beitragssatzAN);
            decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * beitragssatzAG);

            // Each surcharge is added after its own rounding, so the totals are sums of separately
            // rounded parts.
            output.setBeitragAN(beitragAN + beitragZusatzAN);
            output.setBeitragAG(beitragAG + beitragZusatzAG);
            output.setBeitragGesamt(beitragAN + beitragZusatzAN + beitragAG + beitragZusatzAG);
            
        }

    }
}
