using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Products.RLS;
using SyraNor.Quotes.QuariNia;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;

namespace BriroBex.RLS
{
    /// <summary>
    /// Entry point for RLS with three modes: print an offer, calculate and create a proposal
    /// retrieval code, or only calculate.
    /// </summary>
    public class Calc_RLS
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_RLS));

        /// <summary>
        /// Print parameters take priority over proposal parameters. Exceptions are logged and not
        /// rethrown.
        /// </summary>
        public static RLS_PrintOutput berechne_RLS(RLS_Input input, OfferParameter printParam, ProposalParameter proposalParameter)
        {
            RLS_PrintOutput printOutput = new RLS_PrintOutput();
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
                    // This product takes the insured person through LifeAssured1.
                    input.LifeAssured1 = printParam.getClient();
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());
                }
                else if (proposalParameter != null)
                {
                    //set policyowner and Life assured correctly otherwise Clientlink could not be generated
                    input.PolicyOwner = proposalParameter.getOwnerclient();
                    input.LifeAssured1 = proposalParameter.getClient();
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                    // The retrieval code is built from the calculated quote, so calculation must
                    // run first.
                    string retrievalCode = TorleTo.generateClientLink(printOutput.Quote, proposalParameter.getBroker(), proposalParameter.getOptionalData());
                    // Not set if calculation or link generation throws.
                    proposalParameter.setRetrievalCode(retrievalCode);

                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }

            }
            catch (Exception e)
            {
                LOG.debug("Error RLS: ", e);
            }
            

            return printOutput;
        }
    }
}
