/*
 * Fills a report template with the detail analysis for one Wohn-Riester contract type and one
 * selected phase: saving, loan or taxation. The constructor fixes the contract type, the selected
 * phase and the scenario taken from the base class's customer, and getFilePathVorlage names the
 * template file. The overridden ErsetzeTextvariablen runs the base replacements first, then
 * resolves the start/end markers of every phase/contract tab, then calls at most one phase filler.
 * Each filler turns the scenario's per-year rows into column strings with one line per year and
 * writes them, plus totals, into the placeholders.
 */
using System;
using System.Text;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Tool_Core.WRR.Model.SzenarioDaten;
using Common_Print.TextGenerators;

namespace Tool_Print.WRR.Print
{
	public class TXTextGenReportDetailanalysenWRR : TXTextGenReportBasis
	{
		/// <summary>
		/// Contract type chosen by the caller; it selects which tab keeps a non-matching flag,
		/// which per-year lists the scenario returns and, in the saving and taxation phases, which
		/// amounts are written.
		/// </summary>
		private readonly WohnRiesterVertragsart wohnRiesterVertragsart;
		/// <summary>
		/// Selected phase; ErsetzeTextvariablen compares it with three values, and any other value
		/// fills no phase data at all.
		/// </summary>
		private readonly AuswahlDetailAnalysenWRR wuswahlDetailAnalysenWRR;
		/// <summary>
		/// Scenario cast once in the constructor and shared by all three phase fillers.
		/// </summary>
		private readonly WRRSzenario szenario;

        public TXTextGenReportDetailanalysenWRR(WohnRiesterVertragsart v, AuswahlDetailAnalysenWRR auswahl)
		{
			wohnRiesterVertragsart = v;
			wuswahlDetailAnalysenWRR = auswahl;
		    // The explicit cast throws InvalidCastException when the customer's scenario is not a
		    // WRRSzenario, so this class can only be built for Wohn-Riester scenarios, and
		    // getKunde must already return a customer while the constructor runs.
		    szenario = (WRRSzenario) getKunde().getSzenario();
		}

		public override string getFilePathVorlage()
		{
			// The directory is joined to the file name with no separator, so the configured
			// templates path has to end with one; e.g. "Vorlagen\" gives
			// "Vorlagen\ReportvorlageCommonDetailanalysenWRR.doc".
			string vorlagenVerzeichnis = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates();
			return String.Format("{0}ReportvorlageCommonDetailanalysenWRR.doc", vorlagenVerzeichnis);
		}

		protected override void ErsetzeTextvariablen()
		{
			// Base replacements run first, then the tab markers are resolved, and only after that
			// is the phase data written.
			base.ErsetzeTextvariablen();
			// Each start/end marker pair brackets one tab of the template; ausblenden is true only
			// when both the tab's contract type and its phase match the selection, and its
			// negation is passed on, so the flag is true for every tab except the matching one.
			// Example: RiesterRentenVertrag with DarlehensphaseWohnRiester passes false only at
			// the RiesterRentenVertrag loan-phase markers.
			bool ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_ohne_Riester && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.AnsparphaseWohnRiester;
            this.hideTxCTextConditional("<varReiterAnsparphaseBausparvertragOhneRiesterAnzeigeStart>", "<varReiterAnsparphaseBausparvertragOhneRiesterAnzeigeEnde>", !ausblenden);
			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_mit_Riester && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.AnsparphaseWohnRiester;
            this.hideTxCTextConditional("<varReiterAnsparphaseBausparvertragMitRiesterAnzeigeStart>", "<varReiterAnsparphaseBausparvertragMitRiesterAnzeigeEnde>", !ausblenden);
            
			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.RiesterRentenVertrag && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.AnsparphaseWohnRiester;
            this.hideTxCTextConditional("<varReiterAnsparphaseRiesterRentenVertragAnzeigeStart>", "<varReiterAnsparphaseRiesterRentenVertragAnzeigeEnde>", !ausblenden);

			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_ohne_Riester && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.DarlehensphaseWohnRiester;
            this.hideTxCTextConditional("<varReiterDarlehensphaseBausparvertragOhneRiesterAnzeigeStart>", "<varReiterDarlehensphaseBausparvertragOhneRiesterAnzeigeEnde>", !ausblenden);
			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_mit_Riester && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.DarlehensphaseWohnRiester;
            this.hideTxCTextConditional("<varReiterDarlehensphaseBausparvertragMitRiesterStart>", "<varReiterDarlehensphaseBausparvertragMitRiesterEnde>", !ausblenden);

			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.RiesterRentenVertrag && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.DarlehensphaseWohnRiester;
            this.hideTxCTextConditional("<varReiterDarlehensphaseRiesterRentenVertragStart>", "<varReiterDarlehensphaseRiesterRentenVertragEnde>", !ausblenden);

			// The taxation phase has tabs for the two Riester variants only; Bauspar_ohne_Riester
			// has no taxation tab.
			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_mit_Riester && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.Besteuerungsphase;
            this.hideTxCTextConditional("<varReiterBesteuerungsphaseBausparvertragMitRiesterStart>", "<varReiterBesteuerungsphaseBausparvertragMitRiesterEnde>", !ausblenden);

			ausblenden = wohnRiesterVertragsart == WohnRiesterVertragsart.RiesterRentenVertrag && wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.Besteuerungsphase;
            this.hideTxCTextConditional("<varReiterBesteuerungsphaseRiesterRentenVertragStart>", "<varReiterBesteuerungsphaseRiesterRentenVertragEnde>", !ausblenden);

			// The three checks are independent but compare a single value, so at most one filler
			// runs.
			if(wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.AnsparphaseWohnRiester)
				setAnsparphase();

			if (wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.DarlehensphaseWohnRiester)
				setDarlehenspahse();

			if (wuswahlDetailAnalysenWRR == AuswahlDetailAnalysenWRR.Besteuerungsphase)
				setRentenphase();

            // Applies to every phase and contract type: this block's flag is whether the saving
            // phase has zero duration, the same test the fillers use when choosing their phase
            // titles.
            this.hideTxCTextConditional("<varAnsparphaseGroeßerNullStart>", "<varAnsparphaseGroeßerNullEnde>", (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0));
		}

		private void setAnsparphase()
		{
			// Per-year rows for the selected contract type; an empty list leaves every column
			// string empty.
			var listeAnsparphase = szenario.getAnsparphaseWohnRiester(wohnRiesterVertragsart);

			var strJahr = new StringBuilder();
			var strSparleistung = new StringBuilder();
			var strKapitalWert = new StringBuilder();
			// umbruch is empty for the first row and a newline from the second row on, so each
			// column becomes one string with one line per year and no leading or trailing break;
			// e.g. years 2020 and 2021 give "2020" + NewLine + "2021".
			var umbruch = string.Empty;
			var i = 0;

			var strSparleistungMaximalFoerderbar = new StringBuilder();
			var strZulagen = new StringBuilder();
			var strEigenBeitrag = new StringBuilder();
			var strSteuerersparnis = new StringBuilder();
			var strNetobeitrag = new StringBuilder();

			foreach (var ansparphaseWohnRiester in listeAnsparphase)
			{
				if (i > 0)
					umbruch = Environment.NewLine;

				// All eight columns are built for every contract type, though five of them are
				// written below only for the Riester types.
				strJahr.Append(string.Format("{0}{1}", umbruch, ansparphaseWohnRiester.getJahr()));
				strSparleistung.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getSparleistung()));
				strSparleistungMaximalFoerderbar.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getSparleistungMaximalFoerderbar()));
				strZulagen.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getZulagen()));
				strEigenBeitrag.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getEigenbeitrag()));
				strSteuerersparnis.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getSteuerersparnis()));
				strNetobeitrag.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getNettobeitrag()));
				strKapitalWert.Append(umbruch + FormatJN.EUROWert(ansparphaseWohnRiester.getKapitalWert()));
				i += 1;
			}

			// Table
			setTxCTextIfExists("<varTabJahrAnsparphase>", strJahr.ToString());
			// Year, saving amount and capital value are written for every contract type.
			setTxCTextIfExists("<varTabSparleistungAnsparphase>", strSparleistung.ToString());
			setTxCTextIfExists("<varTabEigenkapitalwert>", strKapitalWert.ToString());

			// Bausparsumme
			if (wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_ohne_Riester)
			{
				// Only the contract without Riester fills its own Bausparsumme placeholder.
				setTxCTextIfExists("<varBausparsumme_{BausparvertragOhneRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBausparsumme_BausparvertragOhneRiester()));
			}

			if (wohnRiesterVertragsart != WohnRiesterVertragsart.Bauspar_ohne_Riester)
			{
				// RiesterRentenVertrag also takes this branch, so it reports the Bausparsumme of
				// the Riester savings contract.
				setTxCTextIfExists("<varBausparsumme_{BausparvertragMitRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBausparsumme_BausparvertragMitRiester()));

				// The subsidy columns (maximum subsidised saving, allowances, own contribution,
				// tax saving, net contribution) are written only for the two Riester types.
				setTxCTextIfExists("<varTabSparleistungMaximalFoerderbar>", strSparleistungMaximalFoerderbar.ToString());
				setTxCTextIfExists("<varTabZulagenAnsparphase>", strZulagen.ToString());
				setTxCTextIfExists("<varTabEigenbeitragAnsparphase>", strEigenBeitrag.ToString());
				setTxCTextIfExists("<varTabSteuerersparnisAnsparphase>", strSteuerersparnis.ToString());
				setTxCTextIfExists("<varTabNettobeitragAnsparphase>", strNetobeitrag.ToString());

				// Ansparphase: Summen
				var ansparphaseSummeWohnRiester = szenario.getAnsparphaseSummeWohnRiester(wohnRiesterVertragsart);
				// Totals come from a separate scenario query for the contract type rather than
				// from summing the rows built above.
				setTxCTextIfExists("<varSummeSparleistungAnsparphase>", FormatJN.EUROWert(ansparphaseSummeWohnRiester.getSummeSparleistung()));
				setTxCTextIfExists("<varSummeZulagenAnsparphase>", FormatJN.EUROWert(ansparphaseSummeWohnRiester.getSummeZulagen()));
				setTxCTextIfExists("<varSummeEigenbeitragAnsparphase>", FormatJN.EUROWert(ansparphaseSummeWohnRiester.getSummeEigenbeitrag()));
				setTxCTextIfExists("<varSummeSteuerersparnisAnsparphase>", FormatJN.EUROWert(ansparphaseSummeWohnRiester.getSummeSteuerersparnis()));
				setTxCTextIfExists("<varSummeNettobeitragAnsparphase>", FormatJN.EUROWert(ansparphaseSummeWohnRiester.setSummeNettobeitrag()));
			}
		}

		/// <summary>
		/// Writes the loan amounts of all three contract types whatever type is selected, then the
		/// per-year loan table and totals for the selected type, and finally the two titles that
		/// depend on the saving duration.
		/// </summary>
		private void setDarlehenspahse()
		{
			// ###### Darlehensphase, per Jahr ######

			setTxCTextIfExists("<varBauspardarlehen_{BausparvertragOhneRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragOhneRiester()));
			setTxCTextIfExists("<varBankdarlehen_{BausparvertragOhneRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragOhneRiester()));

			setTxCTextIfExists("<varBauspardarlehen_{BausparvertragMitRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragMitRiester()));
			setTxCTextIfExists("<varBankdarlehen_{BausparvertragMitRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragMitRiester()));

			setTxCTextIfExists("<varBankdarlehen_{RiesterRentenVertrag}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBankdarlehen_RiesterRentenVertrag()));

			// Per-year loan rows for the selected contract type; its nine columns are built with
			// the same newline scheme as the saving phase.
			var listeDarlehensphaseWohnRiester = szenario.getDarlehensphaseWohnRiester(wohnRiesterVertragsart);

			var strJahr = new StringBuilder();
			var strTilgungBauspardarlehen = new StringBuilder();
			var strZinslastBauspardarlehen = new StringBuilder();
			var strTilgungBankdarlehen = new StringBuilder();
			var strZinslastBankdarlehen = new StringBuilder();
			var strEigenerFinanzierungsaufwandDarlehensphase = new StringBuilder();
			var strRiesterFoerderungDarlehensphase = new StringBuilder();
			var strStandWohnfoerderkonto = new StringBuilder();
			var strSparleistungDarlehensphase = new StringBuilder();
			var umbruch = string.Empty;
			var i = 0;

			foreach (var darlehensphaseWohnRiester in listeDarlehensphaseWohnRiester)
			{
				if (i > 0)
					umbruch = Environment.NewLine;

				strJahr.Append(string.Format("{0}{1}", umbruch, darlehensphaseWohnRiester.getJahr()));
				strTilgungBauspardarlehen.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getTilgungBauspardarlehen()));
				strZinslastBauspardarlehen.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getZinslastBauspardarlehen()));
				strTilgungBankdarlehen.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getTilgungBankdarlehen()));
				strZinslastBankdarlehen.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getZinslastBankdarlehen()));
				strEigenerFinanzierungsaufwandDarlehensphase.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getEigenerFinanzierungsaufwandDarlehensphase()));
				strRiesterFoerderungDarlehensphase.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getRiesterFoerderungDarlehensphase()));
				strStandWohnfoerderkonto.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getStandWohnfoerderkonto()));
				strSparleistungDarlehensphase.Append(umbruch + FormatJN.EUROWert(darlehensphaseWohnRiester.getSparleistungDarlehensphase()));
				i += 1;
			}

			// Darlehensphase: Table
			setTxCTextIfExists("<varTabJahrDarlehensphase>", strJahr.ToString());
			// Each column string keeps the list's year order, so the lines of all columns line up
			// row by row.
			setTxCTextIfExists("<varTabTilgungBauspardarlehen>", strTilgungBauspardarlehen.ToString());
			setTxCTextIfExists("<varTabZinslastBauspardarlehen>", strZinslastBauspardarlehen.ToString());
			setTxCTextIfExists("<varTabTilgungBankdarlehen>", strTilgungBankdarlehen.ToString());
			setTxCTextIfExists("<varTabZinslastBankdarlehen>", strZinslastBankdarlehen.ToString());
			setTxCTextIfExists("<varTabEigenerFinanzierungsaufwandDarlehensphase>", strEigenerFinanzierungsaufwandDarlehensphase.ToString());
			setTxCTextIfExists("<varTabRiesterFoerderungDarlehensphase>", strRiesterFoerderungDarlehensphase.ToString());
			setTxCTextIfExists("<varTabStandWohnfoerderkonto>", strStandWohnfoerderkonto.ToString());
			setTxCTextIfExists("<varTabSparleistungDarlehensphase>", strSparleistungDarlehensphase.ToString());

			// Summe
			var darlehensphaseSummeWohnRiester = szenario.getDarlehensphaseSummeWohnRiester(wohnRiesterVertragsart);
			// Seven totals are written; the year and the housing subsidy account balance columns
			// get none.
			setTxCTextIfExists("<varSummeTilgungBauspardarlehen>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getBauspardarlehen()));
			setTxCTextIfExists("<varSummeZinslastBauspardarlehen>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getSummeZinslastBauspardarlehen()));
			setTxCTextIfExists("<varSummeTilgungBankdarlehen>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getBankdarlehen()));
			setTxCTextIfExists("<varSummeZinslastBankdarlehen>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getSummeZinslastBankdarlehen()));
			setTxCTextIfExists("<varSummeEigenerFinanzierungsaufwandDarlehensphase>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getSummeEigenerFinanzierungsaufwandDarlehensphase()));
			setTxCTextIfExists("<varSummeRiesterFoerderungDarlehensphase>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getSummeRiesterFoerderungDarlehensphase()));
			setTxCTextIfExists("<varSummeSparleistungDarlehensphase>", FormatJN.EUROWert(darlehensphaseSummeWohnRiester.getSummeSparleistungDarlehensphase()));

			// Darlehensphase: Sonderfall Ansparphase = 0
			setTxCTextConditional("<varBezeichnungDarlehensphase_{BausparvertragOhneRiester}>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0, "Darlehensphase Finanzierung ohne Riester-Förderung", "Darlehensphase Baufinanzierung mit Bausparvertrag (ohne Wohn-Riester)");
			setTxCTextConditional("<varBezeichnungDarlehensphase_{BausparvertragMitRiester}>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0, "Darlehensphase Finanzierung mit Riester-Förderung", "Darlehensphase Baufinanzierung mit Riester-Bausparvertrag");
		}

		/// <summary>
		/// Writes the taxation table and the discounted tax total for the selected type, and the
		/// title of the Riester savings-contract tab.
		/// </summary>
		private void setRentenphase()
		{
			// Year plus three columns, built with the same newline scheme as the other phases.
			var listeRentenphaseWohnRiester = szenario.getRentenphaseWohnRiester(wohnRiesterVertragsart);
			var strJahr = new StringBuilder();
			var strZuVersteuernderRiesterBetrag = new StringBuilder();
			var strRiesterSteuer = new StringBuilder();
			var strRiesterSteuerungAbgezinst = new StringBuilder();
			var umbruch = string.Empty;
			var i = 0;

			foreach (var rentenphaseWohnRiester in listeRentenphaseWohnRiester)
			{
				if (i > 0)
					umbruch = Environment.NewLine;

				strJahr.Append(string.Format("{0}{1}", umbruch, rentenphaseWohnRiester.getJahr()));
				strZuVersteuernderRiesterBetrag.Append(umbruch + FormatJN.EUROWert(rentenphaseWohnRiester.getZuVersteuernderRiesterBetrag()));
				strRiesterSteuer.Append(umbruch + FormatJN.EUROWert(rentenphaseWohnRiester.getRiesterSteuer()));
				strRiesterSteuerungAbgezinst.Append(umbruch + FormatJN.EUROWert(rentenphaseWohnRiester.getRiesterSteuerungAbgezinst()));
				i += 1;
			} 

			setTxCTextIfExists("<varTabJahrBesteuerungsphase>", strJahr.ToString());
			setTxCTextIfExists("<varTabZuVersteuernderRiesterBetrag>", strZuVersteuernderRiesterBetrag.ToString());
			setTxCTextIfExists("<varTabRiesterSteuer>", strRiesterSteuer.ToString());
			setTxCTextIfExists("<varTabRiesterSteuerungAbgezinst>", strRiesterSteuerungAbgezinst.ToString());

			// Any type other than Bauspar_mit_Riester, including Bauspar_ohne_Riester, takes the
			// RiesterRentenVertrag total; the markers in ErsetzeTextvariablen give
			// Bauspar_ohne_Riester no taxation tab.
			if (wohnRiesterVertragsart == WohnRiesterVertragsart.Bauspar_mit_Riester)
			{
				setTxCTextIfExists("<varSummeRiesterSteuerAbgezinst>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_BausparvertragMitRiester()));
			}
			else
			{
				setTxCTextIfExists("<varSummeRiesterSteuerAbgezinst>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_RiesterRentenVertrag()));
			}

			// Besteuerungsphase: Sonderfall Ansparphase = 0
			setTxCTextConditional("<varBezeichnungBesteuerungsphase_{BausparvertragMitRiester}>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0, "Besteuerungsphase Finanzierung mit Riester-Förderung", "Besteuerungsphase Baufinanzierung mit Riester-Bausparvertrag");
		}
	}
}
