using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Products.GFV;
using SyraNor.Quotes.QuariNia;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;

namespace BriroBex.GFV
{
    /// <summary>
    /// Entry point for the GFV product with three modes: print an offer, calculate and create a
    /// retrieval code for a proposal, or only calculate.
    /// </summary>
    public class Calc_GFV
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_GFV));

        /// <summary>
        /// Print parameters win over proposal parameters when both are given. Exceptions are logged
        /// and not rethrown.
        /// </summary>
        public static GFV_PrintOutput berechne_GFV(GFV_Input input, OfferParameter printParam, ProposalParameter proposalParameter)
        {
            GFV_PrintOutput printOutput = new GFV_PrintOutput();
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
                    // Unlike FKP and GNP, the print file name is not copied back into the print
                    // parameters here.
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());
                }
                else if (proposalParameter != null)
                {
                    //set policyowner and Life assured correctly otherwise Clientlink could not be generated
                    input.PolicyOwner = proposalParameter.getOwnerclient();
                    input.LifeAssured = proposalParameter.getClient();
                    // The retrieval code is built from the calculated quote, so calculation must
                    // come before generateClientLink.
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                    string retrievalCode = TorleTo.generateClientLink(printOutput.Quote, proposalParameter.getBroker(), proposalParameter.getOptionalData());
                    // If calculation or link generation throws, the retrieval code is never set on
                    // the proposal.
                    proposalParameter.setRetrievalCode(retrievalCode);
                    
                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }

            }
            catch (Exception ex)
            {
                LOG.debug("Error GFV: ",ex);
            }
            return printOutput;
        }
    }
}
