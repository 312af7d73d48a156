using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Printing;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;
using SyraNor.Quotes.QuariNia.Products.FKP;

namespace BriroBex.FKP
{
    /// <summary>
    /// Entry point for the FKP product: prints an offer when print parameters are given, otherwise
    /// only calculates a quote for display.
    /// </summary>
    public class Calc_FKP
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_FKP));

        /// <summary>
        /// Never throws; any failure is logged at debug level and an empty or partly filled output
        /// is returned, so callers must check Quote or PrintFileName themselves.
        /// </summary>
        public static FKP_PrintOutput berechne_FKP(FKP_Input input, OfferParameter printParam = null)
        {
            FKP_PrintOutput printOutput = new FKP_PrintOutput();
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

                    #region Printing and Filepaths
                    //Printing filepath and options
                    PrintOptions options = printParam.getPrintOptions();
                    // Options are changed on the object returned by getPrintOptions, so the Print
                    // call below, which fetches the options again, sees these settings too.
                    if (options.PrintoutType == PrintoutType.SingleProductShortFundDocs)
                    {
                        //Not merging prod fund pdfs when printing short fund docs
                        options.IsMergingProdFundPdfs = false;
                    }
                    else
                    {
                        options.IsMergingProdFundPdfs = true;//Merge prod with specified funds on creation
                        // Fund PDFs are always read from the program's FundPdfs folder, whatever
                        // the caller set before.
                        options.FundDocsPath = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FundPdfs");
                    }
                    #endregion

                    // Product calculation and pdf printing
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, printParam.getBroker(), printParam.getPrintOptions(), TorleTo.getConfigSettings());
                    // The printed file name is handed back through the print parameters so the
                    // caller can find the PDF.
                    printParam.setPrintFileName(printOutput.PrintFileName);

                }
                else // calculation logic only, used for displaying calculation results on UI
                {
                    // Without print parameters no owner or insured person is set; the input is
                    // calculated as the caller built it.
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }

            }
            catch (Exception e)
            {
                // Errors are swallowed here; at this level they are only visible when debug
                // logging is on.
                LOG.debug("Error FKP: ", e);
            }
            return printOutput;
        }
    }
}
