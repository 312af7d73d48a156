namespace ZaldeNor.Sozialversicherung.SV2020
{
    using ZaldeNor.Sozialversicherung.Input;
    using ZaldeNor.Sozialversicherung.Input.Base;
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Util;

    /// <summary>
    /// Allgemeine Rechenhelfer-Methoden für die Sozialversicherung.
    /// </summary>
    /// <since>TFB_1.20</since>
    public class SV_Tools
    {
        /// <summary>
        /// Berechnet das Gleitzonenentgelt für die Versicherung.
        /// (Gleitzonenvereinfachungsverordnung !!)
        /// </summary>
        /// <param name="input">Input SV</param>
        /// <param name="kernparameter">Kernparameter SV</param>
        /// <returns>Gleitzonenentgelt</returns>
        public static decimal getGleitzonenEntgelt(IInputSV input, IKernparameterSV kernparameter)
        {
            // The formula applies only to Minijob < gross ≤ Midijob. At the upper bound it yields
            // the gross itself; outside the range the gross is returned unchanged.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze()
                && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {
                // The formula is F×G + (M/(M−G) − G/(M−G)×F) × (gross − G), where G is the Minijob
                // limit, M the Midijob limit and F the factor. The divisor M−G must be non-zero.
                decimal g = MathUtilsJN.roundDefault(
                        kernparameter.getGleitzonenfaktor() * kernparameter.getMinijobgrenze()
                        + (kernparameter.getMidijobgrenze() / (kernparameter.getMidijobgrenze()
                                        - kernparameter.getMinijobgrenze())
                           - kernparameter.getMinijobgrenze() / (kernparameter.getMidijobgrenze()
                                        - kernparameter.getMinijobgrenze()) * kernparameter.getGleitzonenfaktor())
                        * (input.getSVBrutto() - kernparameter.getMinijobgrenze()));

                return g;
            }
            else
            {
                return input.getSVBrutto();
            }
        }

        /// <summary>
        /// Berechnet den Arbeitgeberanteil des Beitragssatzes der PV unter Berücksichtigung des Bundeslandes
        /// und ohne Erleichterungen.
        /// </summary>
        /// <param name="beitragsatz">Beitragssatz Gesamt</param>
        /// <param name="bundesland">Bundesland des AN</param>
        /// <returns>Beitragssatz Arbeitgeber</returns>
        public static decimal getBeitragssatzPflegeAG(decimal beitragsatz, Bundesland? bundesland)
        {
            // A null Bundesland is treated like any state other than Sachsen, which means an even
            // split.
            if (bundesland == Bundesland.SACHSEN)
            {
                // Ref https://beitrag-krankenversicherung.de/spezielle-berechnungen/beitragshoehe-in-der-pflegeversicherung/
                return (beitragsatz - 0.01m) / 2;
            }
            else
            {
                // With a rate of 0.0305 outside Sachsen, each side carries 0.01525.
                return beitragsatz / 2;
            }
        }

        /// <summary>
        /// Berechnet den vollen Versichertenbeitrag der PV unter Berücksichtigung des Bundeslandes
        /// und ohne Erleichterungen.
        /// </summary>
        /// <param name="beitragsatz">Beitragssatz Gesamt</param>
        /// <param name="bundesland">Bundesland des AN</param>
        /// <returns>Beitragssatz Arbeitnehmer</returns>
        public static decimal getBeitragssatzPflegeAN(decimal beitragsatz, Bundesland? bundesland)
        {
            decimal ergebnis;
            if (bundesland == Bundesland.SACHSEN)
            {
                // Ref https://beitrag-krankenversicherung.de/spezielle-berechnungen/beitragshoehe-in-der-pflegeversicherung/
                ergebnis = beitragsatz - (beitragsatz - 0.01m) / 2;
            }
            else
            {
                // Under the Sachsen rule, with a rate of 0.0305, the employer pays (0.0305 −
                // 0.01)/2. Because the deduction is 0.01, that value is 0.01025 for such rates, and
                // the employee share is the remainder.
                ergebnis = beitragsatz / 2;
            }

            return ergebnis;
        }

        /// <summary>
        /// Berechnung des Nur-AN-Beitrags im MBG. Der Wert wird auf 2 Stellen gerundet zurückgegeben.
        /// </summary>
        /// <param name="beitragssatzGesamt">Beitragssatz PV/KV Gesamt</param>
        /// <param name="mBG_GKVAllgemein">
        /// Allgemeine MBG Grenze der GKV/PV
        /// (VO: "5.669,62", Jahreswert 2019: 5.328,75; Jahreswert 2018: 5.212,50; Jahreswert 2017: 5.062,50)
        /// (aus <seealso cref="IKernparameterSV"/>)
        /// </param>
        /// <param name="input">Enthält die Einkünfte des Versicherten <seealso cref="IInputGKVPV"/> </param>
        /// <returns>MBG-Beitrag für AN (nur einer von AN oder PV)</returns>
        public static decimal getBeitragMBG(decimal beitragssatzGesamt, decimal mBG_GKVAllgemein,
                                             IInputGKVPV input)
        {
            decimal beitrag;
            decimal mBG = mBG_GKVAllgemein;
            // All income types are summed; the contribution is owed only on the gap up to the MBG.
            decimal anspruch = input.getRente() + input.getRenteAusland() + input.getVBEZ()
                               + input.getLAK() + input.getArbeitseinkommen() + input.getSonstige();
            if (anspruch >= mBG)
            {
                // When income reaches or exceeds the MBG, no contribution is owed.
                beitrag = 0;
            }
            else
            {
                decimal di = mBG - anspruch;
                // For example, an MBG of 5328.75 and income of 4000 give a gap of 1328.75; at 0.15
                // this is 199.3125, which rounds to 199.31.
                beitrag = di * beitragssatzGesamt;
            }

            return MathUtilsJN.round(beitrag, 2);
        }
    }
}
