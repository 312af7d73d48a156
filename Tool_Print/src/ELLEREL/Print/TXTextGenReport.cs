/*
 * Fills the ELLEREL report template with the scenario's ancillary-cost, tax-saving and Basisrente
 * figures and three chart images. ErsetzeTextvariablen casts the customer's scenario to
 * ELLERELSzenario and applies the section visibility switches from the print settings. It then
 * lets the base class replace the shared placeholders, sets this tool's text and image
 * placeholders, and finally builds the numbered contents list. Most currency values are yearly
 * figures divided by 12, matching the "/12" suffix of their placeholders. The same print-setting
 * checkboxes drive both hideCategories and setTextNummer, so an unchecked section is marked for
 * hiding and also gets no number.
 */
using System;
using System.Windows.Forms;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Base.Application;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Core.ELLEREL.Types;
using Common_Base_Calc.Util;
using Common_Print.Util;
using System.Data;

namespace Tool_Print.ELLEREL.Print
{
    public class TXTextGenReport : Common_Print.TextGenerators.TXTextGenReportBasis
    {
        public TXTextGenReport()
            : base()
        {

        }

        /// <summary>
        /// The template path is the configured common template folder with the ELLEREL file name
        /// appended by plain concatenation, so the folder setting must already end in a path
        /// separator.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonELLEREL.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // The explicit cast throws InvalidCastException if the customer's scenario is not an
            // ELLERELSzenario.
            ELLERELSzenario szenario = (ELLERELSzenario)getKunde().getSzenario();

            // Section visibility is applied before the base replacement and before any
            // tool-specific value is set.
            hideCategories();
            base.ErsetzeTextvariablen();

            // The "andere NK-Sparrate" start and end markers get a flag that is true only when the
            // contribution is specified as a euro amount (Beitragsvorgabe.EURO).
            hideTxCTextConditional("<varAndereNKSparrateStart>", "<varAndereNKSparrateEnde>", szenario.getELLERELDaten().getBeitragsvorgabe() == Beitragsvorgabe.EURO);
            // Yearly values are divided by 12 in decimal arithmetic before formatting; for
            // example, a required yearly saving of 2,400 prints as the monthly amount 200.
            setTxCTextIfExists(("<varSparleistungBenoetigt/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getSparleistungBenoetigt() / 12));

            //benötigte Steuerersparnis
            decimal grenzsteuersatzGesamt = SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde());
            string platzhalter = "<varGrenzsteuersatz>";
            // The combined marginal tax rate is scaled by 100 and printed with format N0 as a
            // whole number without a percent sign; for example, 0.4231 becomes 42.31 and prints as
            // "42".
            setTxCTextIfExists(platzhalter, (grenzsteuersatzGesamt*100M).ToString("N0"));
            setTxCTextIfExists(("<varNebenkostenAktuellesJahr/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getAktuelleNebenkosten() / 12));
            setTxCTextIfExists(("<varNebenkostensteigerung>"), FormatJN.ProzentWert(szenario.getELLERELDaten().getNebenkostenSteigerung()));
            setTxCTextIfExists(("<varNebenkostenRentenbeginnJahr/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getNebenkostenRentenbeginnJahr() / 12));
            // The bar chart gets the per-year ancillary cost series and is exported at 550 by 300
            // pixels with the legend on top.
            setTxCGrafikIfExists("<IMAGE_EntwicklungNebenkosten>", TeeChartUtil.exportChart(ChartFactoryELLEREL.createBarChartNebenkostensteigerung(szenario.getELLERELDaten().getNebenkostenAlleJahre(), "Nebenkostenentwicklung bis Rentenbeginn"), 550, 300, LegendPlacement.Top, true));

            //Basisrente
            setTxCTextIfExists(("<varBasisrenteBruttoBeitrag/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getSparleistungBeginnjahr() / 12));
            // Tax saving and net contribution are set twice, once for the current year here and
            // once for the last contribution year below, each as a monthly value.
            setTxCTextIfExists(("<varBasisrenteSteuerersparnisAktuellesJahr/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getSteuerersparnisAktuellesJahr() / 12));
            setTxCTextIfExists(("<varBasisrenteNettoBeitragAktuellesJahr/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getNettobeitragAktuellesJahr() / 12));

            setTxCTextIfExists(("<varBasisrenteSteuerersparnisLetztesBeitragsjahr/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getSteuerersparnisLetztesJahr() / 12));
            setTxCTextIfExists(("<varBasisrenteNettoBeitragLetztesBeitragsjahr/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getNettobeitragLetztesJahr() / 12));

            //Grafik Steuerersparnis Basisrente (Pie)
            ListJN<string> lstBeschreibungPieChart = new ListJN<string>();
            lstBeschreibungPieChart.Add("Nettobeiträge");
            lstBeschreibungPieChart.Add("Steuerersparnis");
            lstBeschreibungPieChart.Add(string.Empty);
            lstBeschreibungPieChart.Add("Sozialversicherungsersparnis");
            lstBeschreibungPieChart.Add("Arbeitgeberförderung");
            
            // The pie data table has exactly two rows, tax saving and net contribution, and both
            // are taken for the year of the application's calculation date, so the two slices
            // refer to the same year.
            DataTable data = new DataTable();
            data.Columns.Add("Beschreibung", typeof(string));
            data.Columns.Add("Wert", typeof(decimal));

            data.Rows.Add("Steuerersparnis", szenario.getELLERELDaten().getBasisrenteELLEREL().getSteuerErsparnisJahrI(
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()));
            data.Rows.Add("Nettobeitrag", ListHelper.getJahresWertBetragDatum(
                szenario.getELLERELDaten().getBasisrenteELLEREL().getNettobeitragAlleJahre(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()));
          
            PieChart3DAusfinanzierung chartSteuerersparnis = new PieChart3DAusfinanzierung();
            chartSteuerersparnis.Width = 500;
            chartSteuerersparnis.Height = 200;
            chartSteuerersparnis.setData(data);
            // The chart is rendered in colour only when the print settings select
            // GraphicsColor.Farbe; any other setting passes false.
            chartSteuerersparnis.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Farbe);
            // The rendered pie image is converted to JPEG bytes before it is handed to the image
            // placeholder.
            setTxCGrafikIfExists(("<image_BasisrenteSteuerersparnis>"), ImageUtil.ImageToByteArray(chartSteuerersparnis.Image, System.Drawing.Imaging.ImageFormat.Jpeg));


            //Grafik Steuerersparnis Verzögerter Ansparbeginn (Zylinder)
            setTxCTextIfExists("<varVerzoegerterAnsparbeginnJahre>", szenario.getELLERELDaten().getVerzoegerterAnsparbeginnJahre().ToString());
            setTxCTextIfExists(("<varSparleistung_verzoegert/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getSparleistungVerzoegert() / 12));
            setTxCTextIfExists(("<varBasisrenteBruttorente/12>"), FormatJN.EUROWert(szenario.getELLERELDaten().getBasisrenteBruttorente() / 12));
            setTxCTextIfExists(("<varAusfinanzierungsfaktorNK>"), FormatJN.ProzentWert(szenario.getELLERELDaten().getAusfinanzierungsfaktorNk()));
            setTxCTextIfExists(("<varSteigerungBasisrente>"), FormatJN.ProzentWert(szenario.getELLERELDaten().getSteigerungBasisrente()));
            setTxCTextIfExists(("<varSteigerungBasisrente>"), FormatJN.ProzentWert(szenario.getELLERELDaten().getSteigerungBasisrente()));
            // Prints "vollständig" when the yearly ancillary costs in the first pension year do not
            // exceed the gross pension in that year, otherwise "teilweise".
            setTxCTextConditional(("<varDeckungNebenkostenJaNein>"), szenario.getELLERELDaten().getNebenkostenRentenbeginnJahr() <= szenario.getELLERELDaten().getBruttorenteRentenBeginnJahr(), "vollständig", "teilweise");
            // The total tax saving is printed as an absolute amount, not divided by 12 like the
            // surrounding values.
            setTxCTextIfExists((("<varSummeSteuerersparnisBasisrente>")), FormatJN.EUROWert(szenario.getELLERELDaten().getSteuerersparnisGesamt()));


            CylinderColumnChart3DVerzoegerterAnsparbeginn chartVerzoegerterAnsparbeginn = new CylinderColumnChart3DVerzoegerterAnsparbeginn();
            chartVerzoegerterAnsparbeginn.Width = 650;
            // Both cylinder values are monthly amounts converted to double: the saving rate for
            // the regular start and the saving rate for the delayed start.
            chartVerzoegerterAnsparbeginn.setData(
                (double)szenario.getELLERELDaten().getSparleistungBeginnjahr() / 12, (double)szenario.getELLERELDaten().getSparleistungVerzoegert() / 12);
            // The vertical axis runs from 0 to 120% of the delayed monthly saving rate; for
            // example, 3,600 a year gives 300 a month and an axis maximum of 360.
            chartVerzoegerterAnsparbeginn.setReportChart(EnumAxis.VerticalLeft, 0, ((szenario.getELLERELDaten().getSparleistungVerzoegert() / 12) * 1.2M),
                PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Farbe);

            setTxCGrafikIfExists(("<Image_verzoegerterSparbeginn>"), ImageUtil.ImageToByteArray(chartVerzoegerterAnsparbeginn.Image, System.Drawing.Imaging.ImageFormat.Jpeg));

            // Only the ELLEREL Basisrente is handed to the base class as its list of pension
            // paths.
            ListJN<VersorgungswegRente> vrListe = new ListJN<VersorgungswegRente>();
            vrListe.Add(szenario.getELLERELDaten().getBasisrenteELLEREL());
            setVersorgungswegeRente(vrListe);

            

            // Numbering runs last, after all section content has been set.
            setTextNummer();
        }

        /// <summary>
        /// Each of the four checkboxes maps to one start/end marker pair, and the flag passed is
        /// the negated checkbox value, so an unchecked section is marked for hiding and a checked
        /// one is kept.
        /// </summary>
        private void hideCategories()
        {
            IListJN<PrintSettingsDetail> lstPrintSettingDetails = PrintSettings.getInstance().getPrintSettingsDetailListe();
            hideTxCTextConditional("<varNebenkostenAnzeigeStart>", "<varNebenkostenAnzeigeEnde>", !PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkNebenkosten"));
            hideTxCTextConditional("<varAusfinanzierungAnzeigeStart>", "<varAusfinanzierungEnde>", !PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkAusfinanzierung"));
            hideTxCTextConditional("<varVerzoegerteAusfinanzierungStart>", "<varVerzoegerteAusfinanzierungEnde>", !PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkVerzoegerteAusfinanzierung"));
            hideTxCTextConditional("<varInformationenAnzeigeStart>", "<varInformationenAnzeigeEnde>", !PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkInfoHinweis"));
        }
        /// <summary>
        /// Lists the enabled sections in a fixed order and writes each section's number into its
        /// heading placeholder. Numbers count only the enabled sections: with chkPersEinkommen off
        /// and Nebenkosten and Ausfinanzierung on, they become "1." and "2.". If no section is
        /// enabled, varInhalt is set to an empty string.
        /// </summary>
        private void setTextNummer()
        {
            string aufzaehlung = string.Empty;
            string linefeed = string.Empty;
            int nummer = 1;

            IListJN<PrintSettingsDetail> lstPrintSettingDetails = PrintSettings.getInstance().getPrintSettingsDetailListe();

            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkPersEinkommen"))
            {
                // The personal-situation entry is always number 1 and has no heading placeholder
                // of its own; it only advances the counter.
                aufzaehlung += "1. Ihre persönliche Situation";
                nummer++;
            }
            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkNebenkosten"))
            {
                // linefeed stays empty until one entry has been written, so the first listed entry
                // has no leading line break and every later one has one.
                if (nummer>1)
                {
                    linefeed = System.Environment.NewLine;
                }
                aufzaehlung += linefeed + nummer + ". Ihre Nebenkosten";
                setTxCTextIfExists("<varNummerNebenkosten>", nummer + ".");
                nummer++;
            }
            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkAusfinanzierung"))
            {
                if (nummer > 1)
                {
                    linefeed = System.Environment.NewLine;
                }
                aufzaehlung += linefeed + nummer + ". Ausfinanzierung Ihrer Nebenkosten";                
                setTxCTextIfExists("<varNummerAusfinanzierung>", nummer + ".");
                nummer++;
            }
            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkVerzoegerteAusfinanzierung"))
            {
                if (nummer > 1)
                {
                    linefeed = System.Environment.NewLine;
                }
                aufzaehlung += linefeed + nummer + ". Verzögerte Ausfinanzierung";
                setTxCTextIfExists("<varNummerVerzoegerteAusfinanzierung>", nummer + ".");
                nummer++;
            }
            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkInfoHinweis"))
            {
                if (nummer > 1)
                {
                    linefeed = System.Environment.NewLine;
                }
                aufzaehlung += linefeed + nummer + ". Informationen und Hinweise";
                // The last section does not increment nummer, since no entry follows it.
                setTxCTextIfExists("<varNummerHinweise>", nummer + ".");
            }
            setTxCTextIfExists("<varInhalt>", aufzaehlung);
        }
    }
}
