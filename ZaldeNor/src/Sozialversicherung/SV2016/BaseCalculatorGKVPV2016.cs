/*
 * Shared health (GKV) and care (PV) contribution logic for 2016. isPflegeBerechnung chooses PV
 * rates, which are split by Bundesland and carry the surcharge for the childless, or GKV rates,
 * general or reduced, plus the input's Zusatzbeitrag charged to the AN. berechnePflichtversichert
 * sends Azubis to berechneAzubi, which fills output itself. Everyone else goes through
 * berechneArbeitnehmer, which picks Minijob, Gleitzone or default by SVBrutto and returns an
 * InternalOutput that the caller copies over. berechneDefault still writes the brutto bases
 * straight into output, and so does the GKV Gleitzone path with the AG rate. A subclass can call
 * berechneArbeitnehmer with isBerechnungRentner to get the reduced GKV rates.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
    /// <summary>
    /// Basisklasse für GKV/PV-Calculator
    /// </summary>
    public abstract class BaseCalculatorGKVPV2016<T> where T : IInputGKVPV
    {
        protected readonly T input;
        protected readonly IOutputGKVPV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorGKVPV2016(T input, IOutputGKVPV output)
        {
            this.input = input;
            this.output = output;
            // Unlike the AV/RV base, which looks parameters up by year, this base creates the 2016
            // parameter set directly.
            this.kernparameter = new KernparameterSV2016();
        }

        /// <summary>
        /// berechnet die Beiträge für Pflichtversicherte
        /// </summary>
        /// <param name="isPflegeBerechnung"></param>
        protected void berechnePflichtversichert(bool isPflegeBerechnung)
        {
            // Azubis bypass the Minijob/Gleitzone split entirely; berechneAzubi fills output
            // itself, hence the early return.
            if (input.isIstAzubi())
            {
                berechneAzubi(isPflegeBerechnung);
                return;
            }
            else
            {
                // The regular GKV rates apply here. BruttoAN and BruttoAG are set only on the
                // default path, inside berechneDefault.
                InternalOutput outp = berechneArbeitnehmer(isPflegeBerechnung, false);
                output.setBeitragAN(outp.getBeitragAN());
                output.setBeitragAG(outp.getBeitragAG());
                output.setBeitragGesamt(outp.getBeitragGesamt());
                output.setBeitragssatzAN(outp.getBeitragssatzAN());
                output.setBeitragssatzAG(outp.getBeitragssatzAG());
            }
        }

        /// <summary>
        /// berechnet die Beiträge für Arbeitnehmer
        /// </summary>
        /// <param name="isPflegeBerechnung"></param>
        /// <param name="isBerechnungRentner"></param>
        protected InternalOutput berechneArbeitnehmer(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            InternalOutput outp = new InternalOutput();

            decimal beitragAG = 0;
            // Up to and including the Minijobgrenze the AN pays nothing. For GKV the AG pays the
            // flat Minijob rate on the full SVBrutto, and for PV nothing is due. Example: SVBrutto
            // 400 at a Minijob rate of 0.13 gives AG and Gesamt 52.00.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                outp.setBeitragssatzAN(0);
                outp.setBeitragAN(0);
                if (isPflegeBerechnung)
                {
                    outp.setBeitragAG(0);
                    outp.setBeitragssatzAG(0);
                }
                else
                {
                    beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobKV());
                    outp.setBeitragAG(beitragAG);
                    outp.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobKV());
                }
                outp.setBeitragGesamt(beitragAG);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                return berechneGleitzone(isPflegeBerechnung, isBerechnungRentner);
            }
            else
            {
                return berechneDefault(isPflegeBerechnung, isBerechnungRentner);
            }
            // Only the Minijob branch reaches these lines, because the other two branches return
            // early.
            outp.setBeitragAG(beitragAG);
            outp.setBeitragAN(0);
            outp.setBeitragGesamt(beitragAG);
            return outp;
        }

        /// <summary>
        /// berechnet die Beiträge (Default)
        /// </summary>
        /// <param name="isPflegeBerechnung"></param>
        /// <param name="isBerechnungRentner"></param>
        protected InternalOutput berechneDefault(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            decimal zuschlagBeitrag = 0;
            decimal bruttoAN;
            decimal bruttoAG;
            // Above the GKV Beitragsbemessungsgrenze both bases are capped at it. Otherwise the AN
            // base comes from getGleitzonenEntgelt and the AG base is SVBrutto.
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

            var outp = new InternalOutput();

            decimal beitragssatzAN = 0;
            decimal beitragssatzAG = 0;

            // For PV the Bundesland decides how the total rate is split. A childless AN adds the
            // surcharge rate on the AN base, rounded separately, and the reported AN rate includes
            // it.
            if (isPflegeBerechnung)
            {
                beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                if (input.isPflegezuschlag())
                {
                    outp.setBeitragssatzAN(beitragssatzAN);
                    zuschlagBeitrag = MathUtilsJN.roundDefault(bruttoAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    outp.setBeitragssatzAN(beitragssatzAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
                else
                {
                    outp.setBeitragssatzAN(beitragssatzAN);
                }
            }
            else
            {
                // Pensioner calculations use the reduced GKV rates. The input's Zusatzbeitrag is
                // charged to the AN only, on the AN base, and is added to the AN rate.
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
                zuschlagBeitrag = MathUtilsJN.roundDefault(bruttoAN * input.getZusatzBeitrag());
                outp.setBeitragssatzAN(beitragssatzAN + input.getZusatzBeitrag());
            }

            // Base amounts are rounded per side, and the surcharge or Zusatzbeitrag is added on
            // the AN side only. Example: base 4000, both rates 0.07, Zusatz 0.01 gives AN 280.00 +
            // 40.00 = 320.00, AG 280.00, Gesamt 600.00.
            decimal beitragAN = MathUtilsJN.roundDefault(bruttoAN * beitragssatzAN);
            decimal beitragAG = MathUtilsJN.roundDefault(bruttoAG * beitragssatzAG);

            outp.setBeitragAG(beitragAG);
            outp.setBeitragAN(beitragAN + zuschlagBeitrag);
            outp.setBeitragGesamt(beitragAG + beitragAN + zuschlagBeitrag);
            outp.setBeitragssatzAG(beitragssatzAG);

            return outp;
        }

        /// <summary>
        /// berechnet die Beiträge (Gleitzone)
        /// </summary>
        /// <param name="isPflegeBerechnung"></param>
        /// <param name="isBerechnungRentner"></param>
        private InternalOutput berechneGleitzone(bool isPflegeBerechnung, bool isBerechnungRentner)
        {
            // The full contribution is taken on the reduced Gleitzone amount G, and the AG's share
            // is taken on the real SVBrutto. The local beitragAN holds that AG share and is stored
            // as BeitragAG; the AN gets the rest.
            decimal gleitzonenEntgelt = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            var outp = new InternalOutput();
            decimal beitragGesamt;
            decimal beitragAG;
            decimal beitragAN;

            if (isPflegeBerechnung)
            {
                beitragGesamt = MathUtilsJN.roundDefault(gleitzonenEntgelt * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                if (input.isPflegezuschlag())
                {
                    beitragGesamt += MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }

                beitragAG = MathUtilsJN.roundDefault(gleitzonenEntgelt * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                beitragAN = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                outp.setBeitragssatzAG(SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                decimal beitragssatz;
                if (isBerechnungRentner)
                {
                    beitragssatz = kernparameter.getBeitragssatzGKVErmaessigt_AG();
                    beitragGesamt = MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzGKVErmaessigt_AN());
                }
                else
                {
                    beitragssatz = kernparameter.getBeitragssatzGKV_AG();
                    beitragGesamt = MathUtilsJN.roundDefault(gleitzonenEntgelt * kernparameter.getBeitragssatzGKV_AN());
                }
                // Example: G 500, SVBrutto 600, both rates 0.07, Zusatz 0.01. beitragGesamt =
                // 35.00 + 5.00 = 40.00, beitragAG = 35.00, full contribution 75.00, AG share
                // 42.00, AN 33.00.
                beitragGesamt = beitragGesamt + MathUtilsJN.roundDefault(gleitzonenEntgelt * input.getZusatzBeitrag());
                beitragAG = MathUtilsJN.roundDefault(gleitzonenEntgelt * beitragssatz);
                beitragAN = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz);
                // The GKV path writes the AG rate into output as well as into the InternalOutput.
                output.setBeitragssatzAG(beitragssatz);
                outp.setBeitragssatzAG(beitragssatz);
            }
            decimal geminderterBeitrag = beitragGesamt + beitragAG;
            decimal beitragAN0 = geminderterBeitrag - beitragAN;

            // The AN rate is the effective rate, AN amount over SVBrutto rounded to five places
            // (33.00 / 600 = 0.055 in the example).
            outp.setBeitragssatzAN(MathUtilsJN.round(beitragAN0 / input.getSVBrutto(), 5));
            outp.setBeitragAG(beitragAN);
            outp.setBeitragAN(beitragAN0);
            // Gesamt equals the full contribution on G, since AN and AG were derived from it.
            outp.setBeitragGesamt(beitragAN0 + beitragAN);
            return outp;
        }

        /// <summary>
        /// berechnet die Beiträge für Azubis
        /// </summary>
        /// <param name="isPflegeBerechnung"></param>
        private void berechneAzubi(bool isPflegeBerechnung)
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
                bruttoAN = input.getSVBrutto();
                bruttoAG = input.getSVBrutto();
            }
            output.setBruttoAN(bruttoAN);
            output.setBruttoAG(bruttoAG);

            decimal beitragssatzAN = 0;
            decimal beitragssatzAG = 0;
            decimal zuschlagBeitragAN = 0;
            decimal zuschlagBeitragAG = 0;

            // At or below the Geringverdienergrenze the AG carries everything. For PV that is both
            // rate shares summed plus any surcharge; for GKV it is the general rate plus the
            // parameter Zusatzbeitrag, not the input's. The AN amount stays 0 because its rate and
            // surcharge remain at 0.
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                output.setBeitragssatzAN(0);
                if (isPflegeBerechnung)
                {
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland())
                        + SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        zuschlagBeitragAG = MathUtilsJN.roundDefault(bruttoAG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        output.setBeitragssatzAG(beitragssatzAG + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAG(beitragssatzAG);
                    }
                }
                else
                {
                    zuschlagBeitragAG = MathUtilsJN.roundDefault(bruttoAG * kernparameter.getZusatzBeitragGKV());
                    beitragssatzAG = kernparameter.getBeitragssatzGKV();
                    output.setBeitragssatzAG(beitragssatzAG + kernparameter.getZusatzBeitragGKV());
                }
            }
            else
            {
                // Above that limit Azubis split like regular employees on the capped SVBrutto,
                // without a Gleitzone. The surcharge or the input Zusatzbeitrag goes to the AN.
                if (isPflegeBerechnung)
                {
                    beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                    if (input.isPflegezuschlag())
                    {
                        zuschlagBeitragAN = MathUtilsJN.roundDefault(bruttoAN * kernparameter.getBeitragssatzPVZusatzkinderlos());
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
                    zuschlagBeitragAN = MathUtilsJN.roundDefault(bruttoAN * input.getZusatzBeitrag());
                }
                output.setBeitragssatzAG(beitragssatzAG);
            }

            // Each side is its rounded base amount plus its surcharge, and Gesamt is their sum, so
            // it always equals AN + AG.
            decimal temp1 = MathUtilsJN.roundDefault(bruttoAN * beitragssatzAN);
            decimal temp2 = MathUtilsJN.roundDefault(bruttoAG * beitragssatzAG);
            output.setBeitragAN(temp1 + zuschlagBeitragAN);
            output.setBeitragAG(temp2 + zuschlagBeitragAG);
            output.setBeitragGesamt(temp1 + zuschlagBeitragAN + temp2 + zuschlagBeitragAG);
        }
    }
}
