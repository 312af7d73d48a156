using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_UI.ApplicationFrames.Rechentools;
using Common_UI.Components.Input;
using DrateMex.VALNENOCustom;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Infragistics.Win.UltraWinGrid;
using iTextSharp.text.pdf;
using Xunit;

namespace VorsorgePLANER.Tests
{
    /// <summary>The steps of each module as a user sees and clicks them in the navigation on the left, and screens the program opens from them.</summary>
    [Collection("Programm")]
    public class ModulSchritteTests
    {
        private readonly ProgrammFixture programm;

        public ModulSchritteTests(ProgrammFixture programm)
        {
            this.programm = programm;
        }

        /// <summary>
        /// Each step's button is drawn where a click lands (not cut off by its panel), and a click on the furthest
        /// step the first screen lets the user reach opens that step's screen.
        /// </summary>
        [Theory]
        [MemberData(nameof(ProgrammTests.Module), MemberType = typeof(ProgrammTests))]
        public void TheStepsOfAModuleAreShownAndOpenByAClick(string id)
        {
            new ProgrammTests(programm).EachModuleStartsOnItsFirstScreenWithItsNavigation(id);
            Control weitester = null;
            NavigationEntry ziel = null;
            foreach (NavigationEntry eintrag in ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(id).getNavigation())
            {
                if (eintrag.isVisible())
                {
                    Control knopf = Finde((Control)programm.Navigation, eintrag.getDisplayText());
                    Assert.Same(knopf, Getroffen((Form)programm.View, knopf.PointToScreen(new Point(knopf.Width / 2, knopf.Height / 2))));
                    if (knopf.Enabled)
                    {
                        weitester = knopf;
                        ziel = eintrag;
                    }
                }
            }
            Klicke(weitester);
            Assert.Equal(ziel.getClassName(), programm.Controller.getAktuellesControl().GetType().FullName);
        }

        /// <summary>The recommendation steps (product lines chosen in a combo) and the protection gap step open.</summary>
        [Theory]
        [InlineData("RRP", "Empfehlung")]
        [InlineData("FenleBex", "Empfehlung")]
        [InlineData("BIO", "Absicherungslücke")]
        public void AModulesAdviceStepOpens(string id, string schritt)
        {
            new ProgrammTests(programm).EachModuleStartsOnItsFirstScreenWithItsNavigation(id);
            foreach (NavigationEntry eintrag in ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(id).getNavigation())
            {
                if (eintrag.getDisplayText() == schritt)
                {
                    ((Common_UI.Navigation.ApplicationNavigationControl)programm.View.getApplicationNavigationControl()).Navigate(eintrag.getIndex());
                    System.Windows.Forms.Application.DoEvents();
                    Control maske = (Control)programm.Controller.getAktuellesControl();
                    Assert.Equal(eintrag.getClassName(), maske.GetType().FullName);
                    Assert.True(maske.Visible);
                    Assert.False(programm.View.getApplicationNavigationControl().IsInProgress);
                    return;
                }
            }
            Assert.True(false, schritt + " is no step of " + id);
        }

        private static void Klicke(Control knopf)
        {
            typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(knopf, new object[] { EventArgs.Empty });
            System.Windows.Forms.Application.DoEvents();
        }

        /// <summary>In the employer module's employee list, "Neu" adds a row that is filled in by hand and kept on OK; "Alle" follows the rows' clicked boxes; a row chosen by its selector goes with "Löschen".</summary>
        [Fact]
        public void AnEmployeeAddedByHandToTheEmployerModulesListIsKept()
        {
            new ProgrammTests(programm).EachModuleStartsOnItsFirstScreenWithItsNavigation("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            int zeilen = -1;
            CheckState alle = CheckState.Unchecked;
            Exception fehler = null;
            using (MitarbeiterListeVALBEREL liste = new MitarbeiterListeVALBEREL(gruppe, gruppe.getMitarbeiter()))
            {
                // The list is a modal dialog, as the group's settings open it; it is worked while it is shown.
                liste.Shown += delegate
                {
                    try
                    {
                        // The user adds two employees by "Neu", clicking into the grid's last line between, then into the first row.
                        UltraGrid tabelle = (UltraGrid)Feld(liste, "mainGrid1");
                        DataGridView ansicht = tabelle;
                        ((Button)Feld(liste, "btnNeu")).PerformClick();
                        ansicht.CurrentCell = ansicht.Rows[ansicht.Rows.Count - 1].Cells[2];
                        ((Button)Feld(liste, "btnNeu")).PerformClick();
                        ansicht.CurrentCell = ansicht.Rows[0].Cells[2];
                        zeilen = tabelle.Rows.Count;
                        tabelle.Rows[1].Cells["Name"].Value = "Muster";
                        // The user unticks the first row's box, then clicks the second row's box twice (down, click, up, as Mono's view takes it): "Alle" shows the mix.
                        Action<string, Rectangle> maus = (was, r) => typeof(Control).GetMethod(was, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(ansicht, new object[] { new MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width / 2, r.Y + r.Height / 2, 0) });
                        foreach (int zeile in new[] { 0, 1, 1 }) foreach (string was in new[] { "OnMouseDown", "OnMouseClick", "OnMouseUp" }) maus(was, ansicht.GetCellDisplayRectangle(0, zeile, false));
                        alle = ((CheckBox)Feld(liste, "chkAnAbwaehlen")).CheckState;
                        // The first row, chosen by a click on its selector, goes with "Löschen".
                        maus("OnMouseDown", ansicht.GetCellDisplayRectangle(-1, 0, false));
                        ((Button)Feld(liste, "btnLoeschen")).PerformClick();
                        ((Button)Feld(liste, "btnOk")).PerformClick();
                    }
                    catch (Exception e)
                    {
                        fehler = e;
                        liste.Close();
                    }
                };
                liste.ShowDialog();
            }
            Assert.Null(fehler);
            Assert.Equal(2, zeilen);
            Assert.Equal(CheckState.Indeterminate, alle);
            Assert.Equal(1, gruppe.getMitarbeiter().size());
            Assert.Equal("Muster", gruppe.getMitarbeiter().get(0).getName());
        }

        /// <summary>In the employer module's employee list, a birth date typed after today is refused with the list's own message.</summary>
        [Fact]
        public void TheEmployerModulesListRefusesABirthDateAfterToday()
        {
            new ProgrammTests(programm).EachModuleStartsOnItsFirstScreenWithItsNavigation("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            string meldung = null;
            Exception fehler = null;
            EventHandler schliesseMeldung = delegate
            {
                foreach (Form form in new System.Collections.ArrayList(System.Windows.Forms.Application.OpenForms))
                {
                    if (form is Common_UI.ApplicationFrames.CustomMessageBox && form.Visible)
                    {
                        meldung = ((Control)Feld(form, "richTextMessage")).Text;
                        form.DialogResult = DialogResult.OK;
                    }
                }
            };
            using (MitarbeiterListeVALBEREL liste = new MitarbeiterListeVALBEREL(gruppe, gruppe.getMitarbeiter()))
            {
                liste.Shown += delegate
                {
                    try
                    {
                        // The user types the date into the new employee's cell and clicks on into another cell.
                        ((Button)Feld(liste, "btnNeu")).PerformClick();
                        UltraGrid tabelle = (UltraGrid)Feld(liste, "mainGrid1");
                        tabelle.Rows[0].Cells["Geburtsdatum"].Activate();
                        tabelle.BeginEdit(true);
                        tabelle.EditingControl.Text = "01.01.2090";
                        ((DataGridView)tabelle).CurrentCell = ((DataGridView)tabelle).Rows[0].Cells[2];
                        ((Button)Feld(liste, "btnOk")).PerformClick();
                    }
                    catch (Exception e)
                    {
                        fehler = e;
                        liste.Close();
                    }
                };
                System.Windows.Forms.Application.Idle += schliesseMeldung;
                liste.ShowDialog();
                System.Windows.Forms.Application.Idle -= schliesseMeldung;
            }
            Assert.Null(fehler);
            Assert.Equal("Bitte geben Sie ein gültiges Datum ein. Das eingegebene Geburtsdatum darf das heutige Datum nicht überschreiten.", meldung);
            Assert.True(gruppe.getMitarbeiter().get(0).getGeburtsdatum().getDateTime() < DateTime.Today);
        }

        /// <summary>
        /// The compound-interest calculator's PDF carries the results table, also when its "Ergebnis" tab, which shows
        /// the table, was not opened: ten years, the last with the capital compounded over ten years.
        /// </summary>
        [Fact]
        public void TheCompoundInterestPdfCarriesTheResultsTable()
        {
            string datei = Path.Combine(programm.Daten, "Zinseszins.pdf");
            string letzteZeile = null;
            Exception fehler = null;
            using (ZinsesZins rechner = new ZinsesZins())
            {
                rechner.Shown += delegate
                {
                    try
                    {
                        ((CurrencyInput)Feld(rechner, "neKapital")).Value = 10000m;
                        ((PercentageInput)Feld(rechner, "neZins")).Value = 0.05m;
                        ((IntegerInput)Feld(rechner, "nelaufzeit")).Value = 10;
                        Aufruf(rechner, "nelaufzeit_Validated", rechner, EventArgs.Empty);
                        UltraGrid ergebnis = (UltraGrid)Feld(rechner, "ultraGrid1");
                        Assert.False(ergebnis.Visible);
                        letzteZeile = ergebnis.Rows[9].Cells["Endkapital"].Text;
                        // What "PDF Erstellen" writes to the file the user picks.
                        Infragistics.Documents.Report.Report bericht = new Infragistics.Documents.Report.Report();
                        Aufruf(rechner, "createReportPDF", bericht);
                        bericht.Publish(datei, Infragistics.Documents.Report.FileFormat.PDF);
                    }
                    catch (Exception e)
                    {
                        fehler = e;
                    }
                    rechner.Close();
                };
                rechner.ShowDialog();
            }
            Assert.Null(fehler);
            Assert.Contains((10000m * (decimal)Math.Pow(1.05, 10)).ToString("N2"), letzteZeile);
            PdfReader pdf = new PdfReader(datei);
            try
            {
                string inhalt = "";
                for (int seite = 1; seite <= pdf.NumberOfPages; seite++)
                {
                    inhalt += System.Text.Encoding.GetEncoding(1252).GetString(pdf.GetPageContent(seite));
                }
                Assert.Contains("(Endkapital)", inhalt);
                Assert.Contains("(" + letzteZeile + ")", inhalt);
            }
            finally
            {
                pdf.Close();
            }
        }

        private static void Aufruf(object objekt, string name, params object[] argumente)
        {
            objekt.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(objekt, argumente);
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

        /// <summary>The innermost visible control under a point of the screen, where a mouse click would land.</summary>
        private static Control Getroffen(Control wurzel, Point bildschirm)
        {
            Control kind = wurzel.GetChildAtPoint(wurzel.PointToClient(bildschirm), GetChildAtPointSkip.Invisible);
            return kind == null ? wurzel : Getroffen(kind, bildschirm);
        }

        private static Control Finde(Control wurzel, string name)
        {
            foreach (Control kind in wurzel.Controls)
            {
                Control gefunden = kind.Name == name ? kind : Finde(kind, name);
                if (gefunden != null)
                {
                    return gefunden;
                }
            }
            return null;
        }
    }
}
