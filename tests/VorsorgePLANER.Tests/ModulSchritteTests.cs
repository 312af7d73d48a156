using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Xunit;

namespace VorsorgePLANER.Tests
{
    /// <summary>The steps of each module, as a user sees and clicks them in the navigation on the left.</summary>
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
