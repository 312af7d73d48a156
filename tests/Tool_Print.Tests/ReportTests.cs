using System.IO;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using TXTextControl;
using Xunit;

namespace Tool_Print.Tests
{
    /// <summary>A module report as the module's Auswertung screen shows and saves it.</summary>
    [Collection("Print")]
    public class ReportTests
    {
        private readonly PrintFixture fixture;

        public ReportTests(PrintFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void KVNRReportShowsTheCustomersHealthInsuranceFigures()
        {
            KVNRSzenario szenario = fixture.Oeffne<KVNRSzenario>("KVNR");
            string datei = fixture.Root + "KVNR.doc";
            using (TextControl control = new TextControl())
            {
                Tool_Print.KVNR.Print.TXTextGenReport generator = new Tool_Print.KVNR.Print.TXTextGenReport();
                generator.setTxControl(control);
                generator.starteTextgenerierung(new DateTimeJN(2020, 2, 14), true, true, true);
                control.Save(datei, StreamType.MSWord);
            }

            string text;
            using (TextControl gespeichert = new TextControl())
            {
                gespeichert.Load(datei, StreamType.MSWord);
                text = gespeichert.Text;
            }
            IOutputKVNRService aktuell = szenario.getPersonenDatenKVNR_VI().getOutputKVNRServices()[0];
            Assert.Contains("Musterfrau", text);
            // 4,000 a month: 9,120 a year statutory health and care insurance, 760 a month, and
            // the own share after employer share and tax advantage.
            Assert.Contains(FormatJN.EUROWert(9120m / 12), text);
            Assert.Contains(FormatJN.EUROWert(aktuell.getEigenanteil() / 12), text);
            Assert.Contains(FormatJN.EUROWert(szenario.getPersonenDatenKVNR_VI().getSteuervorteil(0)), text);
            // Two statutory situations are calculated: the unused third stays out, and so do the
            // private-insurance parts; a single customer's partner section is left out.
            Assert.Contains("Situation 1 VI", text);
            Assert.DoesNotContain("Situation 2 VI", text);
            Assert.DoesNotContain("k. A.", text);
            Assert.DoesNotContain("Privat versichert", text);
            Assert.DoesNotContain("Situation0_{VI}", text);
            Assert.DoesNotContain("Situation 0 PA", text);
        }
    }
}
