using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Xml.Linq;
using BriroBex.Common;
using BriroBex.GFV;
using ClientLinkService;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.GFV;
using Xunit;

namespace BriroBex.Tests
{
    /// <summary>
    /// Asks for a proposal the way the advisory program's risk modules do, with the settings the
    /// program reads from its configuration file; runs in an application domain that has them.
    /// </summary>
    public class Proposal : MarshalByRefObject
    {
        public string Run()
        {
            Client client = CLHelper.generateClient(true, 40, Geschlecht.WEIBLICH, false, false, string.Empty, "Anna", "Berger",
                new DateTimeJN(1984, 6, 1), null, null, "Architektin", -1, 1, false, Berufsgruppe.ANGESTELLTER, string.Empty,
                string.Empty, Contact_Enums.DeskworkAllocation.Empty, Contact_Enums.EducationLevels.Level0, 67);
            ProposalParameter proposal = new ProposalParameter();
            proposal.setClient(client);
            proposal.setOwnerclient(client);
            proposal.setBroker(new Broker { CompanyLine1 = "Finanzkontor", ContactPerSurname = "Vogt" });
            proposal.setOptionalData(new Dictionary<string, IDictionary<string, object>>
            {
                { "directDebit", new Dictionary<string, object> { { "account.IBAN", "DE02120300000000202051" } } }
            });

            GFV_Input input = new GFV_Input(Calculator_Types.GFV);
            input.PolicyStartDate = new DateTime(2025, 3, 1);
            input.RetirementAge = 65;
            input.CalculationBasis = 0;
            input.CalculationBasisAmount = 1000m;
            input.PremiumFrequency = 0;
            input.PostClaimEscalation = "0";
            input.BrokerCommissionCode = CommissionOptions.VP;
            Calc_GFV.berechne_GFV(input, null, proposal);
            return proposal.getRetrievalCode();
        }

        public static string WithSettings(IDictionary<string, string> settings)
        {
            string directory = AppDomain.CurrentDomain.BaseDirectory;
            string configuration = Path.GetTempFileName();
            XElement appSettings = new XElement("appSettings");
            foreach (var setting in settings)
            {
                appSettings.Add(new XElement("add", new XAttribute("key", setting.Key), new XAttribute("value", setting.Value)));
            }
            new XElement("configuration", appSettings).Save(configuration);
            AppDomain domain = AppDomain.CreateDomain("advisory", null, new AppDomainSetup { ApplicationBase = directory, ConfigurationFile = configuration });
            try
            {
                return ((Proposal)domain.CreateInstanceAndUnwrap(typeof(Proposal).Assembly.FullName, typeof(Proposal).FullName)).Run();
            }
            finally
            {
                AppDomain.Unload(domain);
                File.Delete(configuration);
            }
        }
    }

    public class ProposalTests
    {
        [Fact]
        public void ProposalGetsTheRetrievalCodeOfTheTransferredQuote()
        {
            using (var server = new ClientLinkServer(0))
            {
                string code = Proposal.WithSettings(new Dictionary<string, string>
                {
                    { "RatesDatabaseFile", "SyraNorData/RDD_MASTER" },
                    { "ClientLinkEnvironment", "DEV_CL_INTERNAL" },
                    { "SecurityTokenServiceEndpoint", server.Url + "sts" },
                    { "ClientLinkServiceEndpoint", server.Url + "clientlink" },
                    { "ClientLinkUsername", "makler" },
                    { "ClientLinkPassword", "geheim" },
                });

                Assert.Equal(8, code.Length);
                // The service holds the calculated quote with the insured person and the direct debit section.
                XElement quote = XElement.Parse(new WebClient { Encoding = System.Text.Encoding.UTF8 }.DownloadString(server.Url + "online/" + code));
                Assert.Equal("GFV", quote.Element("product").Element("name").Value);
                Assert.Equal("Anna", quote.Element("person").Element("firstName").Value);
                Assert.Equal("directDebit", quote.Element("application").Attribute("id").Value);
            }
        }
    }
}
