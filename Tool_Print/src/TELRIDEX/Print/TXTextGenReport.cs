/*
 * Fills the TELRIDEX Riester report template by replacing its placeholders with figures from the
 * customer's Riester scenario. It also hides sections between Start/End markers depending on
 * eligibility, marital status and the Riester choices. The constructor caches the scenario and the
 * Riester pathway, so getKunde must already return a customer with a RiesterSzenario when the
 * object is built. ErsetzeTextvariablen writes the contents numbering, then the per-person values
 * for VI, and for PA only if married. ErsetzeGrafiken renders the saved-capital pie charts as JPEG
 * bytes and inserts them; both methods skip the per-person figures when neither spouse is eligible
 * for the subsidy.
 */
using System;
using System.Drawing;
using System.IO;


using Common_Base;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Tool_Core.Riester.Model.SzenarioDaten;


using Common_Base_Calc.Types.Enums;




namespace Tool_Print.TELRIDEX.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// Set once in the constructor from the cast scenario; every placeholder value below is
        /// read from this pathway.
        /// </summary>
        private readonly VersorgungsWegRiester versorgungswegRiester;
        private readonly RiesterSzenario szenario;

        /// <summary>
        /// Starts as an empty MemoryStream created in the constructor and is exposed read-write
        /// through InputStream.
        /// </summary>
        private MemoryStream inputStream;

        /// <summary>
        /// The VI chart is built only when someone is eligible; the PA field stays null unless the
        /// customer is married, and is then passed on as null.
        /// </summary>
        private byte[] imgChartAngespartesKapitalVI;
        private byte[] imgChartAngespartesKapitalPA;            

        /// <summary>
        /// The cast throws InvalidCastException if the customer's scenario is not a
        /// RiesterSzenario.
        /// </summary>
        public TXTextGenReport()
        {
            szenario = (RiesterSzenario) getKunde().getSzenario();
            versorgungswegRiester = szenario.getVersorgungsWegRiester();
            InputStream = new MemoryStream();
        }

        public MemoryStream InputStream
        {
            get { return inputStream; }
            set { inputStream = value; }
        }

        /// <summary>
        /// The file name is appended without a separator, so the configured template path must
        /// already end with one.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                   "ReportvorlageCommonTELRIDEX.doc";
        }

        /// <summary>
        /// The base replacement runs first, then the contents numbering, then the Riester-specific
        /// placeholders.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            setTextNummer();

            hideTxCTextConditional("<varProduktvarianteRiesterStart>", "<varProduktvarianteRiesterEnde>", 
                versorgungswegRiester.isHideVarianteInReport());
            setTxCTextIfExists("<varProduktVarianteRiester>", versorgungswegRiester.getProduktVarianteText());

            // The eligibility section is hidden only when neither the prospect nor the spouse is
            // eligible; an unmarried prospect counts as having no eligible spouse.
            hideTxCTextConditional("<varIstFoerderfaehigStart>", "<varIstFoerderfaehigEnde>",
                !getKunde().getInteressent().isFoerderfaehig() 
                && !IsEhegatteFoerderfaehig());

            hideTxCTextConditional("<varVIZahltBeitraegeStart>", "<varVIZahltBeitraegeEnde>",
                versorgungswegRiester.getRiesterauswahl(VIPA.VI) ==Riesterauswahl.KEINE_WEITEREN_BEITRAGE);
            // The PA contribution markers are touched only for married customers and are otherwise
            // left in the document as they are.
            if (getKunde().isVerheiratet())
            {
                hideTxCTextConditional("<varPAZahltBeitraegeStart>", "<varPAZahltBeitraegeEnde>",
                    versorgungswegRiester.getRiesterauswahl(VIPA.PA) ==Riesterauswahl.KEINE_WEITEREN_BEITRAGE);
            }

            // For example, an unmarried eligible customer gets the VI values only, while a married
            // couple where just the spouse is eligible gets both VI and PA values.
            if (getKunde().getInteressent().isFoerderfaehig() || IsEhegatteFoerderfaehig())
            {
                setRiesterValues(VIPA.VI);
                if (getKunde().isVerheiratet())


                {
                    setRiesterValues(VIPA.PA);
                }
                setTxCTextIfExists("<varKapitalwertRentenbeginnRiesterRente_{Gesamt}>",
                                   FormatJN.EUROWert(versorgungswegRiester.getAngespartesKapital()));
            }
            else 
            {
                hideTxCTextConditional("<varAblaufleistungRenteRiester_{VI}_BekanntJaStart>",
                                       "<varAblaufleistungRenteRiester_{VI}_BekanntJaEnde>", true);
                hideTxCTextConditional("<varAblaufleistungRenteRiester_{VI}_BerechnetJaStart>",
                                       "<varAblaufleistungRenteRiester_{VI}_BerechnetJaEnde>", true);

                if (getKunde().isVerheiratet()) 
                {
                    hideTxCTextConditional("<varAblaufleistungRenteRiester_{PA}_BekanntJaStart>",
                                           "<varAblaufleistungRenteRiester_{PA}_BekanntJaEnde>", true);
                    hideTxCTextConditional("<varAblaufleistungRenteRiester_{PA}_BerechnetJaStart>",
                                           "<varAblaufleistungRenteRiester_{PA}_BerechnetJaEnde>", true);
                }
            }
            // The whole Riester-selected section is hidden when the pathway is marked as ignored.
            hideTxCTextConditional("<varRiesterGewaehltJaStart>", "<varRiesterGewaehltJaEnde>",
                versorgungswegRiester.isIgnore());

            setTxCTextIfExists("<varSteigerungBetrieblichPrivatRenten>",
                FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten()));
        }

        /// <summary>
        /// Returns false for an unmarried customer without asking for the spouse, so getEhegatte is
        /// called only when the customer is married.
        /// </summary>
        private bool IsEhegatteFoerderfaehig()
        {
            if (!getKunde().isVerheiratet())
            {
                return false;
            }
            else
            {
                return getKunde().getEhegatte().isFoerderfaehig();
            }
        }

        /// <summary>
        /// Writes the person-specific placeholders, whose names carry the suffix {VI} or {PA}. The
        /// placeholders without a suffix (costs, spread years, product variant, child allowance,
        /// Interessent/Partner) are written again on the PA call with the same inputs.
        /// </summary>
        private void setRiesterValues(VIPA vipa)
        {
            // Builds the placeholder names, e.g. VI.PA yields "<varRiesterZulagen_{PA}>".
            String gekVipa;
            if(vipa == VIPA.VI)
            {
                gekVipa = "VI";
            }
            else
            {
                gekVipa = "PA";
            }
            // The cost rates and spread years depend only on the product variant and pension type,
            // not on the person.
            setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvarianteRelevant>", 
                FormatJN.ProzentWert(
                    getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getVerwaltungskostenSatz(
                        versorgungswegRiester.getProduktVariante(),versorgungswegRiester.getRententyp())));
            setTxCTextIfExists("<varAbschlusskostenRiesterProduktvarianteRelevant>", 
                FormatJN.ProzentWert(
                    getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAbschlusskostenSatz(
                        versorgungswegRiester.getProduktVariante(),versorgungswegRiester.getRententyp())));
            setTxCTextIfExists("<varVerteiljahreRiesterProduktvarianteRelevant>",
                getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAnzahlVerteiljahre(
                    versorgungswegRiester.getProduktVariante(), versorgungswegRiester.getRententyp()).ToString());

            setTxCTextIfExists("<varProduktvarianteRelevantRiester>", versorgungswegRiester.getProduktVarianteText());
            setTxCTextIfExists("<varBruttorenditeAnsparphaseRelevantRiester_{" + gekVipa + "}>",
                FormatJN.ProzentWert(versorgungswegRiester.getVersorgungsweg().getVersorgung(vipa).getBruttorenditeAnsparphase()));
            setTxCTextIfExists("<varBruttorenditeRentenphaseRelevantRiester_{" + gekVipa + "}>",
                FormatJN.ProzentWert(versorgungswegRiester.getVersorgungsweg().getVersorgung(vipa).getBruttorenditeRentenphase()));
            
            // VI uses the general capital-adjust flag, while PA has its own flag.
            bool kapitalAnpassen = versorgungswegRiester.isKapitalAnpassen();
            if (vipa == VIPA.PA)
            {
                kapitalAnpassen = versorgungswegRiester.isKapitalAnpassenPA();
            }

            // Exactly one of the two variants stays visible: with kapitalAnpassen true the
            // "Bekannt" block remains and the "Berechnet" block is hidden, and the reverse when it
            // is false.
            hideTxCTextConditional("<varAblaufleistungRenteRiester_{" + gekVipa + "}_BekanntJaStart>",
                                   "<varAblaufleistungRenteRiester_{" + gekVipa + "}_BekanntJaEnde>", !kapitalAnpassen);

            hideTxCTextConditional("<varAblaufleistungRenteRiester_{" + gekVipa + "}_BerechnetJaStart>",
                                   "<varAblaufleistungRenteRiester_{" + gekVipa + "}_BerechnetJaEnde>", kapitalAnpassen);
            setTxCTextIfExists("<varRiesterBruttoBeitrag_{" + gekVipa + "}>", FormatJN.EUROWert(versorgungswegRiester.getBruttoBeitrag(vipa)));
            setTxCTextIfExists("<varRiesterZulagen_{" + gekVipa + "}>", FormatJN.EUROWert(versorgungswegRiester.getZulage(vipa)));
            setTxCTextIfExists("<varRiesterEigenBeitrag_{" + gekVipa + "}>", FormatJN.EUROWert(versorgungswegRiester.getEigenbeitrag(vipa)));
            setTxCTextIfExists("<varRiesterSteuerersparnis_{" + gekVipa + "}>", FormatJN.EUROWert(versorgungswegRiester.getSteuerErsparnis(vipa)));
            setTxCTextIfExists("<varRiesterNettoBeitrag_{" + gekVipa + "}>", FormatJN.EUROWert(versorgungswegRiester.getNettoBeitrag(vipa)));
            // Monthly figures are the yearly values divided by 12, e.g. a yearly net contribution
            // of 1200 gives 100.
            setTxCTextIfExists("<varRiesterNettoBeitrag_{" + gekVipa + "}/12>", FormatJN.EUROWert(versorgungswegRiester.getNettoBeitrag(vipa) / 12));
            setTxCTextIfExists("<varRiesterBruttorente_{" + gekVipa + "}/12>",
                FormatJN.EUROWert(versorgungswegRiester.getRenteBruttoErstesJahr(vipa) / 12));
            setTxCTextIfExists("<varRiesterSteuerbelastung_{" + gekVipa + "}/12>",
                FormatJN.EUROWert(versorgungswegRiester.getRenteSteuerbelastungErstesJahr(vipa) / 12));
            setTxCTextIfExists("<varRiesterKVBeitrag_{" + gekVipa + "}/12>",
                FormatJN.EUROWert(versorgungswegRiester.getRenteKVBeitragErstesJahr(vipa) / 12));
            setTxCTextIfExists("<varRiesterNettorente_{" + gekVipa + "}/12>",
                FormatJN.EUROWert(versorgungswegRiester.getRenteNettoErstesJahr(vipa) / 12));
            // The child allowance section is hidden when the customer has no children.
            hideTxCTextConditional("<varHatKinderzulageStart>", "<varHatKinderzulageEnde>",
                                   !getKunde().isHatKinder());
            // Chooses between "Interessent" and "Partner" depending on whether VI holds the child
            // allowance.
            setTxCTextConditional("<varInteressentEhepartner>", versorgungswegRiester.isViHatKinderzulage(), "Interessent", "Partner");
            setTxCTextIfExists("<varVarianteRiester_{" + gekVipa + "}>",
                               EnumTextPairProvider.getEnumTextPair(versorgungswegRiester.getRiesterauswahl(vipa)).getText());
            setTxCTextIfExists("<varKapitalwertRentenbeginnRiesterRente_{" + gekVipa + "}>",
                FormatJN.EUROWert(versorgungswegRiester.getKapitalWert(vipa)));
            setTxCTextIfExists("<varSteigerungRiester_{" + gekVipa + "}>",
                FormatJN.ProzentWert(versorgungswegRiester.getRentensteigerung(vipa)));
            // Uses the pathway-wide interest value rather than a per-person one, so VI and PA
            // share the condition; the block is hidden only for negative earnings, and zero keeps
            // it visible.
            hideTxCTextConditional("<varErtraegeRiester" + gekVipa + "GroesserNullStart>",
                "<varErtraegeRiester" + gekVipa + "GroesserNullEnde>",
                versorgungswegRiester.getZinsen() < 0);
        }

        /// <summary>
        /// Returns before any chart is built when nobody is eligible, leaving both image
        /// placeholders untouched.
        /// </summary>
        protected override void ErsetzeGrafiken()
        {
            if (!getKunde().getInteressent().isFoerderfaehig() && !IsEhegatteFoerderfaehig())
            {
                return;
            }
            imgChartAngespartesKapitalVI = generateGraphAngespartesKapitalRiester(VIPA.VI);
            if (getKunde().isVerheiratet())
            {
                imgChartAngespartesKapitalPA = generateGraphAngespartesKapitalRiester(VIPA.PA);
            }
            // The PA image is set with whatever the field holds, which is null for an unmarried
            // customer.
            setTxCGrafikIfExists("<IMAGE_AngespartesKapitalRiesterRente_VI>", imgChartAngespartesKapitalVI);
            setTxCGrafikIfExists("<IMAGE_AngespartesKapitalRiesterRente_PA>", imgChartAngespartesKapitalPA);
        }
        
        /// <summary>
        /// The legend order matches the data order passed to setData: net contributions, earnings,
        /// tax saving, allowances.
        /// </summary>
        private byte[] generateGraphAngespartesKapitalRiester(VIPA vipa)
        {
            IListJN<String> legendLabels = new ListJN<string>();
            legendLabels.add("Nettobeiträge");
            legendLabels.add("Erträge");
            legendLabels.add("Steuerersparnis");
            legendLabels.add("Zulagen");
            PieChart3DAngespartesKapital graphic = new PieChart3DAngespartesKapital();
            graphic.Width = 580;
            graphic.Height = 225;
            graphic.setData(versorgungswegRiester.getNettoBeitraegeProzent(vipa), versorgungswegRiester.getZinsenProzent(vipa), versorgungswegRiester.getSteuerErsparnisProzent(vipa),
                versorgungswegRiester.getSonstigeFoerderung(vipa), legendLabels, 0, false, true);
            // setReportChart takes "with colour": grey only when black-and-white print graphics are set.
            graphic.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
            // An invisible chart yields an empty array rather than an image.
            if (!graphic.Visible)
            {
                return new byte[0];
            }

            // The chart is encoded as JPEG bytes for insertion into the template.
            return ImageUtil.ImageToByteArray(graphic.Image, System.Drawing.Imaging.ImageFormat.Jpeg);
        }
        
        /// <summary>
        /// Numbers only the sections enabled in the print settings, consecutively from 1. For
        /// example, with personal situation off and both others on, the contents read "1. Ihre
        /// Riesterförderung" and "2. Informationen und Hinweise", and the section number
        /// placeholders get "1." and "2.".
        /// </summary>
        private void setTextNummer()
        {
            String inhalt = String.Empty;
            String zeilenumbruch = String.Empty;
            int count = 1;

            IListJN<PrintSettingsDetail> liste = PrintSettings.getInstance().getPrintSettingsDetailListe();

            if (PrintSettingsDetail.getPrintSetting(liste, "chkPersEinkommen"))
            {
                inhalt = inhalt + "1. Ihre persönliche Situation";
                count++;
            }
            if (PrintSettingsDetail.getPrintSetting(liste, "chkProduktAnalyseRiester"))
            {
                // A line break is added only when an earlier entry exists; once set, it stays a
                // newline for later entries.
                if (count > 1)
                {
                    zeilenumbruch = Environment.NewLine;
                }
                inhalt = inhalt + zeilenumbruch + count + ". Ihre Riesterförderung ";
                setTxCTextIfExists("<varNummerFoerderungRiester>", count + ".");
                count++;
            }
            if (PrintSettingsDetail.getPrintSetting(liste, "chkInfoHinweis"))
            {
                if (count > 1)
                {
                    zeilenumbruch = Environment.NewLine;
                }
                inhalt = inhalt + zeilenumbruch + count + ". Informationen und Hinweise";
                setTxCTextIfExists("<varNummerHinweise>", count + ".");
            }  

            // The contents text is empty when none of the three settings is enabled.
            setTxCTextIfExists("<varInhalt>", inhalt);
        }
    }
}
