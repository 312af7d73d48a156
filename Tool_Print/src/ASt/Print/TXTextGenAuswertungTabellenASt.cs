/*
 * Fills placeholder tags in a text template with tables of yearly values for several pension paths
 * from an AStRechnerSzenario, and inserts one bar chart. Init stores the scenario's table data and
 * reads the fund and private-pension paths into fields. generateAnalyseAStTabellen reads those
 * fields, so Init must run first. For each selected analysis it writes one newline-separated
 * column string per placeholder, and it hides the template block of each analysis that is not
 * selected. generateGraphs adds the savings-phase chart for the classic pension capital path.
 */
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using System.Text;
using Steema.TeeChart;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base.Types.Finance;
using Common_Base.Charting.ChartUtil;
using System;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Tool_Core.ASt.Model.SzenarioDaten;

namespace Tool_Print.ASt.Print
{
    /// <summary>
    /// Template text generator for the AStRechnerSzenario variant; it adds fund and private-pension
    /// capital tables and a chart to the base evaluation tables.
    /// </summary>
    public class TXTextGenAuswertungTabellenASt : TXTextGenAuswertungTabellen
    {
        /// <summary>
        /// These three paths are filled only by fillVersorgungswegeRente and are read later by the
        /// table and chart methods; they stay null until Init has run.
        /// </summary>
        private VersorgungswegFondswechsel versorgungswegRentenfonds;
        private VersorgungswegFondswechsel versorgungswegAktienfonds;
        private VersorgungswegKlassischeRenteKapital versorgungswegKlassischeRenteKapital;

        /// <summary>
        /// Initialisierungstätigkeiten für den TX-Textgenerator.
        /// </summary>
        /// <seealso cref="Common_Print.TextGenerators.TXTextGenAuswertungTabellen.Init()"/>
        override public void Init()
        {
            //Initialisierung der Basisvariablen.
            this.setAuswertungTabellenData(((AStRechnerSzenario)this.getKunde().getSzenario()).getAuswertungTabellenData());
            //Lese die ersten Werte aus.
            this.fillVersorgungswegeRente();
        }

        /// <seealso cref="TXTextGenAuswertungTabellen.fillVersorgungswegeRente()"/>
        override protected void fillVersorgungswegeRente()
        {
            // Each line casts the customer's scenario to AStRechnerSzenario, so a scenario of
            // another type throws InvalidCastException here; all five paths come from the same
            // single-premium recommendation object.
            this.setVersorgungsWegBasisrente(((AStRechnerSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente());
            this.setVersorgungswegKlassischeRente(((AStRechnerSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente());
            // Unlike the two lines above, these paths are kept in this class's own fields rather
            // than passed to base setters.
            versorgungswegRentenfonds = ((AStRechnerSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds();
            versorgungswegAktienfonds = ((AStRechnerSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
            versorgungswegKlassischeRenteKapital = ((AStRechnerSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
        }

        /// <summary>
        /// Runs the base replacement first and then passes lists to setVersorgungswegeRente; the
        /// basic pension and the classic pension each go in a separate one-element list, in that
        /// order.
        /// </summary>
        override protected void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
        
            // A fresh list is built for each call, so the second call below never shares a list
            // instance with the first.
            ListJN<VersorgungswegRente> versorgungswegeRente = new ListJN<VersorgungswegRente>();
            versorgungswegeRente.Add(getVersorgungsWegBasisrente());
            setVersorgungswegeRente(versorgungswegeRente);

            versorgungswegeRente = new ListJN<VersorgungswegRente>();
            versorgungswegeRente.Add(getVersorgungswegKlassischeRente());
            setVersorgungswegeRente(versorgungswegeRente);           
        }

        /// <summary>
        /// Handles five analyses in the same pattern: look the entry up by key, treat a missing
        /// entry as not selected, write the text only when selected, then hide the block between
        /// the start and end tags when not selected.
        /// </summary>
        override protected void generateAnalyseAStTabellen()
        {
            AuswertungTabellenDataASt auswertungsTabellenData = this.getAuswertungTabellenData() as AuswertungTabellenDataASt;

            // A null result counts as not selected, so a key absent from the data hides its block
            // instead of throwing.
            AuswertungDataObjekt auswertung = auswertungsTabellenData.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE");
            // This one flag is reused for every section below; each section reassigns it before
            // use, so no value carries over from the previous section.
            bool isAuswertungAnsparAktienSelected = (auswertung != null) && auswertung.isSelected();
            if (isAuswertungAnsparAktienSelected)
            {
                writeTextAnsparphaseKapital("Aktienfonds", this.versorgungswegAktienfonds);
            }
            // The hide call runs whether or not text was written, with the negated flag as the
            // condition, so a selected block stays visible and an unselected one is hidden.
            this.hideTxCTextConditional("<varAktienfondsAnsparphaseAnzeigeStart>", "<varAktienfondsAnsparphaseAnzeigeEnde>", !isAuswertungAnsparAktienSelected);

            auswertung = auswertungsTabellenData.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE");
            isAuswertungAnsparAktienSelected = (auswertung != null) && auswertung.isSelected();
            if (isAuswertungAnsparAktienSelected)
            {
                // The payout table uses the same equity fund path as the savings table above, so
                // both phases describe one path.
                writeTextLeistungsphaseKapital("Aktienfonds", this.versorgungswegAktienfonds);
            }
            this.hideTxCTextConditional("<varAktienfondsRentenLeistungsphaseAnzeigeStart>", "<varAktienfondsRentenLeistungsphaseAnzeigeEnde>", !isAuswertungAnsparAktienSelected);

            // RENTENFONDS
            auswertung = auswertungsTabellenData.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE");
            isAuswertungAnsparAktienSelected = (auswertung != null) && auswertung.isSelected();
            if (isAuswertungAnsparAktienSelected)
            {
                writeTextAnsparphaseKapital("Rentenfonds", this.versorgungswegRentenfonds);
            }
            this.hideTxCTextConditional("<varRentenfondsAnsparphaseAnzeigeStart>", "<varRentenfondsAnsparphaseAnzeigeEnde>", !isAuswertungAnsparAktienSelected);

            auswertung = auswertungsTabellenData.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE");
            isAuswertungAnsparAktienSelected = (auswertung != null) && auswertung.isSelected();
            if (isAuswertungAnsparAktienSelected)
            {
                writeTextLeistungsphaseKapital("Rentenfonds", this.versorgungswegRentenfonds);
            }
            this.hideTxCTextConditional("<varRentenfondsRentenLeistungsphaseAnzeigeStart>", "<varRentenfondsRentenLeistungsphaseAnzeigeEnde>", !isAuswertungAnsparAktienSelected);

            // Klassische Rente Kapitalleistung
            auswertung = auswertungsTabellenData.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE");
            isAuswertungAnsparAktienSelected = (auswertung != null) && auswertung.isSelected();
            if (isAuswertungAnsparAktienSelected)
            {
                this.setTxCTextIfExists("<varProduktPrivateRente>", this.versorgungswegKlassischeRenteKapital.getProdukt());
                this.writeTextAnsparphase("PrivateRente", this.versorgungswegKlassischeRenteKapital, Common_Base_Calc.Types.Enums.VIPA.VIPAPflichtversichert);
            }
            this.hideTxCTextConditional("<varPrivateRenteAnsparphaseKapitalleistungAnzeigeStart>", "<varPrivateRenteAnsparphaseKapitalleistungAnzeigeEnde>", !isAuswertungAnsparAktienSelected);
        }

        /// <summary>
        /// Builds one column string per value type across all years of the savings phase and writes
        /// each to a placeholder whose name ends with the product name, e.g. "Aktienfonds" gives
        /// "&lt;varTabSparleistungJahrIAktienfonds&gt;"; it then writes totals and the wording for
        /// reinvested income.
        /// </summary>
        private void writeTextAnsparphaseKapital(string produkt, VersorgungswegFondswechsel versorgungsweg)
        {
            // NewLine is prefixed to every value, so each column string starts with a line break;
            // three years give NewLine plus value, three times.
            string lineSeparator = System.Environment.NewLine;

            StringBuilder varTabJahrAnsparphase = new StringBuilder();
            StringBuilder varTabSparleistungJahrI = new StringBuilder();
            StringBuilder varTabErtragWertsteigerungJahrI = new StringBuilder();
            StringBuilder varTabEndSteuerabschlagJahrI = new StringBuilder();
            StringBuilder varTabErtragSofortSteuerabschlagJahrI = new StringBuilder();
            StringBuilder varTabSofortSteuerabschlagJahrI = new StringBuilder();
            StringBuilder varTabErtragThesauriertJahrI = new StringBuilder();
            StringBuilder varTabKapitalwertJahrI = new StringBuilder();
            StringBuilder varTabAusgabeaufschlagJahrI = new StringBuilder();
            StringBuilder varTabSteuerVorabpauschaleJahrI = new StringBuilder();
            StringBuilder varTabHochrechnungSteuerVorabpauschaleJahrI = new StringBuilder();
            // Ausschnitt Ansparphase
            foreach (KapitalWerteAlleJahre kapitalwerteAlleJahre in versorgungsweg.getKapitalWerteAlleJahreListe(false))
            {
                // All eleven builders get exactly one entry per year in the same iteration, so the
                // columns stay row-aligned.
                varTabJahrAnsparphase.Append(lineSeparator + kapitalwerteAlleJahre.getJahr());
                varTabSparleistungJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getBeitrag()));
                varTabErtragWertsteigerungJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getErtragWertsteigerung()));
                varTabEndSteuerabschlagJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getEndsteuerabschlag()));
                varTabErtragSofortSteuerabschlagJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getErtragSofortSteuerabschlag()));
                varTabSofortSteuerabschlagJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getSofortSteuerabschlag()));
                varTabErtragThesauriertJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getErtragThesauriert()));
                varTabKapitalwertJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getKapitalwertrentenbeginnjahr()));
                varTabAusgabeaufschlagJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getAusgabeaufschlag()));
                varTabSteuerVorabpauschaleJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getSteuerVorabpauschale()));
                varTabHochrechnungSteuerVorabpauschaleJahrI.Append(lineSeparator + FormatJN.EUROWert(kapitalwerteAlleJahre.getHochrechnungSteuerVorabpauschale()));
            }

            //Tabellenbeschriftung
            this.setTxCTextIfExists("<varTabJahrAnsparphase_{VI}>", varTabJahrAnsparphase.ToString());
            this.setTxCTextIfExists("<varTabSparleistungJahrI" + produkt + ">", varTabSparleistungJahrI.ToString());
            this.setTxCTextIfExists("<varTabErtragWertsteigerungJahrI" + produkt + ">", varTabErtragWertsteigerungJahrI.ToString());
            this.setTxCTextIfExists("<varTabEndSteuerabschlagJahrI" + produkt + ">", varTabEndSteuerabschlagJahrI.ToString());
            this.setTxCTextIfExists("<varTabErtragSofortSteuerabschlagJahrI" + produkt + ">", varTabErtragSofortSteuerabschlagJahrI.ToString());
            this.setTxCTextIfExists("<varTabSofortSteuerabschlagJahrI" + produkt + ">", varTabSofortSteuerabschlagJahrI.ToString());
            this.setTxCTextIfExists("<varTabErtragThesauriertJahrI" + produkt + ">", varTabErtragThesauriertJahrI.ToString());
            this.setTxCTextIfExists("<varTabKapitalwertJahrI" + produkt + ">", varTabKapitalwertJahrI.ToString());
            this.setTxCTextIfExists("<varTabAusgabeaufschlagJahrI" + produkt + ">", varTabAusgabeaufschlagJahrI.ToString());
            this.setTxCTextIfExists("<varTabSteuerVorabpauschaleJahrI" + produkt + ">", varTabSteuerVorabpauschaleJahrI.ToString());
            this.setTxCTextIfExists("<varTabHochrechnungSteuerVorabpauschaleJahrI" + produkt + ">", varTabHochrechnungSteuerVorabpauschaleJahrI.ToString());

            // Totals are formatted with the same EUROWert helper as the table cells.
            this.setTxCTextIfExists("<varSummeSparleistung" + produkt + ">", FormatJN.EUROWert(versorgungsweg.getSummeSparleistungOhneEinmalbeitrag()));
            this.setTxCTextIfExists("<varSummeErtragThesauriert" + produkt + ">", FormatJN.EUROWert(versorgungsweg.getSummeErtragThesauriertAlleJahre()));
            // The size check guards both get(0) and the last-index lookup below; with no capital
            // entries the wording tag is set to an empty string and the projection total tag is
            // not set.
            if (versorgungsweg.getVersorgungswegeKapital().size() > 0)
            {
                // The first capital entry's flag chooses between the two wordings for the shared
                // tag "<varThesWiederAngelegter>", which also has no product suffix.
                this.setTxCTextConditional("<varThesWiederAngelegter>", versorgungsweg.getVersorgungswegeKapital().get(0).isThesErtragJaNein(), "thesaurierter", "wieder angelegter");
                // Last index of the capital list, e.g. three entries give index 2; the projected
                // advance-lump-sum tax total is read from that entry's overall capital values.
                int i = versorgungsweg.getVersorgungswegeKapital().size() - 1; // Endwert des Versorgungsweges
                this.setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale" + produkt + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungswegKapital(i).getVersorgungsweg().getVersorgungGesamt().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale()));
            }
            else
            {
                this.setTxCTextIfExists("<varThesWiederAngelegter>", String.Empty);
            }
        }

        /// <summary>
        /// Schreibt die Texte der Leistungsphase des Versorgungsweges.
        /// </summary>
        /// <param name="produkt">Das Produkt, des zu schreibenden Versorgungsweges</param>
        /// <param name="versorgungsweg">Der zu schreibende Versorgungsweg</param>
        private void writeTextLeistungsphaseKapital(string produkt, VersorgungswegFondswechsel versorgungsweg)
        {
            // Builds one column per value type over the payout phases of the path entry at the
            // index equal to the number of fund switches, and writes several columns under more
            // than one tag name.
            StringBuilder varTabJahrLeistungsphase = new StringBuilder();
            StringBuilder varTabAusgabeaufschlagEntnahme = new StringBuilder();
            StringBuilder varTabKapitalwertLeistungsphaseJahrI = new StringBuilder();
            StringBuilder varTabBruttoAusschuettungJahrI = new StringBuilder();
            StringBuilder varTabSteuernBruttoausschuettung = new StringBuilder();
            StringBuilder varTabKVBeitrag = new StringBuilder();
            StringBuilder varTabNettoausschuettung = new StringBuilder();
            StringBuilder varTabEntnahmeOhneNettoausschuettung = new StringBuilder();
            StringBuilder varTabEntnahme = new StringBuilder();
            int anzahlFondswechsel = versorgungsweg.getAnzahlFondswechsel();
            // With two fund switches this reads capital entry 2, so the payout values come from
            // that entry's overall supply data.
            VersorgungswegeOutput vw = versorgungsweg.getVersorgungswegKapital(anzahlFondswechsel).getVersorgungsweg();
            // Eigentlich gibt es immer nur einen. Es scheint trotzdem sinnvoll, falls es irgendwann mal mehrere Leistungsphasen werden sollten, trotzdem die foreach-Schleife zu verwenden
            foreach (Leistungsphase leistungsphase in vw.getVersorgungGesamt().getLeistungsphase())
            {
                // Annual amounts are divided by 12 to show monthly values, e.g. a yearly payout of
                // 1200 becomes 100; the year and the capital column are written undivided.
                const double monatswert = 12;
                string lineSeparator = System.Environment.NewLine;
                varTabJahrLeistungsphase.Append(lineSeparator + leistungsphase.getAuszahlungsjahr());
                // The constant is double and cast to decimal, so the division is done in decimal.
                varTabAusgabeaufschlagEntnahme.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getAusgabeaufschlag() / (decimal)monatswert));
                varTabKapitalwertLeistungsphaseJahrI.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getKapital()));
                varTabBruttoAusschuettungJahrI.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getAusschuettung() / (decimal)monatswert));
                varTabSteuernBruttoausschuettung.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getSteuerbelastung() / (decimal)monatswert));
                varTabKVBeitrag.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getSozialversicherungsbelastung() / (decimal)monatswert));
                varTabNettoausschuettung.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getNettoausschuettung() / (decimal)monatswert));
                varTabEntnahmeOhneNettoausschuettung.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getEntnahme() / (decimal)monatswert));
                varTabEntnahme.Append(lineSeparator + FormatJN.EUROWert(leistungsphase.getNettorente() / (decimal)monatswert));
            }

            this.setTxCTextIfExists("<varTabJahrLeistungsphase_{VI}>", varTabJahrLeistungsphase.ToString());
            this.setTxCTextIfExists("<varTabAusgabeaufschlagEntnahme" + produkt + ">", varTabAusgabeaufschlagEntnahme.ToString());
            this.setTxCTextIfExists("<varTabKapitalwertLeistungsphaseJahrI" + produkt + ">", varTabKapitalwertLeistungsphaseJahrI.ToString());
            this.setTxCTextIfExists("<varTabBruttoAusschuettungJahrI" + produkt + ">", varTabBruttoAusschuettungJahrI.ToString());
            this.setTxCTextIfExists("<varTabSteuernBruttoausschuettung" + produkt + ">", varTabSteuernBruttoausschuettung.ToString());
            // The tax column is written a second time under a tag with the product in the middle,
            // e.g. "<varTabAktienfondsSteuerbelastung_{VI}/12>" for "Aktienfonds".
            this.setTxCTextIfExists("<varTab" + produkt + "Steuerbelastung_{VI}/12>", varTabSteuernBruttoausschuettung.ToString());
            // The health insurance column also goes to two tag forms, one with the product as
            // suffix and one with it in the middle.
            this.setTxCTextIfExists("<varTabKVBeitrag" + produkt + "/12>", varTabKVBeitrag.ToString());
            this.setTxCTextIfExists("<varTab" + produkt + "KVBeitrag_{VI}/12>", varTabKVBeitrag.ToString());
            this.setTxCTextIfExists("<varTabNettoausschuettung" + produkt + ">", varTabNettoausschuettung.ToString());
            this.setTxCTextIfExists("<varTabEntnahmeOhneNettoausschuettung" + produkt + ">", varTabEntnahmeOhneNettoausschuettung.ToString());
            this.setTxCTextIfExists("<varTabEntnahme" + produkt + ">", varTabEntnahme.ToString());
            // The gross payout column and the net pension column are written again under the
            // "BruttoRente" and "Nettorente" tag names.
            this.setTxCTextIfExists("<varTab" + produkt + "BruttoRente_{VI}/12>", varTabBruttoAusschuettungJahrI.ToString());
            this.setTxCTextIfExists("<varTab" + produkt + "Nettorente_{VI}/12>", varTabEntnahme.ToString());
        }

        /// <summary>
        /// Draws the base charts first, then adds the savings-phase chart for the classic pension
        /// capital path only when that path exists and is not flagged as ignored.
        /// </summary>
        override protected void generateGraphs()
        {
            base.generateGraphs();

            if (versorgungswegKlassischeRenteKapital != null && !versorgungswegKlassischeRenteKapital.isIgnore())
            {
                // "PrivateRenteKapital" is appended to the image tag, giving
                // "<IMAGE_AnsparjahrePrivateRenteKapital>", and true requests monthly values.
                createChartAnsparphase(versorgungswegKlassischeRenteKapital
                                       , "PrivateRenteKapital"
                                       , true);
            }
        }

        /// <summary>
        /// Renders a bar chart of a path's savings phase and inserts it as an image at the tag
        /// built from varWeg; nothing happens for a null path.
        /// </summary>
        private void createChartAnsparphase(VersorgungswegRente versorgungsweg, string varWeg, bool usemonatswerte)
        {
            if (versorgungsweg != null)
            {
                // The five legend labels are passed to the chart factory in this order along with
                // the savings-phase data.
                IListJN<string> legende = new ListJN<string>();
                legende.add("Nettobeiträge");
                legende.add("Steuerersparnis");
                legende.add("sonstige Förderung");
                legende.add("Sozialversicherungsersparnis");
                legende.add("Arbeitgeberförderung");

                // usemonatswerte is passed through unchanged; the other two boolean arguments are
                // fixed to false here.
                Chart chart = ChartFactory.createBarChartAnsparphase(versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphase(),
                                                      usemonatswerte,
                                                      false,
                                                      legende,
                                                      false);
                // The chart is exported to an image 600 wide and 300 high, and the bytes are
                // placed only if the tag is present in the template.
                byte[] chartGrafik = TeeChartUtil.exportChart(chart, 600, 300);
                this.setTxCGrafikIfExists("<IMAGE_Ansparjahre" + varWeg + ">", chartGrafik);
            }
        }
    }
}
