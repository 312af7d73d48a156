using System;
using System.Globalization;
using System.IO;
using System.Threading;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Xunit;

// The quote engines load their rates once per process into shared tables; the tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace EvnoTo.Tests
{
    /// <summary>
    /// Starts context and configuration as the program's runner does, on a temporary data folder,
    /// with the configuration naming the customer classes of EvnoTo.dll and BRASANOR_Core_CustSyraNor.dll:
    /// the scenario classes, the pension gap, the basic-pension mapper, the resource assembly and the
    /// data converter.
    /// </summary>
    public class EvnoFixture : IDisposable
    {
        // The resource assemblies are named relative to the program's folder, which may lack the
        // closing separator.
        private static readonly string ResourceDll = (AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()) ? "" : Path.DirectorySeparatorChar.ToString()) + "EvnoTo.dll";
        public readonly string Root;
        private readonly string appConf;
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();

        public EvnoFixture()
        {
            Root = Path.Combine(Path.GetTempPath(), "EvnoTo.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute><UseVersicherungsbeginn>true</UseVersicherungsbeginn>"
                + Klasse("Klasse_Calc_VersorgungswegBasisrente_Mapper", "EvnoTo.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper", "EvnoTo.dll")
                + Klasse("Klasse_Calc_VersorgungswegKlassRV_Mapper", "EvnoTo.Calc_Mapper.Calc_VersorgungswegKlassRV_Mapper", "EvnoTo.dll")
                + "</ApplicationSettings>");
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><Programme>"
                + Modul("RRP", "EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL", "EvnoTo.dll")
                + Modul("BRASANOR", "BRASANOR_Core_CustSyraNor.Model.SzenarioDaten.BRASANORSzenarioSyraNor", "BRASANOR_Core_CustSyraNor.dll")
                + "</Programme>"
                + Klasse("Versorgungsluecke", "EvnoTo.Model.SzenarioDaten.VersorgungsLueckeVALBEREL", "EvnoTo.dll")
                + Klasse("ConvertKundendaten", "EvnoTo.Converter.ConvertKundendatenVALBEREL", "EvnoTo.dll")
                + "<GeneralResources><string>" + ResourceDll + "</string></GeneralResources>"
                + "</ApplicationDefinition>");

            // Classes named in the configuration are loaded from the folder of this test assembly.
            AppContextProvider.UseBinPath = false;
            // The engines take only contracts starting after today, as the program counts from today.
            Context.setBerechnungsdatum(new DateTimeJN(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day));
            AppContextProvider.setApplicationContext(Context);
            ConfigManager.init(conf, false);
            Context.init();

            appConf = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            Directory.CreateDirectory(appConf);
            File.WriteAllText(Path.Combine(appConf, "enums.xml"), "<ArrayOfEnumTextPair />");
            UserConfigManager.init();
        }

        private static string Klasse(string element, string klasse, string assembly)
        {
            return "<" + element + "><KlassenName>" + klasse + "</KlassenName><AssemblieName>" + assembly + "</AssemblieName></" + element + ">";
        }

        private static string Modul(string id, string klasse, string assembly)
        {
            return "<ProgrammModul><ProgrammIdentifier>" + id + "</ProgrammIdentifier>" + Klasse("SzenarioKlasse", klasse, assembly) + "</ProgrammModul>";
        }

        /// <summary>
        /// A new customer as the program makes it (employed, born 1980, 4,000 a month), with the
        /// module's scenario opened as the program opens a module.
        /// </summary>
        public T Oeffne<T>(string modul) where T : Szenario
        {
            Kunde kunde = Kundenverwaltung.getInstance().erzeugeNeuenKunden();
            kunde.init();
            kunde.getInteressent().setName("Muster");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_weiblich);
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.ANGESTELLTE);
            kunde.getInteressent().setPflichtversorgung(Pflichtversorgung.Gesetzliche_Rentenversicherung);
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(4000m, 12m);
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(modul));
            SzenarioInformationen info = new SzenarioInformationen("Test", kunde.getAktuellesProgramm().getSzenarioKlasse());
            Context.setKunde(kunde);
            kunde.setSzenario(Kundenverwaltung.getInstance().ladeSzenario(kunde, info));
            return (T)kunde.getSzenario();
        }

        public void Dispose()
        {
            File.Delete(Path.Combine(appConf, "enums.xml"));
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>
    /// Runs each test in the culture the programs set, in which the engines read their
    /// day-month-year dates.
    /// </summary>
    [Collection("Evno")]
    public abstract class EvnoTest : IDisposable
    {
        protected readonly EvnoFixture fixture;
        private readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture;

        protected EvnoTest(EvnoFixture fixture)
        {
            this.fixture = fixture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        }

        public void Dispose()
        {
            Thread.CurrentThread.CurrentCulture = culture;
        }
    }

    [CollectionDefinition("Evno")]
    public class EvnoCollection : ICollectionFixture<EvnoFixture> { }
}
