/*
 * Tests the configuration layer: loading ConfigManager from XML files in a temporary conf folder,
 * writing defaults and startup settings, creating configured classes by name, looking up enum
 * display texts, and filling a cash-flow chart's data table. Each test makes a ConfFolder, which
 * also installs a new TestAppContext and sets the static AppContextProvider flags. The test then
 * writes the XML files and calls ConfigManager.init on that folder before reading through
 * ConfigManager.getInstance. The provider flags and the loaded configuration are process-wide, so
 * a flag one test changes, such as CreateFiles, stays changed until the next ConfFolder sets it
 * back.
 */
using System;
using System.Data;
using System.IO;
using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;
using Common_Base.Config.Interfaces;
using Common_Base.Config.Util;
using Common_Base.Enums;
using Common_Base.Charting.StackColumnChart;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using EvraRia.Util;
using Xunit;

// The configuration and the application context are static, so the tests run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Common_Base.Tests
{
    /// <summary>Application context the host program sets before it loads the configuration.</summary>
    internal class TestAppContext : IAppContext
    {
        private ILog logger = LogManager.getLogger(typeof(TestAppContext));
        private IPrintSettings printSettings;
        /// <summary>
        /// A fixed calculation date gives date-dependent code the same day in every run.
        /// </summary>
        private DateTimeJN berechnungsdatum = new DateTimeJN(2020, 1, 15);
        private bool disableDataChange;
        private readonly System.Collections.Generic.Dictionary<string, object> parameter = new System.Collections.Generic.Dictionary<string, object>();

        public void init() { }
        public ILog getLogger() { return logger; }
        public void setLogger(ILog value) { logger = value; }
        public IPrintSettings getPrintSettings() { return printSettings; }
        public void setPrintSettings(IPrintSettings value) { printSettings = value; }
        public DateTimeJN getBerechnungsdatum() { return berechnungsdatum; }
        public void setBerechnungsdatum(DateTimeJN value) { berechnungsdatum = value; }
        public bool isDisableDataChange() { return disableDataChange; }
        public void setDisableDataChange(bool value) { disableDataChange = value; }
        public void setGenericParameter(string key, object value) { parameter[key] = value; }
        /// <summary>
        /// A key never set gives null instead of throwing.
        /// </summary>
        public object getGenericParameter(string key) { return parameter.ContainsKey(key) ? parameter[key] : null; }
    }

    /// <summary>A temporary conf folder with the given XML files; the common data go below it too.</summary>
    public sealed class ConfFolder : IDisposable
    {
        /// <summary>
        /// Ends with the directory separator, so file names are appended by plain concatenation
        /// throughout.
        /// </summary>
        public readonly string Path;

        public ConfFolder()
        {
            // A GUID in the name keeps each folder apart from those of earlier runs.
            Path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Common_Base.Tests." + Guid.NewGuid().ToString("N")) + System.IO.Path.DirectorySeparatorChar;
            Directory.CreateDirectory(Path);
            // Each new folder installs a new context and turns file and folder creation back on,
            // undoing a CreateFiles = false that an earlier test may have set.
            AppContextProvider.setApplicationContext(new TestAppContext());
            AppContextProvider.AppType = ApplicationType.RV_FINANZ;
            AppContextProvider.UseBinPath = false;
            AppContextProvider.CreateFiles = true;
            AppContextProvider.CreateFolders = true;
        }

        /// <summary>
        /// The common data folder lies below Path, so whatever the configuration writes there is
        /// removed with the folder.
        /// </summary>
        public string Common { get { return Path + "common" + System.IO.Path.DirectorySeparatorChar; } }

        public void Write(string name, string xml)
        {
            // Each file gets a UTF-8 XML declaration in front of the given fragment.
            File.WriteAllText(Path + name, "<?xml version=\"1.0\" encoding=\"utf-8\"?>\n" + xml);
        }

        /// <summary>ApplicationSettings.xml whose common data lie in this folder.</summary>
        public void WriteApplicationSettings(string inner = "")
        {
            // The absolute common path goes into the settings; the optional inner XML is placed
            // after it inside the root element.
            Write("ApplicationSettings.xml", "<ApplicationSettings><CommonPathAbsolute>" + Common + "</CommonPathAbsolute>" + inner + "</ApplicationSettings>");
        }

        public void Dispose()
        {
            // Deletes recursively, including the common folder and anything the configuration
            // wrote into it.
            Directory.Delete(Path, true);
        }
    }

    public class ConfigManagerTests
    {
        [Fact]
        public void ConfigurationLoadsFromXmlFilesAndStartupSettingsAreWrittenBack()
        {
            using (ConfFolder conf = new ConfFolder())
            {
                conf.Write("ApplicationDefinition.xml",
                    "<ApplicationDefinition><CheckLizenz>true</CheckLizenz><Programme><ProgrammModul>" +
                    "<ProgrammName>Rentenplanung</ProgrammName><Navigation><NavigationEntry>" +
                    "<KlassenName>Common_Base.Print.PrintSettings</KlassenName><AssemblieName>Common_Base.dll</AssemblieName>" +
                    "<DisplayText>Druck</DisplayText></NavigationEntry></Navigation></ProgrammModul></Programme></ApplicationDefinition>");
                conf.WriteApplicationSettings("<ApplicationName>Beratung</ApplicationName>");
                conf.Write("PersistenceSettings.xml", "<PersistenceSettings><PersistenceTarget>XMLFILE</PersistenceTarget><FileName>kunden.xml</FileName></PersistenceSettings>");

                // init reads the three files just written from the folder.
                ConfigManager.init(conf.Path, false);

                IConfig config = ConfigManager.getInstance();
                Assert.Equal("Beratung", config.getApplicationSettings().getApplicationName());
                Assert.Equal(PersistenceTarget.XMLFILE, config.getPersistenceSettings().getPersistenceTarget());
                Assert.Equal("kunden.xml", config.getPersistenceSettings().getFileName());
                ProgrammModul modul = config.getApplicationDefinition().getProgramme().get(0);
                Assert.Equal("Rentenplanung", modul.getProgrammName());
                Assert.Equal("Druck", modul.getNavigation().get(0).getDisplayText());

                // The first start writes StartupSettings.xml into <common>/Config; a saved change is read back.
                string startupFile = conf.Common + "Musterhaus" + System.IO.Path.DirectorySeparatorChar + "Common" + System.IO.Path.DirectorySeparatorChar + "Config" + System.IO.Path.DirectorySeparatorChar + "StartupSettings.xml";
                // The file lies in a fixed chain of subfolders below the common folder; its
                // existence right after init shows that loading wrote it.
                Assert.True(File.Exists(startupFile));
                StartupSettings startup = config.getStartupSettings();
                Assert.True(startup.isFirstApplicationStartup());
                startup.setFirstApplicationStartup(false);
                // Saving writes the cleared flag, and getInstance then returns settings with the
                // flag cleared.
                StartupSettingsUtil.save(startup);
                Assert.False(StartupSettingsUtil.getInstance().isFirstApplicationStartup());
            }
        }

        [Fact]
        public void MissingFilesGiveDefaultsAndOnlyTheFlaggedOnesAreCreated()
        {
            using (ConfFolder conf = new ConfFolder())
            {
                conf.Write("PersistenceSettings.xml", "<PersistenceSettings><PersistenceTarget>XMLFILE</PersistenceTarget></PersistenceSettings>");
                // The persistence file is written and then deleted, so it is absent when init
                // runs.
                File.Delete(conf.Path + "PersistenceSettings.xml");

                // With the second argument true and CreateFiles set by ConfFolder, init writes
                // default definition and settings files, while the persistence file stays absent
                // and its target defaults to LOCAL.
                ConfigManager.init(conf.Path, true);

                Assert.True(File.Exists(conf.Path + "ApplicationDefinition.xml"));
                Assert.True(File.Exists(conf.Path + "ApplicationSettings.xml"));
                Assert.False(File.Exists(conf.Path + "PersistenceSettings.xml"));
                Assert.Equal(PersistenceTarget.LOCAL, ConfigManager.getInstance().getPersistenceSettings().getPersistenceTarget());
                // The written defaults load again as they were.
                ApplicationSettings back = ApplicationSettingsUtil.getInstance(conf.Path);
                Assert.Equal("Common_Core.Model.SzenarioDaten.RentenbedarfProvider", back.getClassRentenbedarfProvider().getClassName());
                Assert.Equal("Common_Core.dll", back.getClassRentenbedarfProvider().getAssemblyName());
            }
            using (ConfFolder conf = new ConfFolder())
            {
                conf.WriteApplicationSettings();
                // With CreateFiles turned off before init, neither the definition nor the startup
                // file is written, and the startup settings still report a first start.
                AppContextProvider.CreateFiles = false;
                ConfigManager.init(conf.Path, false);
                Assert.False(File.Exists(conf.Path + "ApplicationDefinition.xml"));
                Assert.True(ConfigManager.getInstance().getStartupSettings().isFirstApplicationStartup());
                Assert.False(File.Exists(conf.Common + "Musterhaus" + System.IO.Path.DirectorySeparatorChar + "Common" + System.IO.Path.DirectorySeparatorChar + "Config" + System.IO.Path.DirectorySeparatorChar + "StartupSettings.xml"));
            }
        }
    }

    public class ClassReferenceTests
    {
        [Fact]
        public void NavigationEntryFromTheConfigurationInstantiatesTheClassItNames()
        {
            using (ConfFolder conf = new ConfFolder())
            {
                conf.Write("ApplicationDefinition.xml",
                    "<ApplicationDefinition><Programme><ProgrammModul><Navigation><NavigationEntry>" +
                    "<KlassenName>Common_Base.Print.PrintSettings</KlassenName><AssemblieName>Common_Base.dll</AssemblieName>" +
                    "</NavigationEntry></Navigation></ProgrammModul></Programme></ApplicationDefinition>");
                conf.WriteApplicationSettings();
                ConfigManager.init(conf.Path, false);

                NavigationEntry entry = ConfigManager.getInstance().getApplicationDefinition().getProgramme().get(0).getNavigation().get(0);
                // Creates an instance of the class the entry names, from the assembly it names, as
                // the checks on type name and assembly file confirm.
                object page = ClassReference.instantiate(entry);

                Assert.Equal("Common_Base.Print.PrintSettings", page.GetType().FullName);
                Assert.Equal("Common_Base.dll", System.IO.Path.GetFileName(page.GetType().Assembly.Location));
            }
        }

        [Fact]
        public void NoReferenceGivesNullAndAnUnknownClassFails()
        {
            using (ConfFolder conf = new ConfFolder())
            {
                conf.WriteApplicationSettings();
                ConfigManager.init(conf.Path, false);

                // A null reference gives null rather than an exception, while an unknown class
                // name in a known assembly throws.
                Assert.Null(ClassReference.instantiate(null));
                // No chart service is configured by default.
                Assert.Null(ClassReference.instantiate(ConfigManager.getInstance().getApplicationSettings().getChartService()));
                ClassReference unknown = new ClassReference();
                unknown.setClassName("Common_Base.Print.NoSuchClass");
                unknown.setAssemblyName("Common_Base.dll");
                Assert.ThrowsAny<Exception>(() => ClassReference.instantiate(unknown));
            }
        }
    }

    /// <summary>enums.xml lies in the application's conf folder, which the provider reads once.</summary>
    public sealed class EnumsXml : IDisposable
    {
        /// <summary>
        /// Building the fixture creates a conf folder and so also resets the application context.
        /// </summary>
        public readonly ConfFolder Conf = new ConfFolder();
        private readonly string enumsFile;

        public EnumsXml()
        {
            // Not-allowed pairs hide a value entirely, and other-text pairs replace the text given
            // in enums.xml.
            Conf.Write("ApplicationDefinition.xml",
                "<ApplicationDefinition>" +
                "<EnumsNotAllowed><EnumTextPair Type=\"Common_Base.Types.Chart.Enums.ChartImageFormat\" Name=\"GIF\" /></EnumsNotAllowed>" +
                "<EnumsOther><EnumTextPair Type=\"Common_Base.Types.Chart.Enums.ChartImageFormat\" Name=\"PNG\" Text=\"PNG-Bild\" /></EnumsOther>" +
                "</ApplicationDefinition>");
            Conf.WriteApplicationSettings();
            ConfigManager.init(Conf.Path, false);
            // The conf path comes from the loaded settings, so init has to run before enums.xml
            // can be placed; the folder may not exist yet and is created.
            string confPath = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            Directory.CreateDirectory(confPath);
            enumsFile = confPath + "enums.xml";
            // GIF has a text here, but the definition forbids it, which leaves JPG and PNG
            // available.
            File.WriteAllText(enumsFile, "<?xml version=\"1.0\" encoding=\"utf-8\"?>\n<ArrayOfEnumTextPair>" +
                "<EnumTextPair Type=\"Common_Base.Types.Chart.Enums.LegendPlacement\" Name=\"BOTTOM\" Text=\"unterhalb\" />" +
                "<EnumTextPair Type=\"Common_Base.Types.Chart.Enums.LegendPlacement\" Name=\"RIGHT\" Text=\"rechts\" />" +
                "<EnumTextPair Type=\"Common_Base.Types.Chart.Enums.ChartImageFormat\" Name=\"JPG\" Text=\"JPEG-Bild\" />" +
                "<EnumTextPair Type=\"Common_Base.Types.Chart.Enums.ChartImageFormat\" Name=\"GIF\" Text=\"GIF-Bild\" />" +
                "<EnumTextPair Type=\"Common_Base.Types.Chart.Enums.ChartImageFormat\" Name=\"PNG\" Text=\"Portable\" />" +
                "</ArrayOfEnumTextPair>");
        }

        public void Dispose()
        {
            // The enums file is deleted first, then the conf folder with everything below it.
            File.Delete(enumsFile);
            Conf.Dispose();
        }
    }

    public class EnumTextPairProviderTests : IClassFixture<EnumsXml>
    {
        public EnumTextPairProviderTests(EnumsXml enums)
        {
            // Runs before each test and reloads the configuration from the fixture's folder, so
            // each test reads the fixture's files even if a test of another class has loaded a
            // different folder in between.
            ConfigManager.init(enums.Conf.Path, false);
        }

        [Fact]
        public void EnumValuesGetTheirTextsFromEnumsXml()
        {
            Assert.Equal("unterhalb", LegendPlacement.BOTTOM.getEnumTextPair().getText());
            // A value with further names is looked up under its first name.
            Assert.Equal("unterhalb", LegendPlacement.BELOW.getEnumTextPair().getText());
            Assert.Equal("rechts", EnumTextPairProvider.getEnumTextPair(LegendPlacement.RIGHT).getText());
            // LEFT has no entry in enums.xml, so it gets no pair at all rather than a fallback
            // text.
            Assert.Null(LegendPlacement.LEFT.getEnumTextPair());
        }

        [Fact]
        public void NotAllowedValuesAreLeftOutAndOtherTextsReplaceTheFileText()
        {
            // GIF has a text in enums.xml, but the definition forbids it, so no pair comes back.
            Assert.Null(ChartImageFormat.GIF.getEnumTextPair());
            Assert.Equal("PNG-Bild", ChartImageFormat.PNG.getEnumTextPair().getText());

            // Of JPG, GIF and PNG, two remain once GIF is removed, with JPG first.
            var available = EnumTextPairProvider.getAvailableEnumsWithText(typeof(ChartImageFormat));
            Assert.Equal(2, available.size());
            Assert.Equal(ChartImageFormat.JPG, available.get(0).Key);
            Assert.Equal("JPEG-Bild", available.get(0).Value);

            // The display items follow the order of the array passed in, with GIF dropped: PNG,
            // then JPG.
            var display = EnumTextPairProvider.getDisplayItems(new[] { ChartImageFormat.PNG, ChartImageFormat.GIF, ChartImageFormat.JPG });
            Assert.Equal(2, display.size());
            Assert.Equal("PNG-Bild", display.get(0).Value);
            Assert.Equal("JPEG-Bild", display.get(1).Value);
        }
    }

    public class ChartTests
    {
        [Fact]
        public void CashFlowChartShowsYearlyContributionsAsOutflow()
        {
            Ansparphase jahr = new Ansparphase(2020);
            jahr.setNettobeitrag(1200m);
            ListJN<Ansparphase> ansparphase = new ListJN<Ansparphase>();
            ansparphase.add(jahr);
            StackColumnChartAngespartesKapitalCashFlow chart = new StackColumnChartAngespartesKapitalCashFlow();
            // One saving year with an empty payout list is enough to fill the first row of the
            // chart's table.
            chart.setData(ansparphase, new ListJN<Leistungsphase>(), false);
            // The net contribution of 1200 appears with a negative sign, as money paid out.
            Assert.Equal(-1200m, ((DataTable)chart.DataSource).Rows[0]["Nettobeitrag"]);
        }
    }
}
