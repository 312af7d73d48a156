/*
 * Fills a Word report template for the BRINONO scenario: it supplies the template path and
 * overrides the text-variable and graphics replacement steps, each of which first runs the base
 * step. ErsetzeTextvariablen stores the customer's scenario in the szenario field. It then hides
 * or shows template blocks by the pension routes' ignore and selection flags, and calls helpers
 * that fill the product tables and the numbered table of contents. ErsetzeGrafiken reads that
 * field without setting it, so it needs ErsetzeTextvariablen to have run first on the same
 * instance. The table helpers build one string per column, with products separated by
 * Environment.NewLine so that row n of every column belongs to the same product. Charts are
 * rendered to images and placed at named image placeholders.
 */
using System;
using System.Collections.Generic;
using Common_Print.TextGenerators;
using Tool_Core.BRINONO.Model.SzenarioDaten;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Steema.TeeChart;
using Common_Base.Charting.ChartUtil;
using EvraRia.Collection;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Input;
using Common_Core.Module;
using ZaldeNor.Steuer.Input;
using Common_Base.Types;
using Common_Base.Types.Finance;
using System.Resources;
using Common_Base.Config;
using Common_Base.Charting.BarChart3D;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Print.Util;
using System.Drawing.Imaging;
using System.Drawing;
using Common_Base.VisualStyle.Util;
using Common_Base.Charting;
using Common_Base.Types.Charting.Interfaces;
using Common_Base.Types.Chart.Enums;
using Common_Base.Print;
using EvraRia.Util;

namespace Tool_Print.BRINONO.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// Holds the customer's scenario cast to BRINONOSzenario; it stays null until
        /// ErsetzeTextvariablen assigns it, and every later method dereferences it.
        /// </summary>
        private BRINONOSzenario szenario = null;

        public TXTextGenReport()
            : base()
        {
        }

        /// <summary>
        /// Returns the template path for this report type.
        /// </summary>
        public override string getFilePathVorlage()
        {
            // The configured template folder and the file name are joined by plain concatenation,
            // so any path separator must already be part of the configured folder value.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBRINONO.doc";
        }

        /// <summary>
        /// Runs the base replacements first, then fills the BRINONO-specific variables and
        /// visibility blocks.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();

            // The cast throws InvalidCastException if the customer's scenario is not a
            // BRINONOSzenario; it must come before the helper calls below because they all read
            // this field.
            this.szenario = (BRINONOSzenario)getKunde().getSzenario();

            // Print Bedingungen für Sichtbarkeit der Versorgungswege in der Übersicht
            hideTxCTextConditional("<varBasisrenteGewaehltJaStart>", "<varBasisrenteGewaehltJaEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore());
            // The company pension overview block counts as ignored only when all five BAV routes
            // are ignored; a single route that is not ignored keeps the block visible.
            bool isIgnoreAlleBAVWege = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore()
                                         && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore()
                                         && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore()
                                         && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore()
                                         && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore();
            // The third argument is the hide condition, here true only in the all-ignored case
            // computed above.
            hideTxCTextConditional("<varBAVGewaehltJaStart>", "<varBAVGewaehltJaEnde>", isIgnoreAlleBAVWege);
            hideTxCTextConditional("<varRiesterGewaehltJaStart>", "<varRiesterGewaehltJaEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore());
            hideTxCTextConditional("<varPrivateRenteGewaehltJaStart>", "<varPrivateRenteGewaehltJaEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore());

            // These helpers each write their own set of variables; setProduktAuswahlRenten also
            // renders the return comparison chart, so it needs the scenario field set above.
            this.setProduktAuswahlRenten();
            this.setProduktAuswahlKapital();
            this.setProduktUmsetzungKapital();
            this.setVersorgungswegeRente(szenario.getEmpfehlungRentenProdukte().getRentenProdukteAlle());
            this.setTextNummer();

            // Print Bedingungen: für Sichtbarkeit der Bereiche der Versorgungswege in der Übersicht
            hideTxCTextConditional("<varBAVGewaehltStart>", "<varBAVGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isAusgewaehlt());
            // Unlike the ignore-based overview blocks above, these subsections use isAusgewaehlt
            // and are hidden when their route is not selected, so a route can be non-ignored yet
            // unselected and lose its subsection.
            hideTxCTextConditional("<varPKGewaehltStart>", "<varPKGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isAusgewaehlt());
            hideTxCTextConditional("<varPFGewaehltStart>", "<varPFGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isAusgewaehlt());
            hideTxCTextConditional("<varUKGewaehltStart>", "<varUKGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt());
            hideTxCTextConditional("<varDZGewaehltStart>", "<varDZGewaehltEnde>", !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isAusgewaehlt());
        }

        /// <summary>
        /// Builds the charts after the base graphics step; it relies on the szenario field already
        /// being set.
        /// </summary>
        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            // Chart Versorgungssituation
            IListJN<BetragDatum> herkunftVersorgung = new ListJN<BetragDatum>();
            // Three parallel year series for the supply chart: net income, total tax and social
            // insurance, each entry tagged with its year.
            IListJN<BetragDatum> herkunftVersorgungSteuer = new ListJN<BetragDatum>();
            IListJN<BetragDatum> herkunftVersorgungSozVers = new ListJN<BetragDatum>();
            // Iterates calendar years from the pension start year up to, but excluding, the death
            // year, both taken for VIPA.VI; if the death year is not later than the start year,
            // the lists stay empty and the chart receives no data.
            for (int i = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
                 i < getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); i++)
            {
                // A fresh tax input and service are built for each year, so the yearly tax is
                // computed from that year's data.
                IInputSteuer inputSteuer = new InputSteuer(getKunde(), i); //Versorgung nach Eintritt Rente Steuer
                SteuerService serviceSteuer = new SteuerService(inputSteuer);
                herkunftVersorgungSteuer.add(new BetragDatum(serviceSteuer.getOutput().getSteuerngesamt(), i));
                // The social-insurance total for the year is fetched once and reused for both the
                // chart list and the net income call.
                decimal herkunftVersorgungSozVersBetrag = SozialversicherungsUtil.getSozialversicherungGesamt(getKunde(), i);
                herkunftVersorgungSozVers.add(new BetragDatum(herkunftVersorgungSozVersBetrag, i));
                // Net income receives the year's total tax and the social-insurance total
                // multiplied by 12, while the chart list holds the unscaled value; for example 150
                // goes into the chart and 1,800 into this call.
                herkunftVersorgung.add(new BetragDatum(ModulEinkommen.getNettoEinkommen(getKunde(), i,
                                                                                    serviceSteuer.getOutput().getSteuerngesamt(),
                                                                                    herkunftVersorgungSozVersBetrag * 12),
                                    i));
            }
            // The three series are passed in matching order; the trailing true is a chart option
            // of the factory method.
            Chart chart = ChartFactory.createBarChartVersorgungssituation(herkunftVersorgung, herkunftVersorgungSteuer, herkunftVersorgungSozVers, true);
            // Renders the chart at 600 by 300 into an image byte array.
            byte[] image = TeeChartUtil.exportChart(chart, 600, 300);
            setTxCGrafikIfExists("<IMAGE_VERSORGUNGSSITUATION>", image);

            //Chart Versorgungslücke dynamisch
            IListJN<VersorgungsLueckeNachUmsetzung> versorgungsLueckeList = getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();
            IInputVersorgungsluecke inputVersorgungslueckeDynamischeNichtBerueksichtig = new InputVersorgungsluecke(getKunde(), Rententyp.nettorente,
                                                                     szenario.getVersorgungsluecke().getDynamisierung(), szenario.getVersorgungsluecke().getProduktVariante());
            VersorgungslueckeService serviceVersorgungslueckeDynamischeNichtBerueksichtig = new VersorgungslueckeService(inputVersorgungslueckeDynamischeNichtBerueksichtig);
            serviceVersorgungslueckeDynamischeNichtBerueksichtig.getOutputVersorgungsluecke();

            IListJN<BetragDatum> nettorenteGesetzlicheRentenversicheung = new ListJN<BetragDatum>();
            IListJN<BetragDatum> nettorenteKapitalprodukte = new ListJN<BetragDatum>();
            if (szenario != null)
            {
                nettorenteGesetzlicheRentenversicheung = this.szenario.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte();
                nettorenteKapitalprodukte = this.szenario.getEmpfehlungKapitalProdukte().getIstNettoRenteUmgesetzteKapitalProdukte();
            }
            IInputVersorgungsluecke inputVersorgungslueckeDynamischeBerueksichtig = new InputVersorgungsluecke(getKunde(),
                                                                     Rententyp.nettorente,
                                                                     szenario.getVersorgungsluecke().getDynamisierung(),
                                                                     szenario.getVersorgungsluecke().getProduktVariante(),
                                                                     nettorenteGesetzlicheRentenversicheung,
                                                                     nettorenteKapitalprodukte);
            VersorgungslueckeService serviceVersorgungslueckeDynamischeBerueksichtig = new VersorgungslueckeService(inputVersorgungslueckeDynamischeBerueksichtig);
            serviceVersorgungslueckeDynamischeBerueksichtig.getOutputVersorgungsluecke();

            //Chart Versorgungslücke
            chart = ChartFactory.createVersorgungslueckeNachUmsetzungChart(versorgungsLueckeList);
            // Renders the gap chart built from the scenario's gap-after-implementation table at
            // 700 by 300 with the legend at the bottom.
            image = TeeChartUtil.exportChart(chart, 700, 300, LegendPlacement.Bottom);
            setTxCGrafikIfExists("<IMAGE_NEUEVERSORGUNGSSITUATION>", image);

            // Chart "Asset Allocation" in Produktauswahl Kapital
            IListJN<IChartNettoRenditeAuswahlItem> chartDaten6 = new ListJN<IChartNettoRenditeAuswahlItem>();
            // Every capital product goes into this chart, whether or not it is marked for
            // implementation, unlike the implementation table built in setProduktUmsetzungKapital.
            foreach (VersorgungswegKapital vw in szenario.getEmpfehlungKapitalProdukte().getKapitalProdukteListe())
            {
                chartDaten6.add(vw);
            }
            // The bar colour comes from EignungUtil based on the private provision wish in the
            // scenario's investment preferences.
            chart = ChartFactory.createBarChartKapitalAuswahl(chartDaten6, EignungUtil.getColor(this.szenario.getAnlagewuensche().getPrivateVersorgung()));
            setTxCGrafikIfExists("<IMAGE_AssetAllocationKapProdukte>", TeeChartUtil.exportChart(chart, 700, 300));
        }

        /// <summary>
        /// Fills the pension product comparison table and its chart, one row per pension product,
        /// with columns chosen by the scenario's comparison mode.
        /// </summary>
        protected void setProduktAuswahlRenten()
        {
            // index counts the rows written so far; it only decides whether the separator i is
            // still empty.
            int index = 0;
            string produkt = string.Empty;
            string nettorendite = string.Empty;
            string bruttobeitrag = string.Empty;
            string nettobeitrag = string.Empty;
            string dynamik = string.Empty;
            string bruttorente = string.Empty;
            string nettorente = string.Empty;
            // Separator put before each value: empty for the first product, then
            // Environment.NewLine, so two products A and B give the column text "A", newline, "B".
            string i = string.Empty;

            IListJN<IChartNettoRenditeAuswahlItem> chartDaten = new ListJN<IChartNettoRenditeAuswahlItem>();
            // Becomes true if any product has the direktversicherung pension type; it controls the
            // DV block at the end.
            bool gefoerdert = false;

            //Überschrift des Produktvergleichs - RenteProdukte
            setTxCTextConditional("<varNettorenditeWirkungsgrad>", szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.Rendite, "Rendite nach Steuer", "Wirkungsgrad");
            // Each heading block is hidden unless its own comparison mode is chosen, whereas the
            // heading text on the line above falls back to "Wirkungsgrad" for any mode other than
            // Rendite.
            hideTxCTextConditional("<varNettorenditeGewaehltStart>", "<varNettorenditeGewaehltEnde>", !(szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.Rendite));
            hideTxCTextConditional("<varWirkungsgradGewaehltStart>", "<varWirkungsgradGewaehltEnde>", !(szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.Wirkungsgrad));
            //Sichtbarkeit des Produktvergleichs - RenteProdukte
            setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(szenario.getRentenbedarf().getInflation()));
            // The whole pension comparison section is hidden when the scenario has no pension
            // products; the loop below then leaves every column string empty.
            hideTxCTextConditional("<varRentenProdukteVorhandenStart>", "<varRentenProdukteVorhandenEnde>", szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList().size() <= 0);

            // Products are processed in list order, and that order is the row order shared by all
            // columns and the chart.
            foreach (VersorgungswegRente vw in szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList())
            {
                // From the second product on, every column value is preceded by a newline.
                if (index > 0)
                {
                    i = Environment.NewLine;
                }

                // Each product also goes into the chart data, so chart bars and table rows come
                // from the same list.
                chartDaten.add(vw);
                if (vw.getRententyp() == Common_Base_Calc.Types.Enums.Rententyp.direktversicherung)
                {
                    gefoerdert = true;
                }

                string name = vw.getProduktDruckName();
                produkt = produkt + i + name;

                // The return column shows the net return in Rendite mode and the efficiency value
                // in any other mode, matching the heading chosen above.
                if (szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.Rendite)
                {
                    nettorendite = nettorendite + i + FormatJN.ProzentWert(vw.getNettorendite());
                }
                else
                {
                    nettorendite = nettorendite + i + FormatJN.ProzentWert(vw.getWirkungsgrad());
                }

                // Every column appends exactly one value per product, which keeps the rows aligned
                // across the template's columns.
                bruttobeitrag = bruttobeitrag + i + FormatJN.EUROWert(vw.getBruttobeitrag());
                nettobeitrag = nettobeitrag + i + FormatJN.EUROWert(vw.getNettobeitrag());
                dynamik = dynamik + i + FormatJN.ProzentWert(vw.getBeitragsDynamik());
                bruttorente = bruttorente + i + FormatJN.EUROWert(vw.getBruttorente());
                nettorente = nettorente + i + FormatJN.EUROWert(vw.getNettorente());
                index++;
            }

            // Chart
            Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite barChart3d = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
            // The 3D cylinder chart is drawn at a fixed 600 by 300 size before the data is set.
            barChart3d.Width = 600;
            barChart3d.Height = 300;
            barChart3d.setData(chartDaten, false, szenario.getProduktauswahl());
            // setReportChart takes "with colour": grey only when black-and-white print graphics are set.
            barChart3d.setReportChart(Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
            // The chart bitmap is converted to JPEG bytes for the image placeholder.
            setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>", ImageUtil.ImageToByteArray(barChart3d.Image, System.Drawing.Imaging.ImageFormat.Jpeg));

            //Text
            setTxCTextIfExists("<varTabAuswProdukt>", produkt);
            // Each column string is written to its own template variable; the template is expected
            // to lay them out side by side.
            setTxCTextIfExists("<varTabAuswNettorendite>", nettorendite);
            setTxCTextIfExists("<varTabAuswBruttobeitrag>", bruttobeitrag);
            setTxCTextIfExists("<varTabAuswNettobeitrag>", nettobeitrag);
            setTxCTextIfExists("<varTabAuswDynamik>", dynamik);
            setTxCTextIfExists("<varTabAuswBruttorente>", bruttorente);
            setTxCTextIfExists("<varTabAuswNettorente>", nettorente);
            // The DV block is hidden when none of the products has the direktversicherung type.
            hideTxCTextConditional("<varDVVorhandenStart>", "<varDVVorhandenEnde>", !gefoerdert);
        }

        /// <summary>
        /// Fills the capital product selection table, one row per capital product, and chooses the
        /// life insurance wording from the investment strategy.
        /// </summary>
        protected void setProduktAuswahlKapital()
        {
            int index = 0;
            string name = string.Empty;
            string produkt = string.Empty;
            string bruttobeitrag = string.Empty;
            string nettoKapital = string.Empty;
            string rendite = string.Empty;
            string bruttorente = string.Empty;
            string nettorente = string.Empty;
            string i = string.Empty;

            IListJN<IChartNettoRenditeAuswahlItem> chartDaten5 = new ListJN<IChartNettoRenditeAuswahlItem>();

            // The capital product section is hidden when the list is empty; the columns then stay
            // empty strings.
            hideTxCTextConditional("<varKapitalProdukteVorhandenStart>", "<varKapitalProdukteVorhandenEnde>", szenario.getEmpfehlungKapitalProdukte().getKapitalProdukteListe().size() <= 0);

            foreach (VersorgungswegKapital vw in szenario.getEmpfehlungKapitalProdukte().getKapitalProdukteListe())
            {
                if (index > 0)
                {
                    i = Environment.NewLine;
                }

                chartDaten5.add(vw);
                // A name that matches none of these prefixes is printed as the product's own name.
                // The short labels with * and ** must match footnotes in the template.
                if (vw.getName().ToLower().StartsWith("aktien"))
                {
                    // Matching is done on the lower-cased name, so "Aktien Europa" and
                    // "aktienfonds" both print as "Aktienfonds".
                    name = "Aktienfonds";
                }
                else if (vw.getName().ToLower().StartsWith("renten"))
                {
                    name = "Rentenfonds";
                }
                else if (vw.getName().ToLower().StartsWith("offen"))
                {
                    name = "Immofonds *";
                }
                else if (vw.getName().ToLower().StartsWith("leben"))
                {
                    name = "LV **";
                }
                else
                {
                    // Every branch assigns name, so no value from the previous product carries
                    // over.
                    name = vw.getName();
                }
                
                // Every column string gets one value per product, preceded by the shared
                // separator.
                produkt = produkt + i + name;
                bruttobeitrag = bruttobeitrag + i + FormatJN.EUROWert(vw.getBruttoBeitrag());
                // This column shows the capital after tax, which the template places under the
                // capital value at pension start.
                nettoKapital = nettoKapital + i + FormatJN.EUROWert(vw.getKapitalNachSteuer());

                // Same mode switch as for pension products: return in Rendite mode, otherwise
                // efficiency.
                if (szenario.getProduktauswahl() == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.Rendite)
                {
                    rendite = rendite + i + FormatJN.ProzentWert(vw.getRendite());
                }
                else
                {
                    rendite = rendite + i + FormatJN.ProzentWert(vw.getWirkungsgrad());
                }

                bruttorente = bruttorente + i + FormatJN.EUROWert(vw.getBruttorente());
                nettorente = nettorente + i + FormatJN.EUROWert(vw.getNettorente());
                index++;
            }

            //Text
            setTxCTextIfExists("<varTabAuswKAPProdukt>", produkt);
            setTxCTextIfExists("<varTabAuswKAPBruttobeitrag>", bruttobeitrag);
            setTxCTextIfExists("<varTabAuswKAPKapitalwertRentenbeginn>", nettoKapital);
            setTxCTextIfExists("<varTabAuswKAPNettorendite>", rendite);
            setTxCTextIfExists("<varTabAuswKAPBruttorente>", bruttorente);
            setTxCTextIfExists("<varTabAuswKAPNettorente>", nettorente);

            bool kapitallebensversicherung = false;
            // Only the balanced and conservative strategies pick the classic endowment wording;
            // any other strategy gets the unit-linked wording.
            if (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie()==Anlagestrategie.Ausgewogen 
                ||getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.Konservativ)
            {
                kapitallebensversicherung = true;
            }
           
            // The placeholder name itself contains a slash and must match the template text
            // exactly.
            setTxCTextConditional("<varKapitallebensversicherung/fondsgebundene Lebensversicherung>", kapitallebensversicherung, "Kapitallebensversicherung", "fondsgebundene Lebensversicherung");
        }

        /// <summary>
        /// Fills the implementation table for capital products marked for implementation, using two
        /// passes over the same list: the first sums totals, the second builds the rows, because
        /// each row's share needs the finished capital total.
        /// </summary>
        protected void setProduktUmsetzungKapital()
        {
            int index = 0;
            // Running totals over implemented products only, all starting at zero so an empty
            // selection writes zero sums.
            decimal bruttobeitragSumme = 0.0M;
            decimal kapitalwertSumme = 0.0M;
            decimal bruttorenteSumme = 0.0M;
            decimal nettorenteSumme = 0.0M;
            decimal steuerSumme = 0.0M;
            decimal sozversSumme = 0.0M;
            decimal ausschuettungSumme = 0.0M;
            decimal steuerAusschuettungSumme = 0.0M;
            decimal kvAusschuettungSumme = 0.0M;
            decimal nettoausschuettungSumme = 0.0M;
            decimal entnahmeSumme = 0.0M;
            decimal nettorenteKASumme = 0.0M;
            string name = string.Empty;
            string produkt = string.Empty;
            string istProzentsatz = string.Empty;
            string sollProzentsatz = string.Empty;
            string bruttobeitrag = string.Empty;
            string nettoKapital = string.Empty;
            string nettorente = string.Empty;
            string vorneLeerzeichen = string.Empty;
            IListJN<IChartNettoRenditeAuswahlItem> chartDaten = new ListJN<IChartNettoRenditeAuswahlItem>();
            // True once at least one product is marked for implementation; it decides whether the
            // section is shown and whether the table variables are written.
            bool kasaVorhanden = false;
            // Summieren und filtern 
            foreach (VersorgungswegKapital vw in szenario.getEmpfehlungKapitalProdukte().getKapitalProdukteListe())
            {
                // Products not marked for implementation are skipped in both passes, so totals and
                // rows cover the same products.
                if (vw.isUmsetzung() == false)
                    continue;
                kasaVorhanden = true;
                bruttobeitragSumme = bruttobeitragSumme + vw.getBruttoBeitrag();
                kapitalwertSumme = kapitalwertSumme + vw.getKapitalNachSteuer();
                bruttorenteSumme = bruttorenteSumme + vw.getBruttorente();
                nettorenteSumme = nettorenteSumme + vw.getNettorente();
                steuerSumme = steuerSumme + vw.getSteuerbelastungErstesRentenJahr();
                sozversSumme = sozversSumme
                        + vw.getSozialversicherungsbelastungErstesRentenJahr();
                // Only the first benefit phase of each product's overall supply is summed, which
                // requires every implemented product to have at least one phase.
                Leistungsphase lp = vw
                        .getVersorgungsweg().getVersorgungGesamt().getLeistungsphase()
                        .get(0);

                ausschuettungSumme = ausschuettungSumme + lp.getAusschuettung();
                steuerAusschuettungSumme = steuerAusschuettungSumme + lp
                        .getSteuerbelastung();
                kvAusschuettungSumme = kvAusschuettungSumme + lp.getSozialversicherungsbelastung();
                nettoausschuettungSumme = nettoausschuettungSumme + lp
                        .getNettoausschuettung();
                entnahmeSumme = entnahmeSumme + lp.getEntnahme();
                nettorenteKASumme = nettorenteKASumme + lp.getNettorente();
            }
            // Text zum anzeigen
            foreach (VersorgungswegKapital vw in szenario.getEmpfehlungKapitalProdukte()
                    .getKapitalProdukteListe())
            {
                if (vw.isUmsetzung() == false)
                    continue;

                // The first implemented product gets no leading newline; later ones do, even when
                // skipped products lie between them, because index only counts written rows.
                if (index > 0)
                {
                    vorneLeerzeichen = Environment.NewLine;
                }
                chartDaten.add(vw);
                // The labels here are the full fund names and include a "misch" prefix mapped to
                // "Mischfonds", unlike the footnoted short labels in setProduktAuswahlKapital.
                if (vw.getName().ToLower().StartsWith("aktien"))
                {
                    name = "Aktienfonds";
                }
                else if (vw.getName().ToLower().StartsWith("renten"))
                {
                    name = "Rentenfonds";
                }
                else if (vw.getName().ToLower().StartsWith("offen"))
                {
                    name = "offene Immobilienfonds";
                }
                else if (vw.getName().ToLower().StartsWith("misch"))
                {
                    name = "Mischfonds";
                }
                else if (vw.getName().ToLower().StartsWith("leben"))
                {
                    name = "Lebensversicherung";
                }
                else
                {
                    name = vw.getName();
                }

                produkt = produkt + vorneLeerzeichen + name;
                // This column is filled from the product's asset allocation value and is written
                // to the IstProzentsatz template variable, while the computed share below goes to
                // the Prozentsatz variable.
                sollProzentsatz = sollProzentsatz + vorneLeerzeichen + FormatJN.ProzentWert(vw.getIstAssetAllocation());
                // The share is the product's capital after tax divided by the total; for 30,000 of
                // 120,000 the ratio 0.25 is passed to the percent formatter.
                if (kapitalwertSumme > 0)
                {
                    istProzentsatz = istProzentsatz + vorneLeerzeichen + FormatJN.ProzentWert(vw.getKapitalNachSteuer()/kapitalwertSumme);
                }
                else
                {
                    // With a total of zero or less only the separator is added, which avoids
                    // division by zero and keeps the row aligned with an empty cell.
                    istProzentsatz += vorneLeerzeichen;
                }
                bruttobeitrag = bruttobeitrag + vorneLeerzeichen + FormatJN.EUROWert(vw.getBruttoBeitrag());
                nettoKapital = nettoKapital + vorneLeerzeichen + FormatJN.EUROWert(vw.getKapitalNachSteuer());
                index++;
            }
            // Textfelder setzen
            hideTxCTextConditional("<varKapitalprodukteUmgesetztStart>", "<varKapitalprodukteUmgesetzEnde>", kasaVorhanden == false);

            // The dynamics block is hidden for a dynamic rate of zero or less, but the rate
            // variable is still written on the next lines.
            decimal beitragsdynamik = szenario.getEmpfehlungKapitalProdukte().getBeitragsdynamikKapitalProdukte();
            hideTxCTextConditional("<varKapitalprodukteDynamikStart>", "<varKapitalprodukteDynamikEnde>", beitragsdynamik <= 0);

            setTxCTextIfExists("<varDynamikKapitalprodukte>", FormatJN.ProzentWert(beitragsdynamik));

            // When nothing is implemented, the method ends after the visibility blocks and the
            // dynamics rate, leaving the table variables unwritten inside the hidden section.
            if (kasaVorhanden == false)
                return;

            // TextfelderUmsetzung setzen
           setTxCTextIfExists("<varTabUmsetzungKAPProdukt>", produkt);
           // Column strings and their matching sums are written only here, after both passes have
           // finished.
           setTxCTextIfExists("<varTabUmsetzungKAPIstProzentsatz>", sollProzentsatz);
           setTxCTextIfExists("<varTabUmsetzungKAPProzentsatz>", istProzentsatz);
           setTxCTextIfExists("<varTabUmsetzungKAPBruttobeitrag>", bruttobeitrag);
           setTxCTextIfExists("<varTabUmsetzungKAPBruttobeitragSumme>", FormatJN.EUROWert(bruttobeitragSumme));
           setTxCTextIfExists("<varTabUmsetzungKAPKapitalwertRentenbeginn>", nettoKapital);
           setTxCTextIfExists("<varKapitalwertKapitalprodukteRentenBeginnJahr>", FormatJN.EUROWert(kapitalwertSumme));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeBruttorente>", FormatJN.EUROWert(bruttorenteSumme));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeSteuer>", FormatJN.EUROWert(steuerSumme));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeNettorente>", FormatJN.EUROWert(nettorenteSumme));
           // The benefit-phase sums are divided by 12 before formatting; for example 2,400 is
           // printed as 200.
           setTxCTextIfExists("<varTabUmsetzungKAPSummeAusschuettung>", FormatJN.EUROWert(ausschuettungSumme / 12));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeSteuerbelastung>", FormatJN.EUROWert(steuerAusschuettungSumme / 12));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeKV>", FormatJN.EUROWert(kvAusschuettungSumme / 12));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeNettoausschuettung>", FormatJN.EUROWert(nettoausschuettungSumme / 12));
           setTxCTextIfExists("<varTabUmsetzungKAPSummeEntnahme>", FormatJN.EUROWert(entnahmeSumme / 12));
        }              
        /// <summary>
        /// Builds the table-of-contents text and numbers each chapter that the print settings
        /// enable, writing each chapter's number into its own placeholder.
        /// </summary>
        private void setTextNummer()
        {
            string inhaltsverzeichnis = string.Empty;
            string leerzeile = string.Empty;

            // Chapters are numbered consecutively from 1 in a fixed order, and disabled chapters
            // use up no number.
            int kapitelCounter = 1;
            IListJN<PrintSettingsDetail> printSettingsDetail = PrintSettings.getInstance().getPrintSettingsDetailListe();

            // Personal situation is written with a literal "1." and is always the first chapter
            // when enabled, so the counter moves to 2.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkPersEinkommen"))
            {
                inhaltsverzeichnis += "1. Ihre persönliche Situation";
                kapitelCounter = kapitelCounter + 1;
            }

            // The pension need setting enables four chapters at once: need, gross supply, net
            // supply and gap. With personal situation also enabled they become 2 to 5 and the
            // counter ends at 6.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkRentebedarf"))
            {
                // A newline is added only when an earlier chapter exists, so the table of contents
                // never starts with an empty line.
                if (kapitelCounter > 1)
                {
                    leerzeile = Environment.NewLine;
                }
                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihr Rentenbedarf im Alter";
                setTxCTextIfExists("<varNummerRentenbedarf>", kapitelCounter + ".");

                // After the first entry of this group, a newline is always needed before the next
                // three chapters.
                leerzeile = Environment.NewLine;
                kapitelCounter = kapitelCounter + 1;

                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihre bestehende Bruttoversorgung";
                setTxCTextIfExists("<varNummerBruttoversorgung>", kapitelCounter + ".");

                kapitelCounter = kapitelCounter + 1;

                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihre bestehende Nettoversorgung";
                setTxCTextIfExists("<varNummerNettoversorgung>", kapitelCounter + ".");

                kapitelCounter = kapitelCounter + 1;

                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihre Versorgungslücke";
                setTxCTextIfExists("<varNummerVersorgungsluecke>", kapitelCounter + ".");

                kapitelCounter = kapitelCounter + 1;
            }

            // Each later chapter uses the same pattern: a newline if anything precedes it, then
            // the current number, then the counter is increased.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkAnlagewuensche"))
            {
                if (kapitelCounter > 1)
                {
                    leerzeile = Environment.NewLine;
                }
                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihre Anlagewünsche";
                setTxCTextIfExists("<varNummerAnlagewuensche>", kapitelCounter + ".");

                kapitelCounter = kapitelCounter + 1;
            }

            // The selection chapter appears if either the tax savings setting or the product
            // alternatives setting is on.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkSteuerErsparnis") || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktalternativen"))
            {
                if (kapitelCounter > 1)
                {
                    leerzeile = Environment.NewLine;
                }
                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihre Auswahl";
                setTxCTextIfExists("<varNummerAuswahl>", kapitelCounter + ".");

                kapitelCounter = kapitelCounter + 1;
            }

            // The products chapter appears if any one of these seven settings is on, so it takes a
            // single number however many of them are enabled.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktAnalyseBasisrente")
                || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktAnalyseBAV_DVPKPF")
                || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktAnalyseBAV_UKDZ")
                || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktAnalyseRiester")
                || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktAnalyseKlassischeRente")
                || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkProduktanalyseKapital")
                || PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkBedarfsdeckung"))
            {
                if (kapitelCounter > 1)
                {
                    leerzeile = Environment.NewLine;
                }
                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Ihre gewünschten Vorsorgeprodukte";
                setTxCTextIfExists("<varNummerVorsorgeprodukte>", kapitelCounter + ".");
                kapitelCounter = kapitelCounter + 1;
            }

            // Notes is the last chapter, so the counter is not increased afterwards.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetail, "chkInfoHinweis"))
            {
                if (kapitelCounter > 1)
                {
                    leerzeile = Environment.NewLine;
                }
                inhaltsverzeichnis += leerzeile + kapitelCounter + ". Informationen und Hinweise";
                setTxCTextIfExists("<varNummerHinweise>", kapitelCounter + ".");
            }

            // With no chapter enabled, the table-of-contents variable receives an empty string.
            setTxCTextIfExists("<varInhalt>", inhaltsverzeichnis);
        }
    }
}
