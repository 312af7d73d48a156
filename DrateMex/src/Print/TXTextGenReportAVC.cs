/*
 * Fills the text placeholders and images of a printable pension-consultation report for one
 * customer's scenario, building on TXTextGenReport. ErsetzeTextvariablen casts the scenario to
 * ZenveLin and writes product figures, contribution-dynamic notes and chapter numbers. It then
 * calls the base implementation and afterwards shows or hides marked text ranges depending on
 * whether the consultation choice is SICHERHEIT. setTextNummer builds the numbered table of
 * contents from the print settings, and setGrafik renders a 3D cylinder chart of the recommended
 * pension products into the report.
 */
namespace DrateMex.Print
{
    using Common_Base;
    using Common_Base.Charting.CylinderColumnChart3D;
    using Common_Base.Print;
    using Common_Base.Types.Chart.Enums;
    using Common_Base.Types.Charting.Interfaces;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.SzenarioDaten;
    using Common_Core.Util;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using Common_Print.Util;
    using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
    using EvnoTo.INVEST;
    using EvnoTo.INVEST.Model.Types.Enums;
    using EvnoTo.Util;
    using System;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Windows.Forms;
    using Tool_Print.DRAMEVAN.Print;

    public class TXTextGenReportAVC : TXTextGenReport
    {
        /// <summary>
        /// Konstruktor
        /// </summary>
        public TXTextGenReportAVC() : base()
        {
        }

        #region Implementierung abstract/virtual
        /// <summary>
        /// Order matters here: product variables and chapter numbers are written before
        /// base.ErsetzeTextvariablen runs, and every range hiding and branch-specific text comes
        /// after it.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // The direct cast throws InvalidCastException if the customer's scenario is not a
            // ZenveLin.
            ZenveLin szenario = (ZenveLin)this.getKunde().getSzenario();
            VersorgungsWegBasisrente basisrente = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente();

            #region Rentenlücke
            if (basisrente.isUmsetzung())
            {
                // The flag stays on from before the getNettorendite call, whose return value is
                // discarded, until the gross figures below have been read from the static arrays
                // of VeryDirtyNotThreadSaveStuff; it is switched off again at the end of the
                // block.
                basisrente.setVeryDirtyHackVALBEREL(true);
                basisrente.getNettorendite();
                // Real gross figures are written only when GnrBruttoRenten is non-null and the
                // gross contribution is above zero, otherwise all twelve placeholders get zeros.
                // Each array is read at indexes 0 to 3, so it needs at least four entries: i = 1
                // fills the placeholders ending in 1 from element 0.
                if (VeryDirtyNotThreadSaveStuff.GnrBruttoRenten != null && basisrente.getBruttobeitragVI() > 0)
                {
                    for (int i = 1; i <= 4; i++)
                    {
                        // "C2" formats as currency with two decimals in the current culture; the
                        // rate is printed with its default ToString followed by " %".
                        setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenditen[i - 1].ToString() + " %");
                        setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[i - 1].ToString("C2"));
                        setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[i - 1].ToString("C2"));
                    }
                }
                else
                {
                    // Fallback keeps the layout filled: "0 %" for the rate and a zero currency
                    // amount for capital and pension.
                    for (int i = 1; i <= 4; i++)
                    {
                        setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", 0.ToString() + " %");
                        setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", (0).ToString("C2"));
                        setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", (0).ToString("C2"));
                    }
                }
                
                basisrente.setVeryDirtyHackVALBEREL(false);

                // The free-fund note is added only for investment choice APM when the selected
                // fund shares sum to exactly 1.
                if (szenario.getInvestmentDataGNR().getInvestmentwahl() == Investmentwahl.APM && szenario.getInvestmentDataGNR().getSummeAnteileSelectedFonds() == 1)
                {
                    setTxCTextIfExists("<varTextFreierFondsBasisrente>", ", Einzelfondsauswahl entsprechend Investmentstrategie");                   
                }
            }
            #endregion
            #region Dynamik
            decimal BDYNAMIKBAV = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().getBeitragsDynamik();            
            {
                // Exact decimal comparison: only a dynamic of exactly 0.0175 gets " (nach BBG)",
                // so 0.0175m matches while 0.02m or 0.017m gives an empty string.
                setTxCTextIfExists("<varTextDynamikBBG>", (BDYNAMIKBAV == 0.0175m) ? " (nach BBG)" : String.Empty);
            }
            // For unmarried customers the partner placeholder is not written at all here.
            if (this.getKunde().isVerheiratet())
            {
                decimal BDYNAMIKPA = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().getBeitragsDynamikPA();
                
                setTxCTextIfExists("<varTextDynamikBBG_{PA}>", (BDYNAMIKPA == 0.0175m) ? " (nach BBG)" : String.Empty);
            }
            #endregion

            // Each product path fills its own placeholder family, told apart by the prefix passed
            // as the second argument.
            CommonPrintCL.FillVariablen(basisrente, "Basisrente", this, getKunde());
            CommonPrintCL.FillVariablen(szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente(), "PrivateRente", this, getKunde());
            CommonPrintCL.FillVariablen(szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge(), "BAV", this, getKunde());
            CommonPrintCL.FillVariablen(szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage(), "DZ", this, getKunde());
            CommonPrintCL.FillVariablen(szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse(), "UK", this, getKunde());

            setTextNummer();

            base.ErsetzeTextvariablen();

            // isSicherheit drives both the range hiding and the large branch below; the CL and
            // VALBEREL ranges receive the opposite flag to the Neutral ranges, so the two groups
            // never get the same value.
            bool isSicherheit = ((ZenveLin)getKunde().getSzenario()).getBeratungsauswahl() == Common_Base_Calc.Types.Enums.eBeratungsauswahl.SICHERHEIT;

			hideTxCTextConditional("<varRisikoneigungCLStart>", "<varRisikoneigungCLEnde>", !isSicherheit);
			hideTxCTextConditional("<varRisikoneigungNeutralStart>", "<varRisikoneigungNeutralEnde>", isSicherheit);
			hideTxCTextConditional("<varNeutralStart>", "<varNeutralEnde>", isSicherheit);
			hideTxCTextConditional("<varVALBERELStart>", "<varVALBERELEnde>", !isSicherheit);

            // The gap placeholder takes the product name of the classic pension path, whatever the
            // consultation choice.
            setTxCTextIfExists("<varLueckeProdukt>", szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt());
                        

			// SICHERHEIT path: product recommendation, investment strategy texts and the
			// GRP/GNP/GNR summary.
			if (isSicherheit)
			{
                #region KA - Auswertung
                setTxCTextIfExists("<varAnzeigeErgebnis>", "Produktempfehlung");
                ReportProduktempfehlung report = new ReportProduktempfehlung();
				report.PrintData(this, szenario.getProduktempfehlung());

                // The GRPGNP strategy range gets true unless the classic pension variant is
                // RENTENGARANT or RENTENGARANT_ABKOMMEN.
                hideTxCTextConditional("<varGRPGNPInvestmentstrategieAnzeigeStart>", "<varGRPGNPInvestmentstrategieAnzeigeEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProduktVariante() != ProduktVariante.RENTENGARANT && szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProduktVariante() != ProduktVariante.RENTENGARANT_ABKOMMEN);
                //Investmentstrategie ja/nein, GNP
                hideTxCTextConditional("<varGNPInvestmentstrategieAnzeigeStart>", "<varGNPInvestmentstrategieAnzeigeEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProduktVariante() != ProduktVariante.GNP || szenario.getInvestmentDataXRP().getInvestmentwahl() == Investmentwahl.EFA);
                //Investmentstrategie ja/nein, GNR
                hideTxCTextConditional("<varGNRInvestmentstrategieAnzeigeStart>", "<varGNRInvestmentstrategieAnzeigeEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProduktVariante() != ProduktVariante.RENTENGARANT || szenario.getInvestmentDataGNR().getInvestmentwahl() == Investmentwahl.EFA);
                //Investmentstrategie ja/nein, GNR+GRP
                hideTxCTextConditional("<varGNRGRPInvestmentstrategieAnzeigeStart>", "<varGNRGRPInvestmentstrategieAnzeigeEnde>", szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProduktVariante() != ProduktVariante.GNP);

                // Answer texts are printed once, then printData runs first for the GNR path with
                // its GNR investment data and then for the XRP path with the XRP data.
                ReportINVEST reportINVEST = new ReportINVEST(this);
                reportINVEST.printAntwortTexte(szenario.getInvestmentFragen());
                reportINVEST.printData(szenario.getVersorgungswegGNRInUmsetzung(), false, szenario.getInvestmentFragen(), szenario.getInvestmentDataGNR(), true, false);
                reportINVEST.printData(szenario.getVersorgungswegXRPInUmsetzung(), false, szenario.getInvestmentFragen(), szenario.getInvestmentDataXRP(), true, false);

                // The three flags only ever switch from false to true, so one matching implemented
                // product is enough to set each; products of other pension types are ignored.
                bool existieren_GRPGNP = false;
                bool existieren_GNP = false;
                bool existieren_GNR = false;
                foreach (VersorgungswegRente current in szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList())
                {
                    switch (current.getRententyp())
                    {
                        case Rententyp.FONDSRENTE:
                            if (current.getProduktVariante() == ProduktVariante.GNP)
                            {
                                existieren_GNP = true;
                            }
                            break;
                        // RENTENGARANT_ABKOMMEN under GARANT counts toward existieren_GNP, not
                        // existieren_GNR.
                        case Rententyp.GARANT:
                            if (current.getProduktVariante() == ProduktVariante.RENTENGARANT)
                            {
                                existieren_GNR = true;
                            }
                            if (current.getProduktVariante() == ProduktVariante.RENTENGARANT_ABKOMMEN)
                            {
                                existieren_GNP = true;
                            }
                            break;
                        // For the three base-pension types, RENTENGARANT sets existieren_GRPGNP,
                        // while GNP sets existieren_GNP.
                        case Rententyp.BASISRENTE_FONDSGEBUNDEN:
                        case Rententyp.BASISRENTE_BAUSPAR:
                        case Rententyp.BASISRENTE_VERSICHERUNG:
                            if (current.getProduktVariante() == ProduktVariante.RENTENGARANT)
                            {
                                existieren_GRPGNP = true;
                            }
                            if (current.getProduktVariante() == ProduktVariante.GNP)
                            {
                                existieren_GNP = true;
                            }
                            break;
                    }
                }
                reportINVEST.printGRPGNBGNP(existieren_GRPGNP, existieren_GNP, existieren_GNR);
				#endregion
			}
			else
			{
                #region BMV - Auswertung
                // Non-SICHERHEIT path: the investor type comes from the product variant of the
                // pension gap rather than from the consultation choice.
                setTxCTextIfExists("<varAnzeigeErgebnis>", "Anlagewünsche");

				bool isSicherheitAlter = szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.SICHERHEIT;

                //Grafik Risikoneigung
                setTxCGrafikIfExists("<IMAGE_RISIKONEIGUNG>", LoadImageInStream(getWaage(isSicherheitAlter)));

                // Chooses between the two investor-type labels, and the two ranges below receive
                // opposite flags, one per investor type.
                setTxCTextConditional("<varBezeichnungAnlegertyp>", isSicherheitAlter, "sicherheitsorientiert", "renditeorientiert");

                hideTxCTextConditional("<varVIistsicherheitsorientiertStart>", "<varVIistsicherheitsorientiertEnde>", !isSicherheitAlter);
				hideTxCTextConditional("<varVIistchancenorientiertStart>", "<varVIistchancenorientiertEnde>", isSicherheitAlter);
				#endregion
			}

			// The legend range gets true as long as not all recommendation questions are answered.
			hideTxCTextConditional("<varAuswahlLegendeStartVALBEREL>", "<varAuswahlLegendeEndeVALBEREL>", !szenario.getProduktempfehlung().isAlleFragenBeantwortet());

			// The two detail-evaluation ranges get opposite flags from the same consultation
			// choice.
			hideTxCTextConditional("<varAnlagewuenscheDetailauswertungOhneRiesterStart>", "<varAnlagewuenscheDetailauswertungOhneRiesterEnde>", !isSicherheit);
			hideTxCTextConditional("<varAnlagewuenscheDetailauswertungMitRiesterStart>", "<varAnlagewuenscheDetailauswertungMitRiesterEnde>", isSicherheit);
        }

        /// <summary>
        /// Returns the left-tilted scale image for a safety-oriented investor and the right-tilted
        /// one otherwise, loaded by resource name.
        /// </summary>
        private Image getWaage(bool isSicherheit)
        {
            if (isSicherheit)
            {
                return ResourceHelper.getResourceImage("Waage_links.png");
            }

            return ResourceHelper.getResourceImage("Waage_rechts.png");
        }
        /// <summary>
        /// Charts every recommended pension product from getRentenprodukteAsList, not only the
        /// implemented ones; only under SICHERHEIT is each item given its suitability from the
        /// product recommendation for its pension type.
        /// </summary>
        protected override void setGrafik()
        {
            ZenveLin szenario = (ZenveLin)this.getKunde().getSzenario();

            IListJN<IChartNettoRenditeAuswahlItem> renten = new ListJN<IChartNettoRenditeAuswahlItem>();

            foreach (VersorgungswegRente productAsList in szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList())
            {
                IChartNettoRenditeAuswahlItem renteTemp = productAsList;
                if (szenario.Beratungsauswahl == eBeratungsauswahl.SICHERHEIT)
                {
                    renteTemp.setEignung(szenario.getProduktempfehlung().getEignung(productAsList.getRententyp()));
                }
                renten.add(renteTemp);
            }

            CylinderColumnChart3DNettoRendite chart = new CylinderColumnChart3DNettoRendite();
            // The chart is rendered at 600 by 300 pixels and inserted as a JPEG byte array.
            chart.Width = 600;
            chart.Height = 300;
            chart.setData(renten, false, szenario.getProduktauswahl());
            // The second argument is true only when the print settings ask for colour graphics.
            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Farbe);
            setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>", ImageUtil.ImageToByteArray(chart.Image, ImageFormat.Jpeg));
        }

        /// <summary>
        /// Builds the contents text in s and writes each enabled chapter's number into its
        /// placeholder. nr starts at 1 and grows by one per chapter written, and s1 switches to a
        /// line break once nr exceeds 1 and then stays that way. Example: with personal situation
        /// off and care needs on, care needs becomes "1." with no leading break; with wishes also
        /// on, wishes becomes "2." and the layer comparison "3.".
        /// </summary>
        private void setTextNummer()
        {
            string s = string.Empty;
            string s1 = string.Empty;
            int nr = 1;
            IListJN<PrintSettingsDetail> printSettingsDetails = PrintSettings.getInstance().getPrintSettingsDetailListe();
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkPersEinkommen"))
            {
                s += "1. Ihre persönliche Situation";
                nr++;
            }
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkVersorgungsbedarf"))
            {
                if (nr > 1)
                {
                    s1 = Environment.NewLine;
                }
                s += s1 + nr + ". Ihr Versorgungsbedarf";
                setTxCTextIfExists("<varNummerVersorgungsbedarf>", nr + ".");
                nr++;
            }
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkAnlagewuensche"))
            {
                if (nr > 1)
                {
                    s1 = Environment.NewLine;
                }
                s += s1 + nr + ". Ihre Anlagewünsche";
                setTxCTextIfExists("<varNummerAnlagewuensche>", nr + ".");
                nr++;
                // Enabling the investment wishes always adds two chapters, wishes followed by
                // layer comparison, and consumes two numbers.
                s += s1 + nr + ". Ihr Schichtenvergleich";
                setTxCTextIfExists("<varNummerSchichtenvergleich>", nr + ".");
                nr++;
            }
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkRisiko"))
            {
                if (nr > 1)
                {
                    s1 = Environment.NewLine;
                }
                s += s1 + nr + ". Ihre Produktempfehlung";
                setTxCTextIfExists("<varNummerRisikoneigung>", nr + ".");
                nr++;
            }
            // One "Ihre Auswahl" chapter is numbered if either the tax saving or the product
            // alternatives setting is on.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkSteuerErsparnis") || PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkProduktalternativen"))
            {
                if (nr > 1)
                {
                    s1 = Environment.NewLine;
                }
                s += s1 + nr + ". Ihre Auswahl";
                setTxCTextIfExists("<varNummerAuswahl>", nr + ".");
                nr++;
            }
            object obj;
            // The product chapter is numbered once if any of the six analysis or coverage
            // settings is on.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkProduktAnalyseBasisrente") || PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkProduktAnalyseBAV_DVPKPF") || PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkProduktAnalyseBAV_UKDZ") || PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkProduktAnalyseRiester") || PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkProduktAnalyseKlassischeRente") || PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkBedarfsdeckung"))
            {
                if (nr > 1)
                {
                    s1 = Environment.NewLine;
                }
                obj = s;
                // string.Concat with the object and the int nr produces the same text as the +
                // joins used for the other chapters.
                s = string.Concat(obj, s1, nr, ". Ihre gewünschten Vorsorgeprodukte");
                setTxCTextIfExists("<varNummerVorsorgeprodukte>", nr + ".");
                nr++;
            }
            // nr is not incremented after the last chapter because nothing is numbered after it.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetails, "chkInfoHinweis"))
            {
                if (nr > 1)
                {
                    s1 = Environment.NewLine;
                }
                s += s1 + nr + ". Informationen und Hinweise";
                setTxCTextIfExists("<varNummerHinweise>", nr + ".");
            }
            // The risk-attitude range is hidden or shown once for every settings entry named
            // chkRisiko, using its checked state; with no such entry it is left as it is.
            foreach (PrintSettingsDetail printSettingsDetail in printSettingsDetails)
            {
                if (printSettingsDetail.getNameControl().Equals("chkRisiko"))
                {
                    hideTxCTextConditional("<varRisikoneigungAnzeigeStart>", "<varRisikoneigungAnzeigeEnde>", !printSettingsDetail.isChecked());
                }
            }
            // With no chapter setting enabled, the contents placeholder receives an empty string.
            setTxCTextIfExists("<varInhalt>", s);
        }
        #endregion
    }
}
