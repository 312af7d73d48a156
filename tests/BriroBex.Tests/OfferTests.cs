/*
 * Prints a GIR offer through the calculation entry and checks, by reading the PDFs with
 * iTextSharp, that the final document holds the offer pages followed by two sheets. NewGirInput
 * builds the GIR input that CalculateModeTests also calculates. The offer test passes it with an
 * OfferParameter whose print options point into a new temporary folder. The two private helpers
 * open a PDF to count its pages or read one page's raw content. The folder is deleted in finally
 * whatever the assertions do.
 */
using System;
using System.IO;
using BriroBex.Common;
using iTextSharp.text.pdf;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using Xunit;

namespace BriroBex.Tests
{
    using GIR = SyraNor.Quotes.QuariNia.Products.GIR;

    /// <summary>
    /// Derives from QuoteTest, so each test runs under the de-DE culture and can use NewClient.
    /// </summary>
    public class OfferTests : QuoteTest
    {
        /// <summary>
        /// A single premium of 100000 from a 65-year-old, paid out monthly after five years from
        /// the first fund (CHANCE), no commission.
        /// </summary>
        internal static GIR.GIR_Input NewGirInput()
        {
            GIR.GIR_Input input = new GIR.GIR_Input();
            // The age is taken at the policy start date, so the insured is 65 at the start and 70
            // when the five-year deferral set below ends.
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 65);
            input.Sofort = GIR.eMaturityDateOption.Custom;
            input.QuoteRetirementDate = input.PolicyStartDate.Value.AddYears(5);
            input.Frequency = (int)GIR.ePaymentFrequency.Monthly;
            input.CalculationBasis = 0;
            input.CalculationBasisAmount = 100000;
            input.BrokerCommissionCode = CommissionOptions.KP;
            input.FundId = (int)GIRFunds.CHANCE;
            return input;
        }

        /// <summary>
        /// The GIR offer is printed, and the product sheet and the sheet of the chosen fund for
        /// its deferral (5 years: 12J) are put behind it in one final PDF, whose name the offer
        /// parameters hand back.
        /// </summary>
        [Fact]
        public void GirOfferIsPrintedWithItsProductAndFundSheets()
        {
            // A GUID-named folder keeps one run's printed files apart from any other run and from
            // leftovers.
            string folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            try
            {
                GIR.GIR_Input input = NewGirInput();
                OfferParameter offer = new OfferParameter();
                offer.setClient(input.LifeAssured);
                offer.setOwnerclient(input.PolicyOwner);
                offer.setBroker(new Broker { CompanyLine1 = "Finanzkontor", ContactPerSurname = "Vogt" });
                // The separator is appended so the name is placed inside the folder; the final
                // file is expected in the same folder, under the offer name with Final before the
                // extension.
                offer.getPrintOptions().OutputPath = folder + Path.DirectorySeparatorChar;
                offer.getPrintOptions().OutputFileName = "Angebot.pdf";

                // With offer parameters the entry prints as well as calculates; the returned
                // result is not used, and the outcome is read from the files and from the offer
                // parameters.
                BriroBex.GIR.Calc_GIR.berechne_GIR(input, offer);

                Assert.Equal(Path.Combine(folder, "AngebotFinal.pdf"), offer.getPrintFileName());
                int offerPages = Pages(Path.Combine(folder, "Angebot.pdf"));
                Assert.True(offerPages > 0);
                // Exactly two pages follow the offer: the product sheet and the fund sheet.
                Assert.Equal(offerPages + 2, Pages(offer.getPrintFileName()));
                // Only the raw content streams of the two pages after the offer are searched, so
                // the sheet names are found only where they stand as plain text there.
                string sheets = PdfTextOf(offer.getPrintFileName(), offerPages + 1) + PdfTextOf(offer.getPrintFileName(), offerPages + 2);
                Assert.Contains("GIR - EB 12J", sheets);
                Assert.Contains("GIRChance - EB 12J", sheets);
            }
            finally
            {
                // The recursive delete also removes the offer and the final PDF when an assertion
                // has failed.
                Directory.Delete(folder, true);
            }
        }

        private static int Pages(string file)
        {
            PdfReader reader = new PdfReader(file);
            // Closing the reader in finally releases it even when reading the page count throws.
            try { return reader.NumberOfPages; } finally { reader.Close(); }
        }

        private static string PdfTextOf(string file, int page)
        {
            PdfReader reader = new PdfReader(file);
            // GetPageContent returns the page's raw content bytes; ASCII decoding turns every byte
            // above 127 into a question mark, which the ASCII search texts do not depend on.
            try { return System.Text.Encoding.ASCII.GetString(reader.GetPageContent(page)); } finally { reader.Close(); }
        }
    }
}
