/*
 * Produces the VALBEREL report output. createOutput finds the group and employee by the stored
 * group ID and employee GUID, runs VALNENOServiceVALBEREL.Calculate once, keeps the result in
 * outputValnenoVALBEREL, and then starts the Excel export and the protocol if those are enabled.
 * printData and writeExportExcelCells both read that stored result for one calculation target, so
 * they only work after createOutput has assigned it. printData fills placeholders that carry the
 * textID suffix and writes "-" when that target's result is an error. writeExportExcelCells writes
 * the same twelve figures, rounded, into columns 6 to 17 of one worksheet row.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Excel;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvraRia.Util;
using Tool_Core.VALNENO;
using Tool_Print.VALNENO.Print;
using Tool_Core.VALNENO.Model.Szenariodaten;
using EvnoTo.VALNENO.Service;

using Tool_Core.VALNENO.Service;
using Tool_Core.VALNENO.Service.Output;
using EvnoTo.VALNENO.Service.Output;

namespace DrateMex.VALNENOCustom.Print
{
    /// <summary>
    /// Report variant for the VALBEREL scenario. It fills the VALBEREL-specific placeholders and Excel
    /// columns from the calculation result held in outputValnenoVALBEREL.
    /// </summary>
    public class TXTextGenReportVALBEREL : TXTextGenReport
    {
        /// <summary>
        /// Result of the single Calculate call in createOutput, holding one output per
        /// BerechnungsTarget; it stays null until createOutput runs.
        /// </summary>
        private IOutputBAVKMCLE outputValnenoVALBEREL;

        /// <summary>
        /// Passes every argument unchanged to the base report, which holds the group ID, employee
        /// GUID, output flags, workbook and employee index.
        /// </summary>
        public TXTextGenReportVALBEREL(String mitarbeitergruppenID1, string mitarbeiterGUID,
                                bool printAngebot1, bool protokoll1, bool excelExport1, Workbook workbook1,
                                int indexMitarbeiter1)
            : base(mitarbeitergruppenID1, mitarbeiterGUID, printAngebot1, protokoll1, excelExport1, workbook1,
            indexMitarbeiter1)
        {
        }

        protected override void ErsetzeTextvariablen()
        {
            // The base placeholders are replaced first, and the VALBEREL-specific one is added
            // afterwards.
            base.ErsetzeTextvariablen();
            // The cast assumes the customer's scenario is a VALNENOSzenarioVALBEREL and throws
            // InvalidCastException for any other scenario type.
            VALNENOSzenarioVALBEREL szenario = (VALNENOSzenarioVALBEREL)base.getKunde().getSzenario();

            MitarbeiterVALBEREL mitarbeiter = szenario.findMitarbeiterVALBEREL((MitarbeitergruppeVALBEREL) base.getMitarbeitergruppe(), base.getMitarbeiterGUID());

            // The group's growth value is written with " %" appended, so a value of 2 is shown as
            // "2 %".
            setTxCTextIfExists("<varWertentwicklung>", ((MitarbeitergruppeVALBEREL)base.getMitarbeitergruppe()).getWertentwicklungGNB() + " %");
        }


        protected override void createOutput()
        {
            // The group is looked up by the stored ID first, because the employee lookup on the
            // next line searches within that group.
            MitarbeitergruppeVALBEREL gruppe = ((VALNENOSzenarioVALBEREL)base.getKunde().getSzenario()).findGroupVALBEREL(getMitarbeitergruppenID());
            MitarbeiterVALBEREL mitarbeiter = ((VALNENOSzenarioVALBEREL)base.getKunde().getSzenario()).findMitarbeiterVALBEREL(gruppe, getMitarbeiterGUID());

            VALNENOServiceVALBEREL valnenoService = new VALNENOServiceVALBEREL();
            // The calculation runs before anything is output, because the Excel export and the
            // protocol below both read outputValnenoVALBEREL.
            outputValnenoVALBEREL = valnenoService.Calculate(mitarbeiter, gruppe.getRententyp(), gruppe.getBerechnungssystemGNB(), gruppe.getWertentwicklungGNB(),
                    isPrintAngebot(), null, true, 0);

            // The group and employee are stored on the base report so that base getters such as
            // getMitarbeitergruppe, which ErsetzeTextvariablen reads, return the objects used for
            // this calculation.
            this.setMitarbeitergruppe(gruppe);
            this.setMitarbeiter(mitarbeiter);

            if (isExcelExport())
            {
                generateExcelExport();
            }

            if (isProtokoll())
            {
                // The first four arguments are success flags and the last four are the matching
                // error texts, both in the order NORM, BIS1000, OVER1000, OVERLIMIT; each flag is
                // true when that target's output is not an error.
                generateProtokoll(
                    !outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_NORM).isError(),
                     !outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_BIS1000).isError(),
                    !outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_OVER1000).isError(),
                    !outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_OVERLIMIT).isError(),
                    outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_NORM).getErrorText(),
                    outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_BIS1000).getErrorText(),
                    outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_OVER1000).getErrorText(),
                    outputValnenoVALBEREL.getOutput(BerechnungsTarget.BERECHNUNG_OVERLIMIT).getErrorText()
                    );
            }
        }

        /// <summary>
        /// Fills the placeholders for one target; the name is built from the prefix, the textID and
        /// a suffix, so textID "A" fills "&lt;varLiquiditaetsverzichtA/12&gt;".
        /// </summary>
        protected override void printData(string textID, BerechnungsTarget berechnungsTarget)
        {

            IOutputVALNENODatenVALBEREL valneno = outputValnenoVALBEREL.getOutput(berechnungsTarget);



            // When this target's calculation failed, every figure placeholder gets "-" so no
            // partial numbers appear in the text.
            if (valneno.isError())
            {
                setTxCTextIfExists("<varLiquiditaetsverzicht" + textID + "/12>", "-");
                

                setTxCTextIfExists("<varVLUmwandlungArbeitnehmerBeitrag" + textID + "/12>", "-");

                setTxCTextIfExists("<varSozialversicherungsersparnis" + textID + "/12>", "-");
                setTxCTextIfExists("<varSteuerersparnis" + textID + "/12>", "-");

                setTxCTextIfExists("<varEntgeltumwandlung" + textID + "/12>", "-");

                setTxCTextIfExists("<varArbeitgeberFoerdungGesamtInklVL" + textID + "/12>", "-");

                setTxCTextIfExists("<varSparleistung" + textID + "/12>", "-");


                // The efficiency section between its start and end markers is hidden whenever the
                // efficiency ratio is zero or negative, and this check runs in both branches.
                hideTxCTextConditional("<varStartWirkungsgradLiquditaetsverzicht" + textID + ">", "<varEndeWirkungsgradLiquditaetsverzicht" + textID + ">",
                               (valneno.getWirkungsgradBAV() <= 0));

                setTxCTextIfExists("<varWirkungsgradLiquditaetsverzicht" + textID + ">", "-");

                setTxCTextIfExists("<varGarantierteRente" + textID + "/12>", "-");
                setTxCTextIfExists("<varGarantierteKapitalauszahlung" + textID + ">", "-");

                setTxCTextIfExists("<varRente" + textID + "/12>", "-");
                setTxCTextIfExists("<varKapitalauszahlung" + textID + ">", "-");


            }
            else
            {
                // These amounts are written as returned and formatted with EUROWertLong; only the
                // two pension amounts further down are divided by 12.
                setTxCTextIfExists("<varLiquiditaetsverzicht" + textID + "/12>", valneno.getNettoaufwand().EUROWertLong());


                setTxCTextIfExists("<varVLUmwandlungArbeitnehmerBeitrag" + textID + "/12>", valneno.getVLUmwandlungBeitragAN().EUROWertLong());

                setTxCTextIfExists("<varSozialversicherungsersparnis" + textID + "/12>", valneno.getSVErsparnis().EUROWertLong());
               
                setTxCTextIfExists("<varSteuerersparnis" + textID + "/12>", valneno.getSteuerersparnis().EUROWertLong());

                setTxCTextIfExists("<varEntgeltumwandlung" + textID + "/12>", valneno.getBAVBeitragAN().EUROWertLong());
                
                setTxCTextIfExists("<varArbeitgeberFoerdungGesamtInklVL" + textID + "/12>", valneno.getBAVBeitragAG().EUROWertLong());

                setTxCTextIfExists("<varSparleistung" + textID + "/12>", valneno.getProduktbeitrag().EUROWertLong());


                hideTxCTextConditional("<varStartWirkungsgradLiquditaetsverzicht" + textID + ">", "<varEndeWirkungsgradLiquditaetsverzicht" + textID + ">",
                               (valneno.getWirkungsgradBAV() <= 0));
                
                setTxCTextIfExists("<varWirkungsgradLiquditaetsverzicht" + textID + ">", valneno.getWirkungsgradBAV().ProzentWert());

                
                // The guaranteed pension is divided by 12 before formatting, so 2,400 becomes 200
                // in the "/12" placeholder; the guaranteed lump sum is not divided.
                setTxCTextIfExists("<varGarantierteRente" + textID + "/12>", (valneno.getGarantierteRente() / 12).EUROWertLong());
                setTxCTextIfExists("<varGarantierteKapitalauszahlung" + textID + ">", valneno.getGarantierteKapitalauszahlung().EUROWertLong());
                
                setTxCTextIfExists("<varRente" + textID + "/12>", (valneno.getRente() / 12).EUROWertLong());
                setTxCTextIfExists("<varKapitalauszahlung" + textID + ">", valneno.getKapitalauszahlung().EUROWertLong());
                
            }
        }

        /// <summary>
        /// Writes one export row for a target; the cells run in the same order as the placeholders
        /// in printData, from net cost in column 6 to lump sum in column 17.
        /// </summary>
        protected override void writeExportExcelCells(Worksheet worksheet, int rowindex,
                BerechnungsTarget berechnungsTarget)
        {
            IOutputVALNENODatenVALBEREL valneno = outputValnenoVALBEREL.getOutput(berechnungsTarget);

            // Each value is passed through roundDefault before it is stored in the cell.
            worksheet.Rows[rowindex].Cells[6].Value = valneno.getNettoaufwand().roundDefault();
                
            worksheet.Rows[rowindex].Cells[7].Value = valneno.getVLUmwandlungBeitragAN().roundDefault();

            worksheet.Rows[rowindex].Cells[8].Value = valneno.getSVErsparnis().roundDefault();
            worksheet.Rows[rowindex].Cells[9].Value = valneno.getSteuerersparnis().roundDefault();

            worksheet.Rows[rowindex].Cells[10].Value = valneno.getBAVBeitragAN().roundDefault();
                
            worksheet.Rows[rowindex].Cells[11].Value = valneno.getBAVBeitragAG().roundDefault();

            worksheet.Rows[rowindex].Cells[12].Value = valneno.getProduktbeitrag().roundDefault();

            // A negative efficiency ratio is clamped to zero before rounding, so -0.3 is exported
            // as 0.
            worksheet.Rows[rowindex].Cells[13].Value = Math.Max(valneno.getWirkungsgradBAV(), 0).roundDefault();
            
            // As in printData, both pension amounts are divided by 12 and the two lump sums are
            // not, so a guaranteed pension of 1,200 is written as 100.
            worksheet.Rows[rowindex].Cells[14].Value = (valneno.getGarantierteRente() / 12).roundDefault();
            worksheet.Rows[rowindex].Cells[15].Value = valneno.getGarantierteKapitalauszahlung().roundDefault();
            
            worksheet.Rows[rowindex].Cells[16].Value = (valneno.getRente() / 12).roundDefault();
            worksheet.Rows[rowindex].Cells[17].Value = valneno.getKapitalauszahlung().roundDefault();
        }
    }
}
