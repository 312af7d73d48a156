using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationFrames;
using EvraRia.Util;
using Raccoom.Windows.Forms;
using Xunit;

namespace VorsorgePLANER.Tests
{
    /// <summary>
    /// Jobs of the main window's frame, run from its menus as a user runs them behind the licence check; the
    /// dialogs they open are worked while they are shown, and every other dialog is taken in and closed.
    /// </summary>
    [Collection("Programm")]
    public class RahmenMenueTests : IDisposable
    {
        private readonly ProgrammFixture programm;
        private readonly List<Form> dialoge = new List<Form>();
        private readonly Dictionary<Type, Action<Form>> bearbeite = new Dictionary<Type, Action<Form>>();
        private readonly System.Globalization.CultureInfo kultur = System.Threading.Thread.CurrentThread.CurrentCulture;

        public RahmenMenueTests(ProgrammFixture programm)
        {
            this.programm = programm;
            // The culture of the program's users, in which the quote engines read their dates.
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            System.Windows.Forms.Application.Idle += SchliesseDialoge;
        }

        public void Dispose()
        {
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            System.Threading.Thread.CurrentThread.CurrentCulture = kultur;
            programm.Controller.SetDataChanged(false);
            ((IAppContextData)AppContextProvider.getApplicationContext()).setKunde(null);
        }

        /// <summary>
        /// A saved customer is exported from the customer list with his scenario, dropped, and imported again: he
        /// comes back with his program, opens in it, and Erstinformationen shows for him.
        /// </summary>
        [Fact]
        public void AnExportedCustomerIsImportedWithHisProgram()
        {
            programm.Controller.SetDataChanged(false);
            ((IAppContextData)AppContextProvider.getApplicationContext()).setKunde(null);
            programm.Controller.applicationStarted(false, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ASt"));
            Kunde kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
            kunde.getInteressent().setName("Export");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            kunde.getInteressent().setBerufsgruppe(Common_Base_Calc.Types.Enums.Berufsgruppe.ANGESTELLTE);
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(4000m, 12m);
            programm.Controller.GetType().GetMethod("szenarioSpeichern", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(programm.Controller, new object[] { kunde });
            string guid = kunde.getGuid();
            string ordner = Path.Combine(programm.Daten, "Export");
            Directory.CreateDirectory(ordner);

            // In the export and then in the import dialog: the folder chosen, the customer ticked, "Kopieren".
            bearbeite[typeof(KundenImExport)] = dialog =>
            {
                Aufruf(dialog, "treeViewFolderBrowser1_AfterSelect", null, new TreeViewEventArgs(new TreeNodePath("Export", ordner)));
                foreach (TreeNode knoten in ((TreeView)Feld(dialog, "treeKunden")).Nodes)
                {
                    knoten.Checked = ((KundenInformationen)knoten.Tag).getKundenGuid() == guid;
                }
                Aufruf(dialog, "btnKopieren_Click", null, EventArgs.Empty);
                dialog.Close();
            };
            Aufruf(programm.View, "kundendatenExportierenToolStripMenuItem_Click", null, EventArgs.Empty);
            Assert.Empty(Meldungen());
            string szenarien = Path.Combine(ordner, guid);
            Assert.Equal(Directory.GetFiles(kunde.getKundendatenPath(), "*", SearchOption.AllDirectories).Length, Directory.GetFiles(szenarien, "*", SearchOption.AllDirectories).Length);

            Kundenverwaltung.getInstance().loescheKunde(Kunden.getInstance(false).findeKunden(guid));
            Aufruf(programm.View, "kundendatenImportierenToolStripMenuItem_Click", null, EventArgs.Empty);
            Assert.Empty(Meldungen());
            KundenInformationen importiert = Kunden.getInstance(false).findeKunden(guid);
            Assert.Equal("ASt", importiert.getKPListe().get(0).getAktuellesProgrammIdentifier());

            // Opened from the customer list.
            bearbeite[typeof(KundenUebersicht)] = dialog =>
            {
                TreeView liste = (TreeView)Feld(dialog, "treeKunden");
                foreach (TreeNode knoten in liste.Nodes)
                {
                    if (((KundenInformationen)knoten.Tag).getKundenGuid() == guid)
                    {
                        liste.SelectedNode = knoten;
                    }
                }
                Aufruf(dialog, "btnOk_Click", null, EventArgs.Empty);
            };
            Aufruf(programm.View, "btnKundenUebersicht_Click", null, EventArgs.Empty);
            Assert.Equal(guid, ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getGuid());
            using (Form erstinformationen = (Form)typeof(Common_UI.Mainframe.MainFrame).GetMethod("getDokumentenAnsichtDOC", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, new object[] { Common_UI.Mainframe.Dokumententyp.ERSTINFORMATION_TYP }))
            {
                Assert.Equal("Erstinformationen", ((Control)Feld(erstinformationen, "lblTitel")).Text);
            }
        }

        /// <summary>
        /// Online-News and a document the program wrote go to the desktop's opener.
        /// </summary>
        [Fact]
        public void LinksAndDocumentsGoToTheDesktopsOpener()
        {
            string pdf = Path.Combine(programm.Daten, "Zinseszins.pdf");
            File.WriteAllText(pdf, "%PDF-1.4");
            string[] geoeffnet = Geoeffnet(2, () =>
            {
                Aufruf(programm.View, "newsZurVorsorgeberatungOnlineToolStripMenuItem_Click", null, EventArgs.Empty);
                Common_UI.Util.ExternProzessStarter.openFile(pdf);
            });
            Assert.Contains(ConfigManager.getInstance().getApplicationSettings().getURLVorsorge(), geoeffnet);
            Assert.Contains(pdf, geoeffnet);
        }

        /// <summary>
        /// The menu item Hilfe hands the shipped help file to the desktop's opener, with no error box.
        /// </summary>
        [Fact]
        public void HelpGoesToTheDesktopsOpener()
        {
            string[] geoeffnet = Geoeffnet(1, () => Aufruf(programm.View, "hilfeToolStripMenuItem_Click", null, EventArgs.Empty));
            Assert.Single(geoeffnet);
            Assert.True(File.Exists(geoeffnet[0]) && geoeffnet[0].EndsWith("Hilfe.chm"), geoeffnet[0]);
            Assert.Empty(dialoge);
        }

        /// <summary>
        /// The two "Fachliche Infos" items of the Materialcenter and Leitfäden hand their shipped PDFs to the
        /// desktop's opener.
        /// </summary>
        [Fact]
        public void TheSpecialistInformationGoesToTheDesktopsOpener()
        {
            MenuStrip menue = ((Common_UI.Mainframe.MainFrame)programm.View).menuStrip1;
            ToolStripMenuItem materialcenter = (ToolStripMenuItem)menue.Items[5];
            ToolStripMenuItem infos = (ToolStripMenuItem)materialcenter.DropDownItems[1];
            Assert.Equal("Fachliche Infos", infos.Text);
            string[] geoeffnet = Geoeffnet(3, () =>
            {
                infos.DropDownItems[0].PerformClick();
                infos.DropDownItems[1].PerformClick();
                Aufruf(programm.View, "leitfaedenToolStripMenuItem_Click", null, EventArgs.Empty);
            });
            Assert.Equal(3, geoeffnet.Length);
            // The opener has no backslash mapping as Mono has (MONO_IOMAP), so the path must name the file as it is.
            Assert.All(geoeffnet, datei => Assert.True(File.Exists(datei) && !datei.Contains("\\") && datei.EndsWith(".pdf"), datei));
            Assert.Contains(geoeffnet, datei => datei.EndsWith("Leitfaden_VorsorgePLANER_110520.pdf"));
            Assert.Empty(dialoge);
        }

        /// <summary>
        /// The info buttons on health and care insurance in retirement (voluntary statutory insurance of the
        /// social-insurance data, KVNR's and WELDEBEX's statutory and private entry) hand the shipped PDF to the desktop's opener.
        /// </summary>
        [Fact]
        public void TheRetirementHealthInsuranceInfoGoesToTheDesktopsOpener()
        {
            Control[] masken = { new Common_UI.CustomControls.Sozialversicherung.GesetzlichFreiwillig(),
                new Tool_UI.KVNR.ApplicationFrames.Einkommen.ErfassungGKV(), new Tool_UI.KVNR.ApplicationFrames.Einkommen.ErfassungPKV(),
                new Tool_UI.WELDEBEX.ApplicationFrames.Einkommen.ErfassungGKV(), new Tool_UI.WELDEBEX.ApplicationFrames.Einkommen.ErfassungPKV() };
            string[] geoeffnet = Geoeffnet(masken.Length, () => Array.ForEach(masken, maske => Aufruf(Feld(maske, "infoButton1"), "OnClick", EventArgs.Empty)));
            Array.ForEach(masken, maske => maske.Dispose());
            Assert.Equal(masken.Length, geoeffnet.Length);
            Assert.All(geoeffnet, datei => Assert.True(File.Exists(datei) && datei.EndsWith("KV-PV_Im-Ruhestand.pdf"), datei));
        }

        /// <summary>
        /// Each fund item under Materialcenter → Fondsinformationen, in groups named in German, hands its fund's
        /// information address to the desktop's opener.
        /// </summary>
        [Fact]
        public void EachFundInformationGoesToTheDesktopsOpener()
        {
            ToolStripMenuItem materialcenter = (ToolStripMenuItem)((Common_UI.Mainframe.MainFrame)programm.View).menuStrip1.Items[5];
            ToolStripMenuItem fonds = materialcenter.DropDownItems.OfType<ToolStripMenuItem>().Single(i => i.Text == "Fondsinformationen");
            List<ToolStripItem> eintraege = fonds.DropDownItems.OfType<ToolStripMenuItem>().SelectMany(g => g.DropDownItems.Cast<ToolStripItem>()).ToList();
            string[] geoeffnet = Geoeffnet(eintraege.Count, () => eintraege.ForEach(e => e.PerformClick()));
            Assert.Equal(32, geoeffnet.Length);
            Assert.All(geoeffnet, adresse => Assert.StartsWith("http", adresse));
            Assert.Contains(fonds.DropDownItems.Cast<ToolStripItem>(), g => g.Text == "Mischfonds");
        }

        /// <summary>
        /// The tariff finder's company selection (menu "Tariffinder") lists the shipped companies with the product
        /// lines each offers; "anbieterübergreifend" chooses every line offered, and OK keeps the choice.
        /// </summary>
        [Fact]
        public void TheTariffFindersCompanySelectionKeepsTheChoice()
        {
            List<string> anbieter = new List<string>();
            bearbeite[typeof(TariffinderUnternehemnsAuswahl)] = dialog =>
            {
                Infragistics.Win.UltraWinGrid.UltraGrid tabelle = (Infragistics.Win.UltraWinGrid.UltraGrid)Feld(dialog, "ultraGrid1");
                for (int i = 0; i < tabelle.Rows.Count; i++)
                {
                    anbieter.Add(tabelle.Rows[i].Cells["Unternehmen"].Text);
                }
                ((Infragistics.Win.UltraWinEditors.UltraCheckEditor)Feld(dialog, "chkAlleTarife")).Checked = true;
                Aufruf(dialog, "btnOk_Click", null, EventArgs.Empty);
            };
            Aufruf(programm.View, "tariffinderToolStripMenuItem1_Click", null, EventArgs.Empty);
            Assert.Empty(Meldungen());
            Assert.Contains("SyraNor", anbieter);
            System.Data.DataTable firmen = Common_Core.UserConfig.UserConfigManager.getInstance().getTariffinderTarife().Tables["Firma"];
            Assert.Equal(anbieter.Count, firmen.Rows.Count);
            foreach (System.Data.DataRow firma in firmen.Rows)
            {
                Assert.Equal(firma["UnternehmenHatRiesterTarife"], firma["RiesterInAuswahl"]);
                Assert.Equal(firma["UnternehmenHatBAVTarife"], firma["BAVInAuswahl"]);
            }
            Assert.True(File.Exists(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "Firmenschluessel.xml"));
        }

        /// <summary>
        /// Runs the action with a stand-in xdg-open first in the PATH that notes what it gets (so nothing opens),
        /// and gives what reached it once the given number of starts arrived.
        /// </summary>
        private string[] Geoeffnet(int anzahl, Action aktion)
        {
            string ordner = Path.Combine(programm.Daten, "xdg" + Guid.NewGuid().ToString("N"));
            string protokoll = Path.Combine(ordner, "geoeffnet.txt");
            Directory.CreateDirectory(ordner);
            File.WriteAllText(Path.Combine(ordner, "xdg-open"), "#!/bin/sh\necho \"$1\" >> \"" + protokoll + "\"\n");
            System.Diagnostics.Process.Start("chmod", "+x " + Path.Combine(ordner, "xdg-open")).WaitForExit();
            string pfad = Environment.GetEnvironmentVariable("PATH");
            Environment.SetEnvironmentVariable("PATH", ordner + Path.PathSeparator + pfad);
            try
            {
                aktion();
                for (int i = 0; i < 50 && (!File.Exists(protokoll) || File.ReadAllLines(protokoll).Length < anzahl); i++)
                {
                    System.Threading.Thread.Sleep(100);
                }
                return File.Exists(protokoll) ? File.ReadAllLines(protokoll) : new string[0];
            }
            finally
            {
                Environment.SetEnvironmentVariable("PATH", pfad);
            }
        }

        /// <summary>
        /// The tariff finder's company selection, shown, draws the states it sets while it is built: "alle Produkte"
        /// after the company, ticked where every line offered is chosen; no box for a line the company lacks; the
        /// overall boxes under the columns of their lines.
        /// </summary>
        [Fact]
        public void TheTariffFindersCompanySelectionShowsItsBoxesInTheirColumns()
        {
            List<string> spalten = new List<string>(), zeilen = new List<string>();
            bearbeite[typeof(TariffinderUnternehemnsAuswahl)] = dialog =>
            {
                Infragistics.Win.UltraWinGrid.UltraGrid tabelle = (Infragistics.Win.UltraWinGrid.UltraGrid)Feld(dialog, "ultraGrid1");
                foreach (DataGridViewColumn spalte in tabelle.Columns.Cast<DataGridViewColumn>().Where(s => s.Visible).OrderBy(s => s.DisplayIndex))
                {
                    System.Drawing.Rectangle feld = tabelle.GetColumnDisplayRectangle(spalte.Index, false);
                    Control kasten = dialog.Controls.Cast<Control>().FirstOrDefault(c => c.Name.StartsWith("chk") && Math.Abs(c.Left + c.Width / 2 - tabelle.Left - (feld.Left + feld.Right) / 2) < feld.Width / 2);
                    spalten.Add(spalte.HeaderText + ": " + (kasten == null ? string.Empty : kasten.Name));
                }
                foreach (Infragistics.Win.UltraWinGrid.UltraGridRow zeile in tabelle.Rows)
                {
                    zeilen.Add(zeile.Cells["Unternehmen"].Text + ": " + zeile.Cells["AlleTarifeInAuswahl"].Text + ", Riester " + !zeile.Cells["RiesterInAuswahl"].Hidden + ", BAV " + !zeile.Cells["BAVInAuswahl"].Hidden);
                }
                dialog.DialogResult = DialogResult.Cancel;
            };
            Aufruf(programm.View, "tariffinderToolStripMenuItem1_Click", null, EventArgs.Empty);
            Assert.Equal(new[] { "Anbieter: ", "alle Produkte: chkAlleTarife", "Basisrente: chkBasisrente", "Riester-Rente: chkRiester", "bAV - Direktversicherung: chkBAV", "private Rente: chkPrivat" }, spalten);
            Assert.Contains("Beispiel Versicherung AG: True, Riester False, BAV True", zeilen);
            Assert.Contains("Muster Lebensversicherung AG: True, Riester True, BAV False", zeilen);
        }

        /// <summary>The texts of the message boxes the program showed since the last call.</summary>
        private List<string> Meldungen()
        {
            List<string> texte = new List<string>();
            foreach (Form dialog in dialoge)
            {
                if (dialog is CustomMessageBox)
                {
                    texte.Add(((Control)Feld(dialog, "richTextMessage")).Text);
                }
            }
            dialoge.Clear();
            return texte;
        }

        /// <summary>Works each dialog given to work while it is shown; takes in and closes every other.</summary>
        private void SchliesseDialoge(object sender, EventArgs e)
        {
            foreach (Form dialog in new List<Form>(OffeneFenster()))
            {
                if (dialog.Modal && dialog != (Form)programm.View && !dialoge.Contains(dialog))
                {
                    dialoge.Add(dialog);
                    Action<Form> arbeit;
                    if (bearbeite.TryGetValue(dialog.GetType(), out arbeit))
                    {
                        arbeit(dialog);
                    }
                    else
                    {
                        dialog.DialogResult = DialogResult.Cancel;
                    }
                }
            }
        }

        private static IEnumerable<Form> OffeneFenster()
        {
            foreach (Form form in System.Windows.Forms.Application.OpenForms)
            {
                yield return form;
            }
        }

        private static void Aufruf(object objekt, string name, params object[] argumente)
        {
            for (Type typ = objekt.GetType(); typ != null; typ = typ.BaseType)
            {
                MethodInfo methode = typ.GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (methode != null)
                {
                    methode.Invoke(objekt, argumente);
                    System.Windows.Forms.Application.DoEvents();
                    return;
                }
            }
            throw new MissingMethodException(objekt.GetType().Name, name);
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
