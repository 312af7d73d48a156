/*
 * Builds the VALNENO report for one employee of one employee group and, when requested, writes
 * that employee's rows into a workbook shared with the caller. The constructor looks up the group
 * and the employee in the customer's scenario and calculates all results at once through
 * VALNENOService. During that calculation it writes the Excel export rows and the protocol row if
 * those options are set. ErsetzeTextvariablen later fills the tariff, salutation and address
 * placeholders and prints either the single offer result or three proposal results. The offer flag
 * chooses the template, the results printed and the worksheet layout, and indexMitarbeiter chooses
 * the workbook rows.
 */
using System;
using Infragistics.Excel;
using Common_Base;
using Common_Base.Config;
using EvraRia;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Base.Enums;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Service;
using Tool_Core.VALNENO.Service.Output;
using Common_Base_Calc.Types.Enums;
using Common_Print;

namespace Tool_Print.VALNENO.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {

        #region Fields

        /// <summary>
        /// Key used to look up the group in the scenario; after that it is only returned by its
        /// getter.
        /// </summary>
        private readonly string mitarbeitergruppenID;
        private readonly string mitarbeiterGUID;
	    private readonly bool printAngebot;
	    /// <summary>
	    /// Workbook shared with the caller. This class only writes cells into its "Protokoll",
	    /// "Berechnung Analyse" or "Vorschlagsberechnung" sheets; it never creates or saves the
	    /// workbook.
	    /// </summary>
	    private readonly Workbook workbook;
	    private readonly bool protokoll;
	    private readonly bool excelExport;
	    /// <summary>
	    /// Row position of this employee. The protocol uses it directly as the row, and the export
	    /// derives its starting row from it.
	    /// </summary>
	    private readonly int indexMitarbeiter;

        private IMitarbeiterGruppe mitarbeitergruppe;
        private Mitarbeiter mitarbeiter;
	    /// <summary>
	    /// Filled by createOutput during construction and read by printData and
	    /// writeExportExcelCells.
	    /// </summary>
	    private IOutputVALNENO outputValneno;

        #endregion

        #region Construction

        public TXTextGenReport(string mitarbeitergruppenID1, string mitarbeiterGUID1, bool printAngebot1, bool protokoll1, bool excelExport1, Workbook workbook1, int indexMitarbeiter1)
        {
            mitarbeitergruppenID = mitarbeitergruppenID1;
            mitarbeiterGUID = mitarbeiterGUID1;
            printAngebot = printAngebot1;

            // The scenario is cast to VALNENOSzenario, so a customer whose scenario has another type
            // fails here with an InvalidCastException.
            mitarbeitergruppe = ((VALNENOSzenario)getKunde().getSzenario()).findGroup(mitarbeitergruppenID);
            // getMitarbeitergruppe returns the group assigned on the line above, so these two
            // lookups must stay in this order.
            mitarbeiter = ((VALNENOSzenario)getKunde().getSzenario()).findMitarbeiter(getMitarbeitergruppe(), mitarbeiterGUID);
            // These fields must be set before createOutput runs, because the Excel export and the
            // protocol read workbook and indexMitarbeiter.
            workbook = workbook1;
            protokoll = protokoll1;
            excelExport = excelExport1;
            indexMitarbeiter = indexMitarbeiter1;

            // createOutput is virtual and runs inside the constructor, so an override in a derived
            // class executes before that class's own constructor body has set its fields.
            createOutput();
        }

        #endregion

        #region Public members

        public int getIndexMitarbeiter()
        {
            return indexMitarbeiter;
        }

        public bool isExcelExport()
        {
            return excelExport;
        }

        public bool isProtokoll()
        {
            return protokoll;
        }

        public void setOutputValneno(IOutputVALNENO value)
        {
            outputValneno = value;
        }

        public IOutputVALNENO getOutputValneno()
        {
            return outputValneno;
        }

        public IMitarbeiterGruppe getMitarbeitergruppe()
        {
            return mitarbeitergruppe;
        }

        public Mitarbeiter getMitarbeiter()
        {
            return mitarbeiter;
        }

        /// <summary>
        /// Replacing the group or the employee after construction does not recalculate anything;
        /// the stored output still belongs to the values used in the constructor.
        /// </summary>
        public void setMitarbeitergruppe(IMitarbeiterGruppe value)
        {
            mitarbeitergruppe = value;
        }

        public void setMitarbeiter(Mitarbeiter value)
        {
            mitarbeiter = value;
        }

        public bool isPrintAngebot()
        {
            return printAngebot;
        }

        public string getMitarbeiterGUID()
        {
            return mitarbeiterGUID;
        }

        public string getMitarbeitergruppenID()
        {
            return mitarbeitergruppenID;
        }

        public override string getFilePathVorlage()
        {
            // The offer flag chooses between two template files in the configured template path.
            if (isPrintAngebot())
            {
                return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonVALNENOAngebot.doc";
            }
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonVALNENOVorschlag.doc";
        }

        #endregion Public members

        #region Private/protetced members

        /// <summary>
        /// Ersetzt alle in der doc vorhandenen Textelement-Variablen.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // The base replacements run first, and the placeholders below are filled after those
            // of the base class.
            base.ErsetzeTextvariablen();

            // The tariff text is looked up in the UI settings by the employee's product variant
            // together with the group's pension type.
            setTxCTextIfExists("<varTarif>", ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(getMitarbeiter().getProduktVariante(), getMitarbeitergruppe().getRententyp()));
            setTxCTextIfExists("<varAnrede>", EnumTextPairProvider.getEnumTextPair(getMitarbeiter().getAnrede()).getText());
            setTxCTextIfExists("<varVorname>", getMitarbeiter().getVorname());
            setTxCTextIfExists("<varName>", getMitarbeiter().getName());
            setTxCTextIfExists("<varStraße>", getMitarbeiter().getAdresse().getStrasse());
            setTxCTextIfExists("<varPLZ>", getMitarbeiter().getAdresse().getPlz());
            setTxCTextIfExists("<varOrt>", getMitarbeiter().getAdresse().getOrt());

            // The inserted text starts with "r" or a space, so it joins directly to the template
            // text before the placeholder. Every gender other than MAENNLICH gets " Frau".
            if (getMitarbeiter().getGeschlecht() == Geschlecht.MAENNLICH)
	        {
                setTxCTextIfExists("<varAnrede1>", "r Herr");
	        }
            else
            {
                setTxCTextIfExists("<varAnrede1>", " Frau");
            }

            // Offer mode prints only the ANFRAGE result. Otherwise GGFVORSCHLAG1, GGFVORSCHLAG2
            // and RECHENVORSCHLAG fill the placeholder sets numbered 1 to 3.
            if (isPrintAngebot())
            {
                printData("_{Angebot}", BerechnungsTarget.ANFRAGE);
            }
            else
            {
                printData("_{Vorschlag1}", BerechnungsTarget.GGFVORSCHLAG1);
                printData("_{Vorschlag2}", BerechnungsTarget.GGFVORSCHLAG2);
                printData("_{Vorschlag3}", BerechnungsTarget.RECHENVORSCHLAG);
            }
        }
        
        /// <summary>
        /// Erstellen der Rechenoutputs.
        /// </summary>
        protected virtual void createOutput()
        {
            VALNENOService service = new VALNENOService();
            bool angebot = isPrintAngebot();
            // One call returns results for every target, and the protocol below reads all four
            // targets whichever mode is active.
            var outputs = service.Calculate(getMitarbeiter(), getMitarbeitergruppe().getRententyp(), angebot);
            // The output must be stored before the export runs, because writeExportExcelCells
            // reads it through getOutputValneno.
            setOutputValneno(outputs);

            if (isExcelExport())
            {
                generateExcelExport();
            }
            if (isProtokoll())
            {
                // Each flag is true when that target's result has no error. All four error texts
                // are passed as empty strings, so the error column of the protocol gets empty
                // text.
                generateProtokoll(!outputs.getOutput(BerechnungsTarget.GGFVORSCHLAG1).isError(), !outputs.getOutput(BerechnungsTarget.GGFVORSCHLAG2).isError(), !outputs.getOutput(BerechnungsTarget.RECHENVORSCHLAG).isError(), !outputs.getOutput(BerechnungsTarget.ANFRAGE).isError(), string.Empty, string.Empty, string.Empty, string.Empty);
            }
        }

        /// <summary>
        /// Befüllt die Textvariablen eines Berechnungsergebnisses
        /// </summary>
        protected virtual void printData(string textID, BerechnungsTarget berechnungsTarget)
        {
            // Placeholder names are built from textID; for "_{Angebot}" the first one becomes
            // "<varLiquiditaetsverzicht_{Angebot}/12>".
            var ergebnisAG = getOutputValneno().getOutput(berechnungsTarget);
            setTxCTextIfExists("<varLiquiditaetsverzicht" + textID + "/12>", ergebnisAG.getNettoaufwand().EUROWertLong());
            setTxCTextIfExists("<varVLUmwandlungArbeitnehmerBeitrag" + textID + "/12>", ergebnisAG.getVLUmwandlungBeitragAN().EUROWertLong());
            setTxCTextIfExists("<varSozialversicherungsersparnis" + textID + "/12>", ergebnisAG.getSVErsparnis().EUROWertLong());
            setTxCTextIfExists("<varSteuerersparnis" + textID + "/12>", ergebnisAG.getSteuerersparnis().EUROWertLong());
            setTxCTextIfExists("<varEntgeltumwandlung" + textID + "/12>", ergebnisAG.getBAVBeitragAN().EUROWertLong());
            setTxCTextIfExists("<varArbeitgeberFoerdungGesamtInklVL" + textID + "/12>", ergebnisAG.getBAVBeitragAG().EUROWertLong());
            setTxCTextIfExists("<varSparleistung" + textID + "/12>", ergebnisAG.getProduktbeitrag().EUROWertLong());
            // The efficiency block is hidden when the value is zero or negative, but its value
            // placeholder on the next line is still filled.
            hideTxCTextConditional("<varStartWirkungsgradLiquditaetsverzicht" + textID + ">", "<varEndeWirkungsgradLiquditaetsverzicht" + textID + ">", ergebnisAG.getWirkungsgradBAV() <= 0);
            setTxCTextIfExists("<varWirkungsgradLiquditaetsverzicht" + textID + ">", ergebnisAG.getWirkungsgradBAV().ProzentWert());
        }

        /// <summary>
        /// Erstellt eine Zeile im Excel-Export
        /// </summary>
        protected void generateProtokoll(bool vorschlag1OK, bool vorschlag2OK, bool vorschlag3OK, bool angebotOK, string errorTextVorschlag1, string errorTextVorschlag2, string errorTextVorschlag3, string errorTextAngebot)
        {
            // The worksheet is found by name, and the row index is the employee index itself,
            // giving one row per employee.
            Worksheet worksheet = workbook.Worksheets["Protokoll"];
            worksheet.Rows[getIndexMitarbeiter()].Cells[0].Value = getMitarbeiter().getPersonalnummer();
            worksheet.Rows[getIndexMitarbeiter()].Cells[1].Value = getMitarbeiter().getVorname();
            worksheet.Rows[getIndexMitarbeiter()].Cells[2].Value = getMitarbeiter().getName();
            worksheet.Rows[getIndexMitarbeiter()].Cells[3].Value = getMitarbeiter().getGeburtsdatum().toShortDateString();
            // Offer mode writes one status in column 4 and its error text in column 5. Proposal
            // mode writes three statuses in columns 4 to 6 and one error text in column 7.
            if (printAngebot)
            {
                writeCell(angebotOK, getIndexMitarbeiter(), 4, worksheet);
                worksheet.Rows[getIndexMitarbeiter()].Cells[5].Value = errorTextAngebot;
            }
            else
            {
                writeCell(vorschlag1OK, getIndexMitarbeiter(), 4, worksheet);
                writeCell(vorschlag2OK, getIndexMitarbeiter(), 5, worksheet);
                writeCell(vorschlag3OK, getIndexMitarbeiter(), 6, worksheet);
                string errorText = string.Empty;
                // Only the text of the first failing proposal is kept, checked in the order 1, 2,
                // 3. For example, if proposals 2 and 3 fail, the text for 2 is written. If all
                // succeed, the cell gets an empty string.
                if (!vorschlag1OK)
                {
                    errorText = errorTextVorschlag1;
                }
                else if (!vorschlag2OK)
                {
                    errorText = errorTextVorschlag2;
                }
                else if (!vorschlag3OK)
                {
                    errorText = errorTextVorschlag3;
                }
                worksheet.Rows[getIndexMitarbeiter()].Cells[7].Value = errorText;
            }
        }

        /// <summary>
        /// Success writes a green "R" and failure a red "T"; both are centred and set in the
        /// Wingdings 2 font.
        /// </summary>
        private void writeCell(bool value, int rowindex, int cellIndex, Worksheet worksheet)
        {
            if (value)
            {
                worksheet.Rows[rowindex].Cells[cellIndex].Value = "R";
                worksheet.Rows[rowindex].Cells[cellIndex].CellFormat.Font.Color = System.Drawing.Color.Green;
            }
            else
            {
                worksheet.Rows[rowindex].Cells[cellIndex].Value = "T";
                worksheet.Rows[rowindex].Cells[cellIndex].CellFormat.Font.Color = System.Drawing.Color.Red;
            }
            worksheet.Rows[rowindex].Cells[cellIndex].CellFormat.Font.Name = "Wingdings 2";
            worksheet.Rows[rowindex].Cells[cellIndex].CellFormat.Alignment = HorizontalCellAlignment.Center;
        }

        /// <summary>
        /// Erstellung einer Zeile im Excelexport
        /// </summary>
        protected void generateExcelExport()
        {
            int rowindex = getIndexMitarbeiter();
            string worksheetname = "Berechnung Analyse";
            if (!isPrintAngebot())
            {
                // Proposal mode gives each employee three consecutive rows. Index 1 starts at row
                // 1 and uses rows 1 to 3; index 2 starts at row 4 and uses rows 4 to 6.
                rowindex = getIndexMitarbeiter() * 3 - 2;
                worksheetname = "Vorschlagsberechnung";
            }
            Worksheet worksheet = workbook.Worksheets[worksheetname];
            // Salutation, names and birth date go only on the first row; the personnel number is
            // repeated on every proposal row by the loop below.
            worksheet.Rows[rowindex].Cells[0].Value = getMitarbeiter().getPersonalnummer();
            worksheet.Rows[rowindex].Cells[1].Value = EnumTextPairProvider.getEnumTextPair(getMitarbeiter().getAnrede()).getText();
            worksheet.Rows[rowindex].Cells[2].Value = getMitarbeiter().getVorname();
            worksheet.Rows[rowindex].Cells[3].Value = getMitarbeiter().getName();
            worksheet.Rows[rowindex].Cells[4].Value = getMitarbeiter().getGeburtsdatum().toShortDateString();
            if (!isPrintAngebot())
            {
                // Row rowindex+i holds proposal i+1 with its matching target and is labelled in
                // column 5.
                for (int i = 0; i < 3; i++)
                {
                    worksheet.Rows[rowindex + i].Cells[0].Value = getMitarbeiter().getPersonalnummer();
                    worksheet.Rows[rowindex + i].Cells[5].Value = "Vorschlag " + (i + 1);

                    switch (i)
                    {
                        case 0:
                            writeExportExcelCells(worksheet, rowindex + i, BerechnungsTarget.GGFVORSCHLAG1);
                            break;
                        case 1:
                            writeExportExcelCells(worksheet, rowindex + i, BerechnungsTarget.GGFVORSCHLAG2);
                            break;
                        case 2:
                            writeExportExcelCells(worksheet, rowindex + i, BerechnungsTarget.RECHENVORSCHLAG);
                            break;
                    }
                }

            }
            else
            {
                worksheet.Rows[rowindex].Cells[5].Value = "Angebot";
                writeExportExcelCells(worksheet, rowindex, BerechnungsTarget.ANFRAGE);
            }

        }

        /// <summary>
        /// Schreibt alle Zellen des Excelexports
        /// </summary>
        protected virtual void writeExportExcelCells(Worksheet worksheet, int rowindex, BerechnungsTarget berechnungsTarget)
        {
            IOutputVALNENODaten ergebnisAG = getOutputValneno().getOutput(berechnungsTarget);
            // The values are rounded with roundDefault and written as numbers into columns 6 to
            // 13. They are the same figures that printData formats as euro text.
            worksheet.Rows[rowindex].Cells[6].Value = ergebnisAG.getNettoaufwand().roundDefault();
            worksheet.Rows[rowindex].Cells[7].Value = ergebnisAG.getVLUmwandlungBeitragAN().roundDefault();
            worksheet.Rows[rowindex].Cells[8].Value = ergebnisAG.getSVErsparnis().roundDefault();
            worksheet.Rows[rowindex].Cells[9].Value = ergebnisAG.getSteuerersparnis().roundDefault();
            worksheet.Rows[rowindex].Cells[10].Value = ergebnisAG.getBAVBeitragAN().roundDefault();
            worksheet.Rows[rowindex].Cells[11].Value = ergebnisAG.getBAVBeitragAG().roundDefault();
            worksheet.Rows[rowindex].Cells[12].Value = ergebnisAG.getProduktbeitrag().roundDefault();
            // A negative efficiency is written as 0, so -0.05 becomes 0, while positive values
            // pass through unchanged.
            worksheet.Rows[rowindex].Cells[13].Value = (Math.Max(ergebnisAG.getWirkungsgradBAV(), 0)).roundDefault();
        }
        #endregion

    }
}
