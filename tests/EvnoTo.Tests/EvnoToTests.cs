using System;
using System.IO;
using System.Xml;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.DatenKonvertierung;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.Util;
using Xunit;

namespace EvnoTo.Tests
{
    public class EvnoToTests : EvnoTest
    {
        public EvnoToTests(EvnoFixture fixture) : base(fixture)
        {
        }

        [Fact]
        public void BasisrenteMapperQuotesTheScenarioWithTheGnrEngine()
        {
            // As the cockpit does, the mapper keeps the engine's quote for the illustration.
            VeryDirtyNotThreadSaveStuff.CalcIllustration = true;
            RuerupSzenarioCL s = fixture.Oeffne<RuerupSzenarioCL>("RRP");
            VersorgungsWegBasisrente basis = s.getVersorgungsWegBasisrente();
            int rentenbeginn = s.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();

            // The mapper named in ApplicationSettings quotes the basic pension (monthly values).
            Assert.IsType<EvnoTo.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper>(basis.getBasisrenteMapper());
            decimal rente = basis.getBruttoRenteJahrI(rentenbeginn);
            GNRTarifAngebotsDatenValberel quote = VeryDirtyNotThreadSaveStuff.GetIllustrationAngebotsdaten(VeryDirtyNotThreadSaveStuff.IllustrationDefaultIndex);
            VeryDirtyNotThreadSaveStuff.CalcIllustration = false;

            // Into the engine: the contract's start, single premium and retirement age ...
            Assert.Equal(basis.getVersicherungsbeginnVI().getDateTime(), quote.Versicherungsbeginn);
            Assert.Equal(s.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI), quote.Rentenbeginnalter);
            // ... and back: the engine's projected pension is the scenario's pension.
            Assert.True(rente > 0m);
            Assert.Equal(quote.ProjectedAnnuityIndexPremiumIndex, rente);
        }

        [Fact]
        public void ClassicPensionQuotesTheFundCombinationAtTheChosenGrowth()
        {
            RuerupSzenarioCL s = fixture.Oeffne<RuerupSzenarioCL>("RRP");
            VersorgungswegKlassischeRente klassisch = s.getVersorgungswegKlassischeRente();
            klassisch.setProduktVariante(ProduktVariante.Fondskombi);
            klassisch.setEinmalBeitrag(10000m);
            klassisch.setSparleistungAktuellesJahr(0m);
            decimal[] kapital = new decimal[3];
            decimal[] wachstum = { 0.03m, 0.04m, 0.06m };
            for (int i = 0; i < 3; i++)
            {
                s.getWertentwicklung().setWertentwicklungAllgemein(wachstum[i]);
                klassisch.berechneNeu();
                kapital[i] = klassisch.getAngespartesKapitalVI();
            }

            // The engine grows the single premium at the chosen rate (3 % from one growth group,
            // 4 and 6 % from the other): the same saving years explain both steps.
            double jahre34 = Math.Log((double)(kapital[1] / kapital[0])) / Math.Log(1.04 / 1.03);
            double jahre46 = Math.Log((double)(kapital[2] / kapital[1])) / Math.Log(1.06 / 1.04);
            Assert.InRange(jahre34, 15, 30);
            Assert.InRange(jahre46, jahre34 - 0.5, jahre34 + 0.5);
        }

        [Fact]
        public void OccupationListsReadAndEveryBuOccupationHasItsGfvSkvOccupation()
        {
            OccupationList liste = new OccupationList();

            OccupationList.OccupationBU dachdecker = liste.getOccupationBU("Dachdecker(in)");
            Assert.Equal(60, dachdecker.Altersgrenze);
            Assert.Equal(4, OccupationList.getBerufClassBU(dachdecker, SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.AlgemeineHochschulreife,
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Über75Prozent));
            Assert.Equal("A+", liste.getOccupationGFVSKV("Angestellte(r) im Büro").GFV);
            // The scenario moves a BU occupation to its GFV/SKV occupation, and sets pupils and
            // students, and the tariffs' default occupation must be there.
            foreach (OccupationList.OccupationBU beruf in liste.getOccupationListBU())
            {
                Assert.True(liste.isBerufsVorhandenGFVSKV(beruf.ZielberufGFVSKV), beruf.Name);
            }
            Assert.True(liste.isBerufsVorhandenGFVSKV("Schüler"));
            Assert.True(liste.isBerufsVorhandenGFVSKV("Student"));
            Assert.True(liste.isBerufsVorhandenBU(new EvnoTo.Model.Basic.TarifObjectVALBEREL().getBerufKey()));
        }

        [Fact]
        public void ConverterRemovesTheOldModuleFoldersOfASavedCustomer()
        {
            Kunde kunde = fixture.Oeffne<RuerupSzenarioCL>("RRP").getKunde();
            Kundenverwaltung.getInstance().speichereKunde(kunde);
            Kunden.getInstance(false).saveKunden();
            string ordner = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kunde.getGuid() + Path.DirectorySeparatorChar;
            foreach (string modul in new[] { "BIO", "INVEST", "BAVGR", "BAVGR" + Path.DirectorySeparatorChar + "EBT" })
            {
                Directory.CreateDirectory(ordner + modul);
            }
            // The customer was saved with the data state of 1 April 2016.
            XmlDocument doc = new XmlDocument();
            doc.Load(ordner + kunde.getGuid() + ".xml");
            doc.SelectSingleNode("Kunde/DatumDatenStand").InnerText = "2016-04-01T00:00:00";
            doc.Save(ordner + kunde.getGuid() + ".xml");

            // As the program starts it: the converter named in the application definition.
            ((ConvertKundendaten)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getConvertKundendaten())).Converter();

            // Only the step of 3 November 2016 is newer: it drops the modules it names, at any depth.
            Assert.False(Directory.Exists(ordner + "BIO"));
            Assert.False(Directory.Exists(ordner + "INVEST"));
            Assert.False(Directory.Exists(ordner + "BAVGR" + Path.DirectorySeparatorChar + "EBT"));
            Assert.True(Directory.Exists(ordner + "BAVGR"));
            doc.Load(ordner + kunde.getGuid() + ".xml");
            Assert.StartsWith("2016-11-03", doc.SelectSingleNode("Kunde/DatumDatenStand").InnerText);
        }

        [Fact]
        public void ConverterRemovesModuleFoldersNestedInOneItRemoves()
        {
            Kunde kunde = fixture.Oeffne<RuerupSzenarioCL>("RRP").getKunde();
            Kundenverwaltung.getInstance().speichereKunde(kunde);
            Kunden.getInstance(false).saveKunden();
            string ordner = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kunde.getGuid() + Path.DirectorySeparatorChar;
            // A listed module folder inside another: deleting the outer one takes the inner one along.
            Directory.CreateDirectory(ordner + "BIO" + Path.DirectorySeparatorChar + "INVEST");
            XmlDocument doc = new XmlDocument();
            doc.Load(ordner + kunde.getGuid() + ".xml");
            doc.SelectSingleNode("Kunde/DatumDatenStand").InnerText = "2016-04-01T00:00:00";
            doc.Save(ordner + kunde.getGuid() + ".xml");

            ((ConvertKundendaten)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getConvertKundendaten())).Converter();

            // The step runs to its end and stamps its data state.
            Assert.False(Directory.Exists(ordner + "BIO"));
            doc.Load(ordner + kunde.getGuid() + ".xml");
            Assert.StartsWith("2016-11-03", doc.SelectSingleNode("Kunde/DatumDatenStand").InnerText);
        }
    }
}
