/*
 * Keeps two static code-to-fund tables: a base set, and an extra set that getFunds offers only for
 * the GNP and FKP product choices. It answers lookups of a fund's display name and FundType by
 * code. Every public method that reads the tables calls fillFunds first, which fills both tables
 * on the first call. getFunds merges the extra set into the base set when the product choice
 * allows it.
 */
using System.Collections.Generic;
using EvraRia.Collection;
using SyraNor.Quotes.QuariNia.Enums;

namespace EvnoTo.Common
{
    public class ValberelFund
    {
        private string fundName = "";
        private FundType fundType = FundType.AktienInternational;

        /// <summary>
        /// Base fund table, returned by getFunds for every product choice.
        /// </summary>
        static MapJN<string, ValberelFund> fundsGNR = new MapJN<string, ValberelFund>();
        /// <summary>
        /// Extra funds that getFunds adds only for GNP and FKP; getFundType and GetFundName search
        /// this table after the base table for any product.
        /// </summary>
        static MapJN<string, ValberelFund> fundsGNR_PLUS_GNP_FKP = new MapJN<string, ValberelFund>();

        private ValberelFund(string name, FundType type)
        {
            fundName = name;
            fundType = type;
        }


        private static void fillFunds()
        {
            // Only the base table's count guards the fill, so both tables are filled together on
            // the first call and later calls return at once.
            if (fundsGNR.Count == 0)
            {
                // APM and XAERA both map to FundType.RentenAusgewogen, so a FundType does not
                // identify a single code.
                fundsGNR.put("APM", new ValberelFund("Automatisches Portfolio Management", FundType.RentenAusgewogen));
                fundsGNR.put("XSEAM", new ValberelFund("EURO Dynamisch II", FundType.EuroDynamisch));
                fundsGNR.put("XSEBM", new ValberelFund("EURO Ausgewogen II", FundType.EuroAusgewogen));
                fundsGNR.put("XSECM", new ValberelFund("EURO Sicherheitsorientiert II", FundType.EuroSicherheit));

                fundsGNR.put("XSEDE", new ValberelFund("Deutsche Aktien II", FundType.DeutscheAktien));
                fundsGNR.put("XSEDB", new ValberelFund("Renten Europa II", FundType.RentenEuroDE));
                fundsGNR.put("XSEDD", new ValberelFund("Geldwerte Europa II", FundType.Geldwerte));

                fundsGNR.put("XSEIT", new ValberelFund("Euro Index II", FundType.IndexEuro));
                fundsGNR.put("XSDIT", new ValberelFund("US Index II", FundType.IndexUS));
                fundsGNR.put("XSSIT", new ValberelFund("GB Index II", FundType.IndexUK));

                fundsGNR.put("XSDIV", new ValberelFund("Dividende plus II", FundType.DividendePlus));
                fundsGNR.put("XSEIE", new ValberelFund("Aktien International II", FundType.AktienInternational));
                fundsGNR.put("XSETH", new ValberelFund("Aktien Chance Verantwortung II", FundType.AktienChance_Verantwortung));
                fundsGNR.put("XSEIP", new ValberelFund("Income plus II", FundType.IncomePlus));
                fundsGNR.put("XTNUS", new ValberelFund("Aktien USA II", FundType.AktienUSA));
                fundsGNR.put("XUPPB", new ValberelFund("Perspektive Balance II", FundType.PerspektiveBalance));

                fundsGNR.put("XINAE", new ValberelFund("Aktien Asien II", FundType.AktienAsien));
                fundsGNR.put("XJPRD", new ValberelFund("Renten Dynamisch II", FundType.RentenDynamisch));
                fundsGNR.put("XMLEM", new ValberelFund("Aktien Zukunftsmärkte II", FundType.Zukunftsmaerkte));
                fundsGNR.put("XFTPI", new ValberelFund("Perspektive International II", FundType.PerspektiveInternational));
                fundsGNR.put("XAERA", new ValberelFund("Renten Ausgewogen II", FundType.RentenAusgewogen));
                fundsGNR.put("XFDEE", new ValberelFund("Aktien Europa II", FundType.AktienEuropa));
                fundsGNR.put("XSGRN", new ValberelFund("Aktien Chance Umwelt II", FundType.AktienChance_Umwelt));
                fundsGNR.put("XSKN4", new ValberelFund("M&G Global Themes II", FundType.MG_GlobalThemes));
                fundsGNR.put("XSKN5", new ValberelFund("VALBEREL M&G Optimal Income II", FundType.MG_OptimalIncome));

                fundsGNR_PLUS_GNP_FKP.put("XSKN7", new ValberelFund("VALBEREL Carmignac Patrimoine II", FundType.CarmignacPatrimoine));
                fundsGNR_PLUS_GNP_FKP.put("XSKN8", new ValberelFund("VALBEREL Ethna-AKTIV II", FundType.EthnaAKTIV));
                fundsGNR_PLUS_GNP_FKP.put("XSK10", new ValberelFund("VALBEREL M&W Privat II", FundType.MWPrivat));
                fundsGNR_PLUS_GNP_FKP.put("XSKN3", new ValberelFund("VALBEREL FvS Multiple Opportunities II", FundType.FvSMultipleOpportunities));
                fundsGNR_PLUS_GNP_FKP.put("XSKN1", new ValberelFund("VALBEREL Carmignac Investissement II", FundType.CarmignacInvestissement));
            }

        }

        public static bool isAPM(string code)
        {
            fillFunds();
            // The result does not depend on the tables. The comparison is ordinal and
            // case-sensitive, so apm returns false, and a null code throws.
            return code.Equals("APM");
        }

        /// <summary>
        /// Returns the code of Aktien International II, which is in the base table and so is
        /// offered for every product choice.
        /// </summary>
        public static string GetDeafault()
        {
            return "XSEIE";
        }

        public static FundType getFundType(string code)
        {
            fillFunds();
            // The base table is checked first, and any other code is read from the extra table
            // with no containsKey check, so the code must exist in one of the two tables.
            if (fundsGNR.containsKey(code))
            {
                return fundsGNR[code].fundType;
            }
            else
            {
                return fundsGNR_PLUS_GNP_FKP[code].fundType;
            }
        }

        public static string GetFundName(string code)
        {
            fillFunds();
            // Same two-step lookup as getFundType, returning the display name instead.
            if (fundsGNR.containsKey(code))
            {
                return fundsGNR[code].fundName;
            }
            else
            {
                return fundsGNR_PLUS_GNP_FKP[code].fundName;
            }
        }

        /// <summary>
        /// Builds a new dictionary from code to display name on each call, so the caller may change
        /// it without affecting the tables.
        /// </summary>
        public static Dictionary<string, string> getFunds(INVEST.Model.Types.Enums.Produktauswahl produktauswahl)
        {
            Dictionary<string, string> ret = new Dictionary<string, string>();

            fillFunds();

            foreach (KeyValuePair<string, ValberelFund> entry in fundsGNR)
            {
                ret.Add(entry.Key, entry.Value.fundName);
            }
            // For GNP or FKP the result holds the 25 base funds plus the 5 extra ones; for any
            // other choice it holds only the 25.
            if (produktauswahl == INVEST.Model.Types.Enums.Produktauswahl.GNP ||
                produktauswahl == INVEST.Model.Types.Enums.Produktauswahl.FKP)
            {
                foreach (KeyValuePair<string, ValberelFund> entry in fundsGNR_PLUS_GNP_FKP)
                {
                    // Add throws on a duplicate key, but the two tables share no code, so the
                    // merge succeeds.
                    ret.Add(entry.Key, entry.Value.fundName);
                }
            }
            return ret;
        }

        public override string ToString()
        {
            return fundName;
        }

        /// <summary>
        /// Same code that isAPM compares against.
        /// </summary>
        public static string getAPM()
        {
            return "APM";
        }
    }
}
