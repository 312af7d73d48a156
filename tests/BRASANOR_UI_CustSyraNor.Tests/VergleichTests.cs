using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using BRASANOR_UI_CustSyraNor.ApplicationControls;
using BRASANOR_UI_CustSyraNor.ApplicationFrames;
using BRASANOR_UI_CustSyraNor.CustomControls.Empfehlung;
using Common_Base_Calc.Types.Enums;
using Common_Base.Print;
using Common_UI.Components;
using Common_UI.Components.Grids;
using Common_UI.Components.Input;
using EvraRia.Util;
using Infragistics.Win.UltraWinEditors;
using NPOI.HSSF.UserModel;
using Tool_Core.BRASANOR.Types.Enums;
using TXTextControl;
using Xunit;
using DarlehenControl = BRASANOR_UI_CustSyraNor.CustomControls.Darlehensangaben.Darlehen;

namespace BRASANOR_UI_CustSyraNor.Tests
{
    /// <summary>
    /// The loan comparison as the module's screens run it, in their navigation order: income and
    /// tax rates, loan data, pension policy (quoted by the GNP engine), recommendation, the
    /// comparison tables and the report.
    /// </summary>
    public class VergleichTests : BrasanorTest
    {
        public VergleichTests(BrasanorFixture fixture) : base(fixture)
        {
        }

        private static T Feld<T>(object o, string name)
        {
            return BrasanorFixture.Feld<T>(o, name);
        }

        /// <summary>Types a value into an input of a screen and leaves the field, as the user does.</summary>
        private static void Eingabe(object screen, string feld, object wert, string handler)
        {
            Control control = Feld<Control>(screen, feld);
            if (control is UltraComboEditor)
            {
                ((UltraComboEditor)control).Value = wert;
                return;
            }
            control.GetType().GetProperty("Value").SetValue(control, wert);
            BrasanorFixture.Aufruf(screen, handler, control, EventArgs.Empty);
        }

        /// <summary>
        /// Income screen, then the loan screen with amount, term and the annuity loan's rate fixed
        /// for the whole term (the bullet loan takes the same values); gives the pension screen.
        /// </summary>
        private Rentenversicherung Darlehen(decimal betrag, int laufzeit, Zahlungsweise zahlungsweise)
        {
            Einkommen einkommen = new Einkommen();
            einkommen.DataUpdated();
            Assert.True((decimal)Feld<PercentageInput>(einkommen, "neSteuersatzFinanzierungsphase").Value > 0m);

            Darlehensangaben darlehen = new Darlehensangaben();
            darlehen.DataUpdated();
            Assert.False(darlehen.validateControl().IsValid());
            Assert.True(Feld<Control>(darlehen, "lblHinweis").Visible);
            Eingabe(darlehen, "neDarlehensBetrag", betrag, "neDarlehensBetrag_Validated");
            Eingabe(darlehen, "neLaufzeitDarlehen", laufzeit, "neLaufzeitDarlehen_Validated");
            DarlehenControl annuitaet = Feld<DarlehenControl>(darlehen, "annuitaetendarlehen");
            Eingabe(annuitaet, "neZinssatzNominal", 0.03m, "neZinssatzNominal_ValueChanged");
            Eingabe(annuitaet, "neZinssatzFestJahre", laufzeit, "neZinssatzFestJahre_ValueChanged");
            darlehen.DataUpdated();
            Assert.True(darlehen.validateControl().IsValid());
            Assert.False(Feld<Control>(darlehen, "lblHinweis").Visible);
            Assert.Equal(0.03m, Feld<PercentageInput>(Feld<DarlehenControl>(darlehen, "festdarlehen"), "neZinssatzNominal").Value);

            Rentenversicherung rente = new Rentenversicherung();
            rente.DataUpdated();
            Eingabe(rente, "cmbZahlungsweise", zahlungsweise, null);
            rente.DataUpdated();
            return rente;
        }

        [Fact]
        public void BulletLoanWithPensionPolicyIsRecommendedWhenItCostsLess()
        {
            BRASANORSzenarioSyraNor s = fixture.Oeffne(new DateTimeJN(1980, 5, 17));
            Rentenversicherung rente = Darlehen(100000m, 20, Zahlungsweise.MONATLICH);

            // The policy's premium is the one whose payout, after the tax on it, repays the loan.
            decimal guthaben = Feld<CurrencyInput>(rente, "neMoeglichesGesamtguthaben").Value;
            decimal steuer = Feld<CurrencyInput>(rente, "neAbzueglichSteuer").Value;
            decimal nachSteuer = Feld<CurrencyInput>(rente, "neKapitalabfindung").Value;
            Assert.True(steuer > 0m);
            Assert.Equal(guthaben - steuer, nachSteuer);
            Assert.InRange(nachSteuer, 99000m, 101000m);
            Assert.Equal("nötiger monatlicher Beitrag", Feld<Control>(rente, "lblNoetigerBeitrag").Text);
            Assert.Equal(s.getRentenversicherungCL().getNoetigeBeitraegeJahrVersicherung() / 12, Feld<CurrencyInput>(rente, "neBeitragPerAnno").Value);
            Control bemerkung = Feld<Control>(rente, "lblKapitalauszahlung");
            Assert.Equal("Mit der Kapitalauszahlung nach Steuer kann der Darlehensbetrag getilgt werden.", bemerkung.Text);
            Assert.Equal(Color.Black, bemerkung.ForeColor);
            Assert.True(rente.validateControl().IsValid());

            // The tax detail shows the same tax, and the payout after it against the loan.
            using (SteuerlastBeiKapitalauszahlung detail = new SteuerlastBeiKapitalauszahlung())
            {
                Assert.Equal(steuer, Feld<CurrencyInput>(detail, "neZuZahlendeSteuer").Value);
                Assert.Equal(100000m, Feld<CurrencyInput>(detail, "neTilgungDarlehenAbgleich").Value);
            }

            Empfehlung empfehlung = new Empfehlung();
            empfehlung.DataUpdated();
            AnnuitaetendarlehenEmpfehlung annuitaet = Feld<AnnuitaetendarlehenEmpfehlung>(empfehlung, "annuitaetendarlehen");
            FestdarlehenEmpfehlung fest = Feld<FestdarlehenEmpfehlung>(empfehlung, "festdarlehen");
            // The annuity loan repays the loan itself; the bullet loan pays interest on the whole
            // amount and the policy's premiums instead. Interest is deducted at the income tax rate.
            Assert.Equal(100000m, Feld<CurrencyInput>(annuitaet, "neSummeTilgungen").Value);
            Assert.Equal(s.getRentenversicherungCL().getSummeNoetigeBeitraegeVersicherung(), Feld<CurrencyInput>(fest, "neSummeTilgungen").Value);
            Assert.Equal(60000m, Feld<CurrencyInput>(fest, "neSummeZinsen").Value);
            foreach (AnnuitaetendarlehenEmpfehlung panel in new[] { annuitaet, fest })
            {
                Assert.Equal(Feld<CurrencyInput>(panel, "neSummeTilgungen").Value + Feld<CurrencyInput>(panel, "neSummeZinsen").Value - Feld<CurrencyInput>(panel, "neSteuerabzug").Value,
                    Feld<CurrencyInput>(panel, "neNettoaufwand").Value);
            }
            decimal annuitaetNetto = Feld<CurrencyInput>(annuitaet, "neNettoaufwandNachAbzinsung").Value;
            decimal festNetto = Feld<CurrencyInput>(fest, "neNettoaufwandNachAbzinsung").Value;
            Assert.True(festNetto < annuitaetNetto);
            Assert.Equal("Minderaufwand", Feld<Control>(fest, "lblMinderaufwand").Text);
            Assert.Equal(annuitaetNetto - festNetto, Feld<CurrencyInput>(fest, "neMinderMehraufwand").Value);
            Assert.True((decimal)Feld<PercentageInput>(fest, "neProzentualerVorteil").Value > 0m);
        }

        /// <summary>
        /// The comparison dialog behind the recommendation lists each loan year of both loans and
        /// the difference, and writes the three tables to an Excel workbook and to a PDF.
        /// </summary>
        [Fact]
        public void ComparisonTablesListTheYearsAndExportToExcelAndPdf()
        {
            BRASANORSzenarioSyraNor s = fixture.Oeffne(new DateTimeJN(1980, 5, 17));
            Darlehen(100000m, 20, Zahlungsweise.MONATLICH);
            new Empfehlung().DataUpdated();

            using (VergleichAnnuitaetendarlehenFestdarlehen vergleich = new VergleichAnnuitaetendarlehenFestdarlehen(2, s))
            {
                vergleich.Show();
                Application.DoEvents();
                MainGrid annuitaet = Feld<MainGrid>(vergleich, "gridAnnuitaetendarlehen");
                MainGrid fest = Feld<MainGrid>(vergleich, "gridFestdarlehen");
                MainGrid mehrMinder = Feld<MainGrid>(vergleich, "gridMehrMinder");
                Assert.Equal(20, annuitaet.Rows.Count);
                Assert.Equal(20, fest.Rows.Count);
                Assert.Equal(20, mehrMinder.Rows.Count);
                decimal minder = 0m;
                foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in mehrMinder.Rows)
                {
                    Assert.Equal((decimal)row.Cells[1].Value - (decimal)row.Cells[2].Value, (decimal)row.Cells[3].Value);
                    minder += (decimal)row.Cells[3].Value;
                }
                Assert.Equal(s.getFestDarlehenUndVersicherung().getSummeMinderaufwand(), minder);
                Assert.Equal(2, Feld<Infragistics.Win.UltraWinTabControl.UltraTabControl>(vergleich, "tcFinanzalternativen").SelectedTab.Index);

                // The exporter as the dialog's buttons set it up; the file is the one the save
                // dialog would return.
                UltraGridDataExportOBVARA export = new UltraGridDataExportOBVARA
                {
                    UltraGridsMulti = new[] { annuitaet, fest, mehrMinder },
                    ExportMode = UltraGridDataExportOBVARA.UltraGridExportMode.RespectGridFilterAndSorting,
                    SheetNames = new[] { Feld<UltraGridDataExportOBVARA>(vergleich, "ultraGridDataExportOBVARA1").SheetName,
                        Feld<UltraGridDataExportOBVARA>(vergleich, "ultraGridDataExportOBVARA2").SheetName,
                        Feld<UltraGridDataExportOBVARA>(vergleich, "ultraGridDataExportOBVARA3").SheetName }
                };
                string xls = fixture.Root + "Vergleich.xls";
                BrasanorFixture.Aufruf(export, "writeExcel", xls);
                using (FileStream stream = File.OpenRead(xls))
                {
                    HSSFWorkbook book = new HSSFWorkbook(stream);
                    Assert.Equal(3, book.NumberOfSheets);
                    Assert.Equal("Nettoaufwand Annuitätendarlehen", book.GetSheetName(0));
                    Assert.Equal("Jahr", book.GetSheetAt(0).GetRow(0).GetCell(0).StringCellValue);
                    Assert.Equal(20, book.GetSheetAt(2).LastRowNum);
                    Assert.Equal((double)minder, Math.Round(SpaltenSumme(book, 2, 3), 2));
                }

                string pdf = fixture.Root + "Vergleich.pdf";
                BrasanorFixture.Aufruf(export, "writePdf", pdf);
                Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4));
            }
        }

        private static double SpaltenSumme(HSSFWorkbook book, int sheet, int spalte)
        {
            double summe = 0;
            for (int zeile = 1; zeile <= book.GetSheetAt(sheet).LastRowNum; zeile++)
            {
                summe += book.GetSheetAt(sheet).GetRow(zeile).GetCell(spalte).NumericCellValue;
            }
            return summe;
        }

        /// <summary>
        /// The evaluation screen's report fills the customer variant's placeholders (tariff, gross
        /// cost of the bullet loan with the policy), numbers the chapters chosen for printing and
        /// prints no raw field.
        /// </summary>
        [Fact]
        public void EvaluationReportShowsThePolicyAndNumbersTheChapters()
        {
            BRASANORSzenarioSyraNor s = fixture.Oeffne(new DateTimeJN(1980, 5, 17));
            Darlehen(100000m, 20, Zahlungsweise.MONATLICH);
            new Empfehlung().DataUpdated();

            using (Auswertung auswertung = new Auswertung())
            {
                auswertung.DataUpdated();
                Assert.IsType<BRASANOR_UI_CustSyraNor.Print.TXTextGenReport>(auswertung.TextGenerator);
                Assert.StartsWith("Muster_Erika_Finanzierung_", auswertung.DocumentName);
                // As the preview button collects the contents chosen on the screen.
                PrintSettings.getInstance().getPrintSettingsDetailListe().clear();
                BrasanorFixture.Aufruf(auswertung, "setPrintSettingsDetails");

                string text;
                using (TextControl control = new TextControl())
                {
                    Common_Print.TextGenerators.TXTextGenReportBasis generator = (Common_Print.TextGenerators.TXTextGenReportBasis)auswertung.TextGenerator;
                    generator.setTxControl(control);
                    generator.starteTextgenerierung(fixture.Context.getBerechnungsdatum(), true, true, true);
                    text = control.Text;
                }
                Assert.Contains("Muster", text);
                Assert.Contains("CL_GNP_FENTATIA100", text);
                Assert.Contains(FormatJN.EUROWert(s.getRentenversicherungCL().getSummeNoetigeBeitraegeVersicherung() + s.getFestDarlehenUndVersicherung().getSummeZinsen()), text);
                Assert.Contains("1. Ihre persönliche Situation", text);
                Assert.Contains("7. Vergleich Annuitätendarlehen mit Festdarlehen mit Rentenversicherung", text);
                Assert.Contains("8. Informationen und Hinweise", text);
                Assert.DoesNotContain("<var", text);
            }
        }

        /// <summary>
        /// A loan whose repayment needs more than the product's highest premium: the policy cannot
        /// pay out the loan, so the screen gives no recommendation and the step is not valid.
        /// </summary>
        [Fact]
        public void LoanBeyondTheHighestPremiumIsNotRecommended()
        {
            fixture.Oeffne(new DateTimeJN(1980, 5, 17));
            Rentenversicherung rente = Darlehen(20000000m, 12, Zahlungsweise.MONATLICH);

            Assert.True(Feld<CurrencyInput>(rente, "neKapitalabfindung").Value < 20000000m * 0.99m);
            Control bemerkung = Feld<Control>(rente, "lblKapitalauszahlung");
            Assert.StartsWith("Aufgrund des Höchstbeitrages für dieses Produkt", bemerkung.Text);
            Assert.Equal(Color.Red, bemerkung.ForeColor);
            Assert.False(rente.validateControl().IsValid());
        }

        /// <summary>
        /// The free-fund tariff shows the fund choice; the chosen fund goes to the policy, which is
        /// quoted again with it.
        /// </summary>
        [Fact]
        public void FreeFundTariffQuotesThePolicyWithTheChosenFund()
        {
            BRASANORSzenarioSyraNor s = fixture.Oeffne(new DateTimeJN(1980, 5, 17));
            Rentenversicherung rente = Darlehen(100000m, 20, Zahlungsweise.MONATLICH);
            Assert.False(Feld<Control>(rente, "pnlFreierFond").Visible);
            decimal beitragMitFentatia = Feld<CurrencyInput>(rente, "neBeitragPerAnno").Value;

            Eingabe(rente, "cmbTarif", Tarif.Freier_Fonds, null);
            Assert.True(Feld<Control>(rente, "pnlFreierFond").Visible);
            Assert.Equal(Tarif.Freier_Fonds, s.getRentenversicherungCL().getTarif());
            Eingabe(rente, "ddlFreierFond", "XSEDD", null);
            rente.DataUpdated();

            Assert.Equal("XSEDD", s.getRentenversicherungCL().getFendeDorsCode());
            Assert.True(Feld<Control>(rente, "pnlFreierFond").Visible);
            Assert.InRange(Feld<CurrencyInput>(rente, "neKapitalabfindung").Value, 99000m, 101000m);
            Assert.NotEqual(beitragMitFentatia, Feld<CurrencyInput>(rente, "neBeitragPerAnno").Value);
        }
    }
}
