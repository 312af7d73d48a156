using System;
using System.IO;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Xunit;

namespace Common_Core.Tests
{
    /// <summary>
    /// Starts the context and configuration as the program's runner does (context, ConfigManager,
    /// AppContext.init, UserConfigManager), on a temporary data folder with minimal config files.
    /// </summary>
    public class CoreFixture : IDisposable
    {
        public readonly string Root;
        private readonly string enumsFile;
        public readonly ApplicationContext.AppContext Context = new ApplicationContext.AppContext();

        public CoreFixture()
        {
            Root = Path.Combine(Path.GetTempPath(), "Common_Core.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute></ApplicationSettings>");
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><Programme><ProgrammModul><ProgrammIdentifier>AV</ProgrammIdentifier>"
                + "<SzenarioKlasse><KlassenName>Common_Core.Model.SzenarioDaten.AVCommonSzenario</KlassenName>"
                + "<AssemblieName>Common_Core.dll</AssemblieName></SzenarioKlasse></ProgrammModul></Programme>"
                + "</ApplicationDefinition>");

            // Classes named in the configuration are loaded from the folder of this test assembly.
            AppContextProvider.UseBinPath = false;
            Context.setBerechnungsdatum(new DateTimeJN(2020, 3, 1));
            AppContextProvider.setApplicationContext(Context);
            ConfigManager.init(conf, false);
            Context.init();

            // Display texts of enum values come from enums.xml in the application's conf folder.
            string appConf = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            Directory.CreateDirectory(appConf);
            enumsFile = Path.Combine(appConf, "enums.xml");
            File.WriteAllText(enumsFile, "<ArrayOfEnumTextPair>"
                + "<EnumTextPair Type=\"Common_Base_Calc.Types.Enums.Anrede\" Name=\"Herr\" Text=\"Herr\" />"
                + "<EnumTextPair Type=\"Common_Base_Calc.Types.Enums.Anrede\" Name=\"Frau\" Text=\"Frau\" />"
                + "</ArrayOfEnumTextPair>");
            UserConfigManager.init();
        }

        /// <summary>
        /// A new customer as the program makes it: employed, 40 years old, 4,000 a month.
        /// </summary>
        public Kunde NeuerKunde()
        {
            Kunde kunde = Kundenverwaltung.getInstance().erzeugeNeuenKunden();
            kunde.init();
            kunde.getInteressent().setName("Muster");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_weiblich);
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            // As the person screen sets them: the job group, then the scheme it preselects for it.
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.ARBEITNEHMER_ANGESTELLTER);
            kunde.getInteressent().setPflichtversorgung(PflichtversorgungHelper.getDefaultPflichtversorgungNachBerufsgruppe(Berufsgruppe.ARBEITNEHMER_ANGESTELLTER));
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(4000m, 12m);
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("AV"));

            // As the program opens a module: nothing is stored yet, so this gives a fresh scenario
            // of the module's configured type.
            SzenarioInformationen info = new SzenarioInformationen("Vorsorge", kunde.getAktuellesProgramm().getSzenarioKlasse());
            ISzenario szenario = Kundenverwaltung.getInstance().ladeSzenario(kunde, info);
            Context.setKunde(kunde);
            kunde.setSzenario(szenario);
            return kunde;
        }

        public void Dispose()
        {
            File.Delete(enumsFile);
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    [CollectionDefinition("Core")]
    public class CoreCollection : ICollectionFixture<CoreFixture> { }
}
