/*
 * The work of this step lies in the two hooks it overrides, and both end by calling the base
 * implementation. UpdateKunde checks eight named customer return rates and resets to 0.06 any
 * non-empty one whose trimmed text is not an accepted value. UpdateSzenario resets specific rates
 * only in EBT scenarios and in BRASANOR scenarios of type BRASANORSzenarioSyraNor. Convert
 * delegates to the inherited ReadKundendaten without exception handling of its own.
 */
using System;
using System.Xml;
using System.Xml.XPath;
using EvraRia.Util;

namespace Common_Core.DatenKonvertierung
{
    /// <summary>
    /// Migration step that stamps data as of 15.10.2012. It resets customer return rates outside
    /// the allowed set to 0.06. It also resets selected EBT and BRASANOR scenario rates.
    /// </summary>
    public class ConvertToDatenstand20121015_XML : ConvertToDatenstandYYYYMMDD
    {
        public ConvertToDatenstand20121015_XML()
            : base()
        {
            setDatenStandToConvert(new DateTimeJN(2012, 10, 15));
        }

        public override void Convert(string kundeKlassenName, string strKundenGuid)
        {
            ReadKundendaten(kundeKlassenName, strKundenGuid);
        }

        protected override void UpdateKunde(XmlDocument docKunde, string kundeKlassenName)
        {
            XPathNavigator xPathKundeNavigator = docKunde.CreateNavigator();

            // Matching is textual: the trimmed node text must equal "0.04", "0.06" or "0.08"
            // exactly, so "0.05" or "0.060" becomes "0.06", while a missing node or an empty value
            // is left alone.
            string[] arrRendite = { "RenditeGNR", "RenditeGNBDV", "RenditeGNBUK", "RenditeGNBPZ", "RenditeGNP", "RenditeXRP", "RenditeFKP", "RenditeGIR" };
            foreach (string renditeName in arrRendite)
            {
                XPathNavigator xPathRenditeNavigator = xPathKundeNavigator.SelectSingleNode(string.Format(kundeKlassenName + "/Berechnungsparameter/CLParameter/{0}", renditeName));
                if (xPathRenditeNavigator != null && !StringUtilJN.isNullOrEmpty(xPathRenditeNavigator.Value) && 
                    !(xPathRenditeNavigator.ToString().Trim().Equals("0.04") || xPathRenditeNavigator.ToString().Trim().Equals("0.06") || xPathRenditeNavigator.ToString().Trim().Equals("0.08")))
                {
                    xPathRenditeNavigator.SetValue("0.06"); 
                }
            }

            base.UpdateKunde(docKunde, kundeKlassenName);
        }

        protected override void UpdateSzenario(XmlDocument docSzenario, string szenarioIdentifier, string strSzenarioType)
        {
            if (szenarioIdentifier.Equals("EBT"))
            {
                XPathNavigator xPathSzenarioNavigator = docSzenario.CreateNavigator();
                string[] arrRendite = { "VersorgungswegCLFKP", "VersorgungswegPRIDEREN", "VersorgungswegCLGNP"};
                foreach (string renditeName in arrRendite)
                {
                    XPathNavigator xPathRenditeNavigator = xPathSzenarioNavigator.SelectSingleNode(string.Format("EBTSzenario/{0}/Rendite", renditeName));
                    // && binds tighter than ||, so a Rendite becomes 0.06 when it is "0.09", or
                    // "0" on any path but VersorgungswegCLFKP: CLFKP at "0" stays, CLFKP at "0.09"
                    // and CLGNP at "0" are reset; values are compared untrimmed here.
                    if (xPathRenditeNavigator != null &&
                        (xPathRenditeNavigator.Value.Equals("0") && !renditeName.Equals("VersorgungswegCLFKP") || xPathRenditeNavigator.Value.Equals("0.09"))) 
                    {
                        xPathRenditeNavigator.SetValue("0.06");
                    }
                }
            }
            else if (szenarioIdentifier.Equals("BRASANOR") && strSzenarioType.Equals("BRASANORSzenarioSyraNor"))
            {
                XPathNavigator xPathSzenarioNavigator = docSzenario.CreateNavigator();
                var xPathRenditeNavigator = xPathSzenarioNavigator.SelectSingleNode("BRASANORSzenarioSyraNor/RentenversicherungCL/Wertentwicklung");
                // A Wertentwicklung whose trimmed text is not "0.015", "0.04" or "0.06" is reset,
                // an empty value included since emptiness is not checked separately; other
                // BRASANOR scenario types fall through unchanged.
                if (xPathRenditeNavigator != null &&
                    !(xPathRenditeNavigator.ToString().Trim().Equals("0.015") || xPathRenditeNavigator.ToString().Trim().Equals("0.04") || xPathRenditeNavigator.ToString().Trim().Equals("0.06"))) 
                {
                    xPathRenditeNavigator.SetValue("0.06");
                }
            }

            // The base hook runs for every scenario, whichever branch applied.
            base.UpdateSzenario(docSzenario, szenarioIdentifier, strSzenarioType);
        }

        /// <summary>
        /// The empty body replaces the base behaviour entirely, so this step writes no data-state
        /// stamp of its own.
        /// </summary>
        public override void UpdateToDatenstand(string strKundenGuid)
        {
        }
    }
}
