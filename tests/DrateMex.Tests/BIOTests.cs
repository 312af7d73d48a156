using System;
using System.Reflection;
using System.Windows.Forms;
using DrateMex.BIO.ApplicationFrames;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using EvnoTo.BIO.Model.SzenarioDaten;
using Infragistics.Win.UltraWinEditors;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The BIO module's contribution dialogs (screens: run under xvfb).</summary>
    public class BIOTests : DrateMexTest
    {
        public BIOTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// A start date the user clears puts the stored start date back into the field instead of
        /// ending the dialog with an error.
        /// </summary>
        [Theory]
        [InlineData(typeof(Erfassung_BUS))]
        [InlineData(typeof(Erfassung_GFV))]
        [InlineData(typeof(Erfassung_RLS))]
        [InlineData(typeof(Erfassung_SKV))]
        public void ClearedStartDateShowsTheStoredDateAgain(Type maske)
        {
            fixture.Oeffne<BIOSzenario>("BIO");
            using (Form erfassung = (Form)Activator.CreateInstance(maske))
            {
                UltraDateTimeEditor beginn = (UltraDateTimeEditor)maske.GetField("neVersBeginn", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(erfassung);
                beginn.Value = null;

                maske.GetMethod("neVersBeginn_Validated", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(erfassung, new object[] { beginn, EventArgs.Empty });

                Assert.IsType<DateTime>(beginn.Value);
            }
        }

        /// <summary>
        /// Escape in the occupation dialog cancels: the occupations are not marked as adjusted.
        /// </summary>
        [Fact]
        public void EscapeInTheOccupationDialogSavesNothing()
        {
            BIOSzenario s = fixture.Oeffne<BIOSzenario>("BIO");
            using (Berufserfassung berufe = new Berufserfassung())
            {
                berufe.Show();
                typeof(Form).GetMethod("ProcessDialogKey", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(berufe, new object[] { Keys.Escape });

                Assert.False(s.isBerufeAngepasst());
            }
        }
    }
}
