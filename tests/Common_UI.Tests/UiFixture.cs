/*
 * Prepares once per test collection the environment that the dialogs read. It writes a settings
 * file and an application definition into a new temporary folder, then registers the application
 * context with a fixed calculation date. After that it initialises ConfigManager, the context and
 * the user configuration, in that order. Next it writes the enum text file into the configured
 * application path and copies the test output's templates into the configured templates path. The
 * static helpers reach private members of dialogs, and NeuerKunde builds a customer under the
 * module that the definition declares. Dispose removes the temporary folder.
 */
using System;
using System.IO;
using System.Reflection;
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

namespace Common_UI.Tests
{
    /// <summary>
    /// Starts the context and configuration as the program's runner does, on a temporary data
    /// folder; the program folder (the parent of this test's folder) gets an enums.xml naming every
    /// enum value by its name, and the resource assembly is named as in the configuration.
    /// </summary>
    public class UiFixture : IDisposable
    {
        /// <summary>
        /// Root ends with a directory separator, so later paths can be built by plain
        /// concatenation.
        /// </summary>
        public readonly string Root;
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();

        /// <summary>
        /// The test runner's startup folder has no trailing separator, which the program's has.
        /// </summary>
        private static readonly string ResourceDll = (AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()) ? "" : Path.DirectorySeparatorChar.ToString()) + "Res.dll";

        public UiFixture()
        {
            // The GUID in "N" format gives 32 hex digits without hyphens, so each fixture instance
            // writes to its own folder.
            Root = Path.Combine(Path.GetTempPath(), "Common_UI.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute></ApplicationSettings>");
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><GeneralResources><string>" + ResourceDll + "</string></GeneralResources>"
                + "<Programme><ProgrammModul><ProgrammIdentifier>RALNODOR</ProgrammIdentifier>"
                + "<ReportVorlage>ReportvorlageCommonRALNODOR.doc</ReportVorlage>"
                + "<SzenarioKlasse><KlassenName>Common_Core.Model.SzenarioDaten.AVCommonSzenario</KlassenName>"
                + "<AssemblieName>Common_Core.dll</AssemblieName></SzenarioKlasse></ProgrammModul></Programme>"
                + "</ApplicationDefinition>");

            // These settings are made before the context is registered and before configuration is
            // initialised, which read them.
            AppContextProvider.UseBinPath = false;
            Context.setBerechnungsdatum(new DateTimeJN(2020, 3, 1));
            AppContextProvider.setApplicationContext(Context);
            // This reads the two files written above, so it must come after they exist.
            ConfigManager.init(conf, false);
            Context.init();
            UserConfigManager.init();

            // The application path is joined to "conf" without a separator, so it is expected to
            // end with one.
            string programm = ConfigManager.getInstance().getApplicationSettings().getApplicationPath();
            Directory.CreateDirectory(programm + "conf");
            XMLSerializerJN.serialize(AlleEnumTexte(), programm + "conf" + Path.DirectorySeparatorChar + "enums.xml");
            string templates = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates();
            Directory.CreateDirectory(templates);
            // Every file under the test output's Templates folder is copied, overwriting earlier
            // copies. If that folder is missing, Directory.GetFiles throws and the fixture fails.
            foreach (string vorlage in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates")))
            {
                File.Copy(vorlage, templates + Path.GetFileName(vorlage), true);
            }
        }

        /// <summary>Each value of the enums of the model gets its own name as text.</summary>
        private static ListJN<EnumTextPair> AlleEnumTexte()
        {
            ListJN<EnumTextPair> texte = new ListJN<EnumTextPair>();
            // These four types serve only to reach their assemblies. Every enum in those
            // assemblies is listed.
            foreach (Type assemblyTyp in new[] { typeof(VIPA), typeof(Kunde), typeof(ConfigManager), typeof(ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten) })
            {
                foreach (Type typ in assemblyTyp.Assembly.GetTypes())
                {
                    if (typ.IsEnum)
                    {
                        foreach (string name in Enum.GetNames(typ))
                        {
                            // The text equals the identifier, so any enum shown through this file
                            // displays its own name.
                            texte.add(new EnumTextPair(typ.FullName, name, name));
                        }
                    }
                }
            }
            return texte;
        }

        /// <summary>
        /// A new customer as the program makes it, single, employed, with the module's scenario.
        /// </summary>
        public Kunde NeuerKunde()
        {
            // The customer is initialised before its prospect data is set.
            Kundenverwaltung verwaltung = Kundenverwaltung.getInstance();
            Kunde kunde = verwaltung.erzeugeNeuenKunden();
            kunde.init();
            kunde.getInteressent().setName("Musterfrau");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_weiblich);
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(4000m, 12m);
            // The module is looked up by the identifier written into the application definition in
            // the constructor. Its scenario class then selects the scenario that is loaded.
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RALNODOR"));
            SzenarioInformationen info = new SzenarioInformationen("Vorsorge", kunde.getAktuellesProgramm().getSzenarioKlasse());
            kunde.setSzenario((Szenario)verwaltung.ladeSzenario(kunde, info));
            // Registering the customer in the context makes it the one that dialogs built
            // afterwards find.
            Context.setKunde(kunde);
            return kunde;
        }

        /// <summary>A private field of a dialog, read as the dialog itself reads it.</summary>
        public static T Feld<T>(object dialog, string name)
        {
            // The loop walks up the base types, because GetField on a derived type does not return
            // private fields declared in its base classes.
            Type typ = dialog.GetType();
            while (typ != null)
            {
                FieldInfo feld = typ.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
                if (feld != null)
                {
                    // The cast must match exactly. A value-type field such as an int can only be
                    // unboxed to that same type, otherwise an InvalidCastException is thrown.
                    return (T)feld.GetValue(dialog);
                }
                typ = typ.BaseType;
            }
            // The exception names the dialog's most-derived type.
            throw new MissingFieldException(dialog.GetType().Name, name);
        }

        /// <summary>Calls a handler or method of a dialog as its events do.</summary>
        public static void Aufruf(object dialog, string name, params object[] args)
        {
            Type typ = dialog.GetType();
            while (typ != null)
            {
                // DeclaredOnly checks each level for its own methods. If a level has two methods
                // of this name, GetMethod throws AmbiguousMatchException.
                MethodInfo methode = typ.GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (methode != null)
                {
                    // Any exception thrown by the handler reaches the test wrapped in a
                    // TargetInvocationException.
                    methode.Invoke(dialog, args);
                    return;
                }
                typ = typ.BaseType;
            }
            throw new MissingMethodException(dialog.GetType().Name, name);
        }

        public void Dispose()
        {
            // Only IOException is ignored, so a folder still in use does not fail the run. Other
            // exceptions propagate.
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>
    /// All test classes marked with the "UI" collection share this one UiFixture, and xUnit does
    /// not run them in parallel with each other.
    /// </summary>
    [CollectionDefinition("UI")]
    public class UiCollection : ICollectionFixture<UiFixture> { }
}
