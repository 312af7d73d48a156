/*
 * Builds a throwaway configuration in a fresh temp folder, starts the program's context and
 * configuration managers on it, and lets tests open a module's scenario for one standard customer.
 * The constructor turns the Module and Mapper tables into ApplicationSettings.xml and
 * ApplicationDefinition.xml through Klasse, then registers the context and initialises
 * ConfigManager and the context. Only after that does it write enums.xml, because that folder
 * comes from the loaded settings. xUnit shares one fixture across the DrateMex collection, while
 * DrateMexTest switches the thread culture for each test and restores it.
 */
using System;
using System.Globalization;
using System.IO;
using System.Threading;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Base.Enums;
using EvraRia.Collection;
using EvraRia.IO;
using EvraRia.Util;
using Xunit;

// The quote engines load their rates once per process into shared tables; the tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DrateMex.Tests
{
    /// <summary>
    /// Starts context and configuration as the program's runner does, on a temporary data folder,
    /// with the modules of the advisory program and their scenario classes, the calculation
    /// mappers, the image assembly and the shipped report templates.
    /// </summary>
    public class DrateMexFixture : IDisposable
    {
        /// <summary>
        /// Each entry is "identifier=scenario class"; the identifier becomes both
        /// ProgrammIdentifier and ProgrammName and is what Oeffne later looks up, so "EBT" opens
        /// EvnoTo.EBT.Model.SzenarioDaten.EBTSzenario from EvnoTo.dll.
        /// </summary>
        private static readonly string[] Module =
        {
            "ASt=EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL", "RRP=EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL",
            "FenleBex=EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex", "DRAMEVAN=EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin",
            "BAVCheck=EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo", "BAVGR2=EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL",
            "BIO=EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario", "BOPT=EvnoTo.BOPT.Model.Szenariodaten.BOPTSzenario",
            "ROPT=EvnoTo.ROPT.Model.Szenariodaten.ROPTSzenario", "INVEST=EvnoTo.INVEST.Model.Szenariodaten.INVESTSzenario",
            "EBT=EvnoTo.EBT.Model.SzenarioDaten.EBTSzenario", "TORRAREL=EvnoTo.TORRAREL.Model.SzenarioDaten.TORRARELSzenario",
            "VALNENO=EvnoTo.VALNENO.Model.Szenariodaten.VALNENOSzenarioVALBEREL"
        };

        /// <summary>
        /// Each entry is "element=class"; the part before '=' becomes the XML tag in
        /// ApplicationSettings.xml and the part after it the class that Klasse wraps.
        /// </summary>
        private static readonly string[] Mapper =
        {
            "Klasse_Calc_VersorgungswegBasisrente_Mapper=EvnoTo.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper",
            "Klasse_Calc_VersorgungswegKlassRV_Mapper=EvnoTo.Calc_Mapper.Calc_VersorgungswegKlassRV_Mapper",
            "Klasse_Calc_VersorgungswegBAV_Mapper=EvnoTo.Calc_Mapper.Calc_VersorgungswegBAV_Mapper",
            "Klasse_Calc_Kapitalprodukte_Mapper=EvnoTo.Calc_Mapper.Calc_Kapitalprodukte_Mapper",
            "Klasse_Calc_VersorgungswegRiester_Mapper=Common_Core.Model.Calc_Mapper.Calc_VersorgungswegRiester_Mapper",
            "Klasse_RentenbedarfProvider=Common_Core.Model.SzenarioDaten.RentenbedarfProvider"
        };

        // The resource assemblies are named relative to the program's folder, which may lack the
        // closing separator.
        private static readonly string Programmordner = AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()) ? "" : Path.DirectorySeparatorChar.ToString();

        /// <summary>
        /// Unique per fixture through a GUID in "N" format (32 hex digits, no dashes), and it ends
        /// with a separator.
        /// </summary>
        public readonly string Root;
        /// <summary>
        /// Known only after ConfigManager.init, since it is read from the loaded application
        /// settings; Dispose deletes enums.xml from it.
        /// </summary>
        private readonly string appConf;
        /// <summary>
        /// The one context registered with AppContextProvider; Oeffne sets each new customer on it
        /// and the tests read the calculation date from it.
        /// </summary>
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();

        public DrateMexFixture()
        {
            Root = Path.Combine(Path.GetTempPath(), "DrateMex.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            string mapper = "";
            foreach (string eintrag in Mapper)
            {
                // For the RentenbedarfProvider entry this appends
                // <Klasse_RentenbedarfProvider><KlassenName>Common_Core.Model.SzenarioDaten.RentenbedarfProvider</KlassenName><AssemblieName>Common_Core.dll</AssemblieName></Klasse_RentenbedarfProvider>.
                mapper += Klasse(eintrag.Split('=')[0], eintrag.Split('=')[1]);
            }
            // Root is written as CommonPathAbsolute, the common base path the configuration reads.
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute><UseVersicherungsbeginn>true</UseVersicherungsbeginn>"
                + "<ChartService><KlassenName>UltraChartService.Factory.UltraChartingFactory</KlassenName><AssemblieName>UltraChartService.dll</AssemblieName></ChartService>"
                + mapper + "</ApplicationSettings>");
            string programme = "";
            foreach (string modul in Module)
            {
                string[] teile = modul.Split('=');
                programme += "<ProgrammModul><ProgrammIdentifier>" + teile[0] + "</ProgrammIdentifier><ProgrammName>" + teile[0] + "</ProgrammName>"
                    + Klasse("SzenarioKlasse", teile[1]) + "</ProgrammModul>";
            }
            // The scenario classes go in as SzenarioKlasse and the resource assemblies are
            // prefixed by Programmordner, which adds a separator only when the base directory
            // lacks one.
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><Programme>" + programme + "</Programme>"
                + Klasse("Versorgungsluecke", "EvnoTo.Model.SzenarioDaten.VersorgungsLueckeVALBEREL")
                + "<GeneralResources><string>" + Programmordner + "Res.dll</string><string>" + Programmordner + "EvnoTo.dll</string></GeneralResources>"
                + "</ApplicationDefinition>");

            // Classes named in the configuration are loaded from the folder of this test assembly.
            AppContextProvider.UseBinPath = false;
            // The engines take only contracts starting after today, as the program counts from today.
            Context.setBerechnungsdatum(new DateTimeJN(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day));
            // The context gets its calculation date and is registered before ConfigManager and the
            // context itself are initialised.
            AppContextProvider.setApplicationContext(Context);
            ConfigManager.init(conf, false);
            Context.init();

            // The enum texts and UserConfigManager.init come after the settings are loaded,
            // because the conf folder is read from them.
            appConf = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            Directory.CreateDirectory(appConf);
            XMLSerializerJN.serialize(AlleEnumTexte(), Path.Combine(appConf, "enums.xml"));
            UserConfigManager.init();

            string templates = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates();
            Directory.CreateDirectory(templates);
            // The target is built by concatenation, not Path.Combine, so this relies on the
            // templates path ending with a separator; files already there are overwritten.
            foreach (string vorlage in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates")))
            {
                File.Copy(vorlage, templates + Path.GetFileName(vorlage), true);
            }
        }

        /// <summary>Each value of the enums of the model gets its own name as text.</summary>
        private static ListJN<EnumTextPair> AlleEnumTexte()
        {
            ListJN<EnumTextPair> texte = new ListJN<EnumTextPair>();
            // Every type of the assemblies holding these six types is scanned, not only the listed
            // types.
            foreach (Type assemblyTyp in new[] { typeof(VIPA), typeof(Kunde), typeof(ConfigManager), typeof(Tool_Core.BAVGR2.Types.ReportArtBAVGR2), typeof(EvnoTo.BIO.Types.Enum.Ampel), typeof(SyraNor.Quotes.QuariNia.Contacts.Contact_Enums) })
            {
                foreach (Type typ in assemblyTyp.Assembly.GetTypes())
                {
                    if (typ.IsEnum)
                    {
                        foreach (string name in Enum.GetNames(typ))
                        {
                            // The member name serves as both key and text; Enum.GetNames also
                            // lists alias names, so an enum with two names for one value yields
                            // two pairs.
                            texte.add(new EnumTextPair(typ.FullName, name, name));
                        }
                    }
                }
            }
            return texte;
        }

        private static string Klasse(string element, string klasse)
        {
            // The assembly is the text before the first dot plus ".dll":
            // "EvnoTo.Calc_Mapper.Calc_Kapitalprodukte_Mapper" gives EvnoTo.dll. A class name
            // without a dot makes IndexOf return -1 and Substring throw.
            string assembly = klasse.Substring(0, klasse.IndexOf('.')) + ".dll";
            return "<" + element + "><KlassenName>" + klasse + "</KlassenName><AssemblieName>" + assembly + "</AssemblieName></" + element + ">";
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
            // The module is found by its identifier from Module, for example "RRP", and its
            // scenario class feeds the SzenarioInformationen below.
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(modul));
            SzenarioInformationen info = new SzenarioInformationen("Test", kunde.getAktuellesProgramm().getSzenarioKlasse());
            // The customer is set on the shared context before the scenario is loaded, so each
            // call replaces the previous test's customer.
            Context.setKunde(kunde);
            kunde.setSzenario(Kundenverwaltung.getInstance().ladeSzenario(kunde, info));
            // The cast throws InvalidCastException when the module's scenario class is not T.
            return (T)kunde.getSzenario();
        }

        public void Dispose()
        {
            File.Delete(Path.Combine(appConf, "enums.xml"));
            // An IOException while removing the folder is ignored, so teardown does not fail.
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>
    /// Runs each test in the culture the programs set, in which the engines read their
    /// day-month-year dates.
    /// </summary>
    [Collection("DrateMex")]
    public abstract class DrateMexTest : IDisposable
    {
        protected readonly DrateMexFixture fixture;
        /// <summary>
        /// Field initialisers run before the constructor body, so this holds the culture from
        /// before the switch to de-DE, and Dispose restores it.
        /// </summary>
        private readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture;

        protected DrateMexTest(DrateMexFixture fixture)
        {
            this.fixture = fixture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        }

        public void Dispose()
        {
            Thread.CurrentThread.CurrentCulture = culture;
        }
    }

    /// <summary>
    /// The name matches the Collection attribute on DrateMexTest, so xUnit builds one
    /// DrateMexFixture for every test class of the collection and disposes it after the last one.
    /// </summary>
    [CollectionDefinition("DrateMex")]
    public class DrateMexCollection : ICollectionFixture<DrateMexFixture> { }
}
