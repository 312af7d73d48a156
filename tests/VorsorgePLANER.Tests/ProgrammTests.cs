using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Reflection.Emit;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;
using Common_Core.UserConfig;
using Common_UI.Application.Interfaces;
using Common_UI.LizenzCheck.Interface;
using Xunit;

// The configuration, the context and the main window are shared statics, so the tests run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace VorsorgePLANER.Tests
{
    /// <summary>
    /// The program as it stands behind its licence check: context and configuration as the runner sets them up
    /// (from the shipped conf folder beside the test's folder, which stands for the program's bin folder; the
    /// user data go to a temporary folder), then controller, main window and module navigation created from the
    /// configuration and joined as the loader joins them.
    /// </summary>
    public class ProgrammFixture : IDisposable
    {
        public readonly string Conf = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "conf")) + Path.DirectorySeparatorChar;
        public readonly string Daten = Path.Combine(Path.GetTempPath(), "VorsorgePLANER.Tests-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
        public readonly IController Controller;
        public readonly IView View;
        public readonly IModulNavigation Navigation;

        public ProgrammFixture()
        {
            XmlDocument settings = new XmlDocument();
            settings.Load(Conf + "ApplicationSettings.xml");
            XmlElement pfad = (XmlElement)settings.DocumentElement.SelectSingleNode("CommonPathAbsolute") ?? (XmlElement)settings.DocumentElement.AppendChild(settings.CreateElement("CommonPathAbsolute"));
            pfad.InnerText = Daten;
            settings.Save(Conf + "ApplicationSettings.xml");

            SetzeEinstiegsassembly();
            // The culture the program's Main sets on every thread.
            System.Globalization.CultureInfo.DefaultThreadCurrentCulture = System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            // The test's folder is not named bin, so it is taken as it is for the program's bin folder.
            AppContextProvider.UseBinPath = false;
            AppContextProvider.setApplicationContext(new Common_Core.ApplicationContext.AppContext());
            ConfigManager.init(Conf, false);
            AppContextProvider.getApplicationContext().init();
            UserConfigManager.init();

            ApplicationDefinition definition = ConfigManager.getInstance().getApplicationDefinition();
            // The program's bin folder is named with a closing separator, the test runner's folder without one.
            if (!AppDomain.CurrentDomain.BaseDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()))
            {
                for (int i = 0; i < definition.getGeneralResources().size(); i++)
                {
                    definition.getGeneralResources().set(i, Path.DirectorySeparatorChar + definition.getGeneralResources().get(i));
                }
            }
            Controller = (IController)ClassReference.instantiate(definition.getController());
            View = (IView)ClassReference.instantiate(definition.getView());
            Navigation = (IModulNavigation)ClassReference.instantiate(definition.getModulNavigation());
            View.registerController(Controller);
            View.addModulNavigation(Navigation);
            Controller.registerApplicationDefinition(definition);
            Controller.registerModulNavigation(Navigation);
            Controller.registerApplicationNavigation((IApplicationNavigation)View);
            Controller.registerView(View);
            Navigation.registerController(Controller);
            Controller.applicationStarted(View.getIsUnternehmen());
            ((Form)View).Show();
            System.Windows.Forms.Application.DoEvents();
        }

        /// <summary>
        /// The framework reads the program's version from the process's entry assembly, which the test host's
        /// domain lacks: a start assembly with the program's name and version, whose Main returns at once, is
        /// run in this domain and so becomes it.
        /// </summary>
        private void SetzeEinstiegsassembly()
        {
            if (Assembly.GetEntryAssembly() != null)
            {
                return;
            }
            Assembly programm = typeof(VorsorgePLANER.Program).Assembly;
            string version = ((AssemblyInformationalVersionAttribute)programm.GetCustomAttribute(typeof(AssemblyInformationalVersionAttribute))).InformationalVersion;
            AssemblyName name = new AssemblyName("VorsorgePLANER.Start") { Version = programm.GetName().Version };
            Directory.CreateDirectory(Daten);
            AssemblyBuilder start = AppDomain.CurrentDomain.DefineDynamicAssembly(name, AssemblyBuilderAccess.Save, Daten);
            start.SetCustomAttribute(new CustomAttributeBuilder(typeof(AssemblyInformationalVersionAttribute).GetConstructor(new[] { typeof(string) }), new object[] { version }));
            TypeBuilder typ = start.DefineDynamicModule(name.Name, name.Name + ".exe").DefineType("Start", TypeAttributes.Public);
            MethodBuilder main = typ.DefineMethod("Main", MethodAttributes.Public | MethodAttributes.Static, typeof(void), Type.EmptyTypes);
            main.GetILGenerator().Emit(OpCodes.Ret);
            typ.CreateType();
            start.SetEntryPoint(main);
            start.Save(name.Name + ".exe");
            AppDomain.CurrentDomain.ExecuteAssembly(Daten + name.Name + ".exe");
        }

        public void Dispose()
        {
            ((Form)View).Dispose();
            try { Directory.Delete(Daten, true); } catch (IOException) { }
        }
    }

    [CollectionDefinition("Programm")]
    public class ProgrammCollection : ICollectionFixture<ProgrammFixture> { }

    [Collection("Programm")]
    public class ProgrammTests
    {
        private readonly ProgrammFixture programm;

        public ProgrammTests(ProgrammFixture programm)
        {
            this.programm = programm;
        }

        public static IEnumerable<object[]> Module()
        {
            XmlDocument definition = new XmlDocument();
            definition.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "conf", "ApplicationDefinition.xml"));
            foreach (XmlNode id in definition.SelectNodes("/ApplicationDefinition/Programme/ProgrammModul/ProgrammIdentifier"))
            {
                yield return new object[] { id.InnerText };
            }
        }

        [Fact]
        public void EveryClassTheConfigurationNamesIsInTheProgramFolder()
        {
            List<string> fehlend = new List<string>();
            foreach (string datei in Directory.GetFiles(programm.Conf, "*.xml"))
            {
                foreach (Match eintrag in Regex.Matches(File.ReadAllText(datei), @"<KlassenName>([^<]+)</KlassenName>\s*<AssemblieName>([^<]+)</AssemblieName>"))
                {
                    string assembly = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, eintrag.Groups[2].Value);
                    if (!File.Exists(assembly) || Assembly.LoadFrom(assembly).GetType(eintrag.Groups[1].Value) == null)
                    {
                        fehlend.Add(Path.GetFileName(datei) + ": " + eintrag.Groups[1].Value + " in " + eintrag.Groups[2].Value);
                    }
                }
            }
            Assert.Empty(fehlend);
        }

        [Fact]
        public void TheLicenceCheckStaysInForce()
        {
            ApplicationDefinition definition = ConfigManager.getInstance().getApplicationDefinition();
            Assert.True(definition.isCheckLizenz());
            ILizenzCheck pruefung = (ILizenzCheck)ClassReference.instantiate(definition.getLizenzChecker());
            Assert.False(pruefung.isLicenseOK());
            Assert.False(pruefung.activate());
            Assert.True(pruefung.getDaysLeftForActivation() <= 0);
            Assert.IsAssignableFrom<Form>(ClassReference.instantiate(definition.getLizenzInfoScreen()));
        }

        [Fact]
        public void TheMainWindowOpensOnItsStartPageWithTheModulesInItsMenu()
        {
            Form hauptfenster = (Form)programm.View;
            Assert.True(hauptfenster.Visible);
            Control startseite = Finde(hauptfenster, "DrateMex.ApplicationControls.AVPCLStartseite");
            Assert.NotNull(startseite);
            Assert.True(startseite.Visible);
            ToolStripDropDownItem beratung = (ToolStripDropDownItem)Feld(hauptfenster, "tsbtnBeratungsauswahl");
            List<string> menue = new List<string>();
            foreach (ToolStripItem gruppe in beratung.DropDownItems)
            {
                foreach (ToolStripItem modul in ((ToolStripDropDownItem)gruppe).DropDownItems)
                {
                    menue.Add(((ProgrammModul)modul.Tag).getProgrammIdentifier());
                }
            }
            Assert.Equal(new[] { "ASt", "RRP", "FenleBex", "VER", "BRASANOR", "INVEST", "DRAMEVAN", "BAVCheck", "BAVGR2", "BIO", "BOPT", "ROPT", "EBT", "TORRAREL" }, menue.ToArray());
        }

        [Theory]
        [MemberData(nameof(Module))]
        public void EachModuleStartsOnItsFirstScreenWithItsNavigation(string id)
        {
            ProgrammModul modul = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(id);
            // The entries of the module opened before are dropped, as on "No" to the question whether to save them.
            programm.Controller.SetDataChanged(false);
            // A page switch that a module failing before left unfinished does not hold this one back.
            programm.View.getApplicationNavigationControl().IsInProgress = false;
            programm.Controller.applicationStarted(id == "BAVAGFR" || id == "VALNENO", modul);
            System.Windows.Forms.Application.DoEvents();

            Control maske = (Control)programm.Controller.getAktuellesControl();
            Assert.Equal(modul.getNavigation().get(0).getClassName(), maske.GetType().FullName);
            Assert.Same(programm.View, maske.FindForm());
            Assert.True(maske.Visible);
            Control navigation = (Control)programm.Navigation;
            Assert.True(navigation.Visible);
            // Each visible step of the module has its button in the navigation.
            foreach (NavigationEntry eintrag in modul.getNavigation())
            {
                Assert.Equal(eintrag.isVisible(), Finde(navigation, eintrag.getDisplayText(), true) != null);
            }
        }

        /// <summary>
        /// Started on a machine set to another culture (Mono with LANG unset), the program works in
        /// its users' culture, in which the quote engines read the dates handed to them: a customer
        /// born on 17 May 1980 gets the basic pension's quote. The start runs in a domain of its own
        /// and ends before the licence check, as its folder has no configuration beside it.
        /// </summary>
        [Fact]
        public void TheQuoteEnginesQuoteInTheCultureTheProgramStartsIn()
        {
            AppDomain domain = AppDomain.CreateDomain("Start", null, AppDomain.CurrentDomain.SetupInformation);
            try
            {
                Start start = (Start)domain.CreateInstanceAndUnwrap(typeof(Start).Assembly.FullName, typeof(Start).FullName);
                Assert.True(start.GnrQuoteIsValid());
            }
            finally
            {
                AppDomain.Unload(domain);
            }
        }

        public class Start : MarshalByRefObject
        {
            public bool GnrQuoteIsValid()
            {
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture;
                string vorher = Environment.CurrentDirectory;
                Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "bin")).FullName;
                try
                {
                    VorsorgePLANER.Program.Main(new string[0]);
                }
                finally
                {
                    Environment.CurrentDirectory = vorher;
                }
                SyraNor.Quotes.QuariNia.Products.GNR.GNR_Input input = new SyraNor.Quotes.QuariNia.Products.GNR.GNR_Input();
                input.LifeAssured = input.PolicyOwner = BriroBex.Common.CLHelper.generateClient(false, 46, Common_Base_Calc.Types.Enums.Geschlecht.WEIBLICH, false, false, string.Empty, "Erika", "Muster",
                    new EvraRia.Util.DateTimeJN(1980, 5, 17), null, null, "Architektin", 1, 1, false, Common_Base_Calc.Types.Enums.Berufsgruppe.ANGESTELLTE, string.Empty, string.Empty,
                    SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Allocation75To100, SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.AcademicDegree, 67);
                input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNR.PremiumType.Single_Prem;
                input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNR.CalculationBasis.SinglePremium;
                input.SinglePremium = 10000;
                input.RetirementAgeOrTerm = 67;
                input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNR.FundSelection.FENTATIA_APM;
                input.FENTATIAFundPercentage = 50;
                input.APMFundPercentage = 50;
                input.FundGrowthRate = BriroBex.Common.CLHelper.getIndexOfRendite(6);
                input.IndexationRate = "0%";
                return BriroBex.GNR.Calc_GNR.berechne_GNR(input, null).Quote.OutputValidationResult.IsValid;
            }
        }

        private static Control Finde(Control wurzel, string name, bool nachName = false)
        {
            foreach (Control kind in wurzel.Controls)
            {
                if (nachName ? kind.Name == name : kind.GetType().FullName == name)
                {
                    return kind;
                }
                Control gefunden = Finde(kind, name, nachName);
                if (gefunden != null)
                {
                    return gefunden;
                }
            }
            return null;
        }

        private static object Feld(object objekt, string name)
        {
            for (Type typ = objekt.GetType(); typ != null; typ = typ.BaseType)
            {
                FieldInfo feld = typ.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (feld != null)
                {
                    return feld.GetValue(objekt);
                }
            }
            throw new MissingFieldException(objekt.GetType().Name, name);
        }
    }
}
