/*
 * Fills the investment-wishes section of a report template from one customer's scenario data.
 * PrintData takes the customer from the report base object and writes into named placeholders of
 * the form <var...>. It hides or shows conditional blocks, sets one answer sentence per question,
 * places traffic-light images for four pension products against seven questions, and ticks the
 * chosen option of each question. It also fills product verdicts, a strategy label and a drawn
 * layer-model picture. The public static helpers map a boolean or an Eignung rating to an image
 * resource name, which PrintData passes to ResourceHelper to load the picture.
 */
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using static Common_Core.Model.SzenarioDaten.Anlagewuensche;
using Common_Core.Util;
using Common_Print.Components.Schichtenmodell;
using Common_Print.TextGenerators;
using System.Drawing;
using System.Drawing.Imaging;

namespace Common_Print.TextGeneratorSubKlassen
{
	/// <summary>
	/// Between calls it keeps only the customer captured by the last PrintData run; the static
	/// helpers work without an instance.
	/// </summary>
	public sealed class ReportAnlagewuensche
	{
		/// <summary>
		/// Set at the start of PrintData and read through getKunde by every later step; it stays
		/// null until PrintData has run.
		/// </summary>
		private Kunde kunde;
		/// <summary>
		/// Resource name for the grey light, returned by GetWUZAmpelAsIMGString for any rating
		/// other than Pro, Neutral or Contra; unlike the red, yellow and green getters it is
		/// private.
		/// </summary>
		private static string GetFilePathAmpelGrau()
		{
			return "GRAU.png";
		}
		/// <summary>
		/// Returns the cached customer, so every read during one PrintData run goes back to the
		/// same customer object.
		/// </summary>
		private Kunde getKunde()
		{
			return this.kunde;
		}
		/// <summary>
		/// All output goes through the report object passed in. The customer has to be read from it
		/// first, because every later step goes through getKunde.
		/// </summary>
		public void PrintData(TXTextGenReportBasis textGenReportBasis)
		{
			// Caches the customer for the rest of this call; a later call with another report
			// object replaces it.
			this.kunde = textGenReportBasis.getKunde();
			// The third argument means hide, so the legend between the two markers is removed
			// unless isAlleFragenBeantwortet returns true.
			textGenReportBasis.hideTxCTextConditional("<varAuswahlLegendeStart>", "<varAuswahlLegendeEnde>", !this.getKunde().getSzenario().getAnlagewuensche().isAlleFragenBeantwortet());
			// The detail block is removed only when isEineFrageBeantwortet returns false, so the
			// two blocks can differ: if that call is true but isAlleFragenBeantwortet is false,
			// the details stay and the legend goes.
			textGenReportBasis.hideTxCTextConditional("<varAnlagewuenscheDetailauswertungAnzeigeStart>", "<varAnlagewuenscheDetailauswertungAnzeigeEnde>", !this.getKunde().getSzenario().getAnlagewuensche().isEineFrageBeantwortet());
			// Question 1 has three answer states; any other status, including an unanswered one,
			// falls to default and prints the no-recommendation sentence. Example:
			// AUSZAHLUNG_IN_KAPITAL sets <varWUZ1Antwort> to the Kapital sentence.
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage1())
			{
			case STATUS.AUSZAHLUNG_IN_RENTE:
				textGenReportBasis.setTxCTextIfExists("<varWUZ1Antwort>", "Ihre bevorzugte Leistung im Ruhestand: Rente");
				break;
			case STATUS.AUSZAHLUNG_IN_KAPITAL:
				textGenReportBasis.setTxCTextIfExists("<varWUZ1Antwort>", "Ihre bevorzugte Leistung im Ruhestand: Kapital");
				break;
			case STATUS.AUSZAHLUNG_IN_RENTE_UND_KAPITAL:
				textGenReportBasis.setTxCTextIfExists("<varWUZ1Antwort>", "Ihre bevorzugte Leistung im Ruhestand: Rente und Kapital");
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ1Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			// Questions 2 to 5 and 7 share the SEHR_WICHTIG / WENIGER_WICHTIG pair of statuses,
			// and each writes to its own numbered placeholder, here <varWUZ2Antwort>.
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage2())
			{
			case STATUS.SEHR_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ2Antwort>", "Der Kapitalrückfluss im Todesfall ist Ihnen sehr wichtig.");
				break;
			case STATUS.WENIGER_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ2Antwort>", "Der Kapitalrückfluss im Todesfall ist Ihnen weniger wichtig.");
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ2Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage3())
			{
			case STATUS.SEHR_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ3Antwort>", "Die Vererbbarkeit außerhalb des Familienkreises ist Ihnen sehr wichtig.");
				break;
			case STATUS.WENIGER_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ3Antwort>", "Die Vererbbarkeit außerhalb des Familienkreises ist Ihnen weniger wichtig.");
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ3Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage4())
			{
			case STATUS.SEHR_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ4Antwort>", "Die freie Verfügbarkeit des Geldes ist Ihnen sehr wichtig.");
				break;
			case STATUS.WENIGER_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ4Antwort>", "Die freie Verfügbarkeit des Geldes ist Ihnen weniger wichtig.");
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ4Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage5())
			{
			case STATUS.SEHR_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ5Antwort>", "Der Schutz der Altersvorsorge vor Hartz IV ist Ihnen sehr wichtig.");
				break;
			case STATUS.WENIGER_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ5Antwort>", "Der Schutz der Altersvorsorge vor Hartz IV ist Ihnen weniger wichtig.");
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ5Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			// Question 6 uses its own pair of statuses, comparing subsidies with flexibility,
			// instead of the importance pair.
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage6())
			{
			case STATUS.FOERDERUNG_WICHTIGER_ALS_FLEXIBILITAET:
				textGenReportBasis.setTxCTextIfExists("<varWUZ6Antwort>", "Ihnen sind staatliche Förderungen wichtiger als Flexibilität.");
				break;
			case STATUS.FOERDERUNG_NICHT_WICHTIGER_ALS_FLEXIBILITAET:
				textGenReportBasis.setTxCTextIfExists("<varWUZ6Antwort>", "Ihnen sind staatliche Förderungen nicht wichtiger als Flexibilität.");
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ6Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			// Unlike the other questions, the question 7 sentences come from getters on the
			// Anlagewuensche object rather than fixed literals, so their wording is defined there.
			switch (this.getKunde().getSzenario().getAnlagewuensche().getFrage7())
			{
			case STATUS.SEHR_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ7Antwort>", this.getKunde().getSzenario().getAnlagewuensche().getText_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG());
				break;
			case STATUS.WENIGER_WICHTIG:
				textGenReportBasis.setTxCTextIfExists("<varWUZ7Antwort>", this.getKunde().getSzenario().getAnlagewuensche().getText_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG());
				break;
			default:
				textGenReportBasis.setTxCTextIfExists("<varWUZ7Antwort>", "Frage ist unbeantwortet, keine Empfehlung möglich.");
				break;
			}
			// This group forms a grid of four product types, each with seven per-question lights
			// and one overall light. getEignung receives the question's answer, the product type
			// and the question number. The number must match the question getter (getFrage3 with
			// 3), or a light is rated against the wrong question. The placeholder suffixes _PR,
			// _RR, _BAV and _BR select the product column.
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage1(), Rententyp.PrivateRente, 1)), "<varAmpelKap_PR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage2(), Rententyp.PrivateRente, 2)), "<varAmpelLiT_PR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage3(), Rententyp.PrivateRente, 3)), "<varAmpelVEK_PR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage4(), Rententyp.PrivateRente, 4)), "<varAmpelVV_PR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage5(), Rententyp.PrivateRente, 5)), "<varAmpelHartzIV_PR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage6(), Rententyp.PrivateRente, 6)), "<varAmpelFvsF_PR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage7(), Rententyp.PrivateRente, 7)), "<varAmpelUvAG_PR>");
			// The overall private-pension light uses the product's combined rating from
			// getPrivateVersorgung, not a per-question result.
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung()), "<varAmpel_PR>");
			// The same seven questions rated for the Riester type; these placeholders end in _RR
			// and the column closes with the getRiesterRente overall light.
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage1(), Rententyp.RiesterRente, 1)), "<varAmpelKap_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage2(), Rententyp.RiesterRente, 2)), "<varAmpelLiT_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage3(), Rententyp.RiesterRente, 3)), "<varAmpelVEK_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage4(), Rententyp.RiesterRente, 4)), "<varAmpelVV_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage5(), Rententyp.RiesterRente, 5)), "<varAmpelHartzIV_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage6(), Rententyp.RiesterRente, 6)), "<varAmpelFvsF_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage7(), Rententyp.RiesterRente, 7)), "<varAmpelUvAG_RR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente()), "<varAmpel_RR>");
			// Company pension column: placeholders end in _BAV and its overall light comes from
			// getBetrieblichAlterversorgung.
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage1(), Rententyp.BetrieblicheAltersversorgung, 1)), "<varAmpelKap_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage2(), Rententyp.BetrieblicheAltersversorgung, 2)), "<varAmpelLiT_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage3(), Rententyp.BetrieblicheAltersversorgung, 3)), "<varAmpelVEK_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage4(), Rententyp.BetrieblicheAltersversorgung, 4)), "<varAmpelVV_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage5(), Rententyp.BetrieblicheAltersversorgung, 5)), "<varAmpelHartzIV_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage6(), Rententyp.BetrieblicheAltersversorgung, 6)), "<varAmpelFvsF_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage7(), Rententyp.BetrieblicheAltersversorgung, 7)), "<varAmpelUvAG_BAV>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung()), "<varAmpel_BAV>");
			// Basisrente column: placeholders end in _BR, and the last call of the group takes its
			// overall light from getBasisrente.
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage1(), Rententyp.Basisrente, 1)), "<varAmpelKap_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage2(), Rententyp.Basisrente, 2)), "<varAmpelLiT_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage3(), Rententyp.Basisrente, 3)), "<varAmpelVEK_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage4(), Rententyp.Basisrente, 4)), "<varAmpelVV_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage5(), Rententyp.Basisrente, 5)), "<varAmpelHartzIV_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage6(), Rententyp.Basisrente, 6)), "<varAmpelFvsF_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getEignung(this.getKunde().getSzenario().getAnlagewuensche().getFrage7(), Rententyp.Basisrente, 7)), "<varAmpelUvAG_BR>");
			textGenReportBasis.AddImage(BaseUIPrint.Util.Ampeleignung.getAmpel(this.getKunde().getSzenario().getAnlagewuensche().getBasisrente()), "<varAmpel_BR>");
			// True only when none of the four combined ratings is Eignung.Keine, so a single
			// unrated product makes it false. Example: Pro, Neutral, Contra and Keine gives false.
			bool alleBewertet = this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung() != Eignung.Keine && this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente() != Eignung.Keine && this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung() != Eignung.Keine && this.getKunde().getSzenario().getAnlagewuensche().getBasisrente() != Eignung.Keine;
			// The value is negated because this call takes "hide" as its argument. When all four
			// products are rated, the block stays visible.
			textGenReportBasis.hideTxCTextConditional("<varAnlagewuenscheAusgefuelltStart>", "<varAnlagewuenscheAusgefuelltEnde>", !alleBewertet);
			// When not all products are rated, the verdict and daher/dennoch placeholders are not
			// written at all, while the call above hides the block around them.
			if (alleBewertet)
			{
				// Each verdict text comes from EnumTextPairProvider for the product's Eignung
				// value, so the wording lives with that enum mapping rather than here.
				textGenReportBasis.setTxCTextIfExists("<varErgebnisAnlagewuenscheBasisrente>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getKunde().getSzenario().getAnlagewuensche().getBasisrente()).getText());
				textGenReportBasis.setTxCTextIfExists("<varErgebnisAnlagewuenscheBAV>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung()).getText());
				textGenReportBasis.setTxCTextIfExists("<varErgebnisAnlagewuenscheRiester>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente()).getText());
				textGenReportBasis.setTxCTextIfExists("<varErgebnisAnlagewuenschePrivateRente>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung()).getText());
				// Picks between the connectives daher and dennoch by whether the product's rating
				// is exactly Pro; Neutral and Contra lead to the same choice.
				textGenReportBasis.setTxCTextConditional("<varUmsetzungBasisrenteDaherDennoch>", this.getKunde().getSzenario().getAnlagewuensche().getBasisrente() == Eignung.Pro, "daher", "dennoch");
				textGenReportBasis.setTxCTextConditional("<varUmsetzungBAVDaherDennoch>", this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung() == Eignung.Pro, "daher", "dennoch");
				textGenReportBasis.setTxCTextConditional("<varUmsetzungRiesterDaherDennoch>", this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente() == Eignung.Pro, "daher", "dennoch");
				textGenReportBasis.setTxCTextConditional("<varUmsetzungPrivateRenteDaherDennoch>", this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung() == Eignung.Pro, "daher", "dennoch");
			}
			// Each option of each question gets its own mark image: CrossSet when the stored
			// answer equals that option, CrossNotSet otherwise. Example: if getFrage1 returns
			// AUSZAHLUNG_IN_KAPITAL, <varWUZ1b> gets CrossSet.png and <varWUZ1a> and <varWUZ1c>
			// get CrossNotSet.png. An unanswered question leaves all its options unticked.
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ1a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage1() == STATUS.AUSZAHLUNG_IN_RENTE))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ1b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage1() == STATUS.AUSZAHLUNG_IN_KAPITAL))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ1c>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage1() == STATUS.AUSZAHLUNG_IN_RENTE_UND_KAPITAL))));
			// From question 2 on, suffix a belongs to the first status of the pair and b to the
			// second, in the same order as the switch cases above.
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ2a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage2() == STATUS.SEHR_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ2b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage2() == STATUS.WENIGER_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ3a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage3() == STATUS.SEHR_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ3b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage3() == STATUS.WENIGER_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ4a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage4() == STATUS.SEHR_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ4b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage4() == STATUS.WENIGER_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ5a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage5() == STATUS.SEHR_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ5b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage5() == STATUS.WENIGER_WICHTIG))));
			// Question 6 compares against its own subsidy statuses; a is the subsidy-preferred
			// answer and b the opposite.
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ6a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage6() == STATUS.FOERDERUNG_WICHTIGER_ALS_FLEXIBILITAET))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ6b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage6() == STATUS.FOERDERUNG_NICHT_WICHTIGER_ALS_FLEXIBILITAET))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ7a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage7() == STATUS.SEHR_WICHTIG))));
			textGenReportBasis.setTxCGrafikIfExists("<varWUZ7b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getFrage7() == STATUS.WENIGER_WICHTIG))));
			// These recommendation lights number the products in a different order than the grid
			// above: 1 Basisrente, 2 company pension, 3 Riester, 4 private pension. A rating of
			// Keine, or any other unrated value, shows the grey image.
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfWUZ1>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getBasisrente()))));
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfWUZ2>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung()))));
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfWUZ3>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente()))));
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfWUZ4>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung()))));
			// The three legend images are fixed and do not depend on customer data; the legend has
			// no grey entry.
			textGenReportBasis.setTxCGrafikIfExists("<varAmpelRot>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetFilePathAmpelRot())));
			textGenReportBasis.setTxCGrafikIfExists("<varAmpelGelb>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetFilePathAmpelGelb())));
			textGenReportBasis.setTxCGrafikIfExists("<varAmpelGruen>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetFilePathAmpelGruen())));
			// Starts empty, so an Anlagestrategie outside Klasse1 to Klasse5 writes an empty
			// string to the placeholder.
			string wUZAnlagestartegie = string.Empty;
			// Each strategy class is shown by the label from the user settings singleton, so the
			// printed name follows the configuration, not this code.
			if (this.getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.Klasse1)
			{
				wUZAnlagestartegie = Common_Core.UserConfig.UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse1Anlagestrategie();
			}
			else if (this.getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.Klasse2)
			{
				wUZAnlagestartegie = Common_Core.UserConfig.UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse2Anlagestrategie();
			}
			else if (this.getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.Klasse3)
			{
				wUZAnlagestartegie = Common_Core.UserConfig.UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse3Anlagestrategie();
			}
			else if (this.getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.Klasse4)
			{
				wUZAnlagestartegie = Common_Core.UserConfig.UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse4Anlagestrategie();
			}
			else if (this.getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.Klasse5)
			{
				wUZAnlagestartegie = Common_Core.UserConfig.UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse5Anlagestrategie();
			}
			textGenReportBasis.setTxCTextIfExists("<varWUZAnlagestartegie>", wUZAnlagestartegie);
			// Builds the layer-model picture. The four product ratings are passed in first, then
			// colours, fonts and layout, and getAsImage renders the result.
			SchichtenmodellDraw schichtenmodellDraw = new SchichtenmodellDraw();
			// The statutory pension text comes from the prospect's mandatory coverage, not from
			// the Anlagewuensche data.
			schichtenmodellDraw.setGesetzlicheRenteText(this.getKunde().getInteressent().getPflichtversorgung());
			schichtenmodellDraw.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung(), Common_Print.Components.VorsorgeHaus.EnumVorsorgeprodukt.PrivateVersorgung);
			schichtenmodellDraw.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente(), Common_Print.Components.VorsorgeHaus.EnumVorsorgeprodukt.RiesterRente);
			schichtenmodellDraw.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung(), Common_Print.Components.VorsorgeHaus.EnumVorsorgeprodukt.BetrieblicheAltersversorgung);
			schichtenmodellDraw.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getBasisrente(), Common_Print.Components.VorsorgeHaus.EnumVorsorgeprodukt.Basisrente);
			// The statutory pension is always given Keine, so its layer never carries a rating,
			// whatever the customer answered.
			schichtenmodellDraw.setEignung(Eignung.Keine, Common_Print.Components.VorsorgeHaus.EnumVorsorgeprodukt.GesetzlicheRente);
			// NoWrap keeps each layer text on a single line inside the drawing.
			schichtenmodellDraw.setDarstellungSchichtenTexte(new StringFormat(StringFormatFlags.NoWrap));
			schichtenmodellDraw.setColorKopf(Color.DimGray);
			schichtenmodellDraw.setColorSchichten(Color.Gray);
			schichtenmodellDraw.setColorTextEbenen(Color.Black);
			schichtenmodellDraw.setColorTextKopf(Color.White);
			schichtenmodellDraw.setColorTextSchichten(Color.White);
			// Head, level and layer texts use the same bold Arial at 8.25 points; only their
			// colours differ.
			schichtenmodellDraw.setFontKopf(new Font(new FontFamily("Arial"), 8.25f, FontStyle.Bold));
			schichtenmodellDraw.setFontEbenen(new Font(new FontFamily("Arial"), 8.25f, FontStyle.Bold));
			schichtenmodellDraw.setFontSchichten(new Font(new FontFamily("Arial"), 8.25f, FontStyle.Bold));
			// Whether the second layer is drawn split follows the scenario's isZweiteSchichtTeilen
			// flag.
			schichtenmodellDraw.setZweiteSchichtAufteilen(this.getKunde().getSzenario().getAnlagewuensche().isZweiteSchichtTeilen());
			// Rendered at 600 by 250 pixels.
			Image asImage = schichtenmodellDraw.getAsImage(600, 250);
			// The bitmap is turned into BMP bytes by ImageUtil and then given to the same
			// graphic-placeholder call used for the resource images.
			textGenReportBasis.setTxCGrafikIfExists("<IMAGE_Schichtenmodell>", Common_Print.Util.ImageUtil.ImageToByteArray(asImage, ImageFormat.Bmp));
		}
		/// <summary>
		/// Returns the resource name for a ticked or an empty option box; PrintData passes it to
		/// ResourceHelper.getResourceImage.
		/// </summary>
		public static string GetWUZRadioButtonAsIMGString(bool isChecked)
		{
			if (isChecked)
			{
				return "CrossSet.png";
			}
			return "CrossNotSet.png";
		}
		/// <summary>
		/// Maps a rating to a light: Pro gives green, Neutral yellow, Contra red, and any other
		/// value, such as Keine, grey. The checks run in that order and the first match returns.
		/// </summary>
		public static string GetWUZAmpelAsIMGString(Eignung eignung)
		{
			if (eignung == Eignung.Pro)
			{
				return ReportAnlagewuensche.GetFilePathAmpelGruen();
			}
			if (eignung == Eignung.Neutral)
			{
				return ReportAnlagewuensche.GetFilePathAmpelGelb();
			}
			if (eignung == Eignung.Contra)
			{
				return ReportAnlagewuensche.GetFilePathAmpelRot();
			}
			return ReportAnlagewuensche.GetFilePathAmpelGrau();
		}
		/// <summary>
		/// The red, yellow and green names are public and are used both by GetWUZAmpelAsIMGString
		/// and for the fixed legend images in PrintData.
		/// </summary>
		public static string GetFilePathAmpelRot()
		{
			return "KREUZROT.png";
		}
		public static string GetFilePathAmpelGelb()
		{
			return "HAKENGELB.png";
		}
		public static string GetFilePathAmpelGruen()
		{
			return "HAKENGRUEN.png";
		}
	}
}
