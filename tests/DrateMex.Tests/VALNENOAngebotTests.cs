using System;
using System.IO;
using System.Reflection;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using DrateMex.VALNENOCustom;
using EvnoTo.VALNENO.Generator;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using EvraRia.Util;
using iTextSharp.text.pdf;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using Tool_Core.VALNENO.Model.Types;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The employer module's offers and its employee list templates (screens: run under xvfb).</summary>
    public class VALNENOAngebotTests : DrateMexTest
    {
        public VALNENOAngebotTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// "Angebote erstellen" with the campaign screen's preset full printout (Gesamtausdruck)
        /// writes one offer per employee into the chosen folder, carrying the employee's data.
        /// </summary>
        [Fact]
        public void OffersOfTheFullPrintoutCarryTheEmployeesData()
        {
            VALNENOSzenarioVALBEREL s = fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            gruppe.setBezeichnung("Werk");
            gruppe.setRententyp(Rententyp.CL_NO_GTD_RP_MONTHLY);
            MitarbeiterVALBEREL mitarbeiter = new MitarbeiterVALBEREL();
            mitarbeiter.setName("Meier");
            mitarbeiter.setVorname("Anna");
            mitarbeiter.setGeburtsdatum(new DateTimeJN(1985, 3, 1));
            mitarbeiter.setPersonalnummer("4711");
            mitarbeiter.setBruttogehalt(48000m);
            mitarbeiter.setEntgeltumwandlungV1(1200m);
            mitarbeiter.setVorgabeAngebot(VorgabeAngebote.V1);
            gruppe.getMitarbeiter().add(mitarbeiter);
            s.getMitarbeitergruppen().add(gruppe);
            string ordner = Path.Combine(fixture.Root, "Angebote") + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(ordner);

            // As the campaign screen passes its choices: all employees, full printout, no broker data.
            using (DruckenMitProgress drucken = new DruckenMitProgress(gruppe, true, false, true, ordner, true, false, null, false, false, true))
            {
                drucken.ShowDialog();
            }

            string[] angebote = Directory.GetFiles(ordner, "Angebot_Meier_Anna_*_4711_vom_*.pdf");
            Assert.Single(angebote);
            PdfReader reader = new PdfReader(angebote[0]);
            try
            {
                string angebot = "";
                for (int seite = 1; seite <= reader.NumberOfPages; seite++)
                {
                    angebot += System.Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(seite));
                }
                Assert.Contains("(InsuredName: Anna Meier)", angebot);
                Assert.Contains("(DOB: 01.03.1985)", angebot);
            }
            finally
            {
                reader.Close();
            }
        }

        /// <summary>
        /// The offer prices the employee's conversion (1.200 a year) as his monthly contribution on
        /// the offer of regular contributions, not as the maturity value it is to buy.
        /// </summary>
        [Fact]
        public void TheOfferPricesTheConversionAsTheMonthlyContribution()
        {
            VALNENOSzenarioVALBEREL s = fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            gruppe.setRententyp(Rententyp.CL_NO_GTD_RP_MONTHLY);
            MitarbeiterVALBEREL mitarbeiter = new MitarbeiterVALBEREL();
            mitarbeiter.setName("Kunz");
            mitarbeiter.setGeburtsdatum(new DateTimeJN(1985, 3, 1));
            mitarbeiter.setBruttogehalt(42000m);
            mitarbeiter.setEntgeltumwandlungV1(1200m);
            mitarbeiter.setVorgabeAngebot(VorgabeAngebote.V1);
            gruppe.getMitarbeiter().add(mitarbeiter);
            s.getMitarbeitergruppen().add(gruppe);
            string ordner = Path.Combine(fixture.Root, "Kunz") + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(ordner);

            using (DruckenMitProgress drucken = new DruckenMitProgress(gruppe, true, false, true, ordner, true, false, null, false, false, true))
            {
                drucken.ShowDialog();
            }

            PdfReader reader = new PdfReader(Directory.GetFiles(ordner, "Angebot_Kunz_*.pdf")[0]);
            string angebot = "";
            for (int seite = 1; seite <= reader.NumberOfPages; seite++)
            {
                angebot += System.Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(seite));
            }
            reader.Close();
            Assert.Contains("(GENERATION business - Angebot \\(laufende Beitr", angebot);
            Assert.Contains("(GrossPrem: 100,00 €)", angebot);
        }

        /// <summary>
        /// The two templates the Vorgaben screen saves for the user ship in the templates folder; an
        /// employee entered in them comes back through the group's Excel import with his data.
        /// </summary>
        [Fact]
        public void EmployeesEnteredInTheTemplatesAreImported()
        {
            VALNENOSzenarioVALBEREL s = fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            foreach (string vorlage in new[] { "Vorlage_Schnellkampagne.xls", "Vorlage_Individualkampagne.xls" })
            {
                // As the Vorgaben screen copies it to the place the user picks.
                string datei = Path.Combine(fixture.Root, vorlage);
                File.Copy(ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "\\" + vorlage, datei, true);
                HSSFWorkbook mappe;
                using (FileStream stream = File.OpenRead(datei))
                {
                    mappe = new HSSFWorkbook(stream);
                }
                IRow kopf = mappe.GetSheetAt(0).GetRow(0);
                IRow zeile = mappe.GetSheetAt(0).CreateRow(1);
                for (int i = 0; i < kopf.LastCellNum; i++)
                {
                    switch (kopf.GetCell(i).StringCellValue)
                    {
                        case "Name": zeile.CreateCell(i).SetCellValue("Meier"); break;
                        case "Vorname": zeile.CreateCell(i).SetCellValue("Anna"); break;
                        case "Geburtsdatum": zeile.CreateCell(i).SetCellValue(new DateTime(1985, 3, 1)); break;
                        case "Monats-Bruttogehalt": zeile.CreateCell(i).SetCellValue(3500d); break;
                        case "Vorgabewert Vorschlag 1": zeile.CreateCell(i).SetCellValue(100d); break;
                    }
                }
                using (FileStream stream = File.Create(datei))
                {
                    mappe.Write(stream);
                }

                // As the group dialog's import reads the file and makes the employees of it.
                IListJN<IListJN<object>> daten = ExcelUtilJN.readExcelDocument(datei, new[] { "Vorschlag 1 Gesamter Sparbeitrag", "Vorschlag 2 Gesamter Sparbeitrag",
                    "Vorschlag 3 Gesamter Sparbeitrag", "Angebot Gesamter Sparbeitrag" }, ConfigManager.getInstance().getApplicationSettings().getCountColumnsToReadVALNENO());
                IListJN<MitarbeiterVALBEREL> mitarbeiter = new MitarbeiterGeneratorVALNENO(s.getKunde(), Rententyp.CL_NO_GTD_RP_MONTHLY).generateMitarbeiterVALBEREL(daten);

                Assert.Equal(1, mitarbeiter.size());
                Assert.Equal("Meier", mitarbeiter.get(0).getName());
                Assert.Equal("Anna", mitarbeiter.get(0).getVorname());
                Assert.Equal(new DateTime(1985, 3, 1), mitarbeiter.get(0).getGeburtsdatum().getDateTime());
                Assert.Equal(42000m, mitarbeiter.get(0).getBruttogehalt());
                // Only the individual campaign's template holds the employee's own proposals.
                Assert.Equal(vorlage == "Vorlage_Individualkampagne.xls" ? 1200m : 0m, mitarbeiter.get(0).getEntgeltumwandlungV1());
            }
        }
    }
}
