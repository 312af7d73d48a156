using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Common_Base.Print;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Print.TextGenerators;
using DrateMex.Print;
using EvnoTo.EBT.Model.SzenarioDaten;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using EvnoTo.Util;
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
            // The default variant takes the quote's yearly premiums, so the gross-growth rows show
            // the capital the quote gives for each growth rate.
            Assert.True(VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[3] > 0);
            Assert.Contains("KapitalBasisrenteBruttowertentwicklung4:\t" + VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[3].ToString("C2"), text);
        }

        /// <summary>
        /// BAVCheck's report for a new customer: the products without a contribution are refused
        /// by the validity check instead of the engine, and the basic pension shows its gross growth.
        /// </summary>
        [Fact]
        public void BavCheckReportShowsTheBasicPensionsGrossGrowth()
        {
            fixture.Oeffne<BrabeTo>("BAVCheck");
            string text = Bericht(new TXTextGenReportBAVCHECK(), "BAVCheck");

            Assert.True(VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[3] > 0);
            Assert.Contains("BruttorenteBasisrenteBruttowertentwicklung4:\t" + VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[3].ToString("C2"), text);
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

        /// <summary>
        /// EBT's report for 50,000 to invest (as the defaults screen sets it on each product, with
        /// every chapter chosen for printing) shows the capital of the GNP single-premium quote.
        /// </summary>
        [Fact]
        public void EbtReportShowsTheGnpSinglePremiumQuote()
        {
            EBTSzenario s = fixture.Oeffne<EBTSzenario>("EBT");
            ((VersorgungswegCL)s.getVersorgungswegCLFKP()).setAnlagebetrag(50000m);
            ((VersorgungswegCL)s.getVersorgungswegPRIDEREN()).setAnlagebetrag(50000m);
            ((VersorgungswegCL)s.getVersorgungswegCLGNP()).setAnlagebetrag(50000m);
            PrintSettings.getInstance().getPrintSettingsDetailListe().clear();
            foreach (string inhalt in new[] { "chkPersEinkommen", "chkVorgaben", "chkProduktwuensche", "chkBerechnung", "chkErgebnis", "chkHinweis", "chkInvestmentstrategie" })
            {
                PrintSettings.getInstance().getPrintSettingsDetailListe().add(new PrintSettingsDetail(inhalt, true));
            }

            string text;
            try
            {
                text = Bericht(new DrateMex.EBT.Print.TXTextGenReport(), "EBT");
            }
            finally
            {
                PrintSettings.getInstance().getPrintSettingsDetailListe().clear();
            }

            VersorgungswegCL gnp = s.getVersorgungswegCLGNP();
            Assert.True(gnp.getKapital() > 0);
            Assert.Contains("AngespartesKapitalGNP:\t" + FormatJN.EUROWert(gnp.getKapital()), text);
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
        /// For 100 a month converted into the default direct insurance, the quick overview shows the
        /// guaranteed pension of the GNB quote.
        /// </summary>
        [Fact]
        public void BavgrQuickReportShowsTheGuaranteedPension()
        {
            BAVGRSzenarioCL s = fixture.Oeffne<BAVGRSzenarioCL>("BAVGR2");
            s.getKunde().getInteressent().setBerufsgruppe(Berufsgruppe.ArbeitnehmerSV);
            s.getPersonBAVGR(VIPA.VI).getBAVVorschlag(1).setBeitragsvorgabe(Beitragsvorgabe.Bruttoumwandlung);
            s.getPersonBAVGR(VIPA.VI).getBAVVorschlag(1).setBruttoumwandlung(100m);

            string text = Bericht(new TXTextGenReportBAVGR_Schnell(VIPA.VI, ReportArtBAVGR2.AetnaRI_Schnell), "BAVGR2");

            decimal garantiert = s.calculateLeistungen(s.getKunde(), VIPA.VI, 1).getGarantierteRente();
            Assert.True(garantiert > 0);
            Assert.Contains("GarantierteRente V1:\t" + FormatJN.EUROWertLong(garantiert / 12), text);
        }

        /// <summary>
        /// The quick overview prints the BU increase before a claim chosen as "5 %" in the BU
        /// options.
        /// </summary>
        [Fact]
        public void BavgrQuickReportPrintsTheFivePercentIncreaseBeforeAClaim()
        {
            BAVGRSzenarioCL s = fixture.Oeffne<BAVGRSzenarioCL>("BAVGR2");
            s.getPersonBAVGRCL(VIPA.VI).getTarifObjectVALBEREL1().setPreClaimIndexation(SyraNor.Quotes.QuariNia.Benefits.PreClaimIndexation.FivePercent);
            TXTextGenReportBAVGR_Schnell bericht = new TXTextGenReportBAVGR_Schnell(VIPA.VI, ReportArtBAVGR2.AetnaRI_Schnell);
            using (TextControl control = new TextControl())
            {
                control.Text = "<varbAVBUErhoehungVorLeistungsfall_{V1}>";
                bericht.setTxControl(control);
                typeof(TXTextGenReportBAVGR_Schnell).GetMethod("setVorgaben", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(bericht, new object[] { "V1", s });
                Assert.Equal("5 %", control.Text);
            }
        }

        /// <summary>
        /// ROPT's report (the evaluation screen's preview) offers a new customer without existing
        /// cover the whole desired income protection as open cover of both products, and keeps the
        /// net-salary passage for this employee.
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
            Assert.Contains("KundeMitNettogehaltSTART", text);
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

        /// <summary>
        /// With some of TORRAREL's forms ticked, setting the next contract keeps the print button on.
        /// </summary>
        [Fact]
        public void TorrarelPrintButtonStaysOnForSomeTickedForms()
        {
            fixture.Oeffne<TORRARELSzenario>("TORRAREL");
            using (var auswertung = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung())
            {
                var flags = System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic;
                ((System.Windows.Forms.CheckBox)auswertung.GetType().GetField("chkVertragsauskunft", flags).GetValue(auswertung)).Checked = true;
                auswertung.setData(VIPA.VI, 2);
                Assert.True(((System.Windows.Forms.Control)auswertung.GetType().GetField("btnDrucken", flags).GetValue(auswertung)).Enabled);
            }
        }
    }
}
