using System.IO;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using DrateMex.CustomControls;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvraRia.Collection.Interfaces;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The offers the evaluation screens print through the quote engines.</summary>
    public class OfferTests : DrateMexTest
    {
        public OfferTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// RRP's offer tab lists the basic and the private pension of the scenario; for the private
        /// pension chosen as the index-linked product (GNP engine) it prints the offer, with the
        /// product and fund sheets behind it, as a PDF in the temp folder.
        /// </summary>
        [Fact]
        public void RrpOfferTabPrintsThePrivatePensionOffer()
        {
            RuerupSzenarioCL s = fixture.Oeffne<RuerupSzenarioCL>("RRP");
            VersorgungswegRente privat = s.getVersorgungswegKlassischeRente();
            // As the entry dialog of the private pension sets it.
            privat.setProduktVariante(ProduktVariante.Indexfuehrung);

            IListJN<VersorgungswegRente> produkte = PrintAngebot.getProdukte(s);
            Assert.True(produkte.contains(s.getVersorgungsWegBasisrente()));
            Assert.True(produkte.contains(privat));

            PruefeAngebot(PrintAngebot.druckeAngebot(s.getKunde(), privat, true), "Final.pdf");
        }

        /// <summary>ASt's offer tab prints the basic pension's offer (GNR engine) with the fund category's growth rates.</summary>
        [Fact]
        public void AStOfferTabPrintsTheBasicPensionOffer()
        {
            AStRechnerSzenarioCL s = fixture.Oeffne<AStRechnerSzenarioCL>("ASt");
            VersorgungsWegBasisrente basisrente = s.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            Assert.True(PrintAngebot.getProdukte(s).contains(basisrente));

            PruefeAngebot(PrintAngebot.druckeAngebot(s.getKunde(), basisrente, true), ".pdf");
        }

        /// <summary>BAVCheck's offer tab prints the direct insurance's offer (GNB engine).</summary>
        [Fact]
        public void BavCheckOfferTabPrintsTheDirectInsuranceOffer()
        {
            BrabeTo s = fixture.Oeffne<BrabeTo>("BAVCheck");
            VersorgungswegRente direktversicherung = s.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge();
            Assert.True(PrintAngebot.getProdukte(s).contains(direktversicherung));

            PruefeAngebot(PrintAngebot.druckeAngebot(s.getKunde(), direktversicherung, true), ".pdf");
        }

        /// <summary>The offer is a PDF in the temp folder; it and its parts are removed afterwards.</summary>
        private static void PruefeAngebot(string pdf, string endung)
        {
            try
            {
                Assert.NotNull(pdf);
                Assert.StartsWith(Path.GetTempPath(), pdf);
                Assert.EndsWith(endung, pdf);
                Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4));
            }
            finally
            {
                if (pdf != null)
                {
                    foreach (string datei in Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(pdf).Substring(0, 36) + "*.pdf"))
                    {
                        File.Delete(datei);
                    }
                }
            }
        }
    }
}
