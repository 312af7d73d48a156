using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Products.GNB;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Contacts;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;

namespace BriroBex.GNB
{
    /// <summary>
    /// Entry point for GNB: prints an offer or only calculates a quote for display.
    /// </summary>
    public class Calc_GNB
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_GNB));

        public static GNB_PrintOutput berechne_GNB(GNB_Input input, OfferParameter printParam)
        {
            GNB_PrintOutput printOutput = new GNB_PrintOutput(); 
            try
            {
                /* summarize.
                 * Calculator.Calculate() berechnet einzelne Produkte
                 * Printer.Print() berechnet einzelne Produkt, macht PDF Ausdruck.
                 */
                if (printParam != null)
                {
                    // Keeps the caller's insured person so occupation data can be carried over to
                    // the client from the print parameters.
                    Client tempLA = input.LifeAssured;
                    //set policyowner and Life assured correctly otherwise getting error in Clientlink
                    input.PolicyOwner = printParam.getOwnerclient();
                    input.LifeAssured = printParam.getClient();
                    //only copy the occupation details as that matter in calculation
                    if (input.BUBenefit.HasBenefit || input.WOPBenefit.HasBenefit)
                    {
                        // Written onto the client object from the print parameters, so that object
                        // is changed as well.
                        input.LifeAssured.IsOccupationDetailsRequired = tempLA.IsOccupationDetailsRequired;
                        input.LifeAssured.OccupationDetails = tempLA.OccupationDetails;
                    }

                    // Exceptions here, or from a missing benefit object above, are logged and an
                    // empty output returned.
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());
                    
                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }

            }
            catch (Exception e)
            {
                LOG.debug("Error GNB: ", e);
            }

            return printOutput;
        }
    }
}
