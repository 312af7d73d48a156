/*
 * Computes 2014 GKV or PV contributions; the isPflegeBerechnung flag decides whether PV rates from
 * SV_Tools (depending on Bundesland and Pflegezuschlag) or KV rates are used.
 * berechnePflichtversichert sends Azubis to berechneAzubi, which writes the shared output
 * directly. Everyone else goes through berechneArbeitnehmer, which chooses the Minijob, Gleitzone
 * or default band by SV brutto and returns an InternalOutput. berechnePflichtversichert then
 * copies five of its values into the output. Unlike the AV/RV base, the rates here are already
 * split per side, so nothing is halved.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public abstract class BaseCalculatorGKVPV2014<T> where T : IInputGKVPV
    {
        protected readonly T input;
        /// <summary>
        /// Shared output: berechneAzubi writes all its results here, and berechneDefault writes the
        /// bruttos here while its amounts go into a new InternalOutput.
        /// </summary>
        protected readonly IOutputGKVPV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2014(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            kernparameter = KernparameterSV.getKernparameter(2014);
        }

        /// <summary>
        /// The Rentner flag is passed as false here, so this path always uses the regular, not the
        /// reduced, GKV rates.
        /// </summary>
        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(isPflegeBerechnung);
                return;
            }
            // Only amounts, total and rates are copied; the bruttos reach the output only when
            // berechneDefault set them directly.
            InternalOutput arbeitnehmer = berechneArbeitnehmer(isPflegeBerechnung, false);
            output.setBeitragAN(arbeitnehmer.getBeitragAN());
            output.setBeitragAG(arbeitnehmer.getBeitragAG());
            output.setBeitragGesamt(arbeitnehmer.getBeitragGesamt());
            output.setBeitragssatzAN(arbeitnehmer.getBeitragssatzAN());
            output.setBeitragssatzAG(arbeitnehmer.getBeitragssatzAG());
        }

        /// <summary>
        /// Bands: SV brutto at or below the Minijob limit stays in this method, up to the Midijob
        /// limit goes to berechneGleitzone, and above it goes to berechneDefault. The order of the
        /// checks matters, because the Midijob test assumes the Minijob case is already excluded.
        /// </summary>
        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            // This local shadows the output field, so the Minijob branch writes only to the
            // returned InternalOutput.
            InternalOutput output = new InternalOutput();
            decimal beitragAG = 0;
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragssatzAN(0);
                output.setBeitragAN(0);
                // In the Minijob band PV costs nothing; for KV the AG alone pays the Minijob rate
                // on the full brutto. Example: 400 at 0.13 gives 52.00.
                if (isPflegeBerechnung)
                {
                    output.setBeitragAG(0);
                    output.setBeitragssatzAG(0);
                }
                else
                {
                    beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto()*kernparameter.getBeitragssatzAGMinijobKV());
                    output.setBeitragAG(beitragAG);
                    output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobKV());
                }
                output.setBeitragGesamt(beitragAG);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                return berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
            }
            else
            {
                return berechneDefault(isPflegeBerechnung, isBerechnungRentner);
            }
            // Sets the same values again that the Minijob branch already stored.
            output.setBeitragAG(beitragAG);
            output.setBeitragAN(0);
            output.setBeitragGesamt(beitragAG);
            return output;
        }

        /// <summary>
        /// Above the BBG both sides use the capped BBG amount; below it the AN side uses the
        /// Gleitzone-adjusted pay and the AG side the full SV brutto. The bruttos go to the
        /// class-level output, not to the returned result. The Rentner flag only selects the
        /// reduced GKV rates and does not zero the AN share.
        /// </summary>
        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            decimal bruttoAN;
            decimal bruttoAG;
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
            decimal berechnungssatzAN; 
            decimal berechnungssatzAG;
            if (isPflegeBerechnung)
            {
                // The AN PV rate also gets the Pflegezuschlag flag and the kinderlos surcharge
                // parameter, while the AG PV rate depends only on the base rate and Bundesland.
                berechnungssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),
                    input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos());
                berechnungssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            }
            else if (isBerechnungRentner)
            {
                berechnungssatzAN = kernparameter.getBeitragssatzGKVErmaessigt_AN();
                berechnungssatzAG = kernparameter.getBeitragssatzGKVErmaessigt_AG();
            }
            else
            {
                berechnungssatzAN = kernparameter.getBeitragssatzGKV_AN();
                berechnungssatzAG = kernparameter.getBeitragssatzGKV_AG();
            }
            // Each side is rounded separately, so the total equals the sum of the two rounded
            // amounts.
            decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * berechnungssatzAN);
            decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * berechnungssatzAG);
            InternalOutput internalOutput = new InternalOutput();
            internalOutput.setBeitragAG(beitragAG);
            internalOutput.setBeitragAN(beitragAN);
            internalOutput.setBeitragGesamt(beitragAN + beitragAG);
            internalOutput.setBeitragssatzAN(berechnungssatzAN);
            internalOutput.setBeitragssatzAG(berechnungssatzAG);
            return internalOutput;
        }

        /// <summary>
        /// Works out a notional total on the Gleitzone pay as the AN rate share plus the AG rate
        /// share. The AG then pays its rate on the full SV brutto, and the AN gets the difference.
        /// Example: Gleitzone pay 600, SV brutto 800, AN rate 0.08 and AG rate 0.07 give 48.00 +
        /// 42.00 = 90.00; the AG pays 56.00, the AN 34.00, and the AN rate is 34/800 = 0.0425. The
        /// stored total stays 90.00.
        /// </summary>
        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput output = new InternalOutput();
            decimal gleitzonenbrutto = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            decimal halberBeitrag; 
            decimal beitragAG;
            decimal beitrag;
            if (isPflegeBerechnung)
            {
                halberBeitrag = MathUtilsJN.roundDefault(gleitzonenbrutto * (SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos())));
                beitragAG = MathUtilsJN.roundDefault(gleitzonenbrutto * (SV_Tools.getBeitragssatzPflegeAG(
                    kernparameter.getBeitragssatzPV(), input.getBundesland())));
                beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * (SV_Tools.getBeitragssatzPflegeAG(
                kernparameter.getBeitragssatzPV(), input.getBundesland())));
                output.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(
                kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                decimal svsatzAG;
                if (isBerechnungRentner)
                {
                svsatzAG = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                halberBeitrag = MathUtilsJN.roundDefault(gleitzonenbrutto * kernparameter.getBeitragssatzGKVErmaessigt_AN());
                }else
                {
                svsatzAG = kernparameter.getBeitragssatzGKV_AG();
                halberBeitrag = MathUtilsJN.roundDefault(gleitzonenbrutto * kernparameter.getBeitragssatzGKV_AN());
                }
                beitragAG = MathUtilsJN.roundDefault(gleitzonenbrutto * svsatzAG);
                beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * svsatzAG);
                output.setBeitragssatzAG(svsatzAG);
            }
           
            decimal beitragGesamt = halberBeitrag + beitragAG;
            decimal beitragAN = beitragGesamt - beitrag;
            // The AN rate is derived from the amount and rounded to five places; the division
            // relies on SV brutto being above the Minijob limit, as it is when reached from
            // berechneArbeitnehmer.
            output.setBeitragssatzAN(MathUtilsJN.round(beitragAN/input.getSVBrutto(),5));
            output.setBeitragAG(beitrag);
            output.setBeitragAN(beitragAN);
            output.setBeitragGesamt(beitragAN+beitrag);
            return output;
        }

        /// <summary>
        /// Azubis skip the Minijob and Gleitzone bands; the brutto is only capped at the BBG. At or
        /// below the Geringverdiener limit, which is checked against the uncapped SV brutto, the AN
        /// pays nothing and the AG pays the combined rate: both PV rates, or the total GKV rate.
        /// Example: 300 at a combined rate of 0.155 gives an AG share of 46.50. No Rentner handling
        /// exists on this path.
        /// </summary>
        private void berechneAzubi(bool isPflegeBerechnung)
        {
            decimal berechnungsBrutto;
            decimal arbeitgeberbrutto;
            if (input.getSVBrutto()>input.getBBGGKV())
            {
                berechnungsBrutto = input.getBBGGKV();
                arbeitgeberbrutto = input.getBBGGKV();
            }else
            {
                berechnungsBrutto = input.getSVBrutto();
                arbeitgeberbrutto = input.getSVBrutto();
            }
            output.setBruttoAN(berechnungsBrutto);
            output.setBruttoAG(arbeitgeberbrutto);
            decimal beitragAN = 0;
            decimal berechnungssatzAN; 
            decimal berechnungssatzAG;
            if (input.getSVBrutto()<=kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragssatzAN(0);
                if (isPflegeBerechnung)
                {
                    berechnungssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland())
                        + SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    berechnungssatzAG = kernparameter.getBeitragssatzGKV();
                }
            }
            else
            {
                if (isPflegeBerechnung)
                {
                    berechnungssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos());
                    berechnungssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                }
                else
                {
                    berechnungssatzAN = kernparameter.getBeitragssatzGKV_AN();
                    berechnungssatzAG = kernparameter.getBeitragssatzGKV_AG();
                }
                // berechnungssatzAN is assigned only in this branch, which is the only place it is
                // read.
                output.setBeitragssatzAN(berechnungssatzAN);
                beitragAN = MathUtilsJN.roundDefault(berechnungsBrutto * berechnungssatzAN);
            }
            decimal beitragAG = MathUtilsJN.roundDefault(arbeitgeberbrutto * berechnungssatzAG);
            output.setBeitragAN(beitragAN);
            output.setBeitragssatzAG(berechnungssatzAG);
            output.setBeitragAG(beitragAG);
            output.setBeitragGesamt(beitragAN + beitragAG);
        }
    }
}
