/*
 * Sets up one shared UI test environment in a new temporary folder. It writes application settings
 * and a definition listing each module's scenario class and screen navigation, then starts the
 * application context and configuration on them. Tests then call NeuerKunde to make and register a
 * customer for a module, and Zeige to build that module's screen at a navigation index in a fresh
 * form. Zeige reads the customer NeuerKunde put in Context, so NeuerKunde must come first. Static
 * helpers find controls by designer name or by field and read the amounts they show. Dispose
 * removes the form and the temporary files.
 */
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using Common_UI.Application.Interfaces;
using EvraRia.Util;
using Xunit;

namespace Tool_UI.Tests
{
    /// <summary>
    /// Starts context and configuration as the program's runner does, on a temporary data folder,
    /// with each module's scenario class and navigation (its screens in Tool_UI.dll) in the
    /// application definition; opens a module's screen as the controller does.
    /// </summary>
    public class UIFixture : IDisposable
    {
        /// <summary>Module, scenario class, screens in navigation order.</summary>
        public static readonly string[][] Module =
        {
            new[] { "ALVOVIA", "Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario", "Personendaten", "Beitraege", "Ergebnis" },
            new[] { "ASt", "Tool_Core.ASt.Model.SzenarioDaten.AStRechnerSzenario", "Einkommen", "Empfehlung", "Auswertung" },
            new[] { "BAVArbG", "Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbGSzenario", "Daten", "ErgebnisBAV", "Auswertung" },
            new[] { "BAVCheck", "Tool_Core.BAVCheck.Model.SzenarioDaten.BAVCheckSzenario", "Vorgaben", "AnlageWuensche", "Einkommen", "Empfehlung", "Auswertung" },
            new[] { "BAVGR2", "Tool_Core.BAVGR2.Model.SzenarioDaten.BAVGRSzenario2", "PersonenDaten", "Einkommen", "Empfehlung", "Auswertung" },
            new[] { "BRASANOR", "Tool_Core.BRASANOR.Model.SzenarioDaten.BRASANORSzenario", "PersonenDaten", "Finanzierungsdaten", "Rentenversicherung", "Empfehlung", "Auswertung" },
            new[] { "BRINONO", "Tool_Core.BRINONO.Model.SzenarioDaten.BRINONOSzenario", "Rentenbedarf", "Versorgungssituation", "Versorgungsluecke", "Auswahl", "Umsetzung", "Auswertung" },
            new[] { "DRAMEVAN", "Tool_Core.DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario", "Versorgungsbedarf", "Auswahl", "Umsetzung", "VersorgungsAuswertungTabelle", "Auswertung" },
            new[] { "ELLEREL", "Tool_Core.ELLEREL.Model.SzenarioDaten.ELLERELSzenario", "PersonenDaten", "Einkommen", "Nebenkosten", "Ausfinanzierung", "Auswertung" },
            new[] { "FPR", "Tool_Core.FPR.Model.SzenarioDaten.FPRSzenario", "Einkommen", "Beitragsvorgabe", "Renditevergleich", "Auswertung" },
            new[] { "FenleBex", "Tool_Core.FenleBex.Model.SzenarioDaten.FenleBexSzenario", "Einkommen", "Empfehlung", "Nettoaufwand", "Auswertung" },
            new[] { "KVNR", "Tool_Core.KVNR.Model.SzenarioDaten.KVNRSzenario", "Einkommen", "Empfehlung", "Auswertung" },
            new[] { "PVR", "Tool_Core.PVR.Model.Szenariodaten.PVRSzenario", "Auswertung" },
            new[] { "RA", "Tool_Core.RisikoAnalyse.Model.Szenariodaten.RisikoAnalyseSzenario", "Risikodaten", "Auswertung" },
            new[] { "RALNODOR", "Common_Core.Model.SzenarioDaten.AVCommonSzenario", "Berufsunfaehigkeit", "Lebenseinkommen", "Versorgungsbedarf", "Auswertung" },
            new[] { "RRP", "Tool_Core.Ruerup.Model.SzenarioDaten.RuerupSzenario", "Einkommen", "Empfehlung", "Auswertung" },
            new[] { "TALVANEX", "Common_Core.Model.SzenarioDaten.AVCommonSzenario", "Versorgungsbedarf", "Auswertung" },
            new[] { "TELRIDEX", "Tool_Core.Riester.Model.SzenarioDaten.RiesterSzenario", "Einkommen", "Empfehlung", "Auswertung" },
            new[] { "UKR", "Tool_Core.UKR.Model.SzenarioDaten.UKRSzenario", "Beitragsvorgabe", "Renditevergleich" },
            new[] { "VALNENO", "Tool_Core.VALNENO.Model.Szenariodaten.VALNENOSzenario", "Vorgaben", "Kampagne", "Umsetzung", "Einzelberatung" },
            new[] { "VER", "Tool_Core.VER.Model.SzenarioDaten.VERSzenario", "Ersparnis", "Wiederanlage", "Auswertung" },
            new[] { "WELDEBEX", "Tool_Core.WELDEBEX.Model.SzenarioDaten.WELDEBEXSzenario", "Einkommen", "VorauszahlungKVPV", "Auswertung" },
            new[] { "WRR", "Tool_Core.WRR.Model.SzenarioDaten.WRRSzenario", "PersonenDaten", "Einkommen", "WuenscheZiele", "WRRVorteil", "Auswertung" },
        };

        /// <summary>
        /// Temporary folder of this fixture; it ends with a separator and is written as is into
        /// CommonPathAbsolute.
        /// </summary>
        public readonly string Root;
        /// <summary>
        /// Configuration folder read back from the application settings after start-up; enums.xml
        /// is written there and deleted from there.
        /// </summary>
        private readonly string appConf;
        /// <summary>
        /// Context shared with AppContextProvider; it holds the calculation date and the customer
        /// NeuerKunde sets.
        /// </summary>
        public readonly Common_Core.ApplicationContext.AppContext Context = new Common_Core.ApplicationContext.AppContext();
        /// <summary>
        /// Form hosting the screen last shown by Zeige. Only the latest form is kept, and the next
        /// Zeige or Dispose disposes it.
        /// </summary>
        private Form form;

        public UIFixture()
        {
            // Example: the temp path + "Tool_UI.Tests-" + 32 hex digits + separator, so parallel
            // or leftover runs never share a folder.
            Root = Path.Combine(Path.GetTempPath(), "Tool_UI.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            string conf = Path.Combine(Root, "conf");
            Directory.CreateDirectory(conf);
            File.WriteAllText(Path.Combine(conf, "ApplicationSettings.xml"),
                "<ApplicationSettings><CommonPathAbsolute>" + Root + "</CommonPathAbsolute>"
                + "<ChartService><KlassenName>UltraChartService.Factory.UltraChartingFactory</KlassenName>"
                + "<AssemblieName>UltraChartService.dll</AssemblieName></ChartService>"
                + "<UISettings><Versorgungswege>" + Versorgungswege() + "</Versorgungswege></UISettings></ApplicationSettings>");
            string programme = "";
            foreach (string[] modul in Module)
            {
                string navigation = "";
                // Entries start at position 2 of each row, so Index counts from 0. For ALVOVIA,
                // Personendaten gets Index 0 and IndexNext 1, and Ergebnis gets Index 2 and
                // IndexNext 3.
                for (int i = 2; i < modul.Length; i++)
                {
                    navigation += "<NavigationEntry><Index>" + (i - 2) + "</Index><IndexNext>" + (i - 1) + "</IndexNext>"
                        + "<KlassenName>Tool_UI." + modul[0] + ".ApplicationControls." + modul[i] + "</KlassenName>"
                        + "<AssemblieName>Tool_UI.dll</AssemblieName></NavigationEntry>";
                }
                // The scenario class is taken from Tool_Core.dll when its name starts with
                // "Tool_Core", otherwise from Common_Core.dll, as for RALNODOR and TALVANEX.
                programme += "<ProgrammModul><ProgrammIdentifier>" + modul[0] + "</ProgrammIdentifier>"
                    + "<SzenarioKlasse><KlassenName>" + modul[1] + "</KlassenName><AssemblieName>"
                    + (modul[1].StartsWith("Tool_Core") ? "Tool_Core.dll" : "Common_Core.dll") + "</AssemblieName></SzenarioKlasse>"
                    + "<Navigation>" + navigation + "</Navigation></ProgrammModul>";
            }
            // Res.dll gets a leading separator only when the test assembly's base directory lacks
            // a trailing one.
            File.WriteAllText(Path.Combine(conf, "ApplicationDefinition.xml"),
                "<ApplicationDefinition><GeneralResources><string>" + (AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()) ? "" : Path.DirectorySeparatorChar.ToString()) + "Res.dll</string></GeneralResources>"
                + "<Programme>" + programme + "</Programme></ApplicationDefinition>");

            // Classes named in the configuration are loaded from the folder of this test assembly.
            AppContextProvider.UseBinPath = false;
            // The calculation date is fixed at 1 March 2020, so ages and year-based values come
            // out the same on every run. It is set before the context is registered.
            Context.setBerechnungsdatum(new DateTimeJN(2020, 3, 1));
            AppContextProvider.setApplicationContext(Context);
            // Reads the two files just written from conf, then initialises the context on that
            // configuration.
            ConfigManager.init(conf, false);
            Context.init();

            appConf = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath();
            Directory.CreateDirectory(appConf);
            // The display texts of the enum values the screens list: here each value's name.
            StringBuilder enums = new StringBuilder("<ArrayOfEnumTextPair>");
            // Every enum type in the assemblies of these four types is listed, each value mapped
            // to its own name.
            foreach (Type t in new[] { typeof(VIPA), typeof(Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario),
                typeof(Common_Core.Model.Kundendaten.Kunde), typeof(ConfigManager) })
            {
                foreach (Type e in t.Assembly.GetTypes())
                {
                    if (!e.IsEnum) continue;
                    foreach (string name in Enum.GetNames(e))
                    {
                        enums.Append("<EnumTextPair Type=\"" + e.FullName + "\" Name=\"" + name + "\" Text=\"" + name + "\" />");
                    }
                }
            }
            // Written before UserConfigManager.init is called.
            File.WriteAllText(Path.Combine(appConf, "enums.xml"), enums.Append("</ArrayOfEnumTextPair>").ToString());
            UserConfigManager.init();
        }

        /// <summary>All pension routes the modules offer, switched on.</summary>
        private static string Versorgungswege()
        {
            string wege = "";
            foreach (System.Reflection.PropertyInfo p in typeof(Common_Base.Config.Entities.Types.CustomSettingsVersorgungswege).GetProperties())
            {
                // Takes every public property whose name starts with "IsVersorgungsweg" and ends
                // with "Supported", and writes it as an element with the value true.
                if (p.Name.StartsWith("IsVersorgungsweg") && p.Name.EndsWith("Supported"))
                {
                    wege += "<" + p.Name + ">true</" + p.Name + ">";
                }
            }
            return wege;
        }

        /// <summary>
        /// A new customer as the program makes it (employed, born 1980, 4,000 a month, with the
        /// module's new-customer presets) with the module's scenario opened.
        /// </summary>
        public Kunde NeuerKunde(string modul)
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
            // The presets class is looked up by name in the Tool_UI assembly. Assembly.GetType
            // returns null when a module has none, and the customer then keeps only the values set
            // above.
            Type voreinstellung = typeof(Tool_UI.ALVOVIA.ApplicationControls.Ergebnis).Assembly.GetType("Tool_UI." + modul + ".Application.VoreinstellungenNeuKunde");
            if (voreinstellung != null)
            {
                ((IVoreinstellungenNeuKunde)Activator.CreateInstance(voreinstellung)).setVoreinstellungenNeukunde(kunde);
            }
            // The program module comes from the written application definition, so the identifier
            // must be one of the first entries in Module.
            kunde.setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(modul));
            SzenarioInformationen info = new SzenarioInformationen("Test", kunde.getAktuellesProgramm().getSzenarioKlasse());
            // The customer is put into the context before its scenario is loaded. The scenario
            // information is named "Test" and uses the module's scenario class.
            Context.setKunde(kunde);
            kunde.setSzenario(Kundenverwaltung.getInstance().ladeSzenario(kunde, info));
            return kunde;
        }

        /// <summary>
        /// Shows the module's screen at the navigation index, as the controller does: made from
        /// its navigation entry, registered for the customer's changes and filled (init).
        /// </summary>
        public Control Zeige(int index)
        {
            if (form != null)
            {
                // Disposing the old form also disposes the screen it hosts.
                form.Dispose();
            }
            ProgrammModul modul = Context.getKunde().getAktuellesProgramm();
            NavigationEntry eintrag = ConfigManager.getInstance().getApplicationDefinition()
                .getProgrammModul(modul.getProgrammIdentifier()).getNavigation().get(index);
            IControl control = (IControl)ClassReference.instantiate(eintrag);
            // The stub Controller takes the screen's callbacks and ignores them.
            control.SetController(new Controller());
            control.NavigationsEintrag = eintrag;
            // init runs before the control is placed on a form and shown.
            control.init();
            form = new Form();
            form.Controls.Add((Control)control);
            form.Show();
            return (Control)control;
        }

        /// <summary>The screen's control of the given name.</summary>
        public static T Feld<T>(Control screen, string name) where T : Control
        {
            // Searches all nested controls and returns the first match. A name that matches
            // nothing throws IndexOutOfRangeException.
            return (T)screen.Controls.Find(name, true)[0];
        }

        /// <summary>A control the screen keeps in a field of its own (no designer name).</summary>
        public static T Privat<T>(object screen, string field)
        {
            // Walks up the base types because a derived type's GetField does not return private
            // fields declared in a base class. A field found nowhere raises ArgumentException with
            // its name.
            for (Type t = screen.GetType(); t != null; t = t.BaseType)
            {
                System.Reflection.FieldInfo f = t.GetField(field, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Public);
                if (f != null) return (T)f.GetValue(screen);
            }
            throw new ArgumentException(field);
        }

        /// <summary>Enters and leaves the field as the user does, so its Validated handler takes the entry.</summary>
        public static void Validiere(Control feld)
        {
            // OnEnter is raised before OnValidated, in the order a user's focus change produces.
            // Both are protected, hence the reflection.
            typeof(Control).GetMethod("OnEnter", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic)
                .Invoke(feld, new object[] { EventArgs.Empty });
            typeof(Control).GetMethod("OnValidated", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic)
                .Invoke(feld, new object[] { EventArgs.Empty });
        }

        /// <summary>The amount an input field of the screen shows.</summary>
        public static decimal Wert(Control screen, string name)
        {
            return Betrag(Feld<Control>(screen, name));
        }

        /// <summary>The amount an input field shows.</summary>
        public static decimal Betrag(Control feld)
        {
            // A decimal Value property is preferred, and an object-typed Value is used otherwise.
            // A null value converts to 0.
            System.Reflection.PropertyInfo value = feld.GetType().GetProperty("Value", typeof(decimal)) ?? feld.GetType().GetProperty("Value", typeof(object));
            return Convert.ToDecimal(value.GetValue(feld));
        }

        public void Dispose()
        {
            if (form != null)
            {
                form.Dispose();
            }
            // appConf is read from the configuration rather than built from Root, so its file is
            // deleted by its own path.
            File.Delete(Path.Combine(appConf, "enums.xml"));
            // An IOException while deleting the folder is swallowed, so Dispose does not fail when
            // a file is still held open.
            try { Directory.Delete(Root, true); } catch (IOException) { }
        }
    }

    /// <summary>The controller's part the screens call back into; this one has no main window to update.</summary>
    public class Controller : IController
    {
        /// <summary>
        /// add and remove discard the handler, so nothing the screens subscribe is ever raised.
        /// </summary>
        public event Common_UI.Delegates.NavigationChanged NavigationGeaendert { add { } remove { } }
        public event Common_UI.Delegates.ModulChanged ModulGeaendert { add { } remove { } }
        public event Common_UI.Delegates.RefreshNavigation RefreshNavigation { add { } remove { } }
        public void registerApplicationDefinition(Common_Base.Config.Entities.ApplicationDefinition definition) { }
        public void registerView(IView view) { }
        public void registerModel() { }
        public void registerControl(IControl control) { }
        public void deregisterControl(IControl control) { }
        public void registerModulNavigation(IModulNavigation modulNavigation) { }
        public void registerApplicationNavigation(IApplicationNavigation appNavigation) { }
        public void applicationStarted(bool isUnternehmen) { }
        public void applicationStarted(bool isUnternehmen, ProgrammModul programmModul) { }
        /// <summary>
        /// No current control: null is returned to any screen that asks.
        /// </summary>
        public IControl getAktuellesControl() { return null; }
        public void SetDataChanged(bool value) { }
        public void SetKundenName(string data) { }
        public void checkView() { }
        public void fireRefreshNavigationChanged(EvraRia.Collection.Interfaces.IListJN<NavigationEntry> navigation) { }
    }

    /// <summary>
    /// xUnit creates one UIFixture for every class marked [Collection("UI")], passes it to their
    /// constructors and disposes it after the last of them. Tests of one collection do not run in
    /// parallel, which keeps the shared Context and form single-user.
    /// </summary>
    [CollectionDefinition("UI")]
    public class UICollection : ICollectionFixture<UIFixture> { }
}
