/*
 * Fills the input's policy owner and life assured from whichever parameter object is given, then
 * prints an offer, calculates a quote and stores its proposal retrieval code, or only calculates.
 * Any exception is logged and the output built so far is returned, so callers must check Quote
 * themselves.
 */
using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Products.BUS;
using SyraNor.Quotes.QuariNia;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;

namespace BriroBex.BUS
{
    /// <summary>
    /// Entry point for BUS with three modes: print an offer, calculate and create a proposal
    /// retrieval code, or only calculate.
    /// </summary>
    public class Calc_BUS
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_BUS));

        public static BUS_PrintOutput berechne_BUS(BUS_Input input, OfferParameter printParam, ProposalParameter proposalParameter)
        {
            // Starts empty so a failed run still returns an object, with Quote unset.
            BUS_PrintOutput printOutput = new BUS_PrintOutput();
            try
            {
                // Print is checked first: when both parameters are passed, the proposal one is
                // ignored.
                if (printParam != null)
                {
                    input.PolicyOwner = printParam.getOwnerclient();
                    input.LifeAssured = printParam.getClient();
                    // Print returns a whole new output, replacing the empty one.
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());
                }
                else if (proposalParameter != null)
                {
                    input.PolicyOwner = proposalParameter.getOwnerclient();
                    input.LifeAssured = proposalParameter.getClient();
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                    // Needs the quote from the line above. If either call throws, the retrieval
                    // code stays unchanged.
                    string retrievalCode = TorleTo.generateClientLink(printOutput.Quote, proposalParameter.getBroker(), proposalParameter.getOptionalData());
                    proposalParameter.setRetrievalCode(retrievalCode);
                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }
            }
            catch (Exception e)
            {
                LOG.debug("Error BUS: ", e);
            }

            return printOutput;
        }
    }
}
