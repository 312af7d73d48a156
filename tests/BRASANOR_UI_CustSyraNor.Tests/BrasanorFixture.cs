using System;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Threading;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.IO;
using EvraRia.Util;
using Xunit;

// The quote engines load their rates once per process into shared tables; the tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace BRASANOR_UI_CustSyraNor.Tests
{
    /// <summary>
    /// Starts context and configuration as the program's runner does, on a temporary data folder,
    /// with the BRASANOR module on the customer's scenario class, the image assembly, the chart
    /// service and the module's report template; each enum value gets its name as text.
    /// </summary>
    public class BrasanorFixture : IDisposable
    {
        // The resource assemblies are named relative to the program's folder, which may lack the
        // closing separator.
        private static readonly string Programmordner = AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()) ? "" : Path.DirectorySeparatorChar.ToString();

        public readonly string Root;
        private readonly string appConf;
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();

        public BrasanorFixture()
        {
            Root = Path.Combine(Path.GetTempPath(), "BRASANOR_UI_CustSyraNor.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute><UseVersicherungsbeginn>true</UseVersicherungsbeginn>"
                + "<ChartService><KlassenName>UltraChartService.Factory.UltraChartingFactory</KlassenName><AssemblieName>UltraChartService.dll</AssemblieName></ChartService>"
                + "</ApplicationSettings>");
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><Programme><ProgrammModul><ProgrammIdentifier>BRASANOR</ProgrammIdentifier><ProgrammName>Finanzierung</ProgrammName>"
                + "<SzenarioKlasse><KlassenName>BRASANOR_Core_CustSyraNor.Model.SzenarioDaten.BRASANORSzenarioSyraNor</KlassenName>"
                + "<AssemblieName>BRASANOR_Core_CustSyraNor.dll</AssemblieName></SzenarioKlasse></ProgrammModul></Programme>"
                + "<GeneralResources><string>" + Programmordner + "Res.dll</string></GeneralResources>"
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
            XMLSerializerJN.serialize(AlleEnumTexte(), Path.Combine(appConf, "enums.xml"));
            UserConfigManager.init();

            string templates = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates();
            Directory.CreateDirectory(templates);
            foreach (string vorlage in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates")))
            {
                File.Copy(vorlage, templates + Path.GetFileName(vorlage), true);
            }
        }

        private static ListJN<EnumTextPair> AlleEnumTexte()
        {
            ListJN<EnumTextPair> texte = new ListJN<EnumTextPair>();
            foreach (Type assemblyTyp in new[] { typeof(VIPA), typeof(Kunde), typeof(ConfigManager), typeof(Tool_Core.BRASANOR.Types.Enums.Tarif) })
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
        /// A new customer as the program makes it (employed, 4,000 a month), with the module's
        /// scenario opened as the program opens a module.
        /// </summary>
        public BRASANORSzenarioSyraNor Oeffne(DateTimeJN geburtsdatum)
        {
            Kunde kunde = Kundenverwaltung.getInstance().erzeugeNeuenKunden();
            kunde.init();
            kunde.getInteressent().setName("Muster");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_weiblich);
            kunde.getInteressent().setGeburtsdatum(geburtsdatum);
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.ANGESTELLTE);
            kunde.getInteressent().setPflichtversorgung(Pflichtversorgung.Gesetzliche_Rentenversicherung);
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(4000m, 12m);
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BRASANOR"));
            SzenarioInformationen info = new SzenarioInformationen("Test", kunde.getAktuellesProgramm().getSzenarioKlasse());
            Context.setKunde(kunde);
            kunde.setSzenario(Kundenverwaltung.getInstance().ladeSzenario(kunde, info));
            return (BRASANORSzenarioSyraNor)kunde.getSzenario();
        }

        /// <summary>A private field of a screen, read as the screen itself reads it.</summary>
        public static T Feld<T>(object objekt, string name)
        {
            for (Type typ = objekt.GetType(); typ != null; typ = typ.BaseType)
            {
                FieldInfo feld = typ.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (feld != null)
                {
                    return (T)feld.GetValue(objekt);
                }
            }
            throw new MissingFieldException(objekt.GetType().Name, name);
        }

        /// <summary>Calls a handler or method of a screen as its events do.</summary>
        public static object Aufruf(object objekt, string name, params object[] args)
        {
            for (Type typ = objekt.GetType(); typ != null; typ = typ.BaseType)
            {
                MethodInfo methode = typ.GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (methode != null)
                {
                    return methode.Invoke(objekt, args);
                }
            }
            throw new MissingMethodException(objekt.GetType().Name, name);
        }

        public void Dispose()
        {
            File.Delete(Path.Combine(appConf, "enums.xml"));
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>
    /// Runs each test in the culture the programs set, in which the engines read their
    /// day-month-year dates and the screens their percentages.
    /// </summary>
    [Collection("BRASANOR")]
    public abstract class BrasanorTest : IDisposable
    {
        protected readonly BrasanorFixture fixture;
        private readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture;

        protected BrasanorTest(BrasanorFixture fixture)
        {
            this.fixture = fixture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        }

        public void Dispose()
        {
            Thread.CurrentThread.CurrentCulture = culture;
        }
    }

    [CollectionDefinition("BRASANOR")]
    public class BrasanorCollection : ICollectionFixture<BrasanorFixture> { }
}
