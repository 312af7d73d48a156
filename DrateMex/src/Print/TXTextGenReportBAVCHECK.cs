/*
 * Fills the text variables of a report for the BAV check scenario and draws its yield chart.
 * ErsetzeTextvariablen first writes the four Basisrente gross development rows from the static
 * VeryDirtyNotThreadSaveStuff arrays. It then has CommonPrintCL fill five supply paths under their
 * own prefixes, numbers the chapter list from the print settings and writes the dynamics suffixes.
 * After the base call it adds the product recommendation and the Anlagewünsche sections. setGrafik
 * draws the implemented pension products as a 600 by 300 cylinder chart. Both methods cast the
 * customer's scenario to BrabeTo.
 */
using System;
using Common_Base.Charting;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Print;
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Print;
using Common_Print.Util;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using Common_Core.Model.SzenarioDaten;
using Tool_Print.BAVCheck.Print;
using System.Drawing.Imaging;
using EvnoTo.Util;

namespace DrateMex.Print
{
    public class TXTextGenReportBAVCHECK : TXTextGenReport
    {
        #region constructor

        public TXTextGenReportBAVCHECK()
            : base()
        { }

        #endregion

        #region protected methods


        /// <summary>
        /// Replacements run both before and after base.ErsetzeTextvariablen; the product
        /// recommendation and the Anlagewünsche sections are written only after the base call.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // The cast throws InvalidCastException if the customer's scenario is not a BrabeTo.
            BrabeTo szenario = (BrabeTo)getKunde().getSzenario();
            szenario.getAnlagewuensche().setZweiteSchichtTeilen( false);
            VersorgungsWegBasisrente versorgungsWegBasisrente = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente();
            // The flag stays on only for the getNettorendite call and the reads of the static Gnr
            // arrays, and is reset before FillVariablen receives the same instance.
            versorgungsWegBasisrente.setVeryDirtyHackVALBEREL(true);
            // The return value is discarded; the call is made for what it does while the flag is
            // set.
            versorgungsWegBasisrente.getNettorendite();
            // Only GnrBruttoRenten is checked for null, yet GnrBruttoRenditen and GnrBruttoKapital
            // are also indexed 0 to 3, so all three need at least four entries. A gross
            // contribution of zero or less takes the zero branch.
            if (VeryDirtyNotThreadSaveStuff.GnrBruttoRenten != null && versorgungsWegBasisrente.getBruttobeitragVI() > 0)
            {
                // i runs 1 to 4 as the placeholder suffix and i - 1 indexes the arrays, e.g. i = 1
                // writes element 0 into <varBruttowertentwicklungBasisrente1>.
                for (int i = 1; i <= 4; i++)
                { 
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenditen[i - 1] + " %");

                    // C2 formats the value as currency with two decimals in the current culture.
                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[i - 1].ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[i - 1].ToString("C2"));
                }
            }
            else
            {
                // With no data, each of the twelve placeholders is still replaced: "0 %" for the
                // yield and 0 formatted as currency for capital and pension.
                for (int i = 1; i <= 4; i++)
                {
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", 0 + " %");

                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", 0.ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", 0.ToString("C2"));
                }
            }
            versorgungsWegBasisrente.setVeryDirtyHackVALBEREL(false);

            // Each supply path is passed with its own prefix string, so one helper serves all five
            // product types. The Basisrente is filled only after its flag has been reset.
            CommonPrintCL.FillVariablen(versorgungsWegBasisrente, "Basisrente", this, getKunde());

            CommonPrintCL.FillVariablen(szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente(), "PrivateRente", this, getKunde());

            CommonPrintCL.FillVariablen(szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge(), "BAV", this, getKunde());

            CommonPrintCL.FillVariablen(szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage(), "DZ", this, getKunde());

            CommonPrintCL.FillVariablen(szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse(), "UK", this, getKunde());

            setTextNummer();
            
            // The own dynamics line is always written. The partner line is written only for
            // married customers, so otherwise the partner placeholder is not touched here.
            setDynamik(VIPA.Eigene, szenario);

            if (getKunde().isVerheiratet())
            {
                setDynamik(VIPA.Partner, szenario);
            }

            base.ErsetzeTextvariablen();

            // The product recommendation is written into this report after the base replacements.
            ReportProduktempfehlung reports = new ReportProduktempfehlung();
            reports.PrintData(this, ((BrabeTo)getKunde().getSzenario()).getProduktempfehlung());

            // The third argument is true when not every recommendation question has been answered.
            hideTxCTextConditional("<varAuswahlLegendeStartVALBEREL>", "<varAuswahlLegendeEndeVALBEREL>", !szenario.getProduktempfehlung().isAlleFragenBeantwortet());

            // True only if none of the four wishes is KeineAngabe. The last term is a negated
            // equality but tests the same thing as the other three.
            bool alleAnlagewuenscheAusgefüllt = getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung() != Common_Base_Calc.Types.Enums.Eignung.KeineAngabe
                && getKunde().getSzenario().getAnlagewuensche().getRiesterRente() != Common_Base_Calc.Types.Enums.Eignung.KeineAngabe
                && getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung() != Common_Base_Calc.Types.Enums.Eignung.KeineAngabe
                && !(getKunde().getSzenario().getAnlagewuensche().getBasisrente() == Common_Base_Calc.Types.Enums.Eignung.KeineAngabe);

            hideTxCTextConditional("<varAnlagewuenscheAusgefuelltStart>", "<varAnlagewuenscheAusgefuelltEnde>", !alleAnlagewuenscheAusgefüllt);
            // The four results are written as the enum names from ToString, and only when all four
            // wishes are given.
            if (alleAnlagewuenscheAusgefüllt)
            {
                setTxCTextIfExists("<varErgebnisAnlagewuenscheBasisrente>", getKunde().getSzenario().getAnlagewuensche().getBasisrente().ToString());
                setTxCTextIfExists("<varErgebnisAnlagewuenscheBAV>", getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung().ToString());
                setTxCTextIfExists("<varErgebnisAnlagewuenscheRiester>", getKunde().getSzenario().getAnlagewuensche().getRiesterRente().ToString());
                setTxCTextIfExists("<varErgebnisAnlagewuenschePrivateRente>", getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung().ToString());
            }
        }

        #endregion

        #region protected methods

        /// <summary>
        /// Each implemented pension product is tagged with the suitability the recommendation gives
        /// for its pension type, added to the chart data and rendered as one chart.
        /// </summary>
        protected override void setGrafik()
        {
            BrabeTo szenario = (BrabeTo)getKunde().getSzenario();

            IListJN<IChartNettoRenditeAuswahlItem> chartData = new ListJN<IChartNettoRenditeAuswahlItem>();

            // The foreach converts each list item to VersorgungswegRente, so an item of another
            // type would throw InvalidCastException.
            foreach (VersorgungswegRente versorgungsweg in szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
            {
                IChartNettoRenditeAuswahlItem chartProdukt = versorgungsweg;
                chartProdukt.setEignung(szenario.getProduktempfehlung().getEignung(versorgungsweg.getRententyp()));

                chartData.add(chartProdukt);
            }

            CylinderColumnChart3DNettoRendite chart = new CylinderColumnChart3DNettoRendite();
            chart.Width = 600;
            chart.Height = 300;
            chart.setData(chartData, false, szenario.getProduktauswahl());
            // Report chart mode is on only when the print settings select the Standard graphics
            // colour.
            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == Common_Base.Types.Chart.Enums.GraphicsColor.Standard);
            // The rendered chart is encoded as JPEG bytes and placed at the
            // <IMAGE_RENDITEVERGLEICH> placeholder.
            setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>", ImageUtil.ImageToByteArray(chart.Image, ImageFormat.Jpeg));
        }

        #endregion

        #region private methods

        /// <summary>
        /// Each enabled print setting adds a numbered line to the contents text and writes its
        /// number into that section's own placeholder, so disabled sections leave no gaps. For
        /// example, with chkPersEinkommen off and chkAnlagewuensche and chkRisiko on, Anlagewünsche
        /// is 1., Schichtenvergleich 2. and Produktempfehlung 3.
        /// </summary>
        private void setTextNummer()
        {
            string nummernText = string.Empty;
            string newLine = string.Empty;
            int nummer = 1;
            IListJN<PrintSettingsDetail> listSettings = PrintSettings.getInstance().getPrintSettingsDetailListe();
        
            // The first section writes no number placeholder of its own and starts the list
            // without a line break.
            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkPersEinkommen")) { nummernText += "1. Ihre persönliche Situation"; nummer++;}
            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkAnlagewuensche"))
            {
                // newLine stays empty until a line has been written, so the text never starts with
                // a break; once set it remains Environment.NewLine.
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Ihre Anlagewünsche";
                setTxCTextIfExists("<varNummerAnlagewuensche>", nummer + ".");
                nummer++;

                // The one setting brings two sections, Anlagewünsche and Schichtenvergleich, with
                // consecutive numbers.
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Ihr Schichtenvergleich";
                setTxCTextIfExists("<varNummerSchichtenvergleich>", nummer + ".");
                nummer++;
            }
                
            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkRisiko")) 
            {
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Ihre Produktempfehlung";
                setTxCTextIfExists("<varNummerRisikoneigung>", nummer + ".");
                nummer++;
            }

            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkBAVVorgaben"))
            {
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Ihre Vorauswahl";
                setTxCTextIfExists("<varNummerBAVVorgaben>", nummer + ".");
                nummer++;
            }

            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktalternativen"))
            {
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Ihre Auswahl - Produktalternativen";
                setTxCTextIfExists("<varNummerAuswahl>", nummer + ".");
                nummer++;
            }

            // Any one of these ten settings adds the detail chapter, and it is still added only
            // once.
            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalyseBasisrente")
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalyseBAV") 
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalysePK")
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalysePF")
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalyseUK") 
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalyseDZ")
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalyseRiester") 
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktAnalyseKlassischeRente")
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkProduktanalyseKapital")
                || PrintSettingsDetail.getPrintSetting(listSettings, "chkBedarfsdeckung"))
            {
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Ihre Produktalternativen im Detail";
                setTxCTextIfExists("<varNummerVorsorgeprodukte>", nummer + ".");
                nummer++;
            }

            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkVLUmwandlung"))
            {
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Umwandlung von VL in bAV";
                setTxCTextIfExists("<varNummerUmwandlungVL>", nummer + ".");
                nummer++;
            }

            // As the last entry it does not advance nummer.
            if (PrintSettingsDetail.getPrintSetting(listSettings, "chkInfoHinweis"))
            {
                if (nummer > 1) { newLine = Environment.NewLine; }
                nummernText += newLine + nummer + ". Informationen und Hinweise";
                setTxCTextIfExists("<varNummerHinweise>", nummer + ".");
            }

            // With no setting enabled, <varInhalt> is set to an empty string.
            setTxCTextIfExists("<varInhalt>", nummernText);
        }
        

        /// <summary>
        /// Writes " (nach BBG)" into the own or the partner placeholder when the selected BAV
        /// path's contribution dynamics for vipa equals 0.0175. Otherwise it writes an empty
        /// string.
        /// </summary>
        private void setDynamik(VIPA vipa, BrabeTo szenario)
        {
            decimal beitragsDynamik = szenario.getEmpfehlungBAVProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getBeitragsDynamik(vipa);

            string textDynamikBBG = "<varTextDynamikBBG>";
            if (vipa == VIPA.Partner)
            { textDynamikBBG = "<varTextDynamikBBG_{PA}>"; }
            // Decimal equality ignores trailing zeros, so 0.01750 matches while 0.0176 does not.
            setTxCTextIfExists(textDynamikBBG, beitragsDynamik == 0.0175m ? " (nach BBG)" : string.Empty);
        }

        #endregion

    }
}
