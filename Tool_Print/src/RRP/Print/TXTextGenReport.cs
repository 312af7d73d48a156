/*
 * Fills the Rürup report's Word template with product data. The constructor caches the scenario's
 * basic and classic pension paths, and the overridden replacement methods read those fields.
 * ErsetzeTextvariablen runs the base replacements first. It then fills product names and shared
 * rates, fills the per-path analysis through fillAnalyse, and ends with the numbered table of
 * contents in setTextNummer. ErsetzeGrafiken renders a return comparison column chart and a pie
 * chart of accumulated capital for each pension path, and inserts them into the template as JPEG
 * bytes. Which template blocks stay visible depends on the product comparison choice (net return
 * or efficiency) and on the colour print setting.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Charting.Interfaces;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Tool_Core.Ruerup.Model.SzenarioDaten;

namespace Tool_Print.RRP.Print
{
    /// <summary>
    /// Beinhaltet die Vorlagedatei für Ersetzen der Texte, die für den Report in Word benötigt wird.
    /// </summary>
    public class TXTextGenReport: TXTextGenReportBasis
    {
        #region fields

        /// <summary>
        /// Set once in initializeFields; getProduktauswahl and the return comparison chart read the
        /// comparison choice from it.
        /// </summary>
        private RuerupSzenario szenario;
        protected VersorgungsWegBasisrente basisrente;
        /// <summary>
        /// May be null when the scenario has no classic pension; every use except the return
        /// comparison chart checks for that first.
        /// </summary>
        protected VersorgungswegKlassischeRente privateRente;

        #endregion

        #region constructors

        public TXTextGenReport()
        {
            // Runs during construction, so getKunde() must already return a customer whose
            // scenario is a RuerupSzenario, or the explicit cast throws InvalidCastException.
            initializeFields();
        }
        #endregion

        #region public methods

        /// <summary>
        /// Liefert den Pfad zur MS-Word-Vorlage.
        /// </summary>
        public override string getFilePathVorlage()
        {
            // Plain string concatenation, so the configured template directory must end with a
            // path separator for the file name to resolve.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonRRP.doc";
        }

        #endregion

        #region protected methods

        protected virtual void initializeFields()
        {
            // Stored so later calls need no repeated cast; basisrente is used later without a null
            // check.
            szenario = (RuerupSzenario)getKunde().getSzenario();
            basisrente = szenario.getVersorgungsWegBasisrente();
            privateRente = szenario.getVersorgungswegKlassischeRente();
        }

        /// <summary>
        /// Abstrakte Methode, um die Textvariablen in einem Vergleich zu ersetzen.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // Base replacements run before the Rürup-specific placeholders.
            base.ErsetzeTextvariablen();
            //Textblock einblenden, wenn die Einstellungen im Report angewählt wurden

            //Ruerup
            setTxCTextIfExists("<varBezeichnungBasisrente>", basisrente.getProduktDruckName());
            hideTxCTextConditional("<varProduktvarianteBasisrenteStart>", "<varProduktvarianteBasisrenteEnde>", basisrente.isHideVarianteInReport());

            // Classic pension placeholders and their analysis are filled only when the scenario
            // has that path.
            if (privateRente != null)
            {
                setTxCTextIfExists("<varBezeichnungPrivateRente>", privateRente.getProduktDruckName());
                hideTxCTextConditional("<varProduktvariantePrivateRenteStart>", "<varProduktvariantePrivateRenteEnde>", privateRente.isHideVarianteInReport());
                fillAnalyse("PrivateRente", privateRente);
            }

            setTxCTextIfExists("<varSteigerungBetrieblichPrivatRenten>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten()));

            // The basic pension analysis is filled unconditionally, after the shared increase
            // rate.
            fillAnalyse("Basisrente", basisrente);

            // The column label follows the comparison choice, matching the value that fillAnalyse
            // inserts for each path.
            setTxCTextConditional("<varNettorenditeWirkungsgrad>", getProduktauswahl() == Produktvergleichsauswahl.NETTORENDITE, "Rendite nach Steuer", "Wirkungsgrad");
            // The two selection blocks get opposite flags, so only the block for the chosen
            // comparison mode gets false.
            hideTxCTextConditional("<varNettorenditeGewaehltStart>", "<varNettorenditeGewaehltEnde>", getProduktauswahl() != Produktvergleichsauswahl.NETTORENDITE);

            hideTxCTextConditional("<varWirkungsgradGewaehltStart>", "<varWirkungsgradGewaehltEnde>", getProduktauswahl() != Produktvergleichsauswahl.WIRKUNGSGRAD);

            //Textblock für Farbe/s-w einblenden
            hideTxCTextConditional("<varStartFarbdruck>", "<varEndeFarbdruck>", Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() != GraphicsColor.COLOR);

            // Reads the inflation rate through getKunde() rather than the cached scenario field.
            setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(getKunde().getSzenario().getRentenbedarf().getInflation()));

            // Must run last because it fills the table of contents and section numbers.
            setTextNummer();
        }

        /// <summary>
        /// Virtual so subclasses can supply a different comparison choice; the label, the selection
        /// blocks and fillAnalyse all read it.
        /// </summary>
        protected virtual Produktvergleichsauswahl getProduktauswahl()
        {
            return szenario.getProduktauswahl();
        }

        /// <summary>
        /// Placeholder keys are built by inserting weg into fixed patterns: with weg "Basisrente",
        /// the keys become "&lt;varProduktBasisrente&gt;" and "&lt;varBasisrenteNettorendite&gt;".
        /// The same method therefore serves both pension paths as long as the template uses
        /// matching names.
        /// </summary>
        protected void fillAnalyse(string weg, VersorgungswegRente versorgungsweg)
        {
            setTxCTextIfExists("<varProdukt" + weg + ">", versorgungsweg.getProdukt());
            setTxCTextIfExists("<varProduktVariante" + weg + ">", versorgungsweg.getProduktVarianteText());
            setTxCTextIfExists("<varVersicherungsbeginn" + weg + "VI>", versorgungsweg.getVersicherungsbeginnVI().getYear().ToString());
            // Inserts the net return or the efficiency depending on the comparison choice.
            setTxCTextIfExists("<var" + weg + "Nettorendite>", FormatJN.ProzentWert(getProduktauswahl() == Produktvergleichsauswahl.NETTORENDITE ? versorgungsweg.getNettorendite() : versorgungsweg.getWirkungsgrad()));
            //Ansparphase
            setTxCTextIfExists("<var" + weg + "BruttoBeitrag/12>", FormatJN.EUROWert(versorgungsweg.getBruttobeitrag()));
            setTxCTextIfExists("<var" + weg + "BruttoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(versorgungsweg.getBruttobeitrag()));
            // The "/12" is part of the key text; only the first-year tax and social insurance
            // figures are divided here, so 1200 becomes 100.
            setTxCTextIfExists("<var" + weg + "Steuerersparnis/12>", FormatJN.EUROWert(versorgungsweg.getSteuerErsparnisErstesJahrAnsparphase() / 12));
            setTxCTextIfExists("<var" + weg + "SteuerersparnisVersicherungsbeginn/12>", FormatJN.EUROWert(versorgungsweg.getSteuerErsparnisErstesJahrAnsparphase() / 12));
            setTxCTextIfExists("<var" + weg + "NettoBeitrag/12>", FormatJN.EUROWert(versorgungsweg.getNettobeitrag()));
            setTxCTextIfExists("<var" + weg + "NettoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(versorgungsweg.getNettobeitrag()));
            setTxCTextIfExists("<varKapitalwertRentenbeginn" + weg + ">", FormatJN.EUROWert(versorgungsweg.getAngespartesKapital()));
            //Rentenphase
            setTxCTextIfExists("<var" + weg + "Bruttorente/12>", FormatJN.EUROWert(versorgungsweg.getBruttorente()));
            setTxCTextIfExists("<var" + weg + "Steuerbelastung/12>", FormatJN.EUROWert(versorgungsweg.getSteuerBelastungErstesJahrRente() / 12));
            setTxCTextIfExists("<var" + weg + "KVBeitrag/12>", FormatJN.EUROWert(versorgungsweg.getSozialVersicherungsBelastungErstesJahrRente()  / 12));
            setTxCTextIfExists("<var" + weg + "Nettorente/12>", FormatJN.EUROWert(versorgungsweg.getNettorente()));
            setTxCTextIfExists("<varSteigerung" + weg + ">", FormatJN.ProzentWert(versorgungsweg.getRentensteigerung()));

            // The contribution increase block is flagged when the increase is zero or negative.
            hideTxCTextConditional("<var" + weg + "DynamikStart>", "<var" + weg + "DynamikEnde>", versorgungsweg.getBeitragsDynamik() <= 0.0M);
            setTxCTextIfExists("<varDynamik" + weg + ">", FormatJN.ProzentWert(versorgungsweg.getBeitragsDynamik()));

            hideTxCTextConditional("<varErtraege" + weg + "GroesserNullStart>", "<varErtraege" + weg + "GroesserNullEnde>", versorgungsweg.getZinsen() < 0);
            // All three cost values are looked up by this path's product variant and pension type.
            setTxCTextIfExists("<varVerwaltungskosten" + weg + "ProduktvarianteRelevant>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getVerwaltungskostenSatz(versorgungsweg.getProduktVariante(), versorgungsweg.getRententyp())));
            setTxCTextIfExists("<varAbschlusskosten" + weg + "ProduktvarianteRelevant>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAbschlusskostenSatz(versorgungsweg.getProduktVariante(), versorgungsweg.getRententyp())));
            setTxCTextIfExists("<varVerteiljahre" + weg + "ProduktvarianteRelevant>", getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAnzahlVerteiljahre(versorgungsweg.getProduktVariante(), versorgungsweg.getRententyp()).ToString());
            setTxCTextIfExists("<varProduktvarianteRelevant" + weg + ">", versorgungsweg.getProduktVarianteText());

            setTxCTextIfExists("<varBruttorenditeAnsparphaseRelevant" + weg + "_{VI}>", FormatJN.ProzentWert(versorgungsweg.getVersorgungsweg().getVersorgungVI().getBruttorenditeAnsparphase()));
            setTxCTextIfExists("<varBruttorenditeRentenphaseRelevant" + weg + "_{VI}>", FormatJN.ProzentWert(versorgungsweg.getVersorgungsweg().getVersorgungVI().getBruttorenditeRentenphase()));
            // The "known" and "calculated" payout blocks get opposite flags from
            // isKapitalAnpassen, so exactly one of them is flagged.
            hideTxCTextConditional("<varAblaufleistungRente" + weg + "BekanntJaStart>", "<varAblaufleistungRente" + weg + "BekanntJaEnde>", !versorgungsweg.isKapitalAnpassen());
            hideTxCTextConditional("<varAblaufleistungRente" + weg + "BerechnetJaStart>", "<varAblaufleistungRente" + weg + "BerechnetJaEnde>", versorgungsweg.isKapitalAnpassen());
        }

        /// <summary>
        /// Abstrakte Methode zum Eersetzen von Grafiken im Report.
        /// </summary>
        protected override void ErsetzeGrafiken()
        {
            // The comparison chart comes first, then one pie chart per pension path.
            generateGraphRenditevergleich();

            // Called for privateRente only when it is set, like the text replacement above.
            generateGraphAngespartesKapital(basisrente);
            if (privateRente != null)
            {
                generateGraphAngespartesKapital(privateRente);
            }
        }

        private void generateGraphRenditevergleich()
        {
            // Both paths go into the chart data in fixed order, basic pension first.
            IListJN<IChartNettoRenditeAuswahlItem> versorgungswege = new ListJN<IChartNettoRenditeAuswahlItem>();
            versorgungswege.add(this.basisrente);
            versorgungswege.add(this.privateRente);

            CylinderColumnChart3DNettoRendite chart = new CylinderColumnChart3DNettoRendite();
            chart.Width = 600;
            chart.Height = 300;

            // The comparison choice here comes directly from the scenario, not through the virtual
            // getProduktauswahl.
            chart.setData(versorgungswege, true, szenario.getProduktauswahl());

            // The chart is rendered in colour only when the print setting is COLOR.
            chart.setReportChart(Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.COLOR);

            // The chart image is converted to JPEG bytes before insertion.
            setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>", ImageUtil.ImageToByteArray(chart.Image, System.Drawing.Imaging.ImageFormat.Jpeg));
        }

        private void generateGraphAngespartesKapital(VersorgungswegRente versorgungsweg)
        {
            // Five label strings are passed to the pie chart together with the four value figures.
            IListJN<string> linkarrayText = new ListJN<string>();
            linkarrayText.add("Nettobeiträge");
            linkarrayText.add("Zinsen");
            linkarrayText.add("Steuerersparnis");
            linkarrayText.add("Förderung");
            linkarrayText.add("AG-Förderung");

            PieChart3DAngespartesKapital chart = new PieChart3DAngespartesKapital();
            chart.Width = 580;
            chart.Height = 225;
            chart.setData(versorgungsweg.getNettoBeitraegeProzent(), versorgungsweg.getZinsenProzent(), versorgungsweg.getSteuerErsparnisProzent(), versorgungsweg.getSonstigeFoerderung(), linkarrayText, new decimal(0.0), false, true);

            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.COLOR);

            // A hidden chart yields an empty byte array instead of an image.
            byte[] image = chart.Visible ? ImageUtil.ImageToByteArray(chart.Image, System.Drawing.Imaging.ImageFormat.Jpeg) : new byte[0];
            // BASIS selects the basic pension image placeholder; every other pension type goes to
            // the private pension one.
            string imageText = (versorgungsweg.getRententyp() == Rententyp.BASIS) ? "<IMAGE_AngespartesKapitalBasisrente>" : "<IMAGE_AngespartesKapitalPrivateRente>";
            setTxCGrafikIfExists(imageText, image);
        }

        /// <summary>
        /// Builds the table of contents from the print settings and numbers only the enabled
        /// sections. For example, with personal situation off and the other two sections on, the
        /// result is "1. Produktvergleich", a newline, then "2. Informationen und Hinweise". With
        /// nothing enabled, &lt;varInhalt&gt; gets an empty string.
        /// </summary>
        protected virtual void setTextNummer()
        {
            string inhalt = string.Empty;
            string separator = string.Empty;
            int nummerInhaltsverzeichnis = 1;
            IListJN<PrintSettingsDetail> pSettingsList = PrintSettings.getInstance().getPrintSettingsDetailListe();

            // The personal situation section is always numbered 1 when enabled.
            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkPersEinkommen"))
            {
                inhalt += "1. Ihre persönliche Situation";
                nummerInhaltsverzeichnis++;
            }

            // The product comparison section appears if any of the three analysis settings is
            // enabled.
            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkProduktAnalyseBasisrente") || PrintSettingsDetail.getPrintSetting(pSettingsList, "chkProduktAnalyseKlassischeRente") || PrintSettingsDetail.getPrintSetting(pSettingsList, "chkProduktalternativen"))
            {
                // A newline goes before an entry only when an earlier entry exists; once set, the
                // separator stays a newline.
                if (nummerInhaltsverzeichnis > 1)
                {
                    separator = Environment.NewLine;
                }

                inhalt += separator + nummerInhaltsverzeichnis + ". Produktvergleich";
                setTxCTextIfExists("<varNummerRenditevergleich>", nummerInhaltsverzeichnis + ".");
                nummerInhaltsverzeichnis++;
            }

            if (PrintSettingsDetail.getPrintSetting(pSettingsList, "chkInfoHinweis"))
            {
                if (nummerInhaltsverzeichnis > 1)
                {
                    separator = Environment.NewLine;
                }

                inhalt += separator + nummerInhaltsverzeichnis + ". Informationen und Hinweise";
                // The section number is also written to its own placeholder, so headings in the
                // body match the table of contents.
                setTxCTextIfExists("<varNummerHinweise>", nummerInhaltsverzeichnis + ".");
            }

            setTxCTextIfExists("<varInhalt>", inhalt);
        }
        #endregion
    }
}
