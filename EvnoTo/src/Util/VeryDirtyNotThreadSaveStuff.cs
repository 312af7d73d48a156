
/*
 * Holds process-wide settings and results for GNR quote calculation in static fields, so every
 * caller in the process reads and writes the same values. Flags such as CalcIllustration,
 * CalcGNR_brutto and the Drehscheibe switches select calculation modes, and the brutto arrays hold
 * result series. Up to four illustration offers are stored by index through SetIllustration, which
 * can also mark one as the default, and read back through GetIllustrationAngebotsdaten.
 * getFundValuesGNR maps a CRK category, given as an enum or an integer, to a fixed series of four
 * values.
 */
using SyraNor.Quotes.QuariNia.Products.GNR;

namespace EvnoTo.Util
{
    /// <summary>
    /// This class contains things that really should not be a part of a quote.
    /// 
    /// It is like the PostableCustomerDataMapper without any coding standards. ;o)
    /// </summary>
    public class VeryDirtyNotThreadSaveStuff
    {
        #region Fields

        /// <summary>
        /// These arrays are null until a caller assigns them. The getters return the same array
        /// instance, so element changes made through it are seen by every reader.
        /// </summary>
        private static decimal[] gnrBruttoRenten = null;
        private static decimal[] gnrBruttoRenditen = null;
        private static decimal[] gnrBruttoKapital = null;
        private static bool berechneFuerDrehscheibenApps = false;
        private static bool calcIllustration = false;
        /// <summary>
        /// CalcGNR_brutto starts true, and the other flags start false.
        /// </summary>
        private static bool calcGNR_brutto = true;

        /// <summary>
        /// Four slots with indexes 0 to 3; a slot stays null until SetIllustration fills it.
        /// </summary>
        private static GNRTarifAngebotsDatenValberel[] tarifdatenIllustration = new GNRTarifAngebotsDatenValberel[4];

        private static int illustrationDefaultIndex = 0;

        private static bool berechneDrehscheibeBasisrente = false;

        #endregion

        #region Properties

        public static bool BerechneDrehscheibeBasisrente
        {
            get { return berechneDrehscheibeBasisrente; }
            set { berechneDrehscheibeBasisrente = value; }
        }

        public static bool CalcGNR_brutto
        {
            get { return calcGNR_brutto; }
            set { calcGNR_brutto = value; }
        }

        /// <summary>
        /// Wraps the quote in new offer data and overwrites the slot, and an index outside 0 to 3
        /// throws IndexOutOfRangeException. Only a call with isDefault changes
        /// illustrationDefaultIndex, so other calls leave it on its old slot.
        /// </summary>
        internal static void SetIllustration(GNR_Quote quote, int index, bool isDefault)
        {
            GNRTarifAngebotsDatenValberel tad = new GNRTarifAngebotsDatenValberel(quote);
            tarifdatenIllustration[index] = tad;
            if (isDefault)
            {
                illustrationDefaultIndex = index;
            }
        }
        public static GNRTarifAngebotsDatenValberel GetIllustrationAngebotsdaten(int index)
        {
            // Returns null for a slot that SetIllustration has not filled.
            return tarifdatenIllustration[index];
        }

        public static int IllustrationDefaultIndex
        {
            get { return illustrationDefaultIndex; }
            set { illustrationDefaultIndex = value; }
        }

        public static bool CalcIllustration
        {
            get { return calcIllustration; }
            set { calcIllustration = value; }
        }

        public static bool BerechneFuerDrehscheibenApps
        {
            get { return berechneFuerDrehscheibenApps; }
            set { berechneFuerDrehscheibenApps = value; }
        }

        public static decimal[] GnrBruttoKapital
        {
            get { return gnrBruttoKapital; }
            set { gnrBruttoKapital = value; }
        }

        public static decimal[] GnrBruttoRenditen
        {
            get {return gnrBruttoRenditen; }
            set { gnrBruttoRenditen = value; }
        }

        public static decimal[] GnrBruttoRenten
        {
            get {return gnrBruttoRenten; }
            set { gnrBruttoRenten = value; }
        }

        public static decimal MaturityValueGuaranteedPremiumLevel { get; set; }


        public static int PrintOffer_GNRPlus_CRKCategory { get; set; }

        /// <summary>
        /// Fonds für die Ergebnisdoku.
        /// </summary>
        /// <param name="crk"></param>
        /// <returns></returns>
        public static decimal[] getFundValuesGNR(CRKCategory crk)
        {
            // Stays null for any category without a case, so callers can receive null.
            decimal[] retVal = null;

            switch (crk)
            {
                case CRKCategory.CRK_1:
                    retVal = new decimal[] { 0.5m, 1, 1.5m, 2 };
                    break;
                case CRKCategory.CRK_2:
                    retVal = new decimal[] { 1, 2, 3, 4 };
                    break;
                case CRKCategory.CRK_3:
                    retVal = new decimal[] { 0, 2, 4, 5 };
                    break;
                case CRKCategory.CRK_4:
                    retVal = new decimal[] { 0, 2, 5, 6 };
                    break;
                case CRKCategory.CRK_5:
                    retVal = new decimal[] { -1, 2, 5, 7 };
                    break;
                default:
                    break;
            }
            return retVal;
        }
        public static decimal[] getFundValuesGNR(int crkCategory)
        {
            CRKCategory crk = CRKCategory.CRK_2; // Hier nur, damit Variable eine Initialisierung hat.
            // Maps 1 to 5 onto CRK_1 to CRK_5, and any other number keeps the CRK_2 start value.
            // For example, 0 or 9 returns { 1, 2, 3, 4 }.
            switch (crkCategory)
            {
                case 1:
                    crk = CRKCategory.CRK_1;
                    break;

                case 2:
                    crk = CRKCategory.CRK_2;
                    break;

                case 3:
                    crk = CRKCategory.CRK_3;
                    break;

                case 4:
                    crk = CRKCategory.CRK_4;
                    break;

                case 5:
                    crk = CRKCategory.CRK_5;
                    break; 

                default:
                    break;
            }
            return getFundValuesGNR(crk);
        }

        public static int PrintOffer_GNRPlus_FundGrowthRate { get; set; }

        #endregion
    }
}
