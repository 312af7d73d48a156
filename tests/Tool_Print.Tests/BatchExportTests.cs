/*
 * Builds a two-employee group inside a newly opened VALNENO scenario, generates one report per
 * employee on a single text control, and checks the PDFs and the Excel workbook the reports fill.
 * Gruppe supplies the data through the shared fixture. Drucken passes the same workbook into every
 * report, saves a PDF after each one, and returns the paths in employee order. Seite and Seiten
 * read those PDFs back. Both tests call the two ExcelExport header methods on the workbook before
 * Drucken runs. The first test also merges the PDFs and reads the saved .xls back with NPOI, while
 * the second inspects the in-memory workbook directly.
 */
using System.IO;
using Common_Base_Calc.Types.Enums;
using Common_Print.Util;
using EvraRia.Collection;
using EvraRia.Util;
using iTextSharp.text.pdf;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using Tool_Core.VALNENO.Service;
using Tool_Core.VALNENO.Service.Output;
using Tool_Print.VALNENO.Print;
using TXTextControl;
using Xunit;

namespace Tool_Print.Tests
{
    /// <summary>
    /// The VALNENO batch as the campaign and implementation screens run it (Tool_UI Kampagne/Umsetzung
    /// with DruckenMitProgress): one PDF per employee, the merged PDF and the Excel workbook.
    /// </summary>
    [Collection("Print")]
    public class BatchExportTests
    {
        /// <summary>
        /// Shared by every class in the "Print" collection, so each scenario opened here lives in
        /// the one application context the fixture set up.
        /// </summary>
        private readonly PrintFixture fixture;

        public BatchExportTests(PrintFixture fixture)
        {
            this.fixture = fixture;
        }

        /// <summary>
        /// Each call opens a fresh scenario through Oeffne. Employee 4711 is added before 4712, and
        /// the index-based assertions depend on that order: get(1), the second PDF and the rows of
        /// the second employee all mean Eva.
        /// </summary>
        private Mitarbeitergruppe Gruppe()
        {
            VALNENOSzenario szenario = fixture.Oeffne<VALNENOSzenario>("VALNENO");
            Mitarbeitergruppe gruppe = new Mitarbeitergruppe();
            gruppe.setBezeichnung("Werk Nord");
            gruppe.setRententyp(Rententyp.DIREKTVERSICHERUNG_NACH_72);
            gruppe.getMitarbeiter().add(Mitarbeiter("4711", "Max", "Muster", 1200m));
            gruppe.getMitarbeiter().add(Mitarbeiter("4712", "Eva", "Beispiel", 2400m));
            szenario.getMitarbeitergruppen().add(gruppe);
            return gruppe;
        }

        /// <summary>
        /// The employees differ only in number, names and conversion amount. V1 to V3 convert 1x,
        /// 2x and 3x that amount each month, so Eva's 2400 becomes 2400, 4800 and 7200.
        /// </summary>
        private static Mitarbeiter Mitarbeiter(string nummer, string vorname, string name, decimal umwandlung)
        {
            Mitarbeiter m = new Mitarbeiter();
            m.setPersonalnummer(nummer);
            m.setVorname(vorname);
            m.setName(name);
            m.setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            m.setBundesland(Bundesland.BaWue);
            m.setLohnsteuerklasse(Lohnsteuerklasse.I);
            m.setBruttogehalt(48000m);
            m.setKrankenversicherung(Krankenversicherung.GKV);
            m.setRentenbeginnalter(67);
            m.setBeitragsvorgabeV1(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV1(umwandlung);
            m.setBeitragsvorgabeV2(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV2(2 * umwandlung);
            m.setBeitragsvorgabeV3(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV3(3 * umwandlung);
            m.setVorgabeAngebot(VorgabeAngebote.VORSCHLAG2);
            return m;
        }

        /// <summary>The loop of DruckenMitProgress: one report per employee on one control, saved as PDF.</summary>
        private static ListJN<string> Drucken(Mitarbeitergruppe gruppe, bool angebot, Infragistics.Excel.Workbook workbook, string ordner)
        {
            ListJN<string> pdfs = new ListJN<string>();
            // One control serves every employee and is saved right after each generation, so each
            // PDF captures that employee's pass.
            using (TextControl control = new TextControl())
            {
                // The control has no parent form, so CreateControl forces its creation before any
                // report writes into it.
                control.CreateControl();
                int i = 0;
                foreach (Mitarbeiter mitarbeiter in gruppe.getMitarbeiter())
                {
                    // The running number starts at 1, so with two employees the reports receive 1
                    // and 2.
                    i++;
                    TXTextGenReport report = new TXTextGenReport(gruppe.getGuid(), mitarbeiter.getGuid(), angebot, true, true, workbook, i);
                    report.setTxControl(control);
                    report.starteTextgenerierung(new DateTimeJN(2020, 3, 1), true, true, true);
                    // Each file is named after the personnel number, e.g. 4711.pdf, so two
                    // employees with the same number would write to the same file.
                    string pfad = Path.Combine(ordner, mitarbeiter.getPersonalnummer() + ".pdf");
                    control.Save(pfad, StreamType.AdobePDF);
                    pdfs.add(pfad);
                }
            }
            return pdfs;
        }

        private static string Seite(string pdf, int seite)
        {
            PdfReader reader = new PdfReader(pdf);
            // Page numbers start at 1. PDF content streams hold drawn text as literal strings in
            // parentheses, and decoding the bytes as code page 1252 lets the test search for
            // "(Eva". The reader is closed even if reading fails.
            try { return System.Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(seite)); } finally { reader.Close(); }
        }

        private static int Seiten(string pdf)
        {
            PdfReader reader = new PdfReader(pdf);
            try { return reader.NumberOfPages; } finally { reader.Close(); }
        }

        [Fact]
        public void ProposalsOfAGroupBecomePdfsAMergedPdfAndAWorkbook()
        {
            Mitarbeitergruppe gruppe = Gruppe();
            // Root ends in a directory separator, so plain concatenation yields a subfolder, and
            // CreateDirectory also succeeds if the folder already exists.
            string ordner = Directory.CreateDirectory(fixture.Root + "Kampagne").FullName;
            Infragistics.Excel.Workbook workbook = new Infragistics.Excel.Workbook();
            // Excel 97–2003 format keeps the saved .xls readable by NPOI's HSSFWorkbook further
            // down.
            workbook.SetCurrentFormat(Infragistics.Excel.WorkbookFormat.Excel97To2003);
            ExcelExport excelExport = new ExcelExport();
            // Passes false, matching the false given to Drucken; the offer test passes true to
            // both header calls and to Drucken.
            excelExport.generateProtokollHeader(workbook, false);
            excelExport.generateExcelExportHeader(workbook, false);

            ListJN<string> pdfs = Drucken(gruppe, false, workbook, ordner);
            string gesamt = Path.Combine(ordner, "Vorschlag_Werk Nord.pdf");
            PDFUtils.mergePDF(pdfs, gesamt);
            string xls = Path.Combine(ordner, "Vorschlag_Werk Nord.xls");
            workbook.Save(xls);

            // Each employee's proposal document carries their name and monthly figures.
            IOutputVALNENO eva = new VALNENOService().Calculate(gruppe.getMitarbeiter().get(1), gruppe.getRententyp(), false);
            Assert.Contains("(Eva", Seite(pdfs.get(1), 1));
            // The euro sign is stripped, so only the numeric part must appear in the page content.
            Assert.Contains(eva.getOutput(BerechnungsTarget.GGFVORSCHLAG1).getProduktbeitrag().EUROWertLong().Replace("€", ""), Seite(pdfs.get(1), 1));
            // The merged file must contain exactly the pages of both single PDFs, e.g. 3 + 3 gives
            // 6.
            Assert.Equal(Seiten(pdfs.get(0)) + Seiten(pdfs.get(1)), Seiten(gesamt));

            using (FileStream stream = File.OpenRead(xls))
            {
                HSSFWorkbook gelesen = new HSSFWorkbook(stream);
                ISheet protokoll = gelesen.GetSheet("Protokoll");
                // Rows are zero-based, so row 2 holds the second employee.
                Assert.Equal("4712", protokoll.GetRow(2).GetCell(0).StringCellValue);
                Assert.Equal("R", protokoll.GetRow(2).GetCell(4).StringCellValue);
                // Three rows per employee: the second employee's proposals are rows 4 to 6.
                ISheet vorschlaege = gelesen.GetSheet("Vorschlagsberechnung");
                Assert.Equal("Eva", vorschlaege.GetRow(4).GetCell(2).StringCellValue);
                Assert.Equal("Vorschlag 3", vorschlaege.GetRow(6).GetCell(5).StringCellValue);
                // The final argument compares to 2 decimal places.
                Assert.Equal((double)eva.getOutput(BerechnungsTarget.RECHENVORSCHLAG).getProduktbeitrag().roundDefault(), vorschlaege.GetRow(6).GetCell(12).NumericCellValue, 2);
            }
        }

        [Fact]
        public void AnOfferTakesOneRowPerEmployeeOnTheAnalysisSheet()
        {
            Mitarbeitergruppe gruppe = Gruppe();
            string ordner = Directory.CreateDirectory(fixture.Root + "Umsetzung").FullName;
            Infragistics.Excel.Workbook workbook = new Infragistics.Excel.Workbook();
            ExcelExport excelExport = new ExcelExport();
            excelExport.generateProtokollHeader(workbook, true);
            excelExport.generateExcelExportHeader(workbook, true);

            Drucken(gruppe, true, workbook, ordner);

            // The workbook is neither given a format nor saved; its sheets are read in memory.
            Infragistics.Excel.Worksheet analyse = workbook.Worksheets["Berechnung Analyse"];
            Assert.Equal("Max", analyse.Rows[1].Cells[2].Value);
            Assert.Equal("Angebot", analyse.Rows[2].Cells[5].Value);
            // Two employees with one row each fill rows 1 and 2, so row 3 stays empty.
            Assert.Null(analyse.Rows[3].Cells[0].Value);
            Assert.Equal("Fehler", workbook.Worksheets["Protokoll"].Rows[0].Cells[5].Value);
        }
    }
}
