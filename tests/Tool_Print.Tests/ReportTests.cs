using System.IO;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Tool_Core.ASt.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Types;
using Tool_Core.BRINONO.Model.SzenarioDaten;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using TXTextControl;
using Xunit;

namespace Tool_Print.Tests
{
    /// <summary>A module report as the module's Auswertung screen shows and saves it.</summary>
    [Collection("Print")]
    public class ReportTests
    {
        private readonly PrintFixture fixture;

        public ReportTests(PrintFixture fixture)
        {
            this.fixture = fixture;
        }

        private string Bericht(Common_Print.TXTextGeneratorBasis generator, string name)
        {
            string datei = fixture.Root + name + ".doc";
            using (TextControl control = new TextControl())
            {
                generator.setTxControl(control);
                generator.starteTextgenerierung(new DateTimeJN(2020, 2, 14), true, true, true);
                control.Save(datei, StreamType.MSWord);
            }
            using (TextControl gespeichert = new TextControl())
            {
                gespeichert.Load(datei, StreamType.MSWord);
                return gespeichert.Text;
            }
        }

        [Fact]
        public void KVNRReportShowsTheCustomersHealthInsuranceFigures()
        {
            KVNRSzenario szenario = fixture.Oeffne<KVNRSzenario>("KVNR");
            string text = Bericht(new Tool_Print.KVNR.Print.TXTextGenReport(), "KVNR");

            IOutputKVNRService aktuell = szenario.getPersonenDatenKVNR_VI().getOutputKVNRServices()[0];
            Assert.Contains("Musterfrau", text);
            // 4,000 a month: 9,120 a year statutory health and care insurance, 760 a month, and
            // the own share after employer share and tax advantage.
            Assert.Contains(FormatJN.EUROWert(9120m / 12), text);
            Assert.Contains(FormatJN.EUROWert(aktuell.getEigenanteil() / 12), text);
            Assert.Contains(FormatJN.EUROWert(szenario.getPersonenDatenKVNR_VI().getSteuervorteil(0)), text);
            // Two statutory situations are calculated: the unused third stays out, and so do the
            // private-insurance parts; a single customer's partner section is left out.
            Assert.Contains("Situation 1 VI", text);
            Assert.DoesNotContain("Situation 2 VI", text);
            Assert.DoesNotContain("k. A.", text);
            Assert.DoesNotContain("Privat versichert", text);
            Assert.DoesNotContain("Situation0_{VI}", text);
            Assert.DoesNotContain("Situation 0 PA", text);
        }

        /// <summary>
        /// For a new customer the ASt report shows the fund route's first payout year (the route
        /// runs its capital through the fund types' calculation into the payout phase).
        /// </summary>
        [Fact]
        public void AStReportShowsTheFundRoutesPayout()
        {
            AStRechnerSzenario szenario = fixture.Oeffne<AStRechnerSzenario>("ASt");
            string text = Bericht(new Tool_Print.ASt.Print.TXTextGenReport(), "ASt");

            // The equity fund, as the report takes it unless the gap's product is the bond fund.
            VersorgungswegFondswechsel fonds = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
            Leistungsphase erstesJahr = fonds.getVersorgungswegKapital(fonds.getAnzahlFondswechsel()).getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(0);
            Assert.True(erstesJahr.getNettorente() > 0);
            Assert.Contains("InvestmentfondsNettorente:\t" + FormatJN.EUROWert(erstesJahr.getNettorente() / 12M), text);
        }

        [Fact]
        public void BAVGR2ReportLabelsConvertedVLForDirectInsuranceAsSection3No63()
        {
            BAVGRSzenario2 szenario = fixture.Oeffne<BAVGRSzenario2>("BAVGR2");
            PersonBAVGR person = szenario.getPersonBAVGR(VIPA.VI);
            person.getBAVDaten(1).setVLUmwandlung(true);
            person.setAusgewaehlterWeg1(Rententyp.DIREKTVERSICHERUNG);
            string text = Bericht(new Tool_Print.BAVGR2.Print.TXTextGenReport(VIPA.VI, ReportArtBAVGR2.GEHALT), "BAVGR2");

            Assert.Contains("VL-Arbeitgeberbeitrag für bAV nach § 3 Nr. 63 EStG", text);
        }

        /// <summary>
        /// For a new customer the BRINONO report lists the recommended products, and the
        /// scenario's gap after implementation (which the report's chart draws) is calculated
        /// with the capital products' fund types.
        /// </summary>
        [Fact]
        public void BrinonoReportListsTheProductsAndTheGapAfterImplementation()
        {
            BRINONOSzenario szenario = fixture.Oeffne<BRINONOSzenario>("BRINONO");
            string text = Bericht(new Tool_Print.BRINONO.Print.TXTextGenReport(), "BRINONO");

            Assert.Contains("TabAuswProdukt:\tDirektversicherung", text);
            Assert.NotEmpty(szenario.getTabellen().getTabelleVersorgungsLueckeNachUmsetzung());
        }
    }
}
