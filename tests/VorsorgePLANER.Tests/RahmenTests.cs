using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.ApplicationContext;
using Common_UI.Application;
using Xunit;

namespace VorsorgePLANER.Tests
{
    /// <summary>
    /// Jobs of the program's frame as a user reaches them: the end after the licence refusal, the quotes program
    /// from the start page, the texts of the licence screens and closing the window. Dialogs the program opens are
    /// taken in (with the text they show) and closed as by their window's close button.
    /// </summary>
    [Collection("Programm")]
    public class RahmenTests : IDisposable
    {
        private readonly ProgrammFixture programm;
        private readonly List<string> dialoge = new List<string>();

        public RahmenTests(ProgrammFixture programm)
        {
            this.programm = programm;
            System.Windows.Forms.Application.Idle += SchliesseDialoge;
        }

        public void Dispose()
        {
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
        }

        private void SchliesseDialoge(object sender, EventArgs e)
        {
            foreach (Form dialog in new List<Form>(System.Linq.Enumerable.OfType<Form>(System.Windows.Forms.Application.OpenForms)))
            {
                if (dialog.Modal && dialog.DialogResult == DialogResult.None)
                {
                    RichTextBox text = Feld(dialog, "richTextBox1") as RichTextBox;
                    dialoge.Add(dialog.GetType().Name + (text == null ? "" : ": " + text.Text.Trim()));
                    dialog.DialogResult = DialogResult.Cancel;
                }
            }
        }

        /// <summary>The loader ends after the activation screen and the expired screen are closed (no licence).</summary>
        [Fact]
        public void TheProgramEndsAfterTheLicenceRefusal()
        {
            bool wartet = false;
            int takte = 0;
            using (Timer uhr = new Timer { Interval = 500 })
            {
                // A loader that does not end runs a message loop without a window; after 5 s it is ended here.
                uhr.Tick += delegate
                {
                    if (dialoge.Exists(d => d.StartsWith("LizenzExpiredScreen")) && ++takte == 10)
                    {
                        wartet = true;
                        System.Windows.Forms.Application.ExitThread();
                    }
                };
                uhr.Start();
                new ApplicationLoader().startApplication(new string[0]);
            }
            Assert.False(wartet);
            Assert.Equal(new[] { "LizenzInfoScreenExtended: Lizenzinformation", "LizenzExpiredScreen" },
                dialoge.ConvertAll(d => d.Split('\n')[0]).ToArray());
        }

        /// <summary>Start page, "Berechnungssoftware", "Berechnungssoftware starten": the quotes program beside the program starts.</summary>
        [Fact]
        public void TheStartPageStartsTheQuotesProgram()
        {
            // The program's folder is named with a closing separator, the runner's folder without one (see the fixture).
            AppDomainSetup ordner = (AppDomainSetup)typeof(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(AppDomain.CurrentDomain);
            string runner = ordner.ApplicationBase;
            ordner.ApplicationBase = runner.TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
            string exe = AppDomain.CurrentDomain.BaseDirectory + "AngebotVALBEREL.exe";
            Control startseite = Finde((Control)programm.View, c => c is DrateMex.ApplicationControls.AVPCLStartseite);
            Klicke((Control)Feld(startseite, "lnkAngebot"));
            Klicke(Finde(startseite, c => "Angebotssoftware".Equals(c.Tag)));
            ordner.ApplicationBase = runner;
            List<Process> gestartet = new List<Process>();
            for (int i = 0; i < 50 && gestartet.Count == 0; i++)
            {
                System.Threading.Thread.Sleep(100);
                foreach (Process p in Process.GetProcesses())
                {
                    try { if (File.ReadAllText("/proc/" + p.Id + "/cmdline").Contains(exe)) gestartet.Add(p); }
                    catch (IOException) { }
                }
            }
            gestartet.ForEach(p => p.Kill());
            Assert.Empty(dialoge);
            Assert.NotEmpty(gestartet);
        }

        /// <summary>The licence conditions and the privacy statement of the help menu show their shipped texts.</summary>
        [Fact]
        public void TheHelpMenuShowsTheLicenceAndPrivacyTexts()
        {
            ((ToolStripMenuItem)Feld(programm.View, "lizenzbedingungenToolStripMenuItem")).PerformClick();
            ((ToolStripMenuItem)Feld(programm.View, "datenschutzerklaerungToolStripMenuItem")).PerformClick();
            Assert.Equal(new[] { "RTFInfoBox: Lizenzbedingungen", "RTFInfoBox: Datenschutzerklärung" },
                dialoge.ConvertAll(d => d.Split('\n')[0]).ToArray());
        }

        /// <summary>
        /// Closing the window validates every field of its screen first (as Mono closes a window): on Personendaten
        /// of a customer without partner the partner's hidden fields have no record and take nothing.
        /// </summary>
        [Fact]
        public void PersonendatenOfACustomerWithoutPartnerLetTheWindowClose()
        {
            programm.Controller.SetDataChanged(false);
            programm.View.getApplicationNavigationControl().IsInProgress = false;
            ((IAppContextData)AppContextProvider.getApplicationContext()).setKunde(null);
            programm.Controller.applicationStarted(false, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ASt"));
            System.Windows.Forms.Application.DoEvents();
            Assert.IsType<Common_UI.ApplicationControls.PersonenDaten>(programm.Controller.getAktuellesControl());
            Assert.Null(((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getEhegatte());
            Assert.True(((Form)programm.View).ValidateChildren());
        }

        /// <summary>
        /// Personendaten of an unmarried customer offers the occupations the screens' code handles by readable
        /// names, and for the one chosen its pension cover; and each state once by its name, which the tax and
        /// pension rules read (Mecklenburg-Vorpommern's flat church tax, East Berlin a new state).
        /// </summary>
        [Fact]
        public void PersonendatenOffersReadableOccupationsAndTheirPensionCover()
        {
            programm.Controller.SetDataChanged(false);
            programm.View.getApplicationNavigationControl().IsInProgress = false;
            ((IAppContextData)AppContextProvider.getApplicationContext()).setKunde(null);
            programm.Controller.applicationStarted(false, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("UKR"));
            System.Windows.Forms.Application.DoEvents();
            object maske = programm.Controller.getAktuellesControl();
            var beruf = (Infragistics.Win.UltraWinEditors.UltraComboEditor)Feld(maske, "BerufsgruppeVI");
            Assert.Equal(51, ((BindingSource)beruf.DataSource).Count);
            Assert.Equal(-1, beruf.FindStringExact("A9"));
            beruf.SelectedIndex = beruf.FindStringExact("Gesellschafter-Geschäftsführer (sozialversicherungsfrei)");
            Assert.Equal(Common_Base_Calc.Types.Enums.Berufsgruppe.SOZIALVERSICHERUNGSFREIER_GGF, ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getInteressent().getBerufsgruppe());
            Assert.Equal("Nur berufsständisch rentenversichert", ((Control)Feld(maske, "PflichtversorgungVI")).Text);
            var land = (Infragistics.Win.UltraWinEditors.UltraComboEditor)Feld(maske, "cbBundesland");
            Assert.Equal(18, ((BindingSource)land.DataSource).Count);
            land.SelectedIndex = land.FindStringExact("Mecklenburg-Vorpommern");
            Common_Base_Calc.Types.Enums.Bundesland? gewaehlt = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getBundesland();
            Assert.Equal(0.05m, ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(2016).getKirchensteuerSatzPauschal(gewaehlt));
            land.SelectedIndex = land.FindStringExact("Berlin (Ost)");
            Assert.True(Common_Base_Calc.Util.CommonUtils.isNeuesBundesland(((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getBundesland()));
        }

        private static void Klicke(Control knopf)
        {
            typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(knopf, new object[] { EventArgs.Empty });
            System.Windows.Forms.Application.DoEvents();
        }

        private static Control Finde(Control wurzel, Predicate<Control> passt)
        {
            foreach (Control kind in wurzel.Controls)
            {
                Control gefunden = passt(kind) ? kind : Finde(kind, passt);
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
            return null;
        }
    }
}
