/*
 * Fills a Word report template for the BAV check. It shows or hides tagged sections and writes
 * values into placeholder tags, drawing on the customer's BAVCheckSzenario, existing pension ways,
 * employer support data and print settings. ErsetzeTextvariablen is the entry point: it casts and
 * stores the scenario, resolves the per-way blocks and runs the base replacements. It then calls
 * helpers for the product table and chart, existing ways, employer support (customer, then partner
 * if married), the BAV and private selection lists, and the numbered contents. Multi-row table
 * cells are single strings whose rows are joined with Environment.NewLine, and visibility is set
 * by passing a hide condition to hideTxCTextConditional.
 */
using System;
using System.Drawing;
using Common_Base.Charting;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Charting.Interfaces;
using Common_Core;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Infragistics.Win.UltraWinChart;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Common_Core.Util;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Print;

namespace Tool_Print.BAVCheck.Print
{
    /// <summary>
    /// Specialises TXTextGenReportBasis with the BAV check template path and the BAV-specific tag
    /// replacements.
    /// </summary>
    public class TXTextGenReport : TXTextGenReportBasis
    {
		#region DElegates Funnctions Events

		#endregion

		#region protected Properties


		#endregion

		#region private Properties
        
        /// <summary>
        /// Current customer's scenario cast to BAVCheckSzenario; it stays null until
        /// ErsetzeTextvariablen assigns it, and setArbeitgeberfoerderung, setAuswahlBAVWege and
        /// setAuswahlPrivateWege dereference it.
        /// </summary>
        private BAVCheckSzenario szenario;

		#endregion

		#region Constructors / Destructors

        public TXTextGenReport()
		{}
		
		#endregion

		#region public Functions

		#endregion

		#region protected Functions

		#endregion

		#region private Functions
        /// <summary>
        /// get the protocolformular file path
        /// </summary>
        /// <returns></returns>
        public override string getFilePathVorlage()
        {
            // No separator is inserted, so the configured template directory must already end with
            // one for the file name to land inside it.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBAVCheck.doc";
        }

        /// <summary>
        /// Entry point for placeholder replacement; the cast below throws InvalidCastException if
        /// the customer's scenario is not a BAVCheckSzenario, and the stored field must be set
        /// before the helper calls further down.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // Platzhalter parsen
            this.szenario = (BAVCheckSzenario)getKunde().getSzenario();
            
            // Each of the eight way blocks stays only when the matching recommended way has
            // isUmsetzung true; e.g. a Riester way not marked for implementation hides everything
            // between <varRiesterGewaehltJaStart> and <varRiesterGewaehltJaEnde>.
            hideTxCTextConditional("<varBasisrenteGewaehltJaStart>", "<varBasisrenteGewaehltJaEnde>",
                                                   !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().isUmsetzung());
            hideTxCTextConditional("<varBAVGewaehltJaStart>", "<varBAVGewaehltJaEnde>",
                                       !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isUmsetzung ());
            hideTxCTextConditional("<varPKGewaehltJaStart>", "<varPKGewaehltJaEnde>",
                                        !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().isUmsetzung ());
            hideTxCTextConditional("<varPFGewaehltJaStart>", "<varPFGewaehltJaEnde>",
                                        !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().isUmsetzung());
            hideTxCTextConditional("<varUKGewaehltJaStart>", "<varUKGewaehltJaEnde>",
                                        !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isUmsetzung ());
            hideTxCTextConditional("<varDZGewaehltJaStart>", "<varDZGewaehltJaEnde>",
                                        !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().isUmsetzung());
            hideTxCTextConditional("<varRiesterGewaehltJaStart>", "<varRiesterGewaehltJaEnde>",
                                        !szenario.getEmpfehlungBAVProdukte().getVersorgungsWegRiester().isUmsetzung());
            hideTxCTextConditional("<varPrivateRenteGewaehltJaStart>", "<varPrivateRenteGewaehltJaEnde>",
                                        !szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().isUmsetzung());

            // allgemeine Ersetzungen
            base.ErsetzeTextvariablen();

            ///////////////////////////////////

            // alle Versorgungswege des Kunden
            IListJN<VersorgungswegType> versorgungswege = EnumHelper.getValuesBAVCHECK();
            // Existing ways are the customer's ways filtered to the BAV check types from
            // EnumHelper; setBestehendeVersorgungswege rebuilds the same list to fill the table.
            IListJN<VersorgungswegBestand> listVersorgungswegBestandKunde = ListUtil.getVersorgungswegBestandListe(getKunde().getVersorgungssituation().getVersorgungswegListe(), versorgungswege, false);
            // The existing-ways block is hidden when the filtered list is empty.
            hideTxCTextConditional("<varHatBestehendeVersorgungswegeStart>", "<varHatBestehendeVersorgungswegeEnde>", listVersorgungswegBestandKunde.size() <= 0);


            // Both selection blocks are evaluated again later by setAuswahlBAVWege and
            // setAuswahlPrivateWege, which decide from the implemented products' Rententyp instead
            // of these scenario queries.
            hideTxCTextConditional("<varHatAuswahlBAVWegeStart>", "<varHatAuswahlBAVWegeEnde>", szenario.getEmpfehlungBAVProdukte().getUmgesetzteBAVRentenprodukteAsList().size() <= 0);
            hideTxCTextConditional("<varHatAuswahlPrivateWegeStart>", "<varHatAuswahlPrivateWegeEnde>", !szenario.getEmpfehlungBAVProdukte().hatUmgesetztePrivateRentenprodukte());


            // Versorgungswege loopen
            setVersorgungswegeRente(szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList());

            // alle umgesetzten Produkte
            setProduktAuswahl();

            // bestehende Versorgungswege
            setBestehendeVersorgungswege();

            // The customer's own employer support uses the unsuffixed tags; the partner's uses
            // tags carrying the _{PA} suffix.
            setArbeitgeberfoerderung(VIPA.ICH);

            // gibt es eine AG-Förderung beim Partner?
            if (getKunde().isVerheiratet())
            {
                setArbeitgeberfoerderung(VIPA.PARTNERIN);               
            }
            else
            {
                // Without a spouse the partner's employer support block is hidden outright, so the
                // partner's BAV AG data is never read.
                hideTxCTextConditional("<varHatArbeitgeberfoerderung_{PA}Start>", "<varHatArbeitgeberfoerderung_{PA}Ende>", true);
            }


            // Auswahl BAV
            setAuswahlBAVWege();

            // Auswahl Private
            setAuswahlPrivateWege();

            //Capturenummer
            setTextNummer();
        }

        /// <summary>
        /// Builds the product comparison table: each column is one string with one row per
        /// implemented product, e.g. products A and B give tabAuswProdukt "A", a newline, then "B".
        /// The second column shows net return or Wirkungsgrad depending on the scenario's
        /// Produktauswahl, and three flags collected in the loop steer the DV and constant-value
        /// sections.
        /// </summary>
        protected virtual void setProduktAuswahl()
        {
            // Produktliste

            int i = 0;
            string tabAuswProdukt = string.Empty;
            string tabAuswNettorendite = string.Empty;
            string tabAuswBruttobeitrag = string.Empty;
            string tabAuswNettobeitrag = string.Empty;
            string tabAuswDynamik = string.Empty;
            string tabAuswBruttorente = string.Empty;
            string tabAuswNettorente = string.Empty;
            string br = string.Empty;
            IListJN<IChartNettoRenditeAuswahlItem> dataList = new ListJN<IChartNettoRenditeAuswahlItem>();
            Boolean isDVV = false;
            
            BAVCheckSzenario currentSzenario = (BAVCheckSzenario)getKunde().getSzenario();

            Boolean isWirkungsgradimmer9999 = false;
            Boolean isRenditeimmer9999 = false;

            // The label is "Rendite nach Steuer" only for NETTORENDITE and "Wirkungsgrad"
            // otherwise; a selection that is neither NETTORENDITE nor WIRKUNGSGRAD gets the
            // Wirkungsgrad label while both gewaehlt blocks are hidden.
            setTxCTextConditional("<varNettorenditeWirkungsgrad>", currentSzenario.getProduktauswahl() == Produktvergleichsauswahl.NETTORENDITE, "Rendite nach Steuer", "Wirkungsgrad");
            hideTxCTextConditional("<varNettorenditeGewaehltStart>", "<varNettorenditeGewaehltEnde>", !(currentSzenario.getProduktauswahl() ==
            Produktvergleichsauswahl.NETTORENDITE));
            hideTxCTextConditional("<varWirkungsgradGewaehltStart>", "<varWirkungsgradGewaehltEnde>", !(currentSzenario.getProduktauswahl() ==
            Produktvergleichsauswahl.WIRKUNGSGRAD));

            //hide Farbe

            hideTxCTextConditional("<varStartFarbdruck>", "<varEndeFarbdruck>",(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Black_and_White));
            ////////////////////////////////////////////////////////////////////////////
            // Produktliste für Grafik und für Rentenuebersicht generieren bzw setzen
            setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(currentSzenario.getRentenbedarf().getInflation()));

            foreach (VersorgungswegRente produktEmpfohlen in currentSzenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
            {
                // br stays empty for the first row and is a newline from the second on, so no
                // column starts with a blank line.
                if (i > 0)
                {
                    br = Environment.NewLine;
                }

                VersorgungswegRente empfohlenesProdukt = produktEmpfohlen;

                //  pruefen, ob DV-Vertrag vorhanden
                if (empfohlenesProdukt.getRententyp() == Rententyp.ALTVERTRAG_ANPASS)
                    isDVV = true;

                // Only ALTVERTRAG_ANPASS and the four BASISRENTE types are compared against the
                // constants; setAuswahlBAVWege selects on the same set of types.
                if (empfohlenesProdukt.getRententyp() == Rententyp.ALTVERTRAG_ANPASS ||
                    empfohlenesProdukt.getRententyp() == Rententyp.BASISRENTE_FOND ||
                    empfohlenesProdukt.getRententyp() == Rententyp.BASISRENTE_GARANTIE ||
                    empfohlenesProdukt.getRententyp() == Rententyp.BASISRENTE_FORMEL ||
                    empfohlenesProdukt.getRententyp() == Rententyp.BASISRENTE_FONDSGEBUNDEN)
                {
                    // new decimal(9999, 0, 0, false, 4) is 0.9999 and new decimal(99999, 0, 0,
                    // false, 4) is 9.9999; an exact match on any checked product sets the flag,
                    // which is never reset, keeping the corresponding section visible.
                    if (empfohlenesProdukt.getNettorendite() == new decimal(9999, 0, 0, false, 4))
                    {
                        isRenditeimmer9999 = true;
                    }
                    if (empfohlenesProdukt.getWirkungsgrad() == new decimal(99999, 0, 0, false, 4))
                    {
                        isWirkungsgradimmer9999 = true;
                    }
                }


                dataList.add(empfohlenesProdukt);

                string produktGanz = empfohlenesProdukt.getProduktDruckName();

                tabAuswProdukt = tabAuswProdukt + br + produktGanz;

                // The column named Nettorendite carries Wirkungsgrad values whenever the selection
                // is not NETTORENDITE.
                if (currentSzenario.getProduktauswahl() == Produktvergleichsauswahl.NETTORENDITE)
                {
                    tabAuswNettorendite = tabAuswNettorendite + br + FormatJN.ProzentWert(empfohlenesProdukt.getNettorendite());
                }
                else
                {
                    tabAuswNettorendite = tabAuswNettorendite + br + FormatJN.ProzentWert(empfohlenesProdukt.getWirkungsgrad());
                }

                tabAuswBruttobeitrag = tabAuswBruttobeitrag + br + FormatJN.EUROWert(empfohlenesProdukt.getBruttobeitrag());
                tabAuswNettobeitrag = tabAuswNettobeitrag + br + FormatJN.EUROWert(empfohlenesProdukt.getNettobeitrag());
                tabAuswDynamik = tabAuswDynamik + br + FormatJN.ProzentWert(empfohlenesProdukt.getBeitragsDynamik());
                tabAuswBruttorente = tabAuswBruttorente + br + FormatJN.EUROWert(empfohlenesProdukt.getBruttorente());
                tabAuswNettorente = tabAuswNettorente + br + FormatJN.EUROWert(empfohlenesProdukt.getNettorente());

                i++;
            }

            // setGrafik reads the implemented product list from the scenario itself, so its chart
            // does not depend on what this loop collected.
            setGrafik();
            // Each flag is true if at least one product matched in the loop; with no implemented
            // products all three sections are hidden.
            hideTxCTextConditional("<varDVVorhandenStart>", "<varDVVorhandenEnde>", !isDVV);
            hideTxCTextConditional("<varRenditebAV99,99%Start>", "<varRenditebAV99,99%Ende>", !isRenditeimmer9999);
            hideTxCTextConditional("<varWirkungsgradbAV999,99%Start>", "<varWirkungsgradbAV999,99%Ende>", !isWirkungsgradimmer9999);

            // section - Versorgungswege Auswahl
            setTxCTextIfExists("<varTabAuswProdukt>", tabAuswProdukt);
            setTxCTextIfExists("<varTabAuswNettorendite>", tabAuswNettorendite);
            setTxCTextIfExists("<varTabAuswBruttobeitrag>", tabAuswBruttobeitrag);
            setTxCTextIfExists("<varTabAuswNettobeitrag>", tabAuswNettobeitrag);
            setTxCTextIfExists("<varTabAuswDynamik>", tabAuswDynamik);
            setTxCTextIfExists("<varTabAuswBruttorente>", tabAuswBruttorente);
            setTxCTextIfExists("<varTabAuswNettorente>", tabAuswNettorente);

        }

		/// <summary>
		/// generiert die Rentenwerte des Grafik
		/// </summary>
		protected virtual void setGrafik()
        {
            // Collects every implemented product as a chart item, in list order.
            BAVCheckSzenario currentSzenario = (BAVCheckSzenario)getKunde().getSzenario();
            IListJN<IChartNettoRenditeAuswahlItem> dataList = new ListJN<IChartNettoRenditeAuswahlItem>();
            foreach (VersorgungswegRente produktEmpfohlen in currentSzenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
            {
                VersorgungswegRente empfohlenesProdukt = produktEmpfohlen;
                
                dataList.add(empfohlenesProdukt);

            }

            // The chart is a fixed 600 x 300 and receives the scenario's Produktauswahl along with
            // the data.
            CylinderColumnChart3DNettoRendite chart = new CylinderColumnChart3DNettoRendite();
            chart.Width = 600;
            chart.Height = 300;
            chart.setData(dataList,false,currentSzenario.getProduktauswahl());

            // setReportChart gets true only for colour printing; the rendered image is then
            // JPEG-encoded and inserted at <IMAGE_RENDITEVERGLEICH>.
            chart.setReportChart((PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Color));

            //Graphic
            setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>", ImageUtil.ImageToByteArray(chart.Image, System.Drawing.Imaging.ImageFormat.Jpeg));
        }

        /// <summary>
        /// Writes the default names of implemented products whose Rententyp is ALTVERTRAG_ANPASS or
        /// a BASISRENTE type into &lt;varProdukteBAV&gt;, one per line, and hides the BAV selection
        /// block when none match.
        /// </summary>
        private void setAuswahlBAVWege()
        {
            string inhalt = string.Empty;
            string br=string.Empty;
            int i=0;
            Boolean flag = false;

            foreach (VersorgungswegRente produktEmpfohlen in szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
            {
                if (produktEmpfohlen.getRententyp() == Rententyp.ALTVERTRAG_ANPASS ||
                    produktEmpfohlen.getRententyp() == Rententyp.BASISRENTE_FONDSGEBUNDEN ||
                    produktEmpfohlen.getRententyp() == Rententyp.BASISRENTE_FORMEL ||
                    produktEmpfohlen.getRententyp() == Rententyp.BASISRENTE_FOND ||
                    produktEmpfohlen.getRententyp() == Rententyp.BASISRENTE_GARANTIE)
                {

                    // i counts only matched products, so the line break starts with the second
                    // match, not the second product overall.
                    if (i>0)
                    {
                        br = Environment.NewLine;
                    }

                    VersorgungswegRente empfohlenesProdukt =produktEmpfohlen;
                    flag = true;

                    inhalt = inhalt + br + empfohlenesProdukt.getProduktDefaultName();

                    i++;
                }
            }
            this.setTxCTextIfExists("<varProdukteBAV>", inhalt);
            // This follows the call in ErsetzeTextvariablen for the same tag pair, here with a
            // condition based only on the matched types.
            hideTxCTextConditional("<varHatAuswahlBAVWegeStart>", "<varHatAuswahlBAVWegeEnde>", !flag);
        }

        /// <summary>
        /// Same pattern for RISKOLEBEN, RISKORENTE and BU, writing &lt;varProduktePrivateWege&gt;
        /// and hiding the private selection block when nothing matches; e.g. a single BU product
        /// yields just its default name with no break.
        /// </summary>
        private void setAuswahlPrivateWege()
        {
            string inhalt = string.Empty;
            string br = string.Empty;
            int i = 0;
            Boolean flag = false;

            foreach (VersorgungswegRente produktEmpfohlen in szenario.getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList())
            {
                if (produktEmpfohlen.getRententyp() == Rententyp.RISKOLEBEN ||
                    produktEmpfohlen.getRententyp() == Rententyp.RISKORENTE ||
                    produktEmpfohlen.getRententyp() == Rententyp.BU )
                {

                    if (i > 0)
                    {
                        br = Environment.NewLine;
                    }

                    VersorgungswegRente empfohlenesProdukt = produktEmpfohlen;
                    flag = true;

                    inhalt = inhalt + br + empfohlenesProdukt.getProduktDefaultName();

                    i++;
                }
            }
            setTxCTextIfExists("<varProduktePrivateWege>", inhalt);
            hideTxCTextConditional("<varHatAuswahlPrivateWegeStart>", "<varHatAuswahlPrivateWegeEnde>", !flag);
        }

        /// <summary>
        /// Fills three parallel columns for the customer's existing ways: name, contribution and
        /// the person each way belongs to.
        /// </summary>
        private void setBestehendeVersorgungswege()
        {
            // section - Bestehende Versorgungswege

            string Vers = string.Empty;
            string VersBeitrag = string.Empty;
            string VersZuordnung = string.Empty;
            string br2 = String.Empty;
            int i = 0;

            IListJN<VersorgungswegType> versorgungswege = EnumHelper.getValuesBAVCHECK();
            IListJN<VersorgungswegBestand> listVersorgungswegBestandKunde = ListUtil.getVersorgungswegBestandListe(getKunde().getVersorgungssituation().getVersorgungswegListe(), versorgungswege, false);

            // Loop Versorgungswege, Kunde
            foreach (VersorgungswegBestand vw in listVersorgungswegBestandKunde)
            {
                // The contribution is current-year savings plus the employer part, divided by 12;
                // e.g. 1200 and 600 give 150, formatted as euros. The owner text comes from
                // EnumTextPairProvider for the way's VIPA.
                if (i > 0)
                {
                    br2 = Environment.NewLine;
                }

                // VW
                Vers = Vers + br2 + vw.getBezeichnung();

                // Beitrag
                VersBeitrag = VersBeitrag + br2 + FormatJN.EUROWert((vw.getSparleistungAktuellesJahr() + vw.getSparleistungAktuellesJahr_BAVAG()) / 12);

                // Zuordnung
                VersZuordnung = VersZuordnung + br2 + EnumTextPairProvider.getEnumTextPair(vw.getVipa()).getText();

                i++;
            }
            // Empty strings are written when the list is empty; ErsetzeTextvariablen hides the
            // <varHatBestehendeVersorgungswege...> block in that case.
            this.setTxCTextIfExists("<varBestehendeVersorgungswege>", Vers);
            this.setTxCTextIfExists("<varBeitragBestehendeVersorgungswege>", VersBeitrag);
            this.setTxCTextIfExists("<varZuordnungVersorgungswege>", VersZuordnung);
        }

        /// <summary>
        /// Setzt die Tags zur Arbeitgeberförderung
        /// </summary>
        /// <param name="vipa">Die Person, auf welche sich die Tags beziehen</param>
        private void setArbeitgeberfoerderung(VIPA vipa)
        {
            // suffix picks the tag set: empty for the customer, "_{PA}" for the partner, e.g.
            // <varHatFixeArbeitgeberfoerderungBAV_{PA}Start>.
            string suffix = string.Empty;

            if (vipa == VIPA.PARTNERIN)
            {
                suffix = "_{PA}";
            }

            // The overall block is hidden when none of the four support kinds is present (fixed
            // and percentage subsidy both <= 0, no VL conversion, no passing on of social security
            // savings), or when isBAVFaehig returns true.
            hideTxCTextConditional("<varHatArbeitgeberfoerderung" + suffix + "Start>", "<varHatArbeitgeberfoerderung" + suffix + "Ende>",
                ((szenario.getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() <= 0) &&
                 (szenario.getBAVAGDaten(vipa).getProzentualerArbeitgeberZuschussEntgeltumwandlung() <= 0) &&
                 !szenario.getBAVAGDaten(vipa).isVLUmwandlung() &&
                 !szenario.getBAVAGDaten(vipa).isWeitergabeAGSVErsparnis()) || (isBAVFaehig(vipa)));

            // Each sub-block is hidden on its own condition, so several can show together; the
            // amounts below are written even when their block is hidden.
            hideTxCTextConditional("<varHatWeitergabeSozialversicherungsersparnisBAV" + suffix + "Start>", "<varHatWeitergabeSozialversicherungsersparnisBAV" + suffix + "Ende>",
                    !szenario.getBAVAGDaten(vipa).isWeitergabeAGSVErsparnis());

            hideTxCTextConditional("<varHatFixeArbeitgeberfoerderungBAV" + suffix + "Start>", "<varHatFixeArbeitgeberfoerderungBAV" + suffix + "Ende>",
                szenario.getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() <= 0);

            setTxCTextIfExists("<varFixeArbeitgeberfoerderung" + suffix + ">",
                FormatJN.EUROWert(szenario.getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss()));


            hideTxCTextConditional("<varHatProzentualeArbeitgeberfoerderungBAV" + suffix + "Start>", "<varHatProzentualeArbeitgeberfoerderungBAV" + suffix + "Ende>",
                szenario.getBAVAGDaten(vipa).getProzentualerArbeitgeberZuschussEntgeltumwandlung() <= 0);

            setTxCTextIfExists("<varProzentualeArbeitgeberfoerderung" + suffix + ">", FormatJN.ProzentWert(
                szenario.getBAVAGDaten(vipa).getProzentualerArbeitgeberZuschussEntgeltumwandlung()));

            hideTxCTextConditional("<varHatVLAGZuschuss" + suffix + "Start>", "<varHatVLAGZuschuss" + suffix + "Ende>",
                !szenario.getBAVAGDaten(vipa).isVLUmwandlung());
            // The VL amount comes from the person's wage data, not from the BAV AG data used
            // above.
            setTxCTextIfExists("<varSparleistungVLArbeitgeber" + suffix + ">", FormatJN.EUROWert(
                getKunde().getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber()));
        }
        /// <summary>
        /// Returns the negation of the person's isBAVfaehig: the spouse's for PARTNERIN when
        /// married, otherwise the Interessent's; an unmarried customer maps to the Interessent
        /// whatever vipa is passed.
        /// </summary>
        private bool isBAVFaehig(VIPA vipa)
        {
            if (getKunde().isVerheiratet())
            {
                if (vipa == VIPA.PARTNERIN)
                {
                    return !getKunde().getEhegatte().isBAVfaehig();
                }
                else
                {
                    return !getKunde().getInteressent().isBAVfaehig();
                }
            }
            else
            {
                return !getKunde().getInteressent().isBAVfaehig();
            }

        }
       
       
        /// <summary>
        /// set Nummers for Captures
        /// </summary>
        private void setTextNummer()
        {
            // Builds the table of contents from the selected print sections and writes each
            // selected section's number into its own tag.
            string Inhalt = string.Empty;
            string br = string.Empty;
            // i is the next section number; it starts at 1 and rises only for selected sections,
            // so numbers stay consecutive. E.g. with chkPersEinkommen off and chkAnlagewuensche
            // and chkBAVVorgaben on, <varNummerAnlagewuensche> gets "1." and
            // <varNummerBAVVorgaben> gets "2.".
            int i = 1;

           IListJN<PrintSettingsDetail> listDetail = PrintSettings.getInstance().getPrintSettingsDetailListe();

            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkPersEinkommen"))
            {
                // The personal situation entry is numbered 1 because it is checked first, and it
                // writes no number tag.
                Inhalt += "1. Ihre persönliche Situation";
                i++;
            }
            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkAnlagewuensche"))
            {
                // br becomes a newline once any entry exists and stays so, keeping the first entry
                // free of a leading break.
                if (i > 1)
                {
                    br = Environment.NewLine;
                }

                Inhalt = Inhalt + br + i + ". Ihre Anlagewünsche/Ihr Schichtenvergleich";
                this.setTxCTextIfExists("<varNummerAnlagewuensche>", i + ".");
                i++;
            }

            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkBAVVorgaben"))
            {
                if (i > 1)
                {
                    br = Environment.NewLine;
                }
                Inhalt = Inhalt + br + i + ". Ihre Vorauswahl";
                this.setTxCTextIfExists("<varNummerBAVVorgaben>", i+".");
                i++;
            }

            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktalternativen"))
            {
                if (i > 1)
                {
                    br = Environment.NewLine;
                }
                Inhalt = Inhalt + br + i + ". Ihre Auswahl - Produktalternativen";
                this.setTxCTextIfExists("<varNummerAuswahl>", i + ".");
                i++;
            }

            // The detail section appears once if any of the ten product analysis or coverage
            // settings is on.
            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalyseBasisrente") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalyseBAV") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalysePK") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalysePF") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalyseUK") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalyseDZ") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalyseRiester") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktAnalyseKlassischeRente") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkProduktanalyseKapital") ||
                PrintSettingsDetail.getPrintSetting(listDetail, "chkBedarfsdeckung"))
            {
                if (i > 1)
                {
                    br = Environment.NewLine;
                }
                Inhalt = Inhalt + br + i + ". Ihre Produktalternativen im Detail";
                this.setTxCTextIfExists("<varNummerVorsorgeprodukte>", i + ".");
                i++;
            }

            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkVLUmwandlung"))
            {
                if (i > 1)
                {
                    br = Environment.NewLine;
                }
                Inhalt = Inhalt + br + i +". Umwandlung von VL in bAV";
                this.setTxCTextIfExists("<varNummerUmwandlungVL>", i + ".");
                i++;
            }

            if (PrintSettingsDetail.getPrintSetting(listDetail, "chkInfoHinweis"))
            {
                if (i > 1)
                {
                    br = Environment.NewLine;
                }
                // The last entry does not increment i because nothing follows it.
                Inhalt = Inhalt + br + i + ". Informationen und Hinweise";
                this.setTxCTextIfExists("<varNummerHinweise>", i + ".");
            }

            // With no section selected, <varInhalt> gets an empty string.
            this.setTxCTextIfExists("<varInhalt>", Inhalt);
        }

		#endregion

	}
}
