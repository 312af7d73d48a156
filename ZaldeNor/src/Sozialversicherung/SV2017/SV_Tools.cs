/*
 * Stateless static helpers for 2017 that depend only on their arguments. They compute the reduced
 * Gleitzone base, split the care (PV) rate between AN and AG with a special rule for Sachsen, and
 * charge a contribution on the gap between summed other incomes and a minimum base.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    public class SV_Tools
    {
        /// <summary>
        /// berechnet das gleitzone Entgelt
        /// </summary>
        /// <param name="input"></param>
        /// <param name="kernparameter"></param>
        /// <returns></returns>
        public static decimal getGleitzonenEntgelt(IInputSV input, IKernparameterSV kernparameter)
        {
            // Strictly above the Minijobgrenze G and up to the Midijobgrenze M, the base rises
            // linearly from F×G to M, where F is the factor. Example: G 400, M 800, F 0.5,
            // SVBrutto 600 gives 200 + (2 − 0.5) × 200 = 500. Outside that range SVBrutto is
            // returned unchanged.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze() && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {
                return MathUtilsJN.roundDefault(kernparameter.getGleitzonenfaktor() * kernparameter.getMinijobgrenze() + (kernparameter.getMidijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()
                            ) - kernparameter.getMinijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()) * kernparameter.getGleitzonenfaktor()) * (input.getSVBrutto(
                            ) - kernparameter.getMinijobgrenze()));
            }
            else
            {
                return input.getSVBrutto();
            }
        }

        /// <summary>
        /// berechnet den Arbeitgeber-Beitrag Pflege anteilig
        /// </summary>
        /// <param name="beitragsatz"></param>
        /// <param name="bundesland"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzPflegeAG(decimal beitragsatz, Bundesland? bundesland)
        {
            // In Sachsen the AG pays half of the rate minus 0.01, and elsewhere, including a null
            // Bundesland, half the rate. A rate of 0.03 gives 0.01 in Sachsen.
            if (bundesland == Bundesland.Sachsen)
            {
                var tmpBeitragsatzAN = (beitragsatz - (decimal)0.01);
                return tmpBeitragsatzAN * (decimal)0.5;
            }
            return beitragsatz * (decimal)0.5;
        }

        /// <summary>
        /// berechnet den Arbeitnehmer-Beitrag Pflege anteilig
        /// </summary>
        /// <param name="beitragsatz"></param>
        /// <param name="bundesland"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzPflegeAN(decimal beitragsatz, Bundesland? bundesland)
        {
            if (bundesland == Bundesland.Sachsen)
            {
                // The Sachsen AN share is the rest of the rate, so AN and AG always add up to the
                // rate (0.03 gives AN 0.02).
                return beitragsatz - ((beitragsatz - (decimal)0.01) * (decimal)0.5);
            }
            return beitragsatz * (decimal)0.5;

        }

        public static decimal getBeitragMBG(decimal beitragssatzGesamt, decimal mBG_GKVAllgemein, IInputGKVPV input)
        {
            decimal mBGBeitrag;
            decimal mbg = mBG_GKVAllgemein;
            // Only the shortfall of the summed incomes below the minimum base is charged; e.g.
            // minimum 1000, incomes 700, rate 0.15 gives 300 × 0.15 = 45.00, and incomes at or
            // above the minimum give 0.
            decimal E = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSonstige();

            if (E >= mbg)
            {
                mBGBeitrag = 0;
            }
            else
            {
                decimal F = mbg - E;
                mBGBeitrag = F * beitragssatzGesamt;
            }

            return MathUtilsJN.round(mBGBeitrag, 2);
        }
    }
}
