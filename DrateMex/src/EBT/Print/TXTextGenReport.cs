/*
 * Fills the EBT report template with scenario data by replacing text placeholders and hiding
 * marked sections, then inserts generated graphics. ErsetzeTextvariablen reads the print-setting
 * checkboxes, hides unchecked sections, numbers the visible ones, and writes the GIR, FKP and GNP
 * figures, the question answers and the implemented products. It then hands the investment
 * sections to ReportINVEST and calls printInvestmentstrategieGIR. ErsetzeGrafiken adds two
 * suitability drawings and a comparison chart. The szenario field is assigned only in
 * ErsetzeTextvariablen, and the other two methods read it.
 */
using Common_Print;

using Common_Base.Print;
using Common_Base.Config;
using EvraRia.Util;

namespace DrateMex.EBT.Print 
{
    public class TXTextGenReport : Common_Print.TextGenerators.TXTextGenReportBasis
    {
        /// <summary>
        /// Set from the customer's scenario in ErsetzeTextvariablen; null until then.
        /// </summary>
        private EvnoTo.EBT.Model.SzenarioDaten.EBTSzenario szenario;

        public override string getFilePathVorlage()
        {
            // The file name is appended directly to the configured template directory, so that
            // setting must already end with a path separator.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonEBT.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // The base replacements run first, then the EBT-specific ones below.
            base.ErsetzeTextvariablen();
            // Each section flag stays false unless a matching print setting is found, so a missing
            // setting hides its section.
            bool _anzeigeVorgabeInReporten = false;
            bool _anzeigeProduktWunschInReporten = false;
            bool _anzeigeErgebnisberechnungInReporten = false;
            bool _anzeigeErgebnisInReporten = false;
            bool _anzeigeInformationenInReporten = false;
            bool _anzeigeInvestmentInReporten = false;

            EvraRia.Collection.Interfaces.IListJN<PrintSettingsDetail> printDets = PrintSettings.getInstance().getPrintSettingsDetailListe();

            // Settings are matched by control name; if a name appears more than once, the last
            // entry wins.
            foreach (PrintSettingsDetail pc in printDets)
            {
                if (pc.getNameControl().Equals("chkVorgaben"))
                    _anzeigeVorgabeInReporten = pc.isChecked();
                else if (pc.getNameControl().Equals("chkProduktwuensche"))
                    _anzeigeProduktWunschInReporten = pc.isChecked();
                else if (pc.getNameControl().Equals("chkBerechnung"))
                    _anzeigeErgebnisberechnungInReporten = pc.isChecked();
                else if (pc.getNameControl().Equals("chkErgebnis"))
                    _anzeigeErgebnisInReporten = pc.isChecked();
                else if (pc.getNameControl().Equals("chkHinweis"))
                    _anzeigeInformationenInReporten = pc.isChecked();
                else if (pc.getNameControl().Equals("chkInvestmentstrategie"))
                    _anzeigeInvestmentInReporten = pc.isChecked();
            }

            // The third argument is the hide condition throughout this method, so each flag is
            // negated: an unchecked section is hidden between its start and end markers.
            hideTxCTextConditional("<varVorgabenAnzeigeStart>", "<varVorgabenAnzeigeEnde>", !_anzeigeVorgabeInReporten);
            hideTxCTextConditional("<varProduktwuenscheAnzeigeStart>", "<varProduktwuenscheAnzeigeEnde>", !_anzeigeProduktWunschInReporten);
            hideTxCTextConditional("<varBerechnungAnzeigeStart>", "<varBerechnungAnzeigeEnde>", !_anzeigeErgebnisberechnungInReporten);
            hideTxCTextConditional("<varErgebnisAnzeigeStart>", "<varErgebnisAnzeigeEnde>", !_anzeigeErgebnisInReporten);
            hideTxCTextConditional("<varInformationenAnzeigeStart>", "<varInformationenAnzeigeEnde>", !_anzeigeInformationenInReporten);
            hideTxCTextConditional("<varInvestmentstrategieStart>", "<varInvestmentstrategieEnde>", !_anzeigeInvestmentInReporten);
            // Numbers go only to visible sections, in this fixed order, with Ergebnis numbered
            // before Berechnung, starting at 2 when chkPersEinkommen is checked. Example:
            // chkPersEinkommen checked, Vorgaben off, Produktwuensche and Ergebnis on gives
            // Produktwuensche "2." and Ergebnis "3.".
            int i = 1;
            if (PrintSettingsDetail.getPrintSettingDetail(printDets, "chkPersEinkommen").isChecked()) i = 2;
            if (_anzeigeVorgabeInReporten) { setTxCTextIfExists("<varNummerVorgaben>", i + "."); i++; }
            if (_anzeigeProduktWunschInReporten) { setTxCTextIfExists("<varNummerProduktwuensche>", i + "."); i++; }
            if (_anzeigeErgebnisInReporten) { setTxCTextIfExists("<varNummerErgebnis>", i + "."); i++; }
            if (_anzeigeErgebnisberechnungInReporten) { setTxCTextIfExists("<varNummerBerechnung>", i + "."); i++; }
            if (_anzeigeInvestmentInReporten) { setTxCTextIfExists("<varNummerInvestmentstrategie>", i + "."); i++; }
            if (_anzeigeInformationenInReporten) { setTxCTextIfExists("<varNummerHinweise>", i + "."); }
            // The customer's scenario must be an EBTSzenario, otherwise the cast throws
            // InvalidCastException.
            szenario = (EvnoTo.EBT.Model.SzenarioDaten.EBTSzenario)getKunde().getSzenario();
            // The investment amount comes from the GNP path.
            setTxCTextIfExists("<varAnlagebetrag_{VI}>", FormatJN.EUROWert(szenario.getVersorgungswegCLGNP().getAnlagebetrag()));
            setTxCTextConditional("<varSofortBeginnendeRenteJaNein>", szenario.getVersorgungswegPRIDEREN().isSofortBeginnendeRente(), "Ja", "Nein");
            // The section for a rent that does not start immediately is hidden when the rent
            // starts immediately.
            hideTxCTextConditional("<varSofortBeginnendeRenteNeinStart>", "<varSofortBeginnendeRenteNeinEnde>", szenario.getVersorgungswegPRIDEREN().isSofortBeginnendeRente());
            setTxCTextIfExists("<varWertentwicklungGIR>", FormatJN.ProzentWert(szenario.getVersorgungswegPRIDEREN().getRendite()));
            setTxCTextIfExists("<varAngespartesKapitalGIR>", FormatJN.EUROWert(szenario.getVersorgungswegPRIDEREN().getKapital()));
            setTxCTextIfExists("<varAblaufleistungGarantieGIR>", FormatJN.EUROWert(szenario.getVersorgungswegPRIDEREN().getAblaufleistungGarantie()));

            setTxCTextIfExists("<varGIRBruttorente/12>", FormatJN.EUROWert(szenario.getVersorgungswegPRIDEREN().getRenteBerechnet()));
            setTxCTextIfExists("<varGIRRenteGarantie/12>", FormatJN.EUROWert(szenario.getVersorgungswegPRIDEREN().getRenteGarantie()/12));


            // FKP and GNP follow the same pattern; rents and guaranteed rents are divided by 12,
            // so an amount of 2400 is written as 200.
            setTxCTextIfExists("<varWertentwicklungFKP>", FormatJN.ProzentWert(szenario.getVersorgungswegCLFKP().getRendite()));
            setTxCTextIfExists("<varAngespartesKapitalFKP>", FormatJN.EUROWert(szenario.getVersorgungswegCLFKP().getKapital()));
            setTxCTextIfExists("<varFKPBruttorente/12>", FormatJN.EUROWert(szenario.getVersorgungswegCLFKP().getRente() / 12));
            setTxCTextIfExists("<varAblaufleistungGarantieFKP>", FormatJN.EUROWert(szenario.getVersorgungswegCLFKP().getAblaufleistungGarantie()));
            setTxCTextIfExists("<varFKPRenteGarantie/12>", FormatJN.EUROWert(szenario.getVersorgungswegCLFKP().getRenteGarantie()/12));

            setTxCTextIfExists("<varWertentwicklungGNP>", FormatJN.ProzentWert(szenario.getVersorgungswegCLGNP().getRendite()));
            setTxCTextIfExists("<varAngespartesKapitalGNP>", FormatJN.EUROWert(szenario.getVersorgungswegCLGNP().getKapital()));
            setTxCTextIfExists("<varGNPBruttorente/12>", FormatJN.EUROWert(szenario.getVersorgungswegCLGNP().getRente() / 12));
            setTxCTextIfExists("<varAblaufleistungGarantieGNP>", FormatJN.EUROWert(szenario.getVersorgungswegCLGNP().getAblaufleistungGarantie()));
            setTxCTextIfExists("<varGNPRenteGarantie/12>", FormatJN.EUROWert(szenario.getVersorgungswegCLGNP().getRenteGarantie()/12));

            EvraRia.Collection.Interfaces.IListJN<EvnoTo.EBT.Model.SzenarioDaten.Produktwunsch> ftlist = szenario.getProduktwuenscheList();
            // Placeholders are numbered from 1, so question j = 0 fills <varEBTFrage1> and
            // <varEBTAntwort1>.
            for (int j = 0; j < ftlist.size(); j++)
            {
                EvnoTo.EBT.Model.SzenarioDaten.Produktwunsch p = ftlist.get(j);
                setTxCTextIfExists(string.Format("<varEBTFrage{0}>", j + 1), p.getFrageText());

                EvraRia.Collection.Interfaces.IListJN<System.Collections.Generic.KeyValuePair<string, EvnoTo.EBT.Model.SzenarioDaten.ProduktwunschStatus>> moeglicheAntworten = p.getMoeglicheAntworten();
                string antwortText;
                // The answer text is the key of whichever of the first two possible answers has a
                // status equal to the question's status; if neither matches, the fixed text "nicht
                // beantwortet" is used. The list needs at least one entry, and a second one
                // whenever the first does not match.
                if (p.getFrageStatus() == moeglicheAntworten.get(0).Value)
                    antwortText = moeglicheAntworten.get(0).Key;
                else if (p.getFrageStatus() == moeglicheAntworten.get(1).Value)
                    antwortText = moeglicheAntworten.get(1).Key;
                else
                    antwortText = "nicht beantwortet";

                setTxCTextIfExists(string.Format("<varEBTAntwort{0}>", j + 1), antwortText);
            }

            bool umgesetzteProdukte = (szenario.getVersorgungswegPRIDEREN().isUmsetzung()
                                    || szenario.getVersorgungswegCLFKP().isUmsetzung()
                                    || szenario.getVersorgungswegCLGNP().isUmsetzung());

            // The implementation section is hidden when none of the three products is implemented,
            // and in that case the placeholder below is left untouched.
            hideTxCTextConditional("<varUmsetzungStart>", "<varUmsetzungEnde>", !umgesetzteProdukte);
            // Entries are joined with Environment.NewLine only between them, in the order GIR,
            // FKP, GNP. Example: GIR and GNP implemented gives "- GARANTIE INVESTMENT RENTE", a
            // line break, then "- GENERATION private plus".
            string umgesetzteProdukteText = string.Empty;
            if (umgesetzteProdukte)
            {
                if (szenario.getVersorgungswegPRIDEREN().isUmsetzung())
                    umgesetzteProdukteText += "- GARANTIE INVESTMENT RENTE";

                if (szenario.getVersorgungswegCLFKP().isUmsetzung())
                {
                    if (umgesetzteProdukteText.Length > 0)
                        umgesetzteProdukteText += System.Environment.NewLine;
                    umgesetzteProdukteText += "- Flexibler Kapitalplan";
                }
                if (szenario.getVersorgungswegCLGNP().isUmsetzung())
                {
                    if (umgesetzteProdukteText.Length > 0)
                        umgesetzteProdukteText += System.Environment.NewLine;
                    umgesetzteProdukteText += "- GENERATION private plus";
                }

                setTxCTextIfExists("<varUmgesetzteProdukte>", umgesetzteProdukteText);
            }

            // The legend section shows only when all questions are answered.
            hideTxCTextConditional("<varAuswahlLegendeStart>", "<varAuswahlLegendeEnde>", !szenario.isAlleFragenBeantwortet());

            bool isGNPumgesetzt = szenario.getVersorgungswegCLGNP().isUmsetzung();

            // This is always false here, so the GRP section is always hidden and the FENTATIA block
            // shows only when GNP is implemented.
            bool grpgnbInReport = false;

            hideTxCTextConditional("<varFENTATIAProdukteAnzeigeStart>", "<varFENTATIAProdukteAnzeigeEnde>", !grpgnbInReport && !isGNPumgesetzt);
            hideTxCTextConditional("<varGRPAnzeigeStart>", "<varGRPAnzeigeEnde>", !grpgnbInReport);
            // This section shows only when both flags are true, so it stays hidden while
            // grpgnbInReport is false.
            hideTxCTextConditional("<varBeideFENTATIAProdukteUmgesetztStart>", "<varBeideFENTATIAProdukteUmgesetztEnde>", (!grpgnbInReport || !isGNPumgesetzt));
            // ReportINVEST writes into this report: first the investment question answers, then
            // the FKP investment data, then the GRP/GNB/GNP section, then the GNP investment data.
            DrateMex.Print.ReportINVEST report = new DrateMex.Print.ReportINVEST(this);
            report.printAntwortTexte(szenario.getInvestmentFragen());
            report.printData(null, false, szenario.getInvestmentFragen(), szenario.getInvestmentDataFKP(), true, true);
            report.printGRPGNBGNP(false, grpgnbInReport, szenario.getVersorgungswegCLGNP().isUmsetzung());
            report.printData(null, false, szenario.getInvestmentFragen(), szenario.getInvestmentDataGNP(), true, true);

            // The GIR strategy is filled last and reads the szenario field set above.
            printInvestmentstrategieGIR();
        }

        private void printInvestmentstrategieGIR()
        {
            // The GIR section is shown only when both the GIR investment and the GIR path are
            // marked as implemented.
            hideTxCTextConditional("<varGIRAnzeigeStart>", "<varGIRAnzeigeEnde>",  ! (szenario.isUmsetzungInvestGIR() && szenario.getVersorgungswegPRIDEREN().isUmsetzung()));

            string girInvestmentStraText = string.Empty;
            System.Drawing.Image girInvestmentStraGrafik = null;
            // Each of the three fund types picks an investor-type text and a resource image; any
            // other value leaves the text empty and the image null.
            switch(szenario.getVersorgungswegPRIDEREN().getFondtypGir()) {

                case EvnoTo.EBT.Model.Types.FondtypGIR.DEFENSIV: {
                girInvestmentStraText="sehr sicherheitsorientierter Anleger";
                girInvestmentStraGrafik = Common_Core.Util.ResourceHelper.getResourceImage("GIR-Portfolio-Defensiv_Report.jpg");
                break;}
                case EvnoTo.EBT.Model.Types.FondtypGIR.BALANCE: {
                girInvestmentStraText="vorwiegend sicherheitsorientierter Anleger";
                girInvestmentStraGrafik = Common_Core.Util.ResourceHelper.getResourceImage("GIR-Portfolio-Ausgewogen_Report.jpg");
                break;}
                case EvnoTo.EBT.Model.Types.FondtypGIR.CHANCE: {
                girInvestmentStraText="vorwiegend ertragsorientierter Anleger";
                girInvestmentStraGrafik = Common_Core.Util.ResourceHelper.getResourceImage("GIR-Portfolio-Chance_Report.jpg");
                break;}
            }
            setTxCTextIfExists("<varGIRAnlegertyp>", girInvestmentStraText);
            setTxCTextIfExists("<varTextFondsportfolio>", szenario.getTextFondsportfolio());
            // The image is converted to a byte array because the graphic placeholder call takes
            // raw bytes.
            System.Drawing.ImageConverter converter = new System.Drawing.ImageConverter();
            setTxCGrafikIfExists("<IMAGE_VALBEREL_GIR_Profil>", (byte[])converter.ConvertTo(girInvestmentStraGrafik, typeof(byte[])));
        }

        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            // One drawing object is reused, and each image is 500 by 300. It first renders the
            // getEignungNachVorgaben suitability, then, switched to Type.Ergebnis, the
            // getEignungNachProduktwuensche one, so SetType must come before the second
            // GetAsImage.
            DrateMex.EBT.Controls.EBTSchichtenDraw vorgabenGraphik = new DrateMex.EBT.Controls.EBTSchichtenDraw();
            vorgabenGraphik.SetEignung(szenario.getEignungNachVorgaben());
            AddImage(vorgabenGraphik.GetAsImage(500,300), "<IMAGE_PRODUKTVERGLEICH>");

            vorgabenGraphik.SetType(DrateMex.EBT.Controls.EBTSchichtenDraw.Type.Ergebnis);
            vorgabenGraphik.SetEignung(szenario.getEignungNachProduktwuensche());
            AddImage(vorgabenGraphik.GetAsImage(500,300), "<IMAGE_ERGEBNIS_PRODUKTVERGLEICH>");


            // The table columns are label, value and product type, with rows GIR, FKP and GNP. GIR
            // uses getRenteBerechnet as it is, while FKP and GNP use their rent divided by 12.
            System.Data.DataTable charttable = new System.Data.DataTable();
            charttable.Columns.Add("Bez", typeof(string));
            charttable.Columns.Add("Wert", typeof(decimal));
            charttable.Columns.Add("Typ", typeof(EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt));
            charttable.Rows.Add(new object[] { "GARANTIE \nINVESTMENT \nRENTE", szenario.getVersorgungswegPRIDEREN().getRenteBerechnet(), EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt.GIR });
            charttable.Rows.Add(new object[] { "Flexibler \nKapitalplan", szenario.getVersorgungswegCLFKP().getRente() / 12, EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt.FKP });
            charttable.Rows.Add(new object[] { "GENERATION \nprivate plus", szenario.getVersorgungswegCLGNP().getRente() / 12, EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt.GNP });

            decimal largestBergKapitalrenteValue = 0;
            for (int i = 0; i < 3; i++)
            {
                if (System.Convert.ToDecimal(charttable.Rows[i][1]) > largestBergKapitalrenteValue)
                    largestBergKapitalrenteValue = System.Convert.ToDecimal(charttable.Rows[i][1]);
            }


                  System.Collections.Generic.IDictionary<EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt, Common_Base_Calc.Types.Enums.Eignung> produktEignungen = szenario.getEignungNachProduktwuensche();
                  Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DKapitalrente kapRenteChart = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DKapitalrente();
                  kapRenteChart.Width = 600;
                  kapRenteChart.Height = 300;
                    // GIR, FKP and GNP must each be present in the suitability map, since the
                    // dictionary indexer throws KeyNotFoundException for a missing key.
                    kapRenteChart.setData(charttable, produktEignungen[EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt.GIR], produktEignungen[EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt.FKP], produktEignungen[EvnoTo.EBT.Model.SzenarioDaten.EBTProdukt.GNP]);
                  // Passes true only when the print setting's graphics colour is FARBE; any other
                  // setting passes false.
                  kapRenteChart.setReportChart(Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe()==Common_Base.Types.Chart.Enums.GraphicsColor.FARBE);
                  // The finished chart image fills the <IMAGE_VERGLEICH_ERGEBNIS> placeholder.
                  AddImage(kapRenteChart.Image, "<IMAGE_VERGLEICH_ERGEBNIS>");
               }
    }
}
