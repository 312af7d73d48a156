/*
 * Fills the DRAMEVAN pension-recommendation report template. After the base class has replaced the
 * shared fields, the text step shows or hides template blocks depending on which pension channels
 * are ignored or selected. It then builds a product comparison table whose columns are
 * newline-joined strings with one line per product, renders a 3D return chart, and writes a
 * numbered table of contents from the print settings. The graphics step adds a supply-gap chart
 * after the base graphics. Both steps cast the customer's scenario to DRAMEVANSzenario, so any
 * other scenario type throws InvalidCastException.
 */
using System;
using Common_Base.Charting;
using Common_Base.Charting.ChartUtil;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Print.TextGenerators;
using Common_Print.Util;
using EvraRia.Util;
using System.Windows.Forms;
using System.Drawing;
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Finance;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Print.Util;
using Common_Base;
using Common_Base.Config;
using Common_Base.Types.Chart;
using Common_Base.Types.Charting;
using Common_Base.Types.Charting.Interfaces;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.SzenarioDaten;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Versorgungsluecke.Input;

namespace Tool_Print.DRAMEVAN.Print
{
    /// <summary>
    /// DRAMEVAN report: fills product selection, table of contents numbering and supply-gap chart into
    /// the DRAMEVAN template on top of the common report fields.
    /// </summary>
    public class TXTextGenReport : Common_Print.TextGenerators.TXTextGenReportBasis
    {
        #region Public

        public TXTextGenReport()
        {
        }

        /// <summary>
        /// Zielvorlage
        /// </summary>
        /// <returns></returns>
        public override string getFilePathVorlage()
        {
            // The file name is appended directly to the configured common templates path.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonAVC.doc";
        }

        #endregion

        #region Protected

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            DRAMEVANSzenario szenario = (DRAMEVANSzenario)getKunde().getSzenario();
            hideTxCTextConditional("<varBasisrenteGewaehltJaStart>", "<varBasisrenteGewaehltJaEnde>",
                                   szenario.getEmpfehlungRentenProdukte().
                                       getVersorgungsWegBasisrente().isIgnore());
            // This flag is true only when all five BAV channels are ignored, so a single BAV
            // channel that is not ignored makes it false.
            bool bAVGewaehlt = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore()
                                && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore()
                                && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore()
                                && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore()
                                && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore();
            hideTxCTextConditional("<varBAVGewaehltJaStart>", "<varBAVGewaehltJaEnde>",
                                   bAVGewaehlt);
            hideTxCTextConditional("<varRiesterGewaehltJaStart>", "<varRiesterGewaehltJaEnde>",
                                   szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore());
            hideTxCTextConditional("<varPrivateRenteGewaehltJaStart>", "<varPrivateRenteGewaehltJaEnde>",
                                   szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().
                                       isIgnore());
            // The product table and its chart are filled before the channel data and the table of
            // contents; the section blocks after them depend on isAusgewaehlt rather than
            // isIgnore.
            setProduktAuswahl();
            setVersorgungswegeRente(szenario.getEmpfehlungRentenProdukte().getRentenProdukteAlle());

            setTextNummer();
            // Each of these blocks gets true when its channel's isAusgewaehlt is false.
            hideTxCTextConditional("<varBAVGewaehltStart>", "<varBAVGewaehltEnde>",
                                   !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isAusgewaehlt());
            hideTxCTextConditional("<varPKGewaehltStart>", "<varPKGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isAusgewaehlt());
            hideTxCTextConditional("<varPFGewaehltStart>", "<varPFGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isAusgewaehlt());
            hideTxCTextConditional("<varUKGewaehltStart>", "<varUKGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt());
            hideTxCTextConditional("<varDZGewaehltStart>", "<varDZGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isAusgewaehlt());
        }

        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            // The supply-gap chart is drawn from this table, which is read from the scenario
            // before either service runs.
            IListJN<VersorgungsLueckeNachUmsetzung> tabelleVersorgungsLueckeNachUmsetzung = getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();  
              
            // The first gap calculation uses the private-pension type with the scenario's dynamic
            // and product variant, without the implemented net pensions that the second one
            // receives.
            IInputVersorgungsluecke inputVL = new InputVersorgungsluecke(getKunde(), Common_Base_Calc.Types.Enums.Rententyp.PRIVATERENTE,
                getKunde().getSzenario().getVersorgungsluecke().getDynamisierung(), getKunde().getSzenario().getVersorgungsluecke().getProduktVariante());

            VersorgungslueckeService versorgungslueckeService = new VersorgungslueckeService(inputVL);
            //die Übergabe der Versorgungslücke hier dient dem performancegründen
            versorgungslueckeService.getOutputVersorgungsluecke();

            DRAMEVANSzenario dramevanSzenario = (DRAMEVANSzenario)getKunde().getSzenario();
            // If the scenario is null the list stays empty; otherwise it holds the net pensions of
            // the implemented products.
            IListJN<BetragDatum> umgesetzteNettorenten = new ListJN<BetragDatum>();
            if (dramevanSzenario != null)
            {
                umgesetzteNettorenten = dramevanSzenario.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte();
            }
            // Same input as the first calculation, plus those net pensions and null as the last
            // argument.
            IInputVersorgungsluecke inputVLUmsetzung = new InputVersorgungsluecke(getKunde(), Common_Base_Calc.Types.Enums.Rententyp.PRIVATERENTE,
                getKunde().getSzenario().getVersorgungsluecke().getDynamisierung(), getKunde().getSzenario().getVersorgungsluecke().getProduktVariante(),
                umgesetzteNettorenten, null);

            VersorgungslueckeService versorgungslueckeService2 = new VersorgungslueckeService(inputVLUmsetzung);
            //die Übergabe der Versorgungslücke hier dient dem performancegründen
            versorgungslueckeService2.getOutputVersorgungsluecke();

            Steema.TeeChart.Chart chart = ChartFactory.createVersorgungslueckeNachUmsetzungChart(tabelleVersorgungsLueckeNachUmsetzung);
            // The chart is exported at 700 by 300 with the legend on the right, then put into the
            // <IMAGE_NEUEVERSORGUNGSSITUATION> placeholder.
            byte[] img = TeeChartUtil.exportChart(chart, 700, 300, LegendPlacement.RIGHT);
            setTxCGrafikIfExists("<IMAGE_NEUEVERSORGUNGSSITUATION>", img);
        }

        
        /// <summary>
        /// Builds the product comparison table and its chart. Each column string gets one line per
        /// product in list order, so line n of every column belongs to the same product. It also
        /// picks net return or efficiency as the shown measure and marks colour-only blocks for
        /// black-and-white printing. Finally it sets three flags that control note blocks for two
        /// special values and for a Direktversicherung in the list.
        /// </summary>
        protected virtual void setProduktAuswahl() 
        {
            // Counts processed products; its only use is to decide when the separator becomes a
            // newline.
            int i = 0;
            string produkt = string.Empty;
            string nettorenditeWirkungsgrad = string.Empty;
            string bruttobeitrag = string.Empty;
            string nettobeitrag = string.Empty;
            string dynamik = string.Empty;
            string bruttorente = string.Empty;
            string nettorente = string.Empty;
            // Empty for the first product and a newline for every later one, so no column starts
            // with a blank line.
            string neueZeile = string.Empty;
            IListJN<IChartNettoRenditeAuswahlItem> produkteNettorendite = new ListJN<IChartNettoRenditeAuswahlItem>();

            bool isDVVorhanden = false;
            bool isWirkungsgradVorhanden = false;
            bool isWirkungsgradBAVVorhanden = false;

            DRAMEVANSzenario szenario = (DRAMEVANSzenario)getKunde().getSzenario();

            // With NettoRendite the heading reads "Rendite nach Steuer" and every other choice
            // gets "Wirkungsgrad"; each of the two blocks below gets true unless its own enum
            // value is chosen.
            setTxCTextConditional("<varNettorenditeWirkungsgrad>", szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.NettoRendite, "Rendite nach Steuer", "Wirkungsgrad");
            hideTxCTextConditional("<varNettorenditeGewaehltStart>", "<varNettorenditeGewaehltEnde>", szenario.getProduktauswahl() != Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.NettoRendite);
            hideTxCTextConditional("<varWirkungsgradGewaehltStart>", "<varWirkungsgradGewaehltEnde>", szenario.getProduktauswahl() != Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.WIRKUNGSGRAD);

            // The colour-only block gets true when the print colour setting is black and white.
            hideTxCTextConditional("<varStartFarbdruck>", "<varEndeFarbdruck>", PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.SCHWARZ_WEISS);

            setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(szenario.getRentenbedarf().getInflation()));

            foreach (VersorgungswegRente versorgungswegRente in szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList()) 
            {
                if(i > 0)
                {
                    neueZeile = System.Environment.NewLine;
                }
                if (versorgungswegRente.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.DIREKTVERSICHERUNG)
                {
                    isDVVorhanden = true;  
                }

                // The two special-value checks below apply only to these five types,
                // DIREKTVERSICHERUNG included.
                if (versorgungswegRente.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.DIREKTVERSICHERUNG ||
                    versorgungswegRente.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.BAV_DIREKTZUSAGE ||
                    versorgungswegRente.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.BAV_UNTERSTUETZUNGSKASSE ||
                    versorgungswegRente.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.BAV_PENSIONSKASSE ||
                    versorgungswegRente.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.BAV_PENSIONSFONDS)
                {
                    // 9999 divided by the decimal 10000 is decimal division and gives exactly
                    // 0.9999; a matching net return sets the flag for the 99,99% note block.
                    if (versorgungswegRente.getNettorendite() == 9999 / Decimal.Parse("10000"))
                    {
                        isWirkungsgradBAVVorhanden = true;
                    }

                    // In the same way, 99999 divided by 10000 gives 9.9999, which is compared
                    // exactly with the efficiency for the 999,99% note block.
                    if (versorgungswegRente.getWirkungsgrad() == 99999 / Decimal.Parse("10000"))
                    {
                        isWirkungsgradVorhanden = true;
                    }                  
                }

                //Hier wird die Nettorendite gesetzt
                produkteNettorendite.add(versorgungswegRente);
                
                String produktDruckName = versorgungswegRente.getProduktDruckName();
                produkt = produkt + neueZeile + produktDruckName;

                // Only one measure per product goes into the shared column, chosen by the same
                // setting as the heading.
                if (szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.NettoRendite)
                {
                    nettorenditeWirkungsgrad = nettorenditeWirkungsgrad + neueZeile + FormatJN.ProzentWert(versorgungswegRente.getNettorendite());
                }
                else
                {
                    nettorenditeWirkungsgrad = nettorenditeWirkungsgrad + neueZeile + FormatJN.ProzentWert(versorgungswegRente.getWirkungsgrad());
                }
                
                bruttobeitrag = bruttobeitrag + neueZeile + FormatJN.EUROWert(versorgungswegRente.getBruttobeitrag());
                nettobeitrag  = nettobeitrag + neueZeile + FormatJN.EUROWert(versorgungswegRente.getNettobeitrag());
                dynamik = dynamik + neueZeile + FormatJN.ProzentWert(versorgungswegRente.getBeitragsDynamik());
                bruttorente = bruttorente + neueZeile + FormatJN.EUROWert(versorgungswegRente.getBruttorente());
                nettorente = nettorente + neueZeile + FormatJN.EUROWert(versorgungswegRente.getNettorente());                
                
                i++;
            }

            // setGrafik reads the product list from the scenario itself, so it does not depend on
            // the strings built above.
            setGrafik();
            setTxCTextIfExists("<varTabAuswProdukt>", produkt);
            setTxCTextIfExists("<varTabAuswNettorendite>", nettorenditeWirkungsgrad);
            setTxCTextIfExists("<varTabAuswBruttobeitrag>", bruttobeitrag);
            setTxCTextIfExists("<varTabAuswNettobeitrag>", nettobeitrag);
            setTxCTextIfExists("<varTabAuswDynamik>", dynamik);
            setTxCTextIfExists("<varTabAuswBruttorente>", bruttorente);
            setTxCTextIfExists("<varTabAuswNettorente>", nettorente);
            // Each note block gets true when its flag stayed false, that is, when no product in
            // the list matched.
            hideTxCTextConditional("<varRenditebAV99,99%Start>", "<varRenditebAV99,99%Ende>", !isWirkungsgradBAVVorhanden);
            hideTxCTextConditional("<varWirkungsgradbAV999,99%Start>", "<varWirkungsgradbAV999,99%Ende>", !isWirkungsgradVorhanden);
            hideTxCTextConditional("<varDVVorhandenStart>", "<varDVVorhandenEnde>", !isDVVorhanden);
        }

        /// <summary>
        /// Renders the net-return comparison as a 600 by 300 3D cylinder chart of all recommended
        /// products and puts it into &lt;IMAGE_RENDITEVERGLEICH&gt; as JPEG bytes; report colour
        /// mode is passed as true only for colour printing.
        /// </summary>
        protected virtual void setGrafik()
        {
            DRAMEVANSzenario dramevanSzenario = (DRAMEVANSzenario)getKunde().getSzenario();
            IListJN<IChartNettoRenditeAuswahlItem> vergleichsDatenNetto = new ListJN<IChartNettoRenditeAuswahlItem>();
            IChartNettoRenditeAuswahlItem nettoRenditeAuswahlItem;

            foreach (VersorgungswegRente versorgungswegRente in dramevanSzenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList())
            {
                // Each VersorgungswegRente is used directly as a chart item, so the type has to
                // implement IChartNettoRenditeAuswahlItem.
                nettoRenditeAuswahlItem = versorgungswegRente;
                vergleichsDatenNetto.add(nettoRenditeAuswahlItem);
            }

            CylinderColumnChart3DNettoRendite ruecklaufImgSrc = new CylinderColumnChart3DNettoRendite();
            ruecklaufImgSrc.Width = 600;
            ruecklaufImgSrc.Height = 300;

            ruecklaufImgSrc.setData(vergleichsDatenNetto, false, dramevanSzenario.getProduktauswahl());
            ruecklaufImgSrc.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);

            setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>",
                                 ImageUtil.ImageToByteArray(ruecklaufImgSrc.Image, System.Drawing.Imaging.ImageFormat.Jpeg));
        }

        /// <summary>
        /// Writes the table of contents for the sections switched on in the print settings and puts
        /// each section's number into its own placeholder. Numbers are given in the fixed order
        /// below, so a section's number depends on which earlier sections are on. For example, with
        /// only chkVersorgungsbedarf and chkInfoHinweis on, the entries become "1. Ihr
        /// Versorgungsbedarf" and "2. Informationen und Hinweise".
        /// </summary>
        private void setTextNummer()
        {
            string txtInhalt = string.Empty;
            string neueZeile = string.Empty;

            // The next number to give; it stays 1 until a section is written, which also keeps the
            // first line free of a leading newline.
            int nummerGewaehlt = 1;
            IListJN<PrintSettingsDetail> printSettingsDetailListe = PrintSettings.getInstance().getPrintSettingsDetailListe();
             // The personal situation always gets number 1 and has no number placeholder of its
             // own.
             if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkPersEinkommen"))
            {
                txtInhalt = txtInhalt + "1. Ihre persönliche Situation";
                nummerGewaehlt++;
            }
             if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkVersorgungsbedarf"))
            {
                if (nummerGewaehlt > 1)
                {
                    neueZeile = System.Environment.NewLine;
                }
                txtInhalt = txtInhalt + neueZeile + nummerGewaehlt + ". Ihr Versorgungsbedarf";
                setTxCTextIfExists("<varNummerVersorgungsbedarf>", nummerGewaehlt + ".");
                nummerGewaehlt++;
            }
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkAnlagewuensche"))
            {
                if (nummerGewaehlt > 1)
                {
                    neueZeile = System.Environment.NewLine;
                }
                txtInhalt = txtInhalt +neueZeile +nummerGewaehlt + ". Ihre Anlagewünsche";
                setTxCTextIfExists("<varNummerAnlagewuensche>", nummerGewaehlt + ".");
                nummerGewaehlt++;
            }

            // The selection section appears if either of two settings is on, and it takes one
            // number either way.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkSteuerErsparnis") || PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkProduktalternativen"))
            {
                if (nummerGewaehlt > 1)
                {
                    neueZeile = System.Environment.NewLine;
                }
                txtInhalt = txtInhalt + neueZeile + nummerGewaehlt + ". Ihre Auswahl";
                setTxCTextIfExists("<varNummerAuswahl>", nummerGewaehlt + ".");
                nummerGewaehlt++;
            }

             // Any of these six analysis or coverage settings turns on one products section.
             if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkProduktAnalyseBasisrente") 
                 || PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkProduktAnalyseBAV_DVPKPF") 
                 || PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkProduktAnalyseBAV_UKDZ") 
                 || PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkProduktAnalyseRiester") 
                 || PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkProduktAnalyseKlassischeRente")
                 || PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkBedarfsdeckung"))
            {
                if (nummerGewaehlt > 1)
                {
                    neueZeile = System.Environment.NewLine;
                }
                txtInhalt = txtInhalt + neueZeile+nummerGewaehlt + ". Ihre gewünschten Vorsorgeprodukte";
                setTxCTextIfExists("<varNummerVorsorgeprodukte>", nummerGewaehlt + ".");
                nummerGewaehlt++;
            }

            // As the last section, it does not raise the counter.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkInfoHinweis"))
            {
                if (nummerGewaehlt > 1)
                {
                    neueZeile = System.Environment.NewLine;
                }
                txtInhalt = txtInhalt +neueZeile +nummerGewaehlt + ". Informationen und Hinweise";
                setTxCTextIfExists("<varNummerHinweise>", nummerGewaehlt + ".");
            }

            // If no section is on, the placeholder receives an empty string.
            setTxCTextIfExists("<varInhalt>", txtInhalt);
        }
       

        #endregion
    }
}
