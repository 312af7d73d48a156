/*
 * Builds a throwaway installation for the tests: a temporary folder holding generated settings and
 * an application definition, then the application context, configuration and user configuration
 * started on it with a fixed calculation date. Through the collection definition, xUnit creates
 * one instance for all classes marked [Collection("Tool")] and shares its context among them. Each
 * Oeffne call makes a new customer, makes it the context's current customer and loads the named
 * module's scenario. Dispose removes the two files the constructor wrote into the application's
 * conf folder and then the temporary folder.
 */
using System;
using System.IO;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Xunit;

namespace Tool_Core.Tests
{
    /// <summary>
    /// Starts context and configuration as the program's runner does, on a temporary data folder,
    /// with every module scenario of Tool_Core.dll listed in the application definition.
    /// </summary>
    public class ToolFixture : IDisposable
    {
        /// <summary>
        /// Each entry is a class path below the Tool_Core namespace. The text before the first dot
        /// becomes the module identifier that Oeffne looks up. For example,
        /// "KVNR.Model.SzenarioDaten.KVNRSzenario" gives the identifier KVNR and the class
        /// Tool_Core.KVNR.Model.SzenarioDaten.KVNRSzenario.
        /// </summary>
        public static readonly string[] Module =
        {
            "ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario", "ASt.Model.SzenarioDaten.AStRechnerSzenario",
            "BAVArbG.Model.SzenarioDaten.BAVArbGSzenario", "BAVCheck.Model.SzenarioDaten.BAVCheckSzenario",
            "BAVGR2.Model.SzenarioDaten.BAVGRSzenario2", "VSB.Model.Szenariodaten.VSBSzenario",
            "BKV.Model.Szenariodaten.BKVSzenario", "BRASANOR.Model.SzenarioDaten.BRASANORSzenario",
            "BRINONO.Model.SzenarioDaten.BRINONOSzenario", "DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario",
            "VER.Model.SzenarioDaten.VERSzenario", "RSP.Model.SzenarioDaten.RSPSzenario",
            "ELLEREL.Model.SzenarioDaten.ELLERELSzenario", "FPR.Model.SzenarioDaten.FPRSzenario",
            "FenleBex.Model.SzenarioDaten.FenleBexSzenario", "KVNR.Model.SzenarioDaten.KVNRSzenario",
            "WELDEBEX.Model.SzenarioDaten.WELDEBEXSzenario", "PVR.Model.Szenariodaten.PVRSzenario",
            "Riester.Model.SzenarioDaten.RiesterSzenario", "Ruerup.Model.SzenarioDaten.RuerupSzenario",
            "RisikoAnalyse.Model.Szenariodaten.RisikoAnalyseSzenario", "UKR.Model.SzenarioDaten.UKRSzenario",
            "VALNENO.Model.Szenariodaten.VALNENOSzenario", "WRR.Model.SzenarioDaten.WRRSzenario"
        };

        public readonly string Root;
        private readonly string appConf;
        /// <summary>
        /// This is the application context that every test shares. Each Oeffne call replaces its
        /// current customer.
        /// </summary>
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();

        public ToolFixture()
        {
            // A new GUID gives each run its own folder. Root ends with a directory separator and
            // is written as it stands into CommonPathAbsolute.
            Root = Path.Combine(Path.GetTempPath(), "Tool_Core.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute></ApplicationSettings>");
            string programme = "";
            foreach (string modul in Module)
            {
                // Every entry contains a dot, so IndexOf finds one here and Substring gets a valid
                // length.
                programme += "<ProgrammModul><ProgrammIdentifier>" + modul.Substring(0, modul.IndexOf('.')) + "</ProgrammIdentifier>"
                    + "<SzenarioKlasse><KlassenName>Tool_Core." + modul + "</KlassenName><AssemblieName>Tool_Core.dll</AssemblieName>"
                    + "</SzenarioKlasse></ProgrammModul>";
            }
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><Programme>" + programme + "</Programme></ApplicationDefinition>");

            // Classes named in the configuration are loaded from the folder of this test assembly.
            AppContextProvider.UseBinPath = false;
            // The context gets its calculation date and is registered before the configuration and
            // the context are initialised, in that order.
            Context.setBerechnungsdatum(new DateTimeJN(2020, 3, 1));
            AppContextProvider.setApplicationContext(Context);
            ConfigManager.init(conf, false);
            Context.init();

            // The application's conf folder holds the enum texts and the BKV tariffs.
            appConf = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            // The conf path comes from the loaded settings, so the folder is created before files
            // are written into it.
            Directory.CreateDirectory(appConf);
            File.WriteAllText(Path.Combine(appConf, "enums.xml"), "<ArrayOfEnumTextPair />");
            // Tarife.xml is copied from the conf folder next to the test binaries, overwriting any
            // earlier copy.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "conf", "Tarife.xml"), Path.Combine(appConf, "Tarife.xml"), true);
            UserConfigManager.init();
        }

        /// <summary>
        /// A new customer as the program makes it (employed, born 1980, 4,000 a month), with the
        /// module's scenario opened as the program opens a module.
        /// </summary>
        public T Oeffne<T>(string modul, decimal bruttoMonat = 4000m) where T : Szenario
        {
            Kunde kunde = Kundenverwaltung.getInstance().erzeugeNeuenKunden();
            kunde.init();
            kunde.getInteressent().setName("Muster");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_weiblich);
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.ANGESTELLTE);
            kunde.getInteressent().setPflichtversorgung(Pflichtversorgung.Gesetzliche_Rentenversicherung);
            // The monthly gross salary is paid 12 times a year.
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(bruttoMonat, 12m);
            // The lookup uses the module identifier, so modul must match one of the identifiers
            // built from Module.
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(modul));
            SzenarioInformationen info = new SzenarioInformationen("Test", kunde.getAktuellesProgramm().getSzenarioKlasse());
            // The customer becomes the context's current customer before its scenario is loaded.
            Context.setKunde(kunde);
            kunde.setSzenario(Kundenverwaltung.getInstance().ladeSzenario(kunde, info));
            // The cast throws if T does not match the scenario class configured for the module.
            return (T)kunde.getSzenario();
        }

        public void Dispose()
        {
            // appConf is taken from the configuration rather than built inside Root, so its two
            // files are deleted by name.
            File.Delete(Path.Combine(appConf, "enums.xml"));
            File.Delete(Path.Combine(appConf, "Tarife.xml"));
            // An IOException while removing the temporary folder is ignored, so cleanup does not
            // fail the run.
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>
    /// Ties the "Tool" collection name to ToolFixture, so one instance serves every class carrying
    /// that collection attribute.
    /// </summary>
    [CollectionDefinition("Tool")]
    public class ToolCollection : ICollectionFixture<ToolFixture> { }
}
