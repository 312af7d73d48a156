/*
 * Computes health and care insurance contributions for one employee from the input and the 2020
 * parameters, writing bases, amounts and rates into the shared output. berechnePflichtversichert
 * sends apprentices to berechneAzubi, which writes into output itself. Everyone else goes to
 * berechneArbeitnehmer, which compares the gross with the minijob and midijob limits to pick the
 * minijob case, berechneGleitzone or berechneDefault, and returns an InternalOutput that the
 * caller copies into output. The isPflegeBerechnung flag selects care rates, with the childless
 * surcharge on the employee, or health rates plus half the insurer's extra contribution per side.
 * isBerechnungRentner switches health rates to the reduced ones.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2019;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    /// <summary>
    /// Shared logic for health and care insurance; the flag chooses whether care or health rates
    /// are used.
    /// </summary>
    public abstract class BaseCalculatorGKVPV2020<T> where T : IInputGKVPV
    {
        /// <summary>
        /// Read-only after construction; every method reads its gross, caps, state and flags from
        /// here.
        /// </summary>
        protected readonly T input;
        /// <summary>
        /// Shared with the caller: berechneDefault and berechneAzubi write into it directly, not
        /// only through the returned intermediate result.
        /// </summary>
        protected readonly IOutputGKVPV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2020(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            // The 2020 parameter object is created here, so every limit and rate in this class
            // comes from it and not from the input.
            this.kernparameter = new KernparameterSV2020();
        }

        /// <summary>
        /// Apprentices write to the output directly; other employees go through an intermediate
        /// result that is copied over afterwards.
        /// </summary>
        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            // Only assigned on the non-apprentice path, because the apprentice path returns early
            // after filling output itself.
            InternalOutput result;
            if (this.input.isIstAzubi())
            {
                // berechneAzubi writes amounts, rates and bases into output, so nothing is left to
                // copy.
                this.berechneAzubi(isPflegeBerechnung);
                return;
            }
            else
            {
                result = this.berechneArbeitnehmer(isPflegeBerechnung, false);
            }

            // Only amounts and rates are copied here; the contribution bases were already written
            // to output by berechneDefault, and the transition-zone path writes none.
            this.output.setBeitragAN(result.getBeitragAN());
            this.output.setBeitragAG(result.getBeitragAG());
            this.output.setBeitragGesamt(result.getBeitragGesamt());
            this.output.setBeitragssatzAN(result.getBeitragssatzAN());
            this.output.setBeitragssatzAG(result.getBeitragssatzAG());
        }

        /// <summary>
        /// Minijob: no employee share. The employer pays the flat minijob health rate, or nothing
        /// for care. Above that limit the calculation branches into the transition zone or the
        /// default case.
        /// </summary>
        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            // Used only by the minijob branch; the other two branches return their own object.
            InternalOutput iOutput = new InternalOutput();

            // Starts at zero so that the care minijob case ends with an employer amount and total
            // of zero.
            Decimal beitragAG = 0;
            // The comparison is inclusive: a gross exactly at the minijob limit is still a
            // minijob.
            if (this.input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                iOutput.setBeitragssatzAN(0);
                iOutput.setBeitragAN(0);
                if (isPflegeBerechnung)
                {
                    iOutput.setBeitragAG(0);
                    iOutput.setBeitragssatzAG(0);
                }
                else
                {
                    // The flat minijob rate is applied to the full gross with no cap; for example
                    // a gross of 400.00 at a rate of 0.13 gives 52.00.
                    beitragAG = MathUtilsJN.roundDefault(this.input.getSVBrutto() * this.kernparameter.getBeitragssatzAGMinijobKV());
                    iOutput.setBeitragAG(beitragAG);
                    iOutput.setBeitragssatzAG(this.kernparameter.getBeitragssatzAGMinijobKV());
                }
                iOutput.setBeitragGesamt(beitragAG);
            }
            else
            {
                // A gross above the minijob limit and up to and including the midijob limit goes
                // to the transition zone.
                if (this.input.getSVBrutto() <= this.kernparameter.getMidijobgrenze())
                {
                    return this.berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
                }
                else
                {
                    return this.berechneDefault(isPflegeBerechnung,isBerechnungRentner);
                }
            }

            // This only runs for the minijob branch; the employer amount is set again here, and
            // the employee amount is forced to zero.
            iOutput.setBeitragAG(beitragAG);
            iOutput.setBeitragAN(0);
            iOutput.setBeitragGesamt(beitragAG);

            return iOutput;
        }

        /// <summary>
        /// Applies the health insurance cap. Below it the employee uses the transition-zone basis,
        /// which returns the gross unchanged when the gross is above the midijob limit.
        /// </summary>
        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            Decimal beitragssatzAN;
            Decimal beitragssatzAG;
            Decimal zuschlag_AN = 0;
            Decimal zuschlag_AG = 0;

            Decimal brutto_AG;
            Decimal brutto_AN;

            // Strictly greater: a gross exactly at the cap takes the else branch, where it is used
            // uncapped.
            if (this.input.getSVBrutto() > input.getBBGGKV())
            {
                brutto_AN = input.getBBGGKV();
                brutto_AG = input.getBBGGKV();
            }
            else
            {
                brutto_AN = SV_Tools.getGleitzonenEntgelt(this.input,kernparameter);
                brutto_AG = this.input.getSVBrutto();
            }

            // Written straight to the shared output even though the amounts are returned in a
            // separate object.
            this.output.setBruttoAN(brutto_AN);
            this.output.setBruttoAG(brutto_AG);

            InternalOutput iOutput = new InternalOutput();

            if (isPflegeBerechnung)
            {
                // The care rates for each side depend on the federal state taken from the input.
                beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(),this.input.getBundesland());
                beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(),this.input.getBundesland());
                // The childless surcharge is charged to the employee only.
                if (this.input.isPflegezuschlag())
                {
                    iOutput.setBeitragssatzAN(beitragssatzAN);
                    // The surcharge is rounded on its own and added to the employee amount later,
                    // so a basis of 2000.00 at 0.0025 adds exactly 5.00.
                    zuschlag_AN = MathUtilsJN.roundDefault(brutto_AN * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                    iOutput.setBeitragssatzAN(beitragssatzAN + this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    iOutput.setBeitragssatzAN(beitragssatzAN);
                }

                iOutput.setBeitragssatzAG(beitragssatzAG);
            }
            else
            {
                // Pensioners get the reduced health rate, without sick-pay entitlement.
                if (isBerechnungRentner)
                {
                    // The reduced rates replace the normal ones for both sides; the extra
                    // contribution below is still added.
                    beitragssatzAN = this.kernparameter.getBeitragssatzGKVErmaessigt_AN();
                    beitragssatzAG = this.kernparameter.getBeitragssatzGKVErmaessigt_AG();
                }
                else
                {
                    beitragssatzAN = this.kernparameter.getBeitragssatzGKV_AN();
                    beitragssatzAG = this.kernparameter.getBeitragssatzGKV_AG();
                }

                // The insurer's extra contribution is split in half and each half is rounded
                // separately for each side.
                zuschlag_AN = MathUtilsJN.roundDefault(brutto_AN * this.input.getZusatzBeitrag() / 2.0m);
                // Each side rounds its half separately; a basis of 3000.00 with an extra
                // contribution of 0.011 gives 16.50 for each side.
                zuschlag_AG = MathUtilsJN.roundDefault(brutto_AG * this.input.getZusatzBeitrag() / 2.0m);
                iOutput.setBeitragssatzAN(beitragssatzAN + this.input.getZusatzBeitrag() / 2.0m);
                iOutput.setBeitragssatzAG(beitragssatzAG + this.input.getZusatzBeitrag() / 2.0m);
            }

            // The base contribution is rounded apart from the surcharge, so each amount is the sum
            // of two separately rounded parts.
            Decimal beitragAN = MathUtilsJN.roundDefault(brutto_AN * beitragssatzAN);
            Decimal beitragAG = MathUtilsJN.roundDefault(brutto_AG * beitragssatzAG);

            iOutput.setBeitragAN(beitragAN + zuschlag_AN);
            iOutput.setBeitragAG(beitragAG + zuschlag_AG);
            // The total is the sum of the four rounded parts, so it always equals employee plus
            // employer amount.
            iOutput.setBeitragGesamt(beitragAN + zuschlag_AN + beitragAG + zuschlag_AG);

            return iOutput;
        }

        /// <summary>
        /// The total is calculated on the reduced basis. The employer pays its rate on the full
        /// gross, and the employee pays total minus employer amount.
        /// </summary>
        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput iOutput = new InternalOutput();
            // Every partial amount in the two branches below uses this reduced basis, except the
            // employer amount stored in beitrag.
            Decimal gleitzonenBrutto = SV_Tools.getGleitzonenEntgelt(this.input, kernparameter);

            // beitrag_AN and beitrag_AG are each side's share on the reduced basis; beitrag is
            // what the employer pays on the full gross.
            Decimal beitrag_AN, beitrag_AG, beitrag, beitragAN, beitragssatzAG;
            if (isPflegeBerechnung)
            {
                // The surcharge is rounded separately and added to the employee part only.
                beitrag_AN = MathUtilsJN.roundDefault(gleitzonenBrutto * SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland()));
                if (this.input.isPflegezuschlag())
                {
                    beitrag_AN = beitrag_AN + MathUtilsJN.roundDefault(gleitzonenBrutto * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                }

                beitrag_AG = MathUtilsJN.roundDefault(gleitzonenBrutto * SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland()));
                // The employer pays its care rate on the full gross, not on the reduced basis.
                beitrag = MathUtilsJN.roundDefault(this.input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland()));
                iOutput.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland()));
            }
            else
            {
                // Pensioners get the reduced health rates here as in berechneDefault.
                if (isBerechnungRentner)
                {
                    beitragssatzAG = this.kernparameter.getBeitragssatzGKVErmaessigt_AG();
                    beitrag_AN = MathUtilsJN.roundDefault(gleitzonenBrutto * this.kernparameter.getBeitragssatzGKVErmaessigt_AN());
                }
                else
                {
                    beitragssatzAG = this.kernparameter.getBeitragssatzGKV_AG();
                    beitrag_AN = MathUtilsJN.roundDefault(gleitzonenBrutto * this.kernparameter.getBeitragssatzGKV_AN());
                }

                beitrag_AN = beitrag_AN + MathUtilsJN.roundDefault(gleitzonenBrutto * this.input.getZusatzBeitrag() / 2.0m);
                // The employer rate and half the extra contribution are added before multiplying,
                // so this part is rounded once.
                beitrag_AG = MathUtilsJN.roundDefault(gleitzonenBrutto * (beitragssatzAG + this.input.getZusatzBeitrag() / 2.0m));
                beitrag = MathUtilsJN.roundDefault(this.input.getSVBrutto() * (beitragssatzAG + this.input.getZusatzBeitrag() / 2.0m));
                // The health rate is written to the intermediate result, so it is returned to the
                // caller.
                iOutput.setBeitragssatzAG(beitragssatzAG + this.input.getZusatzBeitrag() / 2.0m);
            }

            // The total is fixed on the reduced basis and the employee pays what the employer
            // amount leaves; for example, 150.00 in total minus 110.00 gives 40.00.
            Decimal gesamtBeitrag = beitrag_AN + beitrag_AG;
            beitragAN = gesamtBeitrag - beitrag;
            // Divides by the gross, which is always above the minijob limit on this path, so the
            // divisor cannot be zero when that limit is positive.
            iOutput.setBeitragssatzAN(MathUtilsJN.round((beitragAN / this.input.getSVBrutto()),5));
            // The employer amount returned is the one on the full gross, not beitrag_AG.
            iOutput.setBeitragAG(beitrag);
            iOutput.setBeitragAN(beitragAN);
            // Equals gesamtBeitrag, because beitragAN was derived as that total minus beitrag.
            iOutput.setBeitragGesamt(beitragAN + beitrag);
            return iOutput;
        }

        /// <summary>
        /// Apprentices at or below the low-earner limit pay nothing; the employer pays both shares
        /// plus any surcharge.
        /// </summary>
        private void berechneAzubi(bool isPflegeBerechnung)
        {
            Decimal brutto_AN;
            Decimal brutto_AG;

            // The same cap as in berechneDefault, but below it both sides use the plain gross with
            // no transition-zone basis.
            if (this.input.getSVBrutto() > input.getBBGGKV())
            {
                brutto_AN = input.getBBGGKV();
                brutto_AG = input.getBBGGKV();
            }
            else
            {
                brutto_AN = this.input.getSVBrutto();
                brutto_AG = this.input.getSVBrutto();
            }

            // Written before the low-earner check, so both branches leave the bases in output.
            this.output.setBruttoAN(brutto_AN);
            this.output.setBruttoAG(brutto_AG);

            // These stay zero unless a branch sets them; in the low-earner branch the employee
            // rate and surcharge remain zero, so the employee amount comes out as zero.
            Decimal beitragssatzAN = 0;
            Decimal beitragssatzAG = 0;
            Decimal beitragszuschlagAN = 0;
            Decimal beitragszuschlagAG = 0;

            // Inclusive: a gross exactly at the low-earner limit is still treated as a low earner.
            if (this.input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                this.output.setBeitragssatzAN(0);
                if (isPflegeBerechnung)
                {
                    // The employer rate is the sum of both care shares, so the employer carries
                    // the whole care rate.
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(),this.input.getBundesland())
                                     + SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(),this.input.getBundesland());

                    if (this.input.isPflegezuschlag())
                    {
                        // For low earners the childless surcharge falls on the employer instead of
                        // the employee.
                        beitragszuschlagAG = MathUtilsJN.roundDefault(brutto_AG * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                        this.output.setBeitragssatzAG(beitragssatzAG + this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        this.output.setBeitragssatzAG(beitragssatzAG);
                    }
                }
                else
                {
                    // Here the health extra contribution comes from the core parameter rather than
                    // from the insurer's own value taken from the input.
                    beitragszuschlagAG = MathUtilsJN.roundDefault(brutto_AG * this.kernparameter.getZusatzBeitragGKV());
                    // Uses the single getBeitragssatzGKV rate rather than the per-side getters
                    // used in the other branch.
                    beitragssatzAG = this.kernparameter.getBeitragssatzGKV();
                    this.output.setBeitragssatzAG(beitragssatzAG + this.kernparameter.getZusatzBeitragGKV());
                }
            }
            else
            {
                if (isPflegeBerechnung)
                {
                    // Above the low-earner limit the split matches berechneDefault, but pensioner
                    // rates are never used here.
                    beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(),this.input.getBundesland());
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(),this.input.getBundesland());

                    if (this.input.isPflegezuschlag())
                    {
                        beitragszuschlagAN = MathUtilsJN.roundDefault(brutto_AN * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                        this.output.setBeitragssatzAN(beitragssatzAN + this.kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        this.output.setBeitragssatzAN(beitragssatzAN);
                    }

                    this.output.setBeitragssatzAG(beitragssatzAG);
                }
                else
                {
                    beitragssatzAN = this.kernparameter.getBeitragssatzGKV_AN();
                    beitragssatzAG = this.kernparameter.getBeitragssatzGKV_AG();
                    this.output.setBeitragssatzAN(beitragssatzAN + this.input.getZusatzBeitrag() / 2.0m);
                    this.output.setBeitragssatzAG(beitragssatzAG + this.input.getZusatzBeitrag() / 2.0m);
                    beitragszuschlagAN = MathUtilsJN.roundDefault(brutto_AN * this.input.getZusatzBeitrag() / 2.0m);
                    beitragszuschlagAG = MathUtilsJN.roundDefault(brutto_AG * this.input.getZusatzBeitrag() / 2.0m);
                }
            }

            // Each base amount is rounded apart from its surcharge, the same way as in
            // berechneDefault.
            Decimal beitragAN = MathUtilsJN.roundDefault(brutto_AN * beitragssatzAN);
            Decimal beitragAG = MathUtilsJN.roundDefault(brutto_AG * beitragssatzAG);

            this.output.setBeitragAN(beitragAN + beitragszuschlagAN);
            this.output.setBeitragAG(beitragAG + beitragszuschlagAG);
            // The total is the sum of the four rounded parts, so it matches the two amounts
            // written above.
            this.output.setBeitragGesamt(beitragAN + beitragszuschlagAN + beitragAG + beitragszuschlagAG);
        }
    }
}
