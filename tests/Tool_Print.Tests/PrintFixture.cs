/*
 * Creates a uniquely named temporary folder, writes the two configuration XML files, and registers
 * the context before initialising the configuration and then the context itself. It then writes
 * enums.xml, copies the tariffs and report templates into the folders the configuration reports,
 * and initialises the user configuration. Through the collection definition, one instance is
 * shared by every test class tagged "Print". Each Oeffne call creates a new customer and makes it
 * the context's current customer, replacing the previous one. Dispose removes the two conf files
 * and the temporary root.
 */
using System;
using System.IO;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.IO;
using EvraRia.Util;
using Xunit;

namespace Tool_Print.Tests
{
    /// <summary>
    /// Starts context and configuration as the program's runner does, on a temporary data folder:
    /// the modules with their Tool_Core scenarios, the chart service, the image assembly, the
    /// shipped report templates and an enums.xml naming every enum value by its name.
    /// </summary>
    public class PrintFixture : IDisposable
    {
        /// <summary>
        /// Each entry is "identifier=class path"; the constructor splits at '=' and prefixes
        /// "Tool_Core.", so "KVNR=KVNR.Model.SzenarioDaten.KVNRSzenario" becomes module KVNR with
        /// class Tool_Core.KVNR.Model.SzenarioDaten.KVNRSzenario in Tool_Core.dll.
        /// </summary>
        private static readonly string[] Module =
        {
            "ASt=ASt.Model.SzenarioDaten.AStRechnerSzenario", "BAVArbG=BAVArbG.Model.SzenarioDaten.BAVArbGSzenario",
            "BAVCheck=BAVCheck.Model.SzenarioDaten.BAVCheckSzenario", "BAVGR2=BAVGR2.Model.SzenarioDaten.BAVGRSzenario2",
            "BKV=BKV.Model.Szenariodaten.BKVSzenario", "BRASANOR=BRASANOR.Model.SzenarioDaten.BRASANORSzenario",
            "BRINONO=BRINONO.Model.SzenarioDaten.BRINONOSzenario", "DRAMEVAN=DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario",
            "VER=VER.Model.SzenarioDaten.VERSzenario", "RSP=RSP.Model.SzenarioDaten.RSPSzenario",
            "ELLEREL=ELLEREL.Model.SzenarioDaten.ELLERELSzenario", "FPR=FPR.Model.SzenarioDaten.FPRSzenario",
            "FenleBex=FenleBex.Model.SzenarioDaten.FenleBexSzenario", "KVNR=KVNR.Model.SzenarioDaten.KVNRSzenario",
            "WELDEBEX=WELDEBEX.Model.SzenarioDaten.WELDEBEXSzenario", "PVR=PVR.Model.Szenariodaten.PVRSzenario",
            "TELRIDEX=Riester.Model.SzenarioDaten.RiesterSzenario", "RRP=Ruerup.Model.SzenarioDaten.RuerupSzenario",
            "RA=RisikoAnalyse.Model.Szenariodaten.RisikoAnalyseSzenario", "VALNENO=VALNENO.Model.Szenariodaten.VALNENOSzenario",
            "WRR=WRR.Model.SzenarioDaten.WRRSzenario"
        };

        /// <summary>The resource assembly as the configuration names it (after the startup folder).</summary>
        private static readonly string ResourceDll = (AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()) ? "" : Path.DirectorySeparatorChar.ToString()) + "Res.dll";

        /// <summary>
        /// Ends with a directory separator, so callers append names directly, as in fixture.Root +
        /// "Kampagne".
        /// </summary>
        public readonly string Root;
        /// <summary>
        /// Kept so Dispose can delete the files it copied there.
        /// </summary>
        private readonly string appConf;
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();

        public PrintFixture()
        {
            // The "N" format gives 32 hex digits without hyphens, so concurrent or repeated runs
            // get separate folders.
            Root = Path.Combine(Path.GetTempPath(), "Tool_Print.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute>"
                + "<ChartService><KlassenName>UltraChartService.Factory.UltraChartingFactory</KlassenName>"
                + "<AssemblieName>UltraChartService.dll</AssemblieName></ChartService></ApplicationSettings>");
            // Collects one ProgrammModul element per entry of Module; only the first two parts of
            // each split are used.
            string programme = "";
            foreach (string modul in Module)
            {
                string[] teile = modul.Split('=');
                programme += "<ProgrammModul><ProgrammIdentifier>" + teile[0] + "</ProgrammIdentifier>"
                    + "<SzenarioKlasse><KlassenName>Tool_Core." + teile[1] + "</KlassenName><AssemblieName>Tool_Core.dll</AssemblieName>"
                    + "</SzenarioKlasse></ProgrammModul>";
            }
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><GeneralResources><string>" + ResourceDll + "</string></GeneralResources>"
                + "<Programme>" + programme + "</Programme></ApplicationDefinition>");

            // Classes named in the configuration are loaded from the folder of this test assembly.
            AppContextProvider.UseBinPath = false;
            // The calculation date is set before the context is registered and before
            // configuration and context are initialised.
            Context.setBerechnungsdatum(new DateTimeJN(2020, 3, 1));
            AppContextProvider.setApplicationContext(Context);
            ConfigManager.init(conf, false);
            Context.init();

            // Read only after ConfigManager.init, because the path comes from the loaded settings.
            appConf = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            Directory.CreateDirectory(appConf);
            XMLSerializerJN.serialize(AlleEnumTexte(), Path.Combine(appConf, "enums.xml"));
            // Overwriting lets a rerun succeed when the file is still present.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "conf", "Tarife.xml"), Path.Combine(appConf, "Tarife.xml"), true);
            UserConfigManager.init();

            string templates = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates();
            Directory.CreateDirectory(templates);
            // The file name is appended to the templates path without a separator, so that path is
            // expected to end in one.
            foreach (string vorlage in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates")))
            {
                File.Copy(vorlage, templates + Path.GetFileName(vorlage), true);
            }
        }

        /// <summary>Each value of the enums of the model gets its own name as text.</summary>
        private static ListJN<EnumTextPair> AlleEnumTexte()
        {
            // The four marker types select the assemblies to scan. Every value of every enum in
            // them becomes a pair of full type name, value name and value name, so a value's
            // display text equals its name.
            ListJN<EnumTextPair> texte = new ListJN<EnumTextPair>();
            foreach (Type assemblyTyp in new[] { typeof(VIPA), typeof(Kunde), typeof(ConfigManager), typeof(Tool_Core.KVNR.Model.SzenarioDaten.KVNRSzenario) })
            {
                foreach (Type typ in assemblyTyp.Assembly.GetTypes())
                {
                    if (typ.IsEnum)
                    {
                        foreach (string name in Enum.GetNames(typ))
                        {
                            texte.add(new EnumTextPair(typ.FullName, name, name));
                        }
                    }
                }
            }
            return texte;
        }

        /// <summary>
        /// A new customer as the program makes it (employed, born 1980, 4,000 a month), with the
        /// module's scenario opened as the program opens a module.
        /// </summary>
        public T Oeffne<T>(string modul, decimal bruttoMonat = 4000m) where T : Szenario
        {
            // The prospect's data is fixed; only the monthly gross salary varies, through
            // bruttoMonat.
            Kunde kunde = Kundenverwaltung.getInstance().erzeugeNeuenKunden();
            kunde.init();
            kunde.getInteressent().setName("Musterfrau");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_weiblich);
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.ANGESTELLTE);
            kunde.getInteressent().setPflichtversorgung(Pflichtversorgung.Gesetzliche_Rentenversicherung);
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(bruttoMonat, 12m);
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(modul));
            SzenarioInformationen info = new SzenarioInformationen("Test", kunde.getAktuellesProgramm().getSzenarioKlasse());
            // The customer becomes the context's current customer before its scenario is loaded.
            Context.setKunde(kunde);
            kunde.setSzenario(Kundenverwaltung.getInstance().ladeSzenario(kunde, info));
            // The cast throws InvalidCastException if T does not match the scenario class
            // configured for the module.
            return (T)kunde.getSzenario();
        }

        public void Dispose()
        {
            // The two file deletes are unguarded. Only deleting the root ignores an IOException,
            // which can leave the folder behind.
            File.Delete(Path.Combine(appConf, "enums.xml"));
            File.Delete(Path.Combine(appConf, "Tarife.xml"));
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>
    /// xUnit creates one PrintFixture for all classes in this collection and does not run their
    /// tests in parallel with each other.
    /// </summary>
    [CollectionDefinition("Print")]
    public class PrintCollection : ICollectionFixture<PrintFixture> { }
}
