using System;
using System.Configuration;
using System.Reflection;
using System.Net;
using System.Xml.Linq;
using BriroBex.Common;
using ClientLinkService;
using DrateMex.Common;
using EvnoTo.ROPT.Model.Szenariodaten;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>
    /// The proposal button of the risk module's evaluation screen, with the ClientLink settings the
    /// program reads from its configuration.
    /// </summary>
    public class ProposalTests : DrateMexTest
    {
        public ProposalTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        [Fact]
        public void RoptProposalGetsTheRetrievalCodeOfTheTransferredQuote()
        {
            using (ClientLinkServer server = new ClientLinkServer(0))
            {
                // Mono reads the configuration file once, so the loaded configuration is changed.
                object system = typeof(ConfigurationManager).GetProperty("ConfigurationSystem", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
                var loaded = (System.Configuration.Configuration)system.GetType().GetProperty("Configuration", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(system);
                foreach (string[] eintrag in new[] {
                    new[] { "RatesDatabaseFile", "SyraNorData/RDD_MASTER" }, new[] { "ClientLinkEnvironment", "DEV_CL_INTERNAL" },
                    new[] { "SecurityTokenServiceEndpoint", server.Url + "sts" }, new[] { "ClientLinkServiceEndpoint", server.Url + "clientlink" },
                    new[] { "ClientLinkUsername", "makler" }, new[] { "ClientLinkPassword", "geheim" } })
                {
                    loaded.AppSettings.Settings.Remove(eintrag[0]);
                    loaded.AppSettings.Settings.Add(eintrag[0], eintrag[1]);
                }
                ROPTSzenario s = fixture.Oeffne<ROPTSzenario>("ROPT");
                // As the personal data screen sets the occupation from the list.
                s.setBerufGFVSKV(s.getOccupcationList().getOccupationListGFVSKV().get(0).Name);
                string code = Antragsbefuellung.fillAntragBIO(s.getKunde(), "Grundfähigkeitsversicherung").getRetrievalCode();

                Assert.Equal(8, code.Length);
                // The service holds the calculated quote of the basic-ability cover (a new customer's is
                // the premium tariff) with the customer.
                XElement quote = XElement.Parse(new WebClient { Encoding = System.Text.Encoding.UTF8 }.DownloadString(server.Url + "online/" + code));
                Assert.Equal("GFP", quote.Element("product").Element("name").Value);
                Assert.Equal("Erika", quote.Element("person").Element("firstName").Value);
            }
        }
    }
}
