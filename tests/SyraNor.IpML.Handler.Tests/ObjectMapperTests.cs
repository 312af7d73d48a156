/*
 * Checks the mapping between quote objects and IpML documents in both directions. Each outgoing
 * document passes through XmlSerializer, so only what survives XML reaches the reading side. A
 * quote is built with its lives, occupation and broker and mapped out with GetQuoteAsIpML. The
 * test then sets the commission the receiving side would answer with and maps the document back
 * with GetQuoteInput. Other tests write results, validation messages, print files and extra
 * sections into a document and read them out, showing which fields round-trip, how commission ids
 * map to commission options and which inputs are rejected.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Serialization;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Printing;
using SyraNor.Quotes.QuariNia.Products.GFV;
using SyraNor.Quotes.QuariNia.Products.BUS;
using SyraNor.Quotes.QuariNia.Products.RLS;
using SyraNor.Quotes.QuariNia.Validation;
using Xunit;
using IpMLDocument = SyraNor.IpML.Domain.IpML;
using Broker = SyraNor.Quotes.QuariNia.Contacts.Broker;

namespace SyraNor.IpML.Handler.Tests
{
    public class ObjectMapperTests
    {
        /// <summary>
        /// One start date, so that the expected start and the expected end date below are derived
        /// from the same value.
        /// </summary>
        private static readonly DateTime Start = new DateTime(2025, 3, 1);

        /// <summary>Writes the document as XML and reads it back, as it travels between the parties.</summary>
        private static IpMLDocument ThroughXml(IpMLDocument ipml)
        {
            // The document is serialized to a string and a new instance is deserialized from it,
            // so a property that is not serialized comes back with its default and fails the
            // asserts.
            var serializer = new XmlSerializer(typeof(IpMLDocument));
            var writer = new StringWriter();
            serializer.Serialize(writer, ipml);
            return (IpMLDocument)serializer.Deserialize(new StringReader(writer.ToString()));
        }

        /// <summary>
        /// Every contact gets the same title, surname, birthday within the year, address and
        /// non-smoker flag; only reference, first name, birth year and gender vary, with gender
        /// given as a string code.
        /// </summary>
        private static Client Life(string reference, string firstName, int birthYear, string gender)
        {
            var client = new Client
            {
                ClientReference = reference,
                Title = "Dr.",
                FirstName = firstName,
                Surname = "Berger",
                DateOfBirth = new DateTime(birthYear, 5, 17),
                Gender = gender,
                IsNonSmoker = true,
                Street = "Ringstraße",
                Town = "Köln",
            };
            return client;
        }

        private static BUS_Quote BusQuote()
        {
            var input = new BUS_Input
            {
                PolicyStartDate = Start,
                CalculationBasis = SyraNor.Quotes.QuariNia.Products.BUS.CalculationBasis.MonthlyBenefit,
                CalculationBasisAmount = 1500m,
                PremiumFrequency = Frequency.Quarterly,
                ClaimEndAge = 65,
                DeferredPeriod = DeferredPeriod.ThreeMonths,
                PreClaimIndexation = PreClaimIndexation.ThreePercent,
                PostClaimEscalation = PostClaimEscalation.None,
            };
            input.LifeAssured = Life("L1", "Anna", 1980, "1");
            // OccupationDetails is used without being created here, so it has to be non-null after
            // the Client is constructed.
            input.LifeAssured.OccupationDetails.OccupationClass = 2;
            input.LifeAssured.OccupationDetails.Education = Contact_Enums.EducationLevels.UniversityUndergraduate;
            input.LifeAssured.OccupationDetails.DeskWorkAllocation = Contact_Enums.DeskworkAllocation.OfficeOrSales;
            // The policy owner is a different person from the life assured, so the round trip
            // shows that the two are mapped separately.
            input.PolicyOwner = Life("P1", "Bernd", 1975, "0");
            return new BUS_Quote { Input = input };
        }

        private static Broker Broker()
        {
            // The company name is split over two lines, which the mapping back joins into
            // CompanyLine1.
            return new Broker
            {
                CompanyLine1 = "Finanzkontor",
                CompanyLine2 = "Nord",
                ContactPerAddresse = 1,
                ContactPerFirstName = "Clara",
                ContactPerSurname = "Vogt",
                Town = "Hamburg",
                Email = "vogt@example.org",
                BrokerAgNo = "AG-4711",
                IHK = "D-1234",
            };
        }

        [Fact]
        public void BusQuote_MapsToIpMLAndBack()
        {
            BUS_Quote quote = BusQuote();

            // The first identifying string comes back as the header's initiatorId.
            IpMLDocument ipml = ThroughXml(ObjectMapper.GetQuoteAsIpML(quote, Broker(), "Berechnungssoftware", "ClientLink Service"));

            Assert.Equal("Berechnungssoftware", ipml.header.initiatorId);
            // VP has no commission id of its own and goes out as ZERO; the receiving side answers
            // with the BUS commission it sells.
            Assert.Equal(CommissionIDType.ZERO, ipml.product.commissionID);
            // Replaces the outgoing ZERO with the answer the receiving side would give; BONOnly
            // maps back to CommissionOptions.Option2 on the BUS input.
            ipml.product.commissionID = CommissionIDType.BONOnly;

            var input = (BUS_Input)ObjectMapper.GetQuoteInput(ipml);

            Assert.Equal(Start, input.PolicyStartDate);
            Assert.Equal("Anna", input.LifeAssured.FirstName);
            Assert.Equal("Dr.", input.LifeAssured.Title);
            Assert.Equal(new DateTime(1980, 5, 17), input.LifeAssured.DateOfBirth);
            Assert.Equal("1", input.LifeAssured.Gender);
            Assert.True(input.LifeAssured.IsNonSmoker);
            Assert.Equal("Bernd", input.PolicyOwner.FirstName);
            Assert.Equal("Köln", input.PolicyOwner.Town);
            Assert.Equal(SyraNor.Quotes.QuariNia.Products.BUS.CalculationBasis.MonthlyBenefit, input.CalculationBasis);
            Assert.Equal(1500m, input.CalculationBasisAmount);
            Assert.Equal(Frequency.Quarterly, input.PremiumFrequency);
            Assert.Equal(65, input.ClaimEndAge);
            // CoverageEndAge was never set on the input; reading back fills it with the claim end
            // age of 65.
            Assert.Equal(65, input.CoverageEndAge);
            Assert.Equal(DeferredPeriod.ThreeMonths, input.DeferredPeriod);
            Assert.Equal(PreClaimIndexation.ThreePercent, input.PreClaimIndexation);
            Assert.Equal(PostClaimEscalation.None, input.PostClaimEscalation);
            Assert.Equal(2, input.LifeAssured.OccupationDetails.OccupationClass);
            Assert.Equal(Contact_Enums.EducationLevels.UniversityUndergraduate, input.LifeAssured.OccupationDetails.Education);
            Assert.Equal(Contact_Enums.DeskworkAllocation.OfficeOrSales, input.LifeAssured.OccupationDetails.DeskWorkAllocation);
            Assert.Equal(CommissionOptions.Option2, input.BrokerCommissionCode);

            Broker broker = ObjectMapper.GetBroker(ipml);
            // CompanyLine1 and CompanyLine2 come back as one line joined by a space.
            Assert.Equal("Finanzkontor Nord", broker.CompanyLine1);
            Assert.Equal(1, broker.ContactPerAddresse);
            Assert.Equal("Vogt", broker.ContactPerSurname);
            Assert.Equal("Hamburg", broker.Town);
            Assert.Equal("AG-4711", broker.BrokerAgNo);
            Assert.Equal("D-1234", broker.IHK);
        }

        [Fact]
        public void RlsQuote_WithTwoLives_MapsToIpMLAndBack()
        {
            // The product id passed to the constructor is expected back as ProductId after the
            // round trip.
            var input = new RLS_Input(Calculator_Types.RLS)
            {
                PolicyStartDate = Start,
                PolicyTerm = 25,
                CalculationBasis = RLSCalculationBasis.PremiumInput,
                CalculationBasisAmount = 80m,
                PremiumFrequency = RLSPremiumFrequency.SemiAnnually,
                BenefitBasis = RLSBenefitBasis.MortgageAmount,
                IndexationRate = "3%",
                IsSecondLife = true,
                Life1LifeCoverRatio = 60,
                Life2LifeCoverRatio = 40,
                LifeAssured1 = Life("L1", "Anna", 1980, "1"),
                LifeAssured2 = Life("L2", "Jonas", 1978, "0"),
                PolicyOwner = Life("L1", "Anna", 1980, "1"),
            };
            // Only the second life is a motorcyclist, so the asserts show whether each life's
            // flags stay with that life.
            input.LifeAssured2.IsMotorcyclist = true;

            // No broker is passed, and the mapping still produces a document.
            IpMLDocument ipml = ThroughXml(ObjectMapper.GetQuoteAsIpML(new RLS_Quote { Input = input }, null, "Berechnungssoftware", "ClientLink Service"));
            // Non maps back to CommissionOptions.N_A.
            ipml.product.commissionID = CommissionIDType.Non;

            var back = (RLS_Input)ObjectMapper.GetQuoteInput(ipml);

            Assert.Equal(Calculator_Types.RLS, back.ProductId);
            Assert.True(back.IsSecondLife);
            Assert.Equal("Anna", back.LifeAssured1.FirstName);
            Assert.Equal("Jonas", back.LifeAssured2.FirstName);
            Assert.Equal("0", back.LifeAssured2.Gender);
            Assert.False(back.LifeAssured1.IsMotorcyclist);
            Assert.True(back.LifeAssured2.IsMotorcyclist);
            Assert.Equal(25, back.PolicyTerm);
            Assert.Equal(RLSCalculationBasis.PremiumInput, back.CalculationBasis);
            Assert.Equal(80m, back.CalculationBasisAmount);
            Assert.Equal(RLSPremiumFrequency.SemiAnnually, back.PremiumFrequency);
            Assert.Equal(RLSBenefitBasis.MortgageAmount, back.BenefitBasis);
            Assert.Equal("3%", back.IndexationRate);
            // The cover split of 60 to 40 is carried separately for each life.
            Assert.Equal(60, back.Life1LifeCoverRatio);
            Assert.Equal(40, back.Life2LifeCoverRatio);
            Assert.Equal(CommissionOptions.N_A, back.BrokerCommissionCode);
        }

        [Fact]
        public void GfvQuote_WithLifeLongCover_MapsToIpMLAndBack()
        {
            // CalculationBasis and PremiumFrequency are set as zero values and PostClaimEscalation
            // as a string; only the life-long flag is checked in this test.
            var input = new GFV_Input(Calculator_Types.GFV)
            {
                PolicyStartDate = Start,
                CalculationBasis = 0,
                CalculationBasisAmount = 1000m,
                PremiumFrequency = 0,
                RetirementAge = 67,
                PostClaimEscalation = "0",
                LifeLongCover = true,
                LifeAssured = Life("L1", "Anna", 1980, "1"),
                PolicyOwner = Life("L1", "Anna", 1980, "1"),
            };
            input.LifeAssured.OccupationDetails.OccupationGroup = 1;

            IpMLDocument ipml = ThroughXml(ObjectMapper.GetQuoteAsIpML(new GFV_Quote { Input = input }, null, "Berechnungssoftware", "ClientLink Service"));

            // LifeLongCover goes out as policyDuration.lifeLong and comes back as LifeLongCover.
            Assert.True(ipml.product.policyDuration.lifeLong);
            ipml.product.commissionID = CommissionIDType.Non;
            Assert.True(((GFV_Input)ObjectMapper.GetQuoteInput(ipml)).LifeLongCover);
        }

        [Fact]
        public void WriteQuoteToIpML_WritesResultsAndTheValidationStatus()
        {
            BUS_Quote quote = BusQuote();
            // The premium of 41.5 and the benefit of 1500 are what WriteQuoteToIpML writes as the
            // Quoted premium and the BusinessOverhead benefit.
            quote.Output = new BUS_Output { Premium = 41.5m, MonthlyBenefit = 1500m };
            quote.InputValidationResult = new ValidationResult { IsValid = true };
            quote.InputValidationResult.Messages.Add(new ValidationMessage("ClaimEndAge", 17, "Leistungsende geprüft", ErrorSeverity.Warning));
            quote.OutputValidationResult = new ValidationResult { IsValid = true };
            // The same message from input and output is written once.
            quote.OutputValidationResult.Messages.Add(new ValidationMessage("ClaimEndAge", 17, "Leistungsende geprüft", ErrorSeverity.Warning));

            // Results are written into a document that already exists; here it is written before
            // any round trip and serialized only afterwards.
            IpMLDocument ipml = ObjectMapper.GetQuoteAsIpML(quote, null, "Berechnungssoftware", "ClientLink Service");
            ObjectMapper.WriteQuoteToIpML(quote, ipml);
            ipml = ThroughXml(ipml);

            // Single fails if more than one Quoted premium is present, so this also checks that
            // writing adds one entry of that type.
            Premium premium = ipml.product.premium.Single(p => p.type == "Quoted");
            Assert.Equal(41.5m, premium.amount.value);
            // The frequency is written as the name of the input's PremiumFrequency value.
            Assert.Equal("Quarterly", premium.frequency);
            Benefit benefit = ipml.product.benefit.Single(b => b.type == "BusinessOverhead");
            Assert.Equal(1500m, benefit.amount.value);
            // The end date is the start date moved forward by the input's Term in whole years.
            Assert.Equal(Start.AddYears(quote.Input.Term), ipml.product.policyEndDate);
            // Both validations are valid but carry a warning, so the status is Warning rather than
            // Error.
            Assert.Equal("Warning", ipml.header.status);
            // The identical messages from input and output validation give a single header
            // message; its code 17 is written as the string "17" and its severity in lower case.
            HeaderMessage message = Assert.Single(ipml.header.message);
            Assert.Equal("17", message.code);
            Assert.Equal("warning", message.type);

            // A failed validation marks the document as an error, even with warnings only.
            quote.OutputValidationResult.IsValid = false;
            // Writing again into the document that has already been round-tripped recomputes the
            // status instead of keeping the earlier Warning.
            ObjectMapper.WriteQuoteToIpML(quote, ipml);
            Assert.Equal("Error", ipml.header.status);
        }

        [Fact]
        public void WriteReportToIpML_AddsThePrintFileAndMessages()
        {
            // A real file is needed because the report mapping reads the print file's contents;
            // the finally block removes it even when an assert fails.
            string file = Path.GetTempFileName();
            try
            {
                File.WriteAllBytes(file, new byte[] { 37, 80, 68, 70 });
                BUS_Quote quote = BusQuote();
                quote.InputValidationResult = new ValidationResult { IsValid = false };
                quote.InputValidationResult.Messages.Add(new ValidationMessage("Premium", 3, "Beitrag zu niedrig"));
                IpMLDocument ipml = ObjectMapper.GetQuoteAsIpML(quote, null, "Berechnungssoftware", "ClientLink Service");

                // The section stores the bytes of the file named by PrintFileName, not the name
                // itself, under the id fileName.
                ObjectMapper.WriteReportToIpML(new PrintOutput { PrintFileName = file, Quote = quote }, ipml);
                ipml = ThroughXml(ipml);

                Section report = ipml.application.Single(s => s.id == "QuoteReport");
                Assert.Equal(new byte[] { 37, 80, 68, 70 }, (byte[])report.sectionData.Single(d => d.id == "fileName").value);
                // The input validation failed, so the status is Error; the message built without
                // an explicit severity keeps its text as displayText.
                Assert.Equal("Error", ipml.header.status);
                Assert.Equal("Beitrag zu niedrig", Assert.Single(ipml.header.message).displayText);
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void GetPrintOptions_ReadsTheRequestedPrintout()
        {
            // Only quotationData is filled; the rest of the product stays empty.
            var ipml = new IpMLDocument { product = new Product() };
            ipml.product.quotationData = new[]
            {
                new KeyValue { id = "PrintBroker", value = true },
                new KeyValue { id = "PrintOut", value = 1 },
                new KeyValue { id = "PrintFlag", value = 13 },
            };

            // The round trip checks that the bool and int values, typed as object, keep their
            // types when the options are read.
            PrintOptions options = ObjectMapper.GetPrintOptions(ThroughXml(ipml));

            Assert.True(options.PrintBroker);
            // PrintOut 1 reads as PrintoutType.Print.
            Assert.Equal(PrintoutType.Print, options.PrintoutType);
            // PrintFlag 13 leaves the cover page off and turns both the BI and PIB printouts on.
            Assert.False(options.IsPrintingCoverPage);
            Assert.True(options.IsPrintingBI);
            Assert.True(options.IsPrintingPIB);

            // Flag 12 prints the cover page alone.
            ipml.product.quotationData[2].value = 12;
            // This reads from the in-memory document, which still holds the values exactly as set.
            options = ObjectMapper.GetPrintOptions(ipml);
            Assert.True(options.IsPrintingCoverPage);
            Assert.False(options.IsPrintingBI);
        }

        [Fact]
        public void AddApplicationSectionToIpML_ReplacesASectionOfTheSameId()
        {
            IpMLDocument ipml = ObjectMapper.GetQuoteAsIpML(BusQuote(), null, "Berechnungssoftware", "ClientLink Service");

            // The second call with the same id replaces the first section's data; it neither adds
            // a second section nor merges keys.
            ObjectMapper.AddApplicationSectionToIpML(ipml, "partner", new Dictionary<string, object> { { "agency", "A1" } });
            ObjectMapper.AddApplicationSectionToIpML(ipml, "partner", new Dictionary<string, object> { { "agency", "B2" }, { "channel", 4 } });
            // A null dictionary adds no section, so only "partner" remains.
            ObjectMapper.AddApplicationSectionToIpML(ipml, "empty", null);

            Section section = Assert.Single(ThroughXml(ipml).application);
            Assert.Equal("partner", section.id);
            // Values come out in the dictionary's insertion order, and the int 4 survives
            // serialization as an int.
            Assert.Equal(new object[] { "B2", 4 }, section.sectionData.Select(d => d.value).ToArray());
        }

        [Fact]
        public void GetQuoteInput_RejectsWhatNoProductTakes()
        {
            IpMLDocument ipml = ThroughXml(ObjectMapper.GetQuoteAsIpML(BusQuote(), null, "Berechnungssoftware", "ClientLink Service"));

            // The commission that went out (ZERO) is not one a BUS quote can be sold with.
            Exception commission = Assert.Throws<Exception>(() => ObjectMapper.GetQuoteInput(ipml));
            // The thrown exception is a plain Exception whose message names the commission.
            Assert.Contains("Commission", commission.Message);

            // An unknown product name yields null instead of an exception, so the name is checked
            // before the commission that failed above.
            ipml.product.name = "XYZ";
            Assert.Null(ObjectMapper.GetQuoteInput(ipml));
        }
    }
}
