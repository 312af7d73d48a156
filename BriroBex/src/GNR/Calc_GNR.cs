using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Products.GNR;
using SyraNor.Quotes.QuariNia;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;

namespace BriroBex.GNR
{
    /// <summary>
    /// Entry point for GNR: prints an offer or only calculates a quote for display.
    /// </summary>
    public class Calc_GNR
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_GNR));

        public static GNR_PrintOutput berechne_GNR(GNR_Input input, OfferParameter printParam)
        {
            GNR_PrintOutput printOutput = new GNR_PrintOutput();
            try
            {
                /* summarize.
                 * Calculator.Calculate() berechnet einzelne Produkte
                 * Printer.Print() berechnet einzelne Produkt, macht PDF Ausdruck.
                 */
                if (printParam != null)
                {
                    //set policyowner and Life assured correctly otherwise getting error in Clientlink
                    input.PolicyOwner = printParam.getOwnerclient();
                    input.LifeAssured = printParam.getClient();
                    // The print file name stays in the returned output and is not copied to the
                    // print parameters.
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());
                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }
            }
            catch (Exception e)
            {
                // Failures are logged at debug level and an empty output is returned.
                LOG.debug("Error GNR: ", e);
            }
            
            return printOutput;
        }
    }
}
