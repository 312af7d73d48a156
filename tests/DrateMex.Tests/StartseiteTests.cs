using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Common_Base.Config.Entities.Types;
using DrateMex.ApplicationControls;
using Infragistics.Win.Misc;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The start page of the advisory program (a screen: run under xvfb).</summary>
    public class StartseiteTests : DrateMexTest
    {
        public StartseiteTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// The "Beratung" area lists a button per configured entry module (ASt, RRP, FenleBex,
        /// INVEST here; VER and BRASANOR are not configured), and a button asks the frame to
        /// change to its module.
        /// </summary>
        [Fact]
        public void BeratungAreaStartsItsModules()
        {
            using (AVPCLStartseite startseite = new AVPCLStartseite())
            {
                object angefragt = null;
                startseite.requestChangeToModul += (modul, unternehmen) => angefragt = modul;

                Label link = (Label)Feld(startseite, "lnkBeratung");
                typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(link, new object[] { EventArgs.Empty });

                UCBeratung bereich = ((Control)Feld(startseite, "grpMain")).Controls.OfType<UCBeratung>().Single();
                UltraButton[] buttons = bereich.Controls.OfType<UltraButton>().ToArray();
                Assert.Equal(new[] { "ASt", "RRP", "FenleBex", "INVEST" }, buttons.Select(b => (string)b.Tag).ToArray());

                buttons[1].PerformClick();
                Assert.Equal("RRP", ((ProgrammModul)angefragt).getProgrammIdentifier());
            }
        }

        private static object Feld(object o, string name)
        {
            return o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(o);
        }
    }
}
