/*
 * Requests a GFV proposal from a local ClientLinkServer and checks the retrieval code that comes
 * back and the quote the server then serves under that code. Proposal.Run builds a client, a
 * ProposalParameter with a broker and a direct-debit section, and a GFV input, then calls the
 * calculation entry with the proposal. WithSettings first rewrites, through reflection, the app
 * settings of the configuration the process has already loaded, so the calculation reads the test
 * server's endpoints. The settings have to be in place before Run, and they stay in the loaded
 * configuration for the rest of the process.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Reflection;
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
    /// program reads from its configuration (written into this process's loaded settings).
    /// </summary>
    public class Proposal
    {
        /// <summary>
        /// Returns the code that the proposal parameter holds once the calculation has run.
        /// </summary>
        public string Run()
        {
            Client client = CLHelper.generateClient(true, 40, Geschlecht.WEIBLICH, false, false, string.Empty, "Anna", "Berger",
                new DateTimeJN(1984, 6, 1), null, null, "Architektin", -1, 1, false, Berufsgruppe.ANGESTELLTER, string.Empty,
                string.Empty, Contact_Enums.DeskworkAllocation.Empty, Contact_Enums.EducationLevels.Level0, 67);
            ProposalParameter proposal = new ProposalParameter();
            proposal.setClient(client);
            proposal.setOwnerclient(client);
            proposal.setBroker(new Broker { CompanyLine1 = "Finanzkontor", ContactPerSurname = "Vogt" });
            // Optional data are grouped first by section name, then by field key; the directDebit
            // section name comes back as the application id in the served quote.
            proposal.setOptionalData(new Dictionary<string, IDictionary<string, object>>
            {
                { "directDebit", new Dictionary<string, object> { { "account.IBAN", "DE02120300000000202051" } } }
            });

            GFV_Input input = new GFV_Input(Calculator_Types.GFV);
            // A fixed start date keeps the calculated quote the same whatever day the test runs.
            input.PolicyStartDate = new DateTime(2025, 3, 1);
            input.RetirementAge = 65;
            input.CalculationBasis = 0;
            input.CalculationBasisAmount = 1000m;
            input.PremiumFrequency = 0;
            input.PostClaimEscalation = "0";
            input.BrokerCommissionCode = CommissionOptions.VP;
            // Only the proposal parameter is given; the return value of the call is not used.
            Calc_GFV.berechne_GFV(input, null, proposal);
            return proposal.getRetrievalCode();
        }

        public static string WithSettings(IDictionary<string, string> settings)
        {
            // Mono reads the configuration file once, so the loaded configuration is changed.
            object system = typeof(ConfigurationManager).GetProperty("ConfigurationSystem", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            // ConfigurationSystem is a non-public static property of ConfigurationManager, and its
            // non-public Configuration property yields the loaded configuration; if either
            // property is not found, GetProperty returns null and the following GetValue call
            // throws a NullReferenceException.
            var loaded = (System.Configuration.Configuration)system.GetType().GetProperty("Configuration", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(system);
            foreach (var setting in settings)
            {
                // Removing the key first makes the given value replace any value it had.
                loaded.AppSettings.Settings.Remove(setting.Key);
                loaded.AppSettings.Settings.Add(setting.Key, setting.Value);
            }
            // The changed configuration is never saved, so only this process sees the new
            // settings.
            return new Proposal().Run();
        }
    }

    public class ProposalTests
    {
        [Fact]
        public void ProposalGetsTheRetrievalCodeOfTheTransferredQuote()
        {
            // The server supplies its own Url, from which both service endpoints and the later
            // download address are built; it is disposed when the using block ends, after the
            // quote has been fetched.
            using (var server = new ClientLinkServer(0))
            {
                // The token service and the ClientLink service both point to paths on the same
                // local server.
                string code = Proposal.WithSettings(new Dictionary<string, string>
                {
                    { "RatesDatabaseFile", "SyraNorData/RDD_MASTER" },
                    { "ClientLinkEnvironment", "DEV_CL_INTERNAL" },
                    { "SecurityTokenServiceEndpoint", server.Url + "sts" },
                    { "ClientLinkServiceEndpoint", server.Url + "clientlink" },
                    { "ClientLinkUsername", "makler" },
                    { "ClientLinkPassword", "geheim" },
                });

                // Only the code's length of eight characters is checked, since its content comes
                // from the server.
                Assert.Equal(8, code.Length);
                // The service holds the calculated quote with the insured person and the direct debit section.
                XElement quote = XElement.Parse(new WebClient { Encoding = System.Text.Encoding.UTF8 }.DownloadString(server.Url + "online/" + code));
                // The served XML carries the product name, the first name of Run's client and the
                // section id from the optional data.
                Assert.Equal("GFV", quote.Element("product").Element("name").Value);
                Assert.Equal("Anna", quote.Element("person").Element("firstName").Value);
                Assert.Equal("directDebit", quote.Element("application").Attribute("id").Value);
            }
        }
    }
}
