/*
 * Checks the print layer against a customer from PrintFixture. The tests cover a full report
 * written through a TXTextControl TextControl, the existing-provision report's split of contracts
 * by person, the removal of occupational table blocks that are not selected, the traffic-light
 * image per rating and the error from merging a missing PDF. Each generator gets its control
 * through setTxControl before it starts, and the tests then read the control's text or a saved
 * file. Helpers build one contract per person and classify an image's colour by scanning its
 * pixels.
 */
using System.Drawing;
using System.IO;
using System.Text;
using BaseUIPrint.Util;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten;
using Common_Print.TextGenerators;
using Common_Print.Util;
using EvraRia.Collection;
using EvraRia.Util;
using TXTextControl;
using Xunit;

namespace Common_Print.Tests
{
    [Collection("Print")]
    public class ReportTests
    {
        private readonly PrintFixture fixture;

        public ReportTests(PrintFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void ModuleReportIsWrittenWithTheCustomersValues()
        {
            fixture.NeuerKunde();
            TXTextGenReportBasis generator = new TXTextGenReportBasis();
            using (TextControl control = new TextControl())
            {
                generator.setTxControl(control);
                generator.starteTextgenerierung(new DateTimeJN(2020, 2, 14), true, true, true);
                string datei = fixture.Root + "Analyse.doc";
                // The document is saved as MSWord and read back as UTF-8 text; the checks only
                // look for the values as substrings of that text.
                control.Save(datei, StreamType.MSWord);

                string text = File.ReadAllText(datei, Encoding.UTF8);
                Assert.Contains("Musterfrau", text);
                Assert.Contains("Erika", text);
                // The expected date is formatted with toShortDateString, so it follows whatever
                // format that method gives.
                Assert.Contains(new DateTimeJN(1980, 5, 17).toShortDateString(), text);
                Assert.Contains("Beispielstadt", text);
                // The customer's placeholders are filled; the partner's section is left out.
                Assert.DoesNotContain("<Name_{VI}>", control.Text);
                Assert.DoesNotContain("_{PA}", control.Text);
            }
        }

        [Fact]
        public void ExistingProvisionListsThePartnersContractsUnderThePartner()
        {
            Kunde kunde = fixture.NeuerKunde();
            // Marrying gives the customer a partner, whose data is filled in next.
            kunde.setVerheiratet(true);
            kunde.getEhegatte().setName("Musterfrau");
            kunde.getEhegatte().setVorname("Max");
            kunde.getEhegatte().setGeschlecht(Geschlecht.Mensch_maennlich);
            kunde.getEhegatte().setGeburtsdatum(new DateTimeJN(1978, 2, 3));
            // There is one contract per person, told apart by VIPA VI for the customer and PA for
            // the partner.
            kunde.getVersorgungssituation().addVersorgungsweg(Vertrag("Vertrag Erika", VIPA.VI));
            kunde.getVersorgungssituation().addVersorgungsweg(Vertrag("Vertrag Max", VIPA.PA));

            TXTextGenReportBestehendeVersorgung generator = new TXTextGenReportBestehendeVersorgung(
                new AuswertungDataObjekt(0, "SCHICHT_EINS", "1. Schicht", true, true, true));
            using (TextControl control = new TextControl())
            {
                generator.setTxControl(control);
                generator.starteTextgenerierung(new DateTimeJN(2020, 2, 14), true, true, true);
                string text = control.Text;
                // Everything after the partner's table heading counts as the partner's part;
                // partner > 0 requires that heading to exist past the very start.
                int partner = text.IndexOf("TabBezeichnung1 PA:", System.StringComparison.Ordinal);
                Assert.True(partner > 0);
                // Max's contract must appear in the partner's part and Erika's must not.
                Assert.Contains("Vertrag Max", text.Substring(partner));
                Assert.DoesNotContain("Vertrag Erika", text.Substring(partner));
            }
        }

        [Fact]
        public void OccupationalTablesLeaveOutAPartMissingFromTheSelection()
        {
            Kunde kunde = fixture.NeuerKunde();
            ListJN<AuswertungDataObjekt> auswahl = new ListJN<AuswertungDataObjekt>();
            // Only the savings-phase and payout-phase tables are selected; the selection has no
            // entry for the block marked varUKAnsparphase.
            auswahl.add(new AuswertungDataObjekt(3, AuswertungTabellenData.BAV_ANSPARPHASE, "bAV - Ansparphase I", true, true, true));
            auswahl.add(new AuswertungDataObjekt(4, AuswertungTabellenData.BAV_LEISTUNGSPHASE, "bAV - Leistungsphase I", true, true, true));
            kunde.getSzenario().getAuswertungTabellenData().setAnalysenEmpfohleneVorsorgeprodukte(auswahl);
            BAVTabellen generator = new BAVTabellen();
            using (TextControl control = new TextControl())
            {
                generator.setTxControl(control);
                // The control holds just the start marker, the text UK and the end marker, so any
                // UK left afterwards means the block survived.
                control.Text = "<varUKAnsparphaseAnzeigeStart>UK<varUKAnsparphaseAnzeigeEnde>";
                generator.Init();
                generator.Schreibe();
                Assert.DoesNotContain("UK", control.Text);
            }
        }

        /// <summary>
        /// This subclass gives the test a public way to run generateAnalyseBAVTabellen from the
        /// base class.
        /// </summary>
        private class BAVTabellen : TXTextGenAuswertungTabellen
        {
            public void Schreibe()
            {
                generateAnalyseBAVTabellen();
            }
        }

        /// <summary>
        /// Builds a stored contract of one Riester type, labelled and assigned to the person that
        /// vipa names.
        /// </summary>
        private static VersorgungswegBestand Vertrag(string bezeichnung, VIPA vipa)
        {
            VersorgungswegBestand vertrag = new VersorgungswegBestand(VersorgungswegType.RiesterrenteSingle);
            vertrag.setBezeichnung(bezeichnung);
            vertrag.setVipa(vipa);
            return vertrag;
        }

        /// <summary>
        /// KeineAngabe is expected as grey ('g'); every other rating is expected in its own colour.
        /// </summary>
        [Theory]
        [InlineData(Eignung.GREEN, 'G')]
        [InlineData(Eignung.YELLOW, 'Y')]
        [InlineData(Eignung.RED, 'R')]
        [InlineData(Eignung.KeineAngabe, 'g')]
        public void AmpelShowsTheColourOfTheRating(Eignung eignung, char farbe)
        {
            Bitmap bild = (Bitmap)Ampeleignung.getAmpel(eignung);
            Assert.Equal(farbe, Farbe(bild));
        }

        [Fact]
        public void MergingAMissingPdfTellsTheCaller()
        {
            ListJN<string> pdfs = new ListJN<string>();
            pdfs.add(fixture.Root + "fehlt.pdf");
            // ThrowsAny accepts the given exception type and any subtype, so the test holds for
            // whatever exception the merge raises on a missing input.
            Assert.ThrowsAny<System.Exception>(() => PDFUtils.mergePDF(pdfs, fixture.Root + "Gesamt.pdf"));
        }

        /// <summary>The colour of the image's marks: green, yellow, red or grey.</summary>
        private static char Farbe(Bitmap bild)
        {
            // The image is scanned row by row, and the first pixel that is visible and not
            // near-white decides the colour.
            for (int y = 0; y < bild.Height; y++)
            {
                for (int x = 0; x < bild.Width; x++)
                {
                    Color c = bild.GetPixel(x, y);
                    // A pixel counts when alpha is above 0 and at least one channel is below 250,
                    // so white and transparent background is skipped.
                    if (c.A > 0 && (c.R < 250 || c.G < 250 || c.B < 250))
                    {
                        // Equal channels mean grey. If red and green are both above 150 the result
                        // is yellow, otherwise the larger of red and green wins; for example (200,
                        // 200, 40) gives 'Y' and (30, 160, 40) gives 'G'.
                        if (c.R == c.G && c.G == c.B) return 'g';
                        if (c.R > 150 && c.G > 150) return 'Y';
                        return c.R > c.G ? 'R' : 'G';
                    }
                }
            }
            // A space means no marked pixel was found, which matches none of the expected colours.
            return ' ';
        }
    }
}
