using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Print.TextGenerators;
using DrateMex.Print;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using EvnoTo.ROPT.Model.Szenariodaten;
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

        /// <summary>
        /// RRP's report shows the basic pension as the GNR quote gives it: the capital at the
        /// pension start and the gross pension.
        /// </summary>
        [Fact]
        public void RrpReportShowsTheBasicPensionOfTheQuote()
        {
            RuerupSzenarioCL s = fixture.Oeffne<RuerupSzenarioCL>("RRP");
            string text = Bericht(new TXTextGenReportRRP(), "RRP");

            VersorgungsWegBasisrente basisrente = s.getVersorgungsWegBasisrente();
            Assert.True(basisrente.getAngespartesKapital() > 0);
            Assert.Contains("KapitalwertRentenbeginnBasisrente:\t" + FormatJN.EUROWert(basisrente.getAngespartesKapital()), text);
            Assert.Contains("BasisrenteBruttorente/12:\t" + FormatJN.EUROWert(basisrente.getBruttorente()), text);
        }

        /// <summary>
        /// FenleBex's product table shows the direct insurance (second row) with the gross pension
        /// of its GNB quote.
        /// </summary>
        [Fact]
        public void FenleBexReportListsTheDirectInsurancePension()
        {
            JalteBex s = fixture.Oeffne<JalteBex>("FenleBex");
            string text = Bericht(new TXTextGenReportFenleBex(), "FenleBex");

            decimal bruttorente = s.getVersorgungsWegBetrieblicheAltersVorsorge().getBruttorente();
            Assert.True(bruttorente > 0);
            Assert.Matches("TabAuswBruttorente:\t[^\n]*\n" + Regex.Escape(FormatJN.EUROWert(bruttorente)) + "\n", text);
        }

        /// <summary>
        /// DRAMEVAN's product table lists each recommended product with its gross pension, the
        /// direct insurance's as the GNB quote gives it.
        /// </summary>
        [Fact]
        public void DramevanReportListsTheProductsWithTheirPensions()
        {
            ZenveLin s = fixture.Oeffne<ZenveLin>("DRAMEVAN");
            string text = Bericht(new TXTextGenReportAVC(), "DRAMEVAN");

            Assert.True(s.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().getBruttorente() > 0);
            Assert.Contains("TabAuswBruttorente:\t" + string.Join(Environment.NewLine, s.getEmpfehlungRentenProdukte().getRentenprodukteAsList().Select(p => FormatJN.EUROWert(p.getBruttorente()))), text);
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

        /// <summary>
        /// ROPT's report (the evaluation screen's preview) offers a new customer without existing
        /// cover the whole desired income protection as open cover of both products.
        /// </summary>
        [Fact]
        public void RoptReportOffersTheDesiredIncomeProtection()
        {
            ROPTSzenario s = fixture.Oeffne<ROPTSzenario>("ROPT");
            string text = Bericht(new DrateMex.BIO.Print.TXTextGenReportROPT(null, false), "ROPT");

            decimal gewuenscht = s.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            Assert.True(gewuenscht > 0);
            Assert.Contains("OffeneAbsicherungCLGFV:\t" + gewuenscht.EUROWertLong(), text);
            Assert.Contains("OffeneAbsicherungCLBUS:\t" + gewuenscht.EUROWertLong(), text);
        }

        /// <summary>
        /// TORRAREL's letters for a contract coming to an end name the insurer, the expiry and the
        /// payout, and leave out the forms not chosen.
        /// </summary>
        [Fact]
        public void TorrarelLettersNameTheExpiringContract()
        {
            TORRARELSzenario s = fixture.Oeffne<TORRARELSzenario>("TORRAREL");
            s.getPersonendatenTORRAREL(VIPA.VI).addVertragsdatenTORRAREL();
            VertragsdatenTORRAREL vertrag = s.getPersonendatenTORRAREL(VIPA.VI).getVertragsdatenTORRAREL().get(0);
            vertrag.setFirma("Beispiel Leben AG");
            vertrag.setVertragsnummer("LV-4711");
            vertrag.setVertragsablaufdatum(new DateTimeJN(2027, 12, 1));
            vertrag.setAuszahlungssumme(25000m);
            vertrag.setVertragsstandmitteilung(new DateTimeJN(2026, 1, 15));

            bool[] auswahl = { true, false, false, true, false, false, false, false, false };
            string text = Bericht(new DrateMex.TORRAREL.Print.TXTextGenReport(VIPA.VI, 1, auswahl), "TORRAREL");

            Assert.Contains("VU-Firma:\tBeispiel Leben AG", text);
            Assert.Contains("VS-Ablauf:\t" + new DateTimeJN(2027, 12, 1).toShortDateString(), text);
            Assert.Contains("VS-Summe:\t" + FormatJN.EUROWertLong(25000m, string.Empty), text);
            Assert.Contains("VertragsauskunftAnzeige", text);
            Assert.DoesNotContain("AuskunftsvollmachtAnzeige", text);
        }
    }
}
