using System.IO;
using Common_Base_Calc.Types.Enums;
using Common_Print.TextGenerators;
using DrateMex.Print;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvraRia.Util;
using Tool_Core.BAVGR2.Types;
using TXTextControl;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The module reports as the module's Auswertung screen fills and saves them.</summary>
    public class ReportTests : DrateMexTest
    {
        public ReportTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        private string Bericht(TXTextGenReportBasis generator, string name)
        {
            string datei = fixture.Root + name + ".doc";
            using (TextControl control = new TextControl())
            {
                generator.setTxControl(control);
                generator.starteTextgenerierung(fixture.Context.getBerechnungsdatum(), true, true, true);
                control.Save(datei, StreamType.MSWord);
            }
            using (TextControl gespeichert = new TextControl())
            {
                gespeichert.Load(datei, StreamType.MSWord);
                return gespeichert.Text;
            }
        }

        [Fact]
        public void InvestReportShowsTheInvestorTypeAndFundShare()
        {
            INVESTSzenario s = fixture.Oeffne<INVESTSzenario>("INVEST");
            string text = Bericht(new TXTextGenReportInvest(), "INVEST");

            // The investment part: the investor type the questions give, the FENTATIA share.
            InvestmentData daten = s.getInvestmentData();
            Assert.Contains("Anlegertyp:\t" + s.getInvestmentFragen().getTextAnlegertyp(daten.getAPMAnteil() > 0, fixture.Context.getBerechnungsdatum()), text);
            Assert.Contains("FENTATIA-Anteil:\t" + (daten.getFENTATIAFondsAnteil() * 100).ToString("N0") + " %", text);
            Assert.DoesNotContain("<varFondsauswahl>", text);
        }

        [Fact]
        public void BoptReportShowsTheOccupationData()
        {
            EvnoTo.BOPT.Model.Szenariodaten.BOPTSzenario s = fixture.Oeffne<EvnoTo.BOPT.Model.Szenariodaten.BOPTSzenario>("BOPT");
            string text = Bericht(new DrateMex.BIO.Print.TXTextGenReportBOPT(null, false), "BOPT");

            Assert.Contains("BildungsBerufsabschluss:\t" + Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(s.getBUS().getEducation()).getText(), text);
        }

        /// <summary>
        /// The quick overview names the group tariff's calculation system "Gruppentarif / DP" for a
        /// proposal that is not the REVOLUTIONAER variant.
        /// </summary>
        [Fact]
        public void BavgrQuickReportNamesTheGroupTariff()
        {
            BAVGRSzenarioCL s = fixture.Oeffne<BAVGRSzenarioCL>("BAVGR2");
            EvnoTo.Model.Basic.TarifObjectVALBEREL tarif = s.getPersonBAVGRCL(VIPA.VI).getTarifObjectVALBEREL1();
            tarif.setPartsurrender(EvnoTo.Common.Partsurrender.DP);
            tarif.setProduktVariante(ProduktVariante.KLASSISCH);

            string text = Bericht(new TXTextGenReportBAVGR_Schnell(VIPA.VI, ReportArtBAVGR2.AetnaRI_Schnell), "BAVGR2");

            Assert.Contains("Berechnungssystem V1:\tGruppentarif / DP", text);
            Assert.DoesNotContain("<varTarif_", text);
        }
    }
}
