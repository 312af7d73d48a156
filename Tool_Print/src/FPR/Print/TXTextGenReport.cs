/*
 * Fills the FPR Word report template by extending the RRP report generator. It points the
 * generator at the FPR template, gives the base only the basic pension and fixes the product
 * comparison to net return. ErsetzeTextvariablen lets the base fill its placeholders first, then
 * adds FPR values such as break-even figures, returns and final-contribution-year amounts. It also
 * shows or hides text blocks by scenario flags and print settings, and builds the numbered table
 * of contents last. ErsetzeGrafiken renders the break-even, return comparison and tax-saving
 * charts into image placeholders. The text and chart methods read the scenario field that
 * initializeFields stores, so they rely on it having run first.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using Common_Base.Application;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Tool_Core.FPR.Model.SzenarioDaten;
using Tool_Core.FPR.Types.Enums;
using Tool_Core.Ruerup.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Types.Chart.Enums;
using ChartingFactory;
using ChartingFactory.Interfaces;

namespace Tool_Print.FPR.Print
{
    /// <summary>
    /// Beinhaltet die Vorlagedatei für Ersetzen der Texte, die für den Report in Word benötigt wird.
    /// </summary>
    public class TXTextGenReport : Tool_Print.RRP.Print.TXTextGenReport
    {
        #region fields

        /// <summary>
        /// FPR-typed view of the customer's scenario, assigned in initializeFields; it stays null
        /// until that method has run.
        /// </summary>
        private FPRSzenario szenario;

        #endregion

        #region constructors

        /// <summary>
        /// Standardkonstruktor.
        /// </summary>
        public TXTextGenReport() : base()
        {
        }

        #endregion

        #region public methods

        /// <summary>
        /// Liefert den Pfad zur MS-Word-Vorlage.
        /// </summary>
        public override String getFilePathVorlage()
        {
            // The file name is appended directly to the configured template directory, so that
            // setting must already end with a path separator.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonFPR.doc";
        }
        #endregion

        /// <summary>
        /// Only the basic pension is set here; privateRente stays null, so the base code skips the
        /// private-pension parts.
        /// </summary>
        protected override void initializeFields()
        {
            // Keeps its own FPRSzenario, because the base field is private.
            szenario = (FPRSzenario)getKunde().getSzenario();
            // The inherited basisrente field is what the base report code reads for every
            // basic-pension placeholder.
            basisrente = szenario.getVersorgungsWegBasisrente();
        }

        /// <summary>
        /// This report always compares by net return, whatever the scenario says.
        /// </summary>
        protected override Produktvergleichsauswahl getProduktauswahl()
        {
            return Produktvergleichsauswahl.NETTORENDITE;
        }

        #region protected methods

        /// <summary>
        /// Abstrakte Methode, um die Textvariablen in einem Vergleich zu ersetzen.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // Textblock einblenden, wenn die Einstellungen im Report angewählt wurden
            base.ErsetzeTextvariablen();
            // FPR-Besonderheiten:
            VersicherungsstatusGKVPV versichertenstatus = new InputSozialversicherung(getKunde(), VIPA.AN, szenario.getVersorgungsWegBasisrente().getRentenbeginnJahr().getYear()).getInputGKV().getVersicherungsstatus();
            // The statutory health-insurance status is taken for the year the basic pension
            // starts.
            hideTxCTextConditional("<varFreiwilligeGKVStart>", "<varFreiwilligeGKVEnde>", versichertenstatus != VersicherungsstatusGKVPV.FREIWILLIG);
            // Passing false means this step never hides the adviser-data block.
            hideTxCTextConditional("<varBeraterdatenAnzeigenStart>", "<varBeraterdatenAnzeigenEnde>", false);
            //Texte

            setTxCTextIfExists("<varBreakEvenAnzahlJahre>", szenario.getBreakEvenAnzahlJahre().ToString());
            // Break-even values come straight from the scenario; the age and year count are
            // printed unformatted, the sum as a euro amount.
            setTxCTextIfExists("<varBreakEvenAlter>", szenario.getBreakEvenAlter().ToString());
            setTxCTextIfExists("<varBreakEvenRentenSumme>", FormatJN.EUROWert(szenario.getBreakEvenRentenSumme()));
            setTxCTextIfExists("<varRenditeMinderungSteuer>", FormatJN.ProzentWert(szenario.getRenditeMinderungSteuer()));
            //Begrünung-FPR-Renditevorgaben
            setTxCTextIfExists("<varRenditeVorSteuer>", FormatJN.ProzentWert(szenario.getRenditeVorSteuer()));
            // Totals and return cover the whole saving phase of the basic pension, not a single
            // year.
            AnsparphaseSummen basisAnspharphaseSummen = szenario.getVersorgungsWegBasisrente().getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen();
            // This return decides both the printed net return and, below and in ErsetzeGrafiken,
            // whether the positive-return block and the return chart appear.
            decimal basisRendite = szenario.getVersorgungsWegBasisrente().getVersorgungsweg().getVersorgungGesamt().getRendite();
            // Neue Text-Variablen:
            setTxCTextIfExists("<varSummeBasisrenteBruttoBeitrag>", FormatJN.EUROWert(basisAnspharphaseSummen.getSummeSparleistung()));
            setTxCTextIfExists("<varSummeBasisrenteSteuerersparnis>", FormatJN.EUROWert(basisAnspharphaseSummen.getSummeSteuerersparnis()));
            setTxCTextIfExists("<varSummeBasisrenteNettobeitrag>", FormatJN.EUROWert(basisAnspharphaseSummen.getSummeNettobeitrag()));
            setTxCTextIfExists("<varNettorenditeBasisrente>", FormatJN.ProzentWert(basisRendite));
            // Textblöcke ausblenden:
            hideTxCTextConditional("<varBasisrenteGewaehltJaStart>", "<varBasisrenteGewaehltJaEnde>", false);
            // The break-even block is hidden when the scenario reports that break-even is not
            // reached.
            hideTxCTextConditional("<varBreakEvenErreichtStart>", "<varBreakEvenErreichtEnde>", szenario.getBreakEventNichtErreicht());
            // Only a negative return hides this block; a return of exactly zero keeps it shown.
            hideTxCTextConditional("<varRenditeBasisrenteGroesserNullStart>", "<varRenditeBasisrenteGroesserNullEnde>", basisRendite < 0);
            bool individuelleRendite = szenario.getRenditevorgabe() == Renditevorgabe.INDIVIDUELLE_RENDITEVORGABE;
            // Exactly one of these two blocks stays visible: an individual return setting shows
            // the individual block, any other setting shows the required-return block.
            hideTxCTextConditional("<varNoetigeRenditeStart>", "<varNoetigeRenditeEnde>", individuelleRendite);
            hideTxCTextConditional("<varIndividuelleRenditeStart>", "<varIndividuelleRenditeEnde>", !individuelleRendite);

            // Begründung-FPR-Renditevorgabe:
            setTxCTextIfExists("<varBezeichnungSparprodukt>", EnumTextPairProvider.getEnumTextPair(szenario.getRenditevorschlag()).getText());
            // The product name comes from the text paired with the suggested return enum value.
            setTxCTextIfExists("<varIndividuelleRenditeVorSteuer>", FormatJN.ProzentWert(szenario.getIndividuelleRenditeVorSteuer()));
            setTxCTextIfExists("<varRenditeNachSteuerSparprodukt>", FormatJN.ProzentWert(szenario.getRenditeNachSteuer()));
            //Datum
            setTxCTextIfExists("<varJahr>", AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString());
            //Dynamik-Neu für FPR
            szenario.getVersorgungsWegBasisrente().getVersorgungswegeOutput().getVersorgungVI().getAnsparphase();
            // Picks the savings year of the last contribution, e.g. calculation year 2020 with a
            // 10-year term gives 2029.
            Ansparphase ansparphase = szenario.getVersorgungsWegBasisrente().getVersorgungswegeOutput().getVersorgungVI().getAnsparphaseItemJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(szenario.getVersorgungsWegBasisrente().getBeitragsZahlungsdauerVI()).getYear() - 1);
            // The printed year is taken from the selected saving-phase entry itself, not from the
            // computed lookup year.
            setTxCTextIfExists("<varBeitragsEndjahr>", ansparphase.getEinzahlungsjahr().ToString());
            // Monthly tax saving is rounded to cents, but the net contribution to whole euros.
            setTxCTextIfExists("<varBasisrenteSteuerersparnisBeitragsEndjahr/12>", FormatJN.EUROWert(MathUtilsJN.round(ansparphase.getAnsparphaseMonatsWerte().getSteuerersparnis(), 2)));
            // Both monthly values come from the same final-year entry, so tax saving and net
            // contribution describe the same year.
            setTxCTextIfExists("<varBasisrenteNettobeitragBeitragsEndjahr/12>", FormatJN.EUROWert(MathUtilsJN.round(ansparphase.getAnsparphaseMonatsWerte().getNettobeitrag(), 0)));
            // The subsidy rate comes from the totals of the whole saving phase.
            setTxCTextIfExists("<varFoerderungBasisrente>", FormatJN.ProzentWert(szenario.getVersorgungsWegBasisrente().getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphasesummen().getGesamtFoerderquote()));
            // Zero or negative pension growth hides the growth block.
            hideTxCTextConditional("<varRentensteigerungGroesserNullStart>", "<varRentensteigerungGroesserNullEnde>", (szenario.getVersorgungsWegBasisrente().getRentensteigerung() <= 0));
            setTxCTextIfExists("<varBreakEvenBruttoRentenSumme>", FormatJN.EUROWert(szenario.getBreakEvenBruttoRentenSumme()));
            // The tax and social-insurance burden at break-even is printed next to the gross
            // pension sum, e.g. to explain the gap to the net total.
            setTxCTextIfExists("<varBreakEvenSteuerSozialversicherungsbelastungSumme>", FormatJN.EUROWert(szenario.getBreakEvenStererSozialversicherungsbelastungSumme()));
            // Uses the last entry of the net pension totals; an empty list would fail here.
            KeyValuePairJN<int, decimal> summeNettorenten = szenario.getSummeNettorenten().get(szenario.getSummeNettorenten().size() - 1);
            // The value of the last entry is the accumulated net pension total.
            setTxCTextIfExists("<varSummeNettorenten>", FormatJN.EUROWert(summeNettorenten.getValue()));
            // The key of that same last entry fills the age placeholder for the final pension
            // year.
            setTxCTextIfExists("<varAlterRentenEndjahr>", summeNettorenten.getKey().ToString());

            //Neu für FPR:
            hideTxCTextConditional("<varLaufenderBeitragStart>", "<varLaufenderBeitragEnde>", szenario.getVersorgungsWegBasisrente().getBeitragsvariante() == Beitragsvariante.EINMALEINLAGE);
            // Hides sections before numbering, so the table of contents follows the same settings.
            hideCategories();

            // This dispatches to the override below, so the FPR numbering replaces the base
            // numbering.
            setTextNummer();
        }

        /// <summary>
        /// Charts are drawn from the FPRSzenario field, so initializeFields must have set it before
        /// this runs.
        /// </summary>
        protected override void ErsetzeGrafiken()
        {
            // The break-even chart is always generated; setTxCGrafikIfExists leaves the template
            // unchanged when the placeholder is absent.
            setChartBreakEven();
            // The return comparison chart is only produced for a non-negative return, in line with
            // hiding its text block at a negative return.
            if (szenario.getVersorgungsWegBasisrente().getVersorgungswegeOutput().getVersorgungGesamt().getRendite() >= 0)
            {
                setChartRenditevergleich();
            }
            // false asks for yearly values over all years, which matches the image placeholder
            // name.
            setChartSteuerersparnis(false, "<IMAGE_BasisrenteNettobeitragSteuerersparnisAlleJahre>");
        }

        /// <summary>
        /// The chart comes from the shared factory instance and is sized 600 by 325 before data
        /// from ChartDataGenerator is applied.
        /// </summary>
        private void setChartBreakEven()
        {
            var chart = ChartingFactory.ChartingFactory.getInstance().getChartBreakEven();
            chart.setWidth(600);
            chart.setHeight(325);
            chart.setData(ChartDataGenerator.generateChartDataBreakEven(szenario));
            // The colour flag from the print settings is passed when the image is rendered, not
            // when the chart is set up.
            setTxCGrafikIfExists("<IMAGE_BreakEvenAlterBasisrente>", chart.getImage(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.COLOR));
        }

        private void setChartRenditevergleich()
        {
            var chart = ChartingFactory.ChartingFactory.getInstance().getChartRenditevergleich();
            chart.setWidth(650);
            chart.setHeight(400);
            chart.setData(ChartDataGenerator.generateChartDataRenditevergleich(szenario));
            setTxCGrafikIfExists("<IMAGE_RenditevergleichFPR>", chart.getImage(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.COLOR));
        }

        /// <summary>
        /// chartProMonat is passed to the data generator to pick monthly or yearly values;
        /// textVariable names the image placeholder that receives the result.
        /// </summary>
        private void setChartSteuerersparnis(bool chartProMonat, string textVariable)
        {
            PieChart3DFPRSteuerersparnis chart = new PieChart3DFPRSteuerersparnis();
            chart.Width = 450;
            chart.Height = 330;
            chart.setData(ChartDataGenerator.generateChartDataSteuerersparnis(szenario, chartProMonat));

            // Colour drawing is enabled only when the print settings ask for colour graphics.
            chart.setReportChart(Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.COLOR);
            // The rendered chart image is converted to JPEG bytes before it is placed into the
            // template.
            setTxCGrafikIfExists(textVariable, ImageUtil.ImageToByteArray(chart.Image, System.Drawing.Imaging.ImageFormat.Jpeg));
        }

        /// <summary>
        /// Hides the three optional sections whose checkboxes are cleared; the same keys decide
        /// numbering in setTextNummer, so a hidden section also gets no number.
        /// </summary>
        private void hideCategories()
        {
            var pSettingsList = PrintSettings.getInstance().getPrintSettingsDetailListe();
            hideTxCTextConditional("<varBasisrenteStart>", "<varBasisrenteEnde>", !PrintSettingsDetail.getPrintSetting(pSettingsList, "chkBasisrente"));
            hideTxCTextConditional("<varBreakEvenAlterStart>", "<varBreakEvenAlterEnde>", !PrintSettingsDetail.getPrintSetting(pSettingsList, "chkBreakEvenAlter"));
            hideTxCTextConditional("<varRenditevergleichStart>", "<varRenditevergleichEnde>", !PrintSettingsDetail.getPrintSetting(pSettingsList, "chkRenditevergleich"));
        }

        /// <summary>
        /// Unlike the base, the closing information section is always listed and numbered, e.g.
        /// with nothing selected it becomes "1. Informationen und Hinweise".
        /// </summary>
        protected override void setTextNummer()
        {
            string inhalt = String.Empty;
            string separator = String.Empty;
            // The counter starts at 1 and always holds the number the next listed section will
            // get.
            int nummerInhaltsverzeichnis = 1;
            IListJN<PrintSettingsDetail> pSettingsList = PrintSettings.getInstance().getPrintSettingsDetailListe();

            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkPersEinkommen"))
            {
                // Personal situation is checked first, so when ticked it is always section 1.
                inhalt += "1. Persönliche Situation";
                setTxCTextIfExists("<varPersoenlicheSituation>", nummerInhaltsverzeichnis + ".");
                nummerInhaltsverzeichnis++;
            }

            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkBasisrente"))
            {
                // The separator becomes a line break only once an earlier entry exists and then
                // stays set, so the list never starts with an empty line.
                if (nummerInhaltsverzeichnis > 1)
                {
                    separator = Environment.NewLine;
                }

                inhalt += separator + nummerInhaltsverzeichnis + ". Staatlich geförderte Basisrente";
                setTxCTextIfExists("<varNummerBasisrente>", nummerInhaltsverzeichnis + ".");
                nummerInhaltsverzeichnis++;
            }

            // Sections are numbered in a fixed order, e.g. only personal situation and break-even
            // ticked gives "1. Persönliche Situation", "2. Break-Even-Alter", "3. Informationen
            // und Hinweise".
            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkRenditevergleich"))
            {
                if (nummerInhaltsverzeichnis > 1)
                {
                    separator = Environment.NewLine;
                }

                inhalt += separator + nummerInhaltsverzeichnis + ". Renditevergleich";
                setTxCTextIfExists("<varNummerRenditevergleich>", nummerInhaltsverzeichnis + ".");
                nummerInhaltsverzeichnis++;
            }

            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkBreakEvenAlter"))
            {
                if (nummerInhaltsverzeichnis > 1)
                {
                    separator = Environment.NewLine;
                }

                inhalt += separator + nummerInhaltsverzeichnis + ". Break-Even-Alter";
                setTxCTextIfExists("<varNummerBreakEvenAlter>", nummerInhaltsverzeichnis + ".");
                nummerInhaltsverzeichnis++;
            }

            // The closing section is added without a settings check, so the contents list is never
            // empty.
            if (nummerInhaltsverzeichnis > 1)
            {
                separator = Environment.NewLine;
            }

            inhalt += separator + nummerInhaltsverzeichnis + ". Informationen und Hinweise";
            setTxCTextIfExists("<varNummerHinweise>", nummerInhaltsverzeichnis + ".");
            // The joined contents text is written last, after every section number placeholder has
            // been set.
            setTxCTextIfExists("<varInhalt>", inhalt);
        }
        #endregion
    }
}
