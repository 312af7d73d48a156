/*
 * Calculates a GIR quote, or prints it to PDF and then appends product and fund documents from a
 * fund folder. With an offer parameter the product is printed first; unless the printout type is
 * short fund docs, DoIt picks one fund from the fund id and collects matching product and fund
 * PDFs by premium and term patterns. It merges those into a FundsDoc file, then merges the printed
 * offer with that into a Final file whose path goes back to the offer parameter. Without an offer
 * parameter only the quote is calculated.
 */
using System;
using System.IO;
using System.Diagnostics.CodeAnalysis;
using System.Collections.Generic;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Products.GIR;
using SyraNor.Quotes.QuariNia.Products.GNP;
using SyraNor.Quotes.QuariNia.Settings;
using SyraNor.Quotes.QuariNia.Printing;
using SyraNor.Quotes.QuariNia.Products;
using BriroBex.Common;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;
using System.Collections;
using System.Text;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace BriroBex.GIR
{
    public class Calc_GIR
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_GIR));

        /// <summary>
        /// Returns the print output, whose Quote is set directly only on the calculate path; any
        /// exception is logged at debug level and swallowed, so callers get a partly filled or
        /// empty output instead of an error.
        /// </summary>
        public static GIR_PrintOutput berechne_GIR(GIR_Input input, OfferParameter offerParameter)
        {
            GIR_PrintOutput printOutput = new GIR_PrintOutput();
            try
            {
                /* summarize.
                 * Calculator.Calculate() berechnet einzelne Produkte
                 * Printer.Print() berechnet einzelne Produkt, macht PDF Ausdruck.
                 */
                if (offerParameter != null)
                {
                    //set policyowner and Life assured correctly otherwise getting error in Clientlink
                    input.PolicyOwner = offerParameter.getOwnerclient();
                    input.LifeAssured = offerParameter.getClient();

                    // These options are read before printing and changed only after Print returns,
                    // so the merge flag and FundDocsPath set below cannot affect this Print call,
                    // only the DoIt step that follows.
                    PrintOptions printOptions = offerParameter.getPrintOptions();
                    // Step1: Print the generic product with intermediate file name 
                    printOutput = SyraNor.Quotes.QuotationXpress.Printer.Print(input, 
                        offerParameter.getBroker(), offerParameter.getPrintOptions(), 
                        TorleTo.getConfigSettings());

                    // For short fund docs nothing is merged and no file name is set on the offer
                    // parameter; otherwise the merged Final path is set.
                    if (printOptions.PrintoutType == PrintoutType.SingleProductShortFundDocs)
                    { //not merge
                        printOptions.IsMergingProdFundPdfs = false;
                    }
                    else
                    {
                        printOptions.IsMergingProdFundPdfs = true;
                        printOptions.FundDocsPath = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FundPdfs");

                        //Do the fund specific merging and get the final PDF
                        var finalPdfPath = DoIt(input, offerParameter.getBroker(), offerParameter.getPrintOptions(), TorleTo.getConfigSettings());

                        // The offer's print file name becomes the Final merged PDF, not the file
                        // Print produced.
                        offerParameter.setPrintFileName(finalPdfPath);
                    }
                }
                else
                {
                    // Here the owner and life assured stay as the input already holds them, and no
                    // PDF is written.
                    printOutput.Quote = SyraNor.Quotes.QuotationXpress.Calculator.Calculate(input, TorleTo.getConfigSettings());
                }
            }
            catch (Exception e)
            {
                LOG.debug("Error GIR: ", e);
            }
            return printOutput;
        }

        /// <summary>
        /// Calculates the final PDF name after combining product and fund documents
        /// </summary>
        /// <param name="input"></param>
        /// <param name="broker"></param>
        /// <param name="printOptions"></param>
        /// <param name="settings"></param>
        /// <returns></returns>
        public static string DoIt(GIR_Input input, Broker broker, PrintOptions printOptions, ConfigSettings settings)
        {
            // A fund is chosen only when FundId is one of the three GIRFunds values; each choice
            // gets the value 100 and its matching GIR fund type.
            Fund fund = null;
            var selectedFundList = new List<Fund>();
            // Fund type is required to display funds specific docs,
            // so for each fund id select one fund only
            switch (input.FundId)
            {
                case (int)GIRFunds.CHANCE:
                    Fund newfund = new Fund(FundType.GIRChance, 100);
                    newfund.type = FundType.GIRChance;//
                    fund = newfund;
                    break;
                case (int)GIRFunds.BALANCE:
                    Fund newfund1 = new Fund(FundType.GIRBalance, 100);
                    newfund1.type = FundType.GIRBalance;
                    fund = newfund1;
                    break;
                case (int)GIRFunds.DEFENSIV:
                    Fund newfund2 = new Fund(FundType.GIRDefensiv, 100);
                    newfund2.type = FundType.GIRDefensiv;
                    fund = newfund2;
                    break;
            }
            selectedFundList.Add(fund);

            // Get the combined documents (here no premium type is required hence int value 0 pass)
            var combinedDocs = GetCombinedDocuments(
                        "GIR",
                        selectedFundList,
                        0,
                        input.AufscubdauerYears,
                        printOptions.FundDocsPath
                    );
            // Merge the product and fund docs into an intermediate file
            MergePdfs(combinedDocs, printOptions.OutputPath + printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc"));

            // Second merge: the printed offer first, then the FundsDoc file, into a Final file.
            // Names come from inserting text before the last four characters, so OutputFileName
            // must end in a four-character extension; for example Offer.pdf gives
            // OfferFundsDoc.pdf and OfferFinal.pdf.
            var combinedFinalDocsList = new ArrayList();
            // The offer file is joined with Path.Combine while the FundsDoc name is plain
            // concatenation, as when it was written, so OutputPath needs a trailing separator for
            // both to name the same folder.
            combinedFinalDocsList.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName));
            combinedFinalDocsList.Add(printOptions.OutputPath +
                printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc"));
            MergePdfs(combinedFinalDocsList, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")));

            // Returns the same Final path the second merge wrote.
            return Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final"));
        }

        // Get all input PDF paths. Combine the prod and fund doc paths.
        private static ArrayList GetCombinedDocuments(string product, List<Fund> funds, int premiumType, 
            int policyTerm, string fundDocPath)
        {
            // Product PDFs are added before fund PDFs, which fixes their page order in the merged
            // file; order within each group is whatever Directory.GetFiles returns.
            ArrayList combinedDocPath = new ArrayList();
            
            // Produce doc path file name in array format from Fund path and input
            var productDocFile = GetProductDocFiles(premiumType, policyTerm, product, fundDocPath);

            // Produce the fund doc paths file names in the array format 
            var fundDocFile = GetFundDocFiles(funds, premiumType, policyTerm, fundDocPath);

            foreach (var f in productDocFile)
                combinedDocPath.Add(f);
                 
            foreach (var f in fundDocFile)
                combinedDocPath.Add(f);


            return combinedDocPath;
        }

        /// <summary>
        /// Builds a wildcard pattern from premium type and policy term, lists matching files in
        /// fundDocPath, and keeps those whose path contains a selected fund's type name.
        /// </summary>
        private static string[] GetFundDocFiles(List<Fund> funds, int premiumType, int policyTerm, string fundDocPath)
        {
            string searchPattern = "*";
            switch (premiumType)
            {
                case (int)PremiumType.EM:
                    searchPattern += "_EB_";
                    break;
                case (int)PremiumType.RP:
                    searchPattern += "_LB_";
                    break;
                default:
                    // nothing
                    break;
            }
            // Terms map to bands: up to 12 gives 12J, 13 to 20 gives 20J, above 30 gives 40J, and
            // 21 to 30 falls to the default 30J; for example a term of 25 gives 30J.
            switch (policyTerm)
            {
                case var w when w <= 12:
                    searchPattern += "12J";
                    break;
                case var x when x <= 20 && x > 12:
                    searchPattern += "20J";
                    break;
                case var y when y > 30:
                    searchPattern += "40J";
                    break;
                default:
                    searchPattern += "30J";
                    break;
            }
            searchPattern += "_*.pdf";

            // Directory.GetFiles throws if fundDocPath does not exist; the exception reaches
            // berechne_GIR, which logs it.
            var allFiles = Directory.GetFiles(fundDocPath, searchPattern);

            var restrictedfundNames = new List<string>();
            foreach (var fileName in allFiles)
            {
                // A file matching several funds is added once per fund; with DoIt's single fund
                // each file appears at most once.
                foreach (var f in funds)
                {
                    // This is a case-sensitive substring test on the whole path, so a folder name
                    // containing a fund type name also matches.
                    if (fileName.Contains(f.type.ToString()))
                        restrictedfundNames.Add(fileName);
                }
            }
            return restrictedfundNames.ToArray();
              
        }

        /// <summary>
        /// Builds exact fund PDF paths, not wildcard patterns, from a GNP input: fixed prefix,
        /// premium segment, term band, then one name per selected fund.
        /// </summary>
        private static ArrayList GetFundDocNames(GNP_Input quoteInput, string fundDocPath)
        {
            var fundNames = new ArrayList();

            var fundDocPath2 = fundDocPath +"Blah_112017";
            switch (quoteInput.PremiumType)
            {
                case PremiumType.EM:
                    fundDocPath2 += "_EB_";
                    break;
                case PremiumType.RP:
                    fundDocPath2 += "_LB_";
                    break;
            }
            switch (quoteInput.PolicyTerm)
            {
                case var w when w <= 12:
                    fundDocPath2 += "12J";
                    break;
                case var x when x <= 20 && x > 12:
                    fundDocPath2 += "20J";
                    break;
                case var y when y > 30:
                    fundDocPath2 += "40J";
                    break;
                default:
                    fundDocPath2 += "30J";
                    break;
            }

            //Dynamically create selected fund name and add to the string
            switch(quoteInput.FundSelection.Value)
            {
                case FundSelection.VL:
                    fundNames.Add(fundDocPath2 + "_FENTATIA.pdf");
                    break;
                case FundSelection.APM:
                    fundNames.Add(fundDocPath2 + "_APM.pdf");
                    break;
                case FundSelection.FWP:
                    foreach (var f in quoteInput.Funds)
                    {
                        fundNames.Add(fundDocPath2 + "_" + f.type.ToString() + ".pdf");
                    }
                    break;
                case FundSelection.DualR:
                    fundNames.Add(fundDocPath2 + "_APM.pdf");
                    fundNames.Add(fundDocPath2 + "_FENTATIA.pdf");
                    break;
                case FundSelection.DualF:
                    fundNames.Add(fundDocPath2 + "_FENTATIA.pdf");
                    foreach (var f in quoteInput.Funds)
                    {
                        fundNames.Add(fundDocPath2 + "_" + f.type.ToString() + ".pdf");
                    }
                    break;
            }
            return fundNames;
        }
             
        /// <summary>
        /// Uses the same premium and term segments as GetFundDocFiles but ends in the product name;
        /// for example product GIR with a term of 15 gives a pattern ending in 20J_GIR.pdf.
        /// </summary>
        private static string[] GetProductDocFiles(int premiumType, int policyTerm, string product, string fundDocPath)
        {
            string searchPattern = "*";
            switch (premiumType)
            {
                case (int)PremiumType.EM:
                    searchPattern += "_EB_";
                    break;
                case (int)PremiumType.RP:
                    searchPattern += "_LB_";
                    break;
                default:
                    // nothing
                    break;
            }
            switch (policyTerm)
            {
                case var w when w <= 12:
                    searchPattern += "12J";
                    break;
                case var x when x <= 20 && x > 12:
                    searchPattern += "20J";
                    break;
                case var y when y > 30:
                    searchPattern += "40J";
                    break;
                default:
                    searchPattern += "30J";
                    break;
            }
            searchPattern = searchPattern + "_" + product;
            searchPattern += ".pdf";
            return (Directory.GetFiles(fundDocPath, searchPattern));

        }

        /// <summary>
        /// Merge PDFs into a single one.
        /// </summary>
        /// <param name="InFiles"></param>
        /// <param name="OutFile"></param>
        private static void MergePdfs(ArrayList InFiles, string OutFile)
        {
            // Copies every page of each input, in list order, into OutFile with PdfCopy;
            // FileMode.Create overwrites an existing OutFile.
            System.IO.FileStream fs = new System.IO.FileStream(OutFile, System.IO.FileMode.Create);
            iTextSharp.text.Document document = new iTextSharp.text.Document();
            iTextSharp.text.pdf.PdfCopy writer = new iTextSharp.text.pdf.PdfCopy(document, fs);
            document.Open();

            try
            {
                // Every input is opened with these same password bytes.
                byte[] pass = Encoding.UTF8.GetBytes("PDF_PASSWORD_PLACEHOLDER");
                foreach (string file in InFiles)
                {
                    iTextSharp.text.pdf.PdfReader reader = new iTextSharp.text.pdf.PdfReader(file, pass);
                    int n = reader.NumberOfPages;
                    // GetImportedPage counts pages from 1, so the pre-increment turns 0 to n-1
                    // into pages 1 to n.
                    for (int page = 0; page < n;)
                    {
                        writer.AddPage(writer.GetImportedPage(reader, ++page));
                    }
                    // FreeReader lets the writer drop what it holds from this reader before the
                    // reader is closed.
                    writer.FreeReader(reader);
                    reader.Close();
                    reader = null;
                }
            }
            catch
            {
                // On failure only the stream is closed before rethrowing, which leaves a partial
                // OutFile behind.
                fs.Close();
                throw;
            }
            // The writer is closed before the stream so the PDF is fully written.
            writer.Close();
            document.Close();
            fs.Close();
            fs.Dispose();
            writer = null;
            fs = null;
            document = null;
        }
    }
}
