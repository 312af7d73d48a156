using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Products.GNP;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Printing;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;

namespace BriroBex.GNP
{
    /// <summary>
    /// Entry points for GNP: print an offer with fund-document merging, or only calculate a quote.
    /// </summary>
    public class Calc_GNP
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_GNP));

        public static GNP_PrintOutput berechne_GNP(GNP_Input input, OfferParameter printParam)
        {
            GNP_PrintOutput printOutput = new GNP_PrintOutput(); 
            try
            {
                /* summarize.
                 * Calculator.Calculate() berechnet einzelne Produkte
                 * Printer.Print() berechnet einzelne Produkt, macht PDF Ausdruck.
                 */
                if (printParam != null)
                {
                    input.PolicyOwner = printParam.getOwnerclient();
                    input.LifeAssured = printParam.getClient();

                    #region Printing and Filepaths
                    //Printing filepath and options
                    PrintOptions options = printParam.getPrintOptions();
                    // Options are changed in place, so the Print call below, which fetches them
                    // again, sees these flags.
                    if (options.PrintoutType == PrintoutType.SingleProductShortFundDocs)
                    {
                        //Not merging prod fund pdfs when printing short fund docs
                        options.IsMergingProdFundPdfs = false;
                    }
                    else
                    {
                        options.IsMergingProdFundPdfs = true;//Merge prod with specified funds on creation
                        options.FundDocsPath = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FundPdfs");
                    }
                    #endregion


                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());

                    printParam.setPrintFileName(printOutput.PrintFileName);
                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    // The measured time is kept only in a local and not logged or returned.
                    DateTime starttime = DateTime.Now;
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                    var b = (DateTime.Now.Subtract(starttime)) ;
                }
            }
            catch (Exception e)
            {
                LOG.debug("Error GNP: ", e);
            }

            return printOutput;
        }

        /// <summary>
        /// Variant taking proposal parameters; with offer parameters it prints as the two-argument
        /// version does.
        /// </summary>
        public static GNP_PrintOutput berechne_GNP(GNP_Input input, OfferParameter offerParameter, ProposalParameter proposalParameter)
        {
            GNP_PrintOutput printOutput = new GNP_PrintOutput();
            try
            {
                /* summarize.
                 * Calculator.Calculate() berechnet einzelne Produkte
                 * Printer.Print() berechnet einzelne Produkt, macht PDF Ausdruck.
                 */
                if (offerParameter != null)
                {
                    input.PolicyOwner = offerParameter.getOwnerclient();
                    input.LifeAssured = offerParameter.getClient();
                    #region Printing and Filepaths
                    //Printing filepath and options
                    PrintOptions options = offerParameter.getPrintOptions();
                    if (options.PrintoutType == PrintoutType.SingleProductShortFundDocs)
                    {
                        //Not merging prod fund pdfs when printing short fund docs
                        options.IsMergingProdFundPdfs = false;
                    }
                    else
                    {
                        options.IsMergingProdFundPdfs = true;//Merge prod with specified funds on creation
                        options.FundDocsPath = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FundPdfs");
                    }
                    #endregion

                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, offerParameter.getBroker(), offerParameter.getPrintOptions(), TorleTo.getConfigSettings());
                    // The print file name is passed back so the caller can open the PDF.
                    offerParameter.setPrintFileName(printOutput.PrintFileName);
                }
                else if (proposalParameter == null) // calculation logic only, used for displaying calculation results on UI
                {
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }
            }
            catch (Exception e)
            {
                LOG.debug("Error GNP: ", e);
            }

            return printOutput;
        }
    }
}
