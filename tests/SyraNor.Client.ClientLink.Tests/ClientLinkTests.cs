/*
 * Tests the client-link transfer against a ClientLinkServer created with 0 as its argument.
 * Transfer.WithSettings first replaces the app settings in the configuration already loaded into
 * the process. It then builds a fixed GFV quote with a broker, asks the built client for a link,
 * and returns the retrieval code followed by the link URL. The tests check the code's form and
 * that it is unique per transfer. They also check that the link serves the quote that was sent,
 * including the partner key, and that a missing password stops Build.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Reflection;
using System.Net;
using System.Xml.Linq;
using ClientLinkService;
using SyraNor.Client.ClientLink.Configuration;
using SyraNor.Client.ClientLink.Messages;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Products.GFV;
using Xunit;

namespace SyraNor.Client.ClientLink.Tests
{
    /// <summary>
    /// Transfers a quote the way the quotes program does, with the settings it reads from its
    /// configuration (written into this process's loaded application settings).
    /// </summary>
    public static class Transfer
    {
        public static string[] WithSettings(IDictionary<string, string> settings, IDictionary<string, IDictionary<string, object>> partnerInformation = null)
        {
            // Mono reads the configuration file once, so the loaded configuration is changed.
            object system = typeof(ConfigurationManager).GetProperty("ConfigurationSystem", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            var loaded = (System.Configuration.Configuration)system.GetType().GetProperty("Configuration", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(system);
            // Clearing first keeps no setting from an earlier call; without it, the password from
            // a previous test would survive the removal in Build_WithoutALoginRefuses.
            loaded.AppSettings.Settings.Clear();
            foreach (var setting in settings)
            {
                loaded.AppSettings.Settings.Add(setting.Key, setting.Value);
            }

            // A fixed input; on the far side only the product name and the life assured's first
            // name are checked.
            var input = new GFV_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GFV)
            {
                PolicyStartDate = new DateTime(2025, 3, 1),
                RetirementAge = 67,
                CalculationBasis = 2,
                CalculationBasisAmount = 95m,
                PremiumFrequency = 1,
                PostClaimEscalation = "0",
            };
            input.LifeAssured.ClientReference = "L1";
            input.LifeAssured.FirstName = "Anna";
            input.LifeAssured.Surname = "Berger";
            input.LifeAssured.DateOfBirth = new DateTime(1980, 5, 17);
            input.LifeAssured.OccupationDetails.OccupationGroup = 1;
            // Owner and life assured share one client reference, so they are the same person.
            input.PolicyOwner.ClientReference = "L1";
            var broker = new Broker { CompanyLine1 = "Finanzkontor", ContactPerSurname = "Vogt" };

            // Build reads the settings written above. The partner information may be null, as in
            // the second transfer of the first test.
            ClientLinkResponse response = new ClientConfiguration().Build().GetClientLink("Berechnungssoftware", new GFV_Quote { Input = input }, broker, partnerInformation);
            // Callers rely on this order: index 0 is the retrieval code, index 1 the link.
            return new[] { response.RetrievalCode, response.ClientLinkUrl };
        }
    }

    public class ClientLinkTests
    {
        /// <summary>
        /// Both endpoints point at the same server, with their paths appended directly to
        /// server.Url.
        /// </summary>
        private static Dictionary<string, string> Settings(ClientLinkServer server)
        {
            return new Dictionary<string, string>
            {
                { "ClientLinkEnvironment", "DEV_CL_INTERNAL" },
                { "SecurityTokenServiceEndpoint", server.Url + "sts" },
                { "ClientLinkServiceEndpoint", server.Url + "clientlink" },
                { "ClientLinkUsername", "makler" },
                { "ClientLinkPassword", "geheim" },
            };
        }

        [Fact]
        public void GetClientLink_ReturnsTheServiceLinkAndRetrievalCode()
        {
            using (var server = new ClientLinkServer(0))
            {
                var partner = new Dictionary<string, IDictionary<string, object>> { { "partner", new Dictionary<string, object> { { "agency", "A1" } } } };
                string[] first = Transfer.WithSettings(Settings(server), partner);
                string[] second = Transfer.WithSettings(Settings(server));

                string code = first[0];
                Assert.Equal(8, code.Length);
                // The link is the server's URL, then "online/", then the code, for example
                // server.Url + "online/" + an eight-character code.
                Assert.Equal(server.Url + "online/" + code, first[1]);
                // Every document carries its own header id, so each transfer gets its own code.
                Assert.NotEqual(code, second[0]);

                // The link leads to the quote the service received.
                XElement quote = XElement.Parse(new WebClient { Encoding = System.Text.Encoding.UTF8 }.DownloadString(first[1]));
                Assert.Equal("GFV", quote.Element("product").Element("name").Value);
                Assert.Equal("Anna", quote.Element("person").Element("firstName").Value);
                // The application id is the key of the partner dictionary passed to the first
                // transfer.
                Assert.Equal("partner", quote.Element("application").Attribute("id").Value);
            }
        }

        [Fact]
        public void Build_WithoutALoginRefuses()
        {
            using (var server = new ClientLinkServer(0))
            {
                Dictionary<string, string> settings = Settings(server);
                // Only the password is removed; every other setting stays valid, so the refusal
                // below comes from the missing login alone.
                settings.Remove("ClientLinkPassword");
                Exception refused = Assert.ThrowsAny<Exception>(() => Transfer.WithSettings(settings));
                // The exact message is checked, not just that some exception was thrown.
                Assert.Equal("No security set.", refused.Message);
            }
        }
    }
}
