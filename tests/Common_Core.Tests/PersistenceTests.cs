/*
 * Round-trip tests of customer and scenario storage. They share one CoreFixture, so every test
 * uses the same temporary data folder and makes a fresh customer with NeuerKunde. Customers are
 * written through Kundenverwaltung and read back three ways: through the repository, through the
 * customer index Kunden, or by a full rescan with alleKundenNeuEinlesen. The scenario tests keep
 * one order: save the customer, load its scenario list, add the scenario's information, save the
 * list, then save the scenario before loading it again. The last test stamps a saved file with an
 * old data state and runs the converter over it.
 */
using System.IO;
using Common_Base.Application;
using Common_Base.Config;
using System.Xml;
using Common_Core.DatenKonvertierung;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Repository;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Util;
using Xunit;

namespace Common_Core.Tests
{
    /// <summary>
    /// The collection name makes xUnit hand in the single CoreFixture and run these tests one after
    /// another with any other class of that collection, since they share the static context and
    /// configuration.
    /// </summary>
    [Collection("Core")]
    public class PersistenceTests
    {
        private readonly CoreFixture fixture;

        public PersistenceTests(CoreFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void KundeIsSavedAndReadBackWithItsIndexEntry()
        {
            Kunde kunde = fixture.NeuerKunde();
            Kundenverwaltung.getInstance().speichereKunde(kunde);
            // saveKunden writes the customer index, which the File.Exists check below expects in
            // the customer data folder.
            Kunden.getInstance(false).saveKunden();

            string kundendaten = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten();
            Assert.True(File.Exists(kundendaten + "KundenInfo.xml"));

            // The customer is read back through the repository by its GUID, not taken from the
            // object still in memory.
            Kunde geladen = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository)).get(kunde.getGuid(), typeof(Kunde));
            Assert.Equal("Muster", geladen.getInteressent().getName());
            // The fixture set 4000 a month with factor 12, so the yearly gross read back is 4000 ×
            // 12 = 48000.
            Assert.Equal(48000m, geladen.getInteressent().getEinnahmen().getBruttogehalt().getBetragswert());
            // compareDate gives 0 when the stored birth date matches the one the fixture set.
            Assert.Equal(0, new DateTimeJN(1980, 5, 17).compareDate(geladen.getInteressent().getGeburtsdatum()));

            // The index is read back from its file, then rebuilt by scanning the customer folders.
            Assert.Equal("Erika", Kunden.getInstance(true).findeKunden(kunde.getGuid()).getVorname());
            // The scenario test passes true as the second argument, where the rescan must also
            // list scenarios; here only the customer's name is needed.
            Kundenverwaltung.alleKundenNeuEinlesen(false, false);
            Assert.Equal("Muster", Kunden.getInstance(false).findeKunden(kunde.getGuid()).getName());
        }

        [Fact]
        public void SzenarioIsSavedAndLoadedAsItsConfiguredType()
        {
            Kunde kunde = fixture.NeuerKunde();
            Kundenverwaltung verwaltung = Kundenverwaltung.getInstance();
            SzenarioInformationen info = kunde.getSzenarioInformationen();
            // The cast to Szenario gives access to the setters whose values are checked after
            // loading.
            Szenario szenario = (Szenario)kunde.getSzenario();
            szenario.setBeratungsDatum(new DateTimeJN(2020, 2, 14));
            szenario.setMaxValidNavigationIndex(3);

            // The steps run in this order: the customer is saved, then its scenario list is
            // loaded, extended and saved, and only then the scenario itself; the count check below
            // reads that list.
            verwaltung.speichereKunde(kunde);
            SzenarienVerwaltung liste = verwaltung.ladeSzenarienVerwaltung(kunde);
            liste.addSzenarioInformation(info);
            verwaltung.speicherSzenarienVerwaltung(kunde, liste);
            verwaltung.speichereSzenario(kunde, szenario);

            // Exactly one entry, because each test makes a new customer whose list starts empty.
            Assert.Equal(1, verwaltung.ladeSzenarienVerwaltung(kunde).getSListe().size());
            Szenario geladen = (Szenario)verwaltung.ladeSzenario(kunde, info);
            // The loaded type comes from the module's SzenarioKlasse, which the fixture's
            // ApplicationDefinition.xml names.
            Assert.IsType<AVCommonSzenario>(geladen);
            Assert.Equal(3, geladen.getMaxValidNavigationIndex());
            Assert.Equal(0, new DateTimeJN(2020, 2, 14).compareDate(geladen.getBeratungsDatum()));

            // Re-reading all customers with their scenarios lists the scenario under its program.
            Kundenverwaltung.alleKundenNeuEinlesen(false, true);
            KundenInformationen kundenInfo = Kunden.getInstance(false).findeKunden(kunde.getGuid());
            // The scenario is listed under AV, the program identifier the fixture sets as the
            // customer's current program.
            Assert.Equal(1, kundenInfo.getKundenProgrammDaten("AV").getSListe().size());
        }
    
        [Fact]
        public void SubsidyTypesOfTheScenarioAreLoadedAsStored()
        {
            Kunde kunde = fixture.NeuerKunde();
            Kundenverwaltung verwaltung = Kundenverwaltung.getInstance();
            SzenarioInformationen info = kunde.getSzenarioInformationen();
            Szenario szenario = (Szenario)kunde.getSzenario();
            // Only BAV is stored as a subsidy type, so the check after loading can tell a stored
            // list from a default one.
            ListJN<Rententyp> typen = new ListJN<Rententyp>();
            typen.add(Rententyp.BAV);
            szenario.getBAVAGDaten().setRententypenMitAGZuschuss(typen);

            verwaltung.speichereKunde(kunde);
            SzenarienVerwaltung liste = verwaltung.ladeSzenarienVerwaltung(kunde);
            liste.addSzenarioInformation(info);
            verwaltung.speicherSzenarienVerwaltung(kunde, liste);
            verwaltung.speichereSzenario(kunde, szenario);

            // The one stored type comes back alone; the five defaults are not added to it.
            Szenario geladen = (Szenario)verwaltung.ladeSzenario(kunde, info);
            Assert.Equal(1, geladen.getBAVAGDaten().getRententypenMitAGZuschuss().size());
            Assert.Equal(Rententyp.BAV, geladen.getBAVAGDaten().getRententypenMitAGZuschuss().get(0));
        }

        [Fact]
        public void OldCustomerFileIsConvertedToTheLatestDataState()
        {
            Kunde kunde = fixture.NeuerKunde();
            Kundenverwaltung.getInstance().speichereKunde(kunde);
            Kunden.getInstance(false).saveKunden();
            // The customer file lies in a folder named after the customer's GUID and uses the GUID
            // as its file name.
            string datei = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                + kunde.getGuid() + Path.DirectorySeparatorChar + kunde.getGuid() + ".xml";
            XmlDocument doc = new XmlDocument();
            doc.Load(datei);
            // An old data-state stamp makes the file look older than every conversion step.
            doc.SelectSingleNode("Kunde/DatumDatenStand").InnerText = "2011-01-01T00:00:00";
            doc.Save(datei);

            // Found through the customer index KundenInfo.xml, every step newer than the file runs.
            new ConvertKundendaten().Converter();

            doc.Load(datei);
            // Only the date prefix is compared, so the time part the converter writes does not
            // matter.
            Assert.StartsWith("2013-02-19", doc.SelectSingleNode("Kunde/DatumDatenStand").InnerText);
        }
    }
}
