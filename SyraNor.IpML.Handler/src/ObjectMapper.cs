/*
 * Converts between IpML documents and the calculation engine's quote, broker and print objects,
 * passing each product's work to its own mapper. On the way in, GetQuoteInput picks a mapper by
 * the product name in the document, and GetBroker and GetPrintOptions fill fresh engine objects
 * from the document. On the way out, GetQuoteAsIpML builds a new document holding the version,
 * header, quote input and optional broker. WriteQuoteToIpML, WriteReportToIpML and
 * AddApplicationSectionToIpML then add results, the print file, validation results or application
 * sections to an existing document. Reading chooses the mapper by name, while writing chooses it
 * by the quote's ProductId.
 */
namespace SyraNor.IpML.Handler
{
    using System.Collections.Generic;
    using SyraNor.IpML.Domain;
    using SyraNor.IpML.Handler.Contact;
    using SyraNor.IpML.Handler.Extension;
    using SyraNor.IpML.Handler.Printing;
    using SyraNor.IpML.Handler.Products;
    using SyraNor.IpML.Handler.Products.BUS;
    using SyraNor.IpML.Handler.Products.FKP;
    using SyraNor.IpML.Handler.Products.GFP;
    using SyraNor.IpML.Handler.Products.GFV;
    using SyraNor.IpML.Handler.Products.GIR;
    using SyraNor.IpML.Handler.Products.GNB;
    using SyraNor.IpML.Handler.Products.GNP;
    using SyraNor.IpML.Handler.Products.GNR;
    using SyraNor.IpML.Handler.Products.RLS;
    using SyraNor.IpML.Handler.Products.SKV;
    using SyraNor.IpML.Handler.Utility;
    using SyraNor.IpML.Handler.Validation;
    using SyraNor.Quotes.QuariNia.Contacts;
    using SyraNor.Quotes.QuariNia.Enums;
    using SyraNor.Quotes.QuariNia.Interfaces;
    using SyraNor.Quotes.QuariNia.Printing;

    using Constants = SyraNor.IpML.Constants;

    /// <summary>
    /// Maps between VALBEREL Calculator classes and IpML classes.
    /// </summary>
    public static class ObjectMapper
    {
        #region GET METHODS

        /// <summary>
        /// Chooses the product mapper by product name, compared case-insensitively. GNB, GND and
        /// GNP share one mapper, and GNL uses the GNP mapper. An unrecognised name returns null; a
        /// missing product throws.
        /// </summary>
        public static IQuoteInput GetQuoteInput(SyraNor.IpML.Domain.IpML ipmlData)
        {
            // Stays null when no product name matches, and that null is what the caller gets back.
            IQuoteInput quoteInput = null;

            string sProductName = ipmlData.product.name;

            if (Constants.ST_ProductName.BUS.NameIs(sProductName))
            {
                quoteInput = BUSMapper.GetQuoteInput(ipmlData);
            }
            else if (Constants.ST_ProductName.FKP.NameIs(sProductName))
            {
                quoteInput = FKPMapper.GetQuoteInput(ipmlData);
            }
            else if (Constants.ST_ProductName.GFV.NameIs(sProductName))
            {
                // One mapper can serve several product names, so the calculator type is passed
                // along to say which product the input belongs to.
                quoteInput = GFVMapper.GetQuoteInput(ipmlData, Calculator_Types.GFV);
            }
            else if (Constants.ST_ProductName.GFP.NameIs(sProductName))
            {
                quoteInput = GFPMapper.GetQuoteInput(ipmlData, Calculator_Types.GFP);
            }
            else if (Constants.ST_ProductName.GIR.NameIs(sProductName))
            {
                quoteInput = GIRMapper.GetQuoteInput(ipmlData);
            }
            else if (Constants.ST_ProductName.GNB.NameIs(sProductName))
            {
                quoteInput = GNBMapper.GetQuoteInput(ipmlData, Calculator_Types.GNB);
            }
            else if (Constants.ST_ProductName.GND.NameIs(sProductName))
            {
                quoteInput = GNBMapper.GetQuoteInput(ipmlData, Calculator_Types.GND);
            }
            else if (Constants.ST_ProductName.GNP.NameIs(sProductName))
            {
                quoteInput = GNBMapper.GetQuoteInput(ipmlData, Calculator_Types.GNP);
            }
            else if (Constants.ST_ProductName.GNL.NameIs(sProductName))
            {
                // GNL is read by GNPMapper, not by GNBMapper, which handles the name GNP.
                quoteInput = GNPMapper.GetQuoteInput(ipmlData);
            }
            else if (Constants.ST_ProductName.GNR.NameIs(sProductName))
            {
                quoteInput = GNRMapper.GetQuoteInput(ipmlData);
            }
            else if (Constants.ST_ProductName.RLS.NameIs(sProductName))
            {
                quoteInput = RLSMapper.GetQuoteInput(ipmlData, Calculator_Types.RLS);
            }
            else if (Constants.ST_ProductName.RLD.NameIs(sProductName))
            {
                quoteInput = RLSMapper.GetQuoteInput(ipmlData, Calculator_Types.RLD);
            }
            else if (Constants.ST_ProductName.SKV.NameIs(sProductName))
            {
                quoteInput = SKVMapper.GetQuoteInput(ipmlData);
            }
            else if (Constants.ST_ProductName.SKD.NameIs(sProductName))
            {
                // SKD goes through the same SKVMapper call as SKV, with no calculator type passed
                // to tell the two apart.
                quoteInput = SKVMapper.GetQuoteInput(ipmlData);
            }

            return quoteInput;
        }

        /// <summary>
        /// Always returns a broker, empty when the document carries no broker or brokerage details.
        /// </summary>
        public static SyraNor.Quotes.QuariNia.Contacts.Broker GetBroker(SyraNor.IpML.Domain.IpML ipmlData)
        {
            // One broker object collects both steps below; each step leaves its fields at their
            // defaults when its source is missing.
            var broker = new SyraNor.Quotes.QuariNia.Contacts.Broker();

            var ipmlBroker = IpMLUtils.GetBroker(ipmlData);
            // The person comes from the document's person list, while ipmlData.broker supplies
            // gpNumber and IHK; both must be present for anything to be copied.
            BrokerMapper.PersonToBroker(ipmlBroker, ipmlData.broker, broker);

            var ipmlBrokerage = IpMLUtils.GetBrokerage(ipmlData);
            // The company step sets only the company name and address fields, none of which the
            // person step sets, so the order of the two calls does not change the result.
            BrokerMapper.CompanyToBroker(ipmlBrokerage, broker);

            return broker;
        }

        public static PrintOptions GetPrintOptions(SyraNor.IpML.Domain.IpML ipmlData)
        {
            var options = new PrintOptions();

            // The options object is filled in place, so the defaults set by its constructor stay
            // for anything PrintingMapper does not set.
            PrintingMapper.SetPrintOptions(ipmlData, options);

            return options;
        }    

        #endregion GET METHODS

        #region WRITE METHODS

        /// <summary>
        /// Products that share an engine type are cast to that shared quote class, e.g. GFP to
        /// GFV_Quote. Any other product id writes nothing.
        /// </summary>
        public static void WriteQuoteToIpML(IQuote quote, SyraNor.IpML.Domain.IpML ipmlData)
        {
            // Each cast must match the runtime class of the quote; a ProductId that disagrees with
            // the quote's class throws InvalidCastException at the cast.
            switch (quote.ProductId)
            {
                case Calculator_Types.BUS:
                    BUSMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.BUS.BUS_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.FKP:
                    FKPMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.FKP.FKP_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GFP:
                    // GFP quotes are GFV_Quote objects, but they are written by GFPMapper.
                    GFPMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.GFV.GFV_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GFV:
                    GFVMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.GFV.GFV_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GIR:
                    GIRMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.GIR.GIR_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GNB:
                case Calculator_Types.GND:
                case Calculator_Types.GNP:
                    // GNB, GND and GNP all share GNB_Quote and one writer.
                    GNBMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.GNB.GNB_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GNL:
                    // GNL is written from a GNP_Quote through GNPMapper, the same mapper that
                    // reads GNL.
                    GNPMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.GNP.GNP_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GNR:
                    GNRMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.GNR.GNR_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.RLS:
                case Calculator_Types.RLD:
                    RLSMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.RLS.RLS_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.SKV:
                    SKVMapper.WriteQuoteToIpML((Quotes.QuariNia.Products.SKV.SKV_Quote)quote, ipmlData);
                    break;
            }
        }

        /// <summary>
        /// Writes the print file name first, then the validation results taken from the quote that
        /// the print output carries.
        /// </summary>
        public static void WriteReportToIpML(PrintOutput printOutput, SyraNor.IpML.Domain.IpML ipmlData)
        {
            // Get the Print File
            PrintingMapper.WriteReportToIpML(printOutput.PrintFileName, ipmlData);

            // Get the Results
            ValidationResultMapper.WriteValidationResults(printOutput.Quote, ipmlData);
        }

        #endregion WRITE METHODS

        #region APPLICATION METHODS

        /// <summary>
        /// Builds a new document from scratch, so nothing from an earlier document is carried over.
        /// </summary>
        public static SyraNor.IpML.Domain.IpML GetQuoteAsIpML(IQuote quote, SyraNor.Quotes.QuariNia.Contacts.Broker broker, string initiatorId, string recipientId)
        {
            var ipmlData = new SyraNor.IpML.Domain.IpML();

            // Set the version attribute
            ipmlData.version = "1.0";

            // Add the Header
            IpMLUtils.AddHeader(ipmlData, initiatorId, recipientId);

            // Only the quote input goes into the new document here; quote results are added
            // separately through WriteQuoteToIpML.
            WriteInputToIpML(quote, ipmlData);

            // Add Broker information
            if (broker != null)
            {
                // Replaces any broker and brokerage in the document with new ones, each with a
                // fresh href, and adds their person and company entries.
                BrokerMapper.SetBroker(ipmlData, broker);
            }

            return ipmlData;
        }

        /// <summary>
        /// Returns without a change when the document, section id or data is null or empty. An
        /// empty dictionary still adds a section, but with no key values.
        /// </summary>
        public static void AddApplicationSectionToIpML(SyraNor.IpML.Domain.IpML ipmlData, string sectionId, IDictionary<string, object> sectionData)
        {
            // Guard clauses
            if (ipmlData == null)
            {
                return;
            }
            if (string.IsNullOrEmpty(sectionId))
            {
                return;
            }
            if (sectionData == null)
            {
                return;
            }

            // The section is built in full before it is added, so a guard that returns early
            // leaves the document untouched.
            var section = new Section();
            section.id = sectionId;

            // Only add KeyValues for supplied input
            // Enterprise must handle missing values in this case
            if (sectionData.Count > 0)
            {
                // The array is sized to the entry count, so each slot is filled exactly once; for
                // three entries the loop fills indices 0, 1 and 2.
                section.sectionData = new KeyValue[sectionData.Count];

                int i = 0;
                foreach (var sectionDatum in sectionData)
                {
                    // Keys and values are taken in the dictionary's enumeration order.
                    section.sectionData[i] =
                        new KeyValue { id = sectionDatum.Key, value = sectionDatum.Value };
                    // A manual index is needed because foreach over a dictionary gives no
                    // position.
                    i++;
                }
            }

            // Overwrite if section already exists
            IpMLUtils.AddApplicationSection(ipmlData, section, true);
        }

        #endregion APPLICATION METHODS

        #region HELPER METHODS

        /// <summary>
        /// Only BUS, GFV, GFP, RLS, RLD and SKV write their input; other products leave the
        /// document without input.
        /// </summary>
        private static void WriteInputToIpML(IQuote quote, SyraNor.IpML.Domain.IpML ipmlData)
        {
            // The same cast rule applies here as in WriteQuoteToIpML: the ProductId must match the
            // quote's class.
            switch (quote.ProductId)
            {
                case Calculator_Types.BUS:
                    BUSMapper.WriteInputToIpML((Quotes.QuariNia.Products.BUS.BUS_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GFV:
                    GFVMapper.WriteInputToIpML((Quotes.QuariNia.Products.GFV.GFV_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.GFP:
                    // GFP input also comes from a GFV_Quote, but it is written by GFPMapper.
                    GFPMapper.WriteInputToIpML((Quotes.QuariNia.Products.GFV.GFV_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.RLS:
                case Calculator_Types.RLD:
                    // RLD shares RLS_Quote and the RLS input writer.
                    RLSMapper.WriteInputToIpML((Quotes.QuariNia.Products.RLS.RLS_Quote)quote, ipmlData);
                    break;
                case Calculator_Types.SKV:
                    SKVMapper.WriteInputToIpML((Quotes.QuariNia.Products.SKV.SKV_Quote)quote, ipmlData);
                    break;
            }
        }

        #endregion HELPER METHODS
    }
}
