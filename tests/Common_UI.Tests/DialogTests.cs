using System;
using System.IO;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Print.TextGenerators;
using Common_UI.ApplicationFrames;
using Xunit;

namespace Common_UI.Tests
{
    [Collection("UI")]
    public class DialogTests
    {
        private readonly UiFixture fixture;

        public DialogTests(UiFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void DokumentenAnsichtShowsTheGeneratedReport()
        {
            fixture.NeuerKunde();
            using (DokumentenAnsichtDOC dialog = new DokumentenAnsichtDOC("Analyse", new TXTextGenReportBasis(), "Musterfrau_Analyse", true, true))
            {
                dialog.Show();
                System.Windows.Forms.Application.DoEvents();

                TXTextControl.TextControl text = UiFixture.Feld<TXTextControl.TextControl>(
                    UiFixture.Feld<Control>(dialog, "dokumentenAnsicht1"), "textControl1");
                Assert.Contains("Musterfrau", text.Text);
                Assert.Contains("Erika", text.Text);
                Assert.DoesNotContain("<Name_{VI}>", text.Text);
                Assert.Equal("Musterfrau_Analyse", dialog.DocumentName);
            }
        }

        [Fact]
        public void InfoBoxShowsTheHelpTextOfItsIdentifier()
        {
            string pfad = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath();
            Directory.CreateDirectory(pfad);
            File.WriteAllText(pfad + "InfoTest.htm",
                "<html><head><style>p { color: red }</style></head><body><h1>Hotline</h1>"
                + "<p>Telefon &amp; E-Mail:<br>service@example.org</p><ul><li>Montag</li><li>Freitag</li></ul></body></html>");
            try
            {
                using (HTMLInfoBox box = new HTMLInfoBox("InfoTest", "Hotline", "Service"))
                using (HTMLInfoBox ohneText = new HTMLInfoBox("InfoGibtEsNicht", "Hotline", "Service"))
                {
                    box.Show();
                    ohneText.Show();
                    System.Windows.Forms.Application.DoEvents();

                    Assert.Equal("Hotline\nTelefon & E-Mail:\nservice@example.org\n\n• Montag\n• Freitag", box.webBrowser1.Text.Replace("\r", ""));
                    Assert.Equal("Hotline", box.lblTitel.Text);
                    Assert.Equal("Zu diesem Thema sind leider keine weiteren Informationen verfügbar.", ohneText.webBrowser1.Text);
                }
            }
            finally
            {
                File.Delete(pfad + "InfoTest.htm");
            }
        }
    }
}
