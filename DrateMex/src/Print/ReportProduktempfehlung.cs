/*
 * Fills the product-recommendation section of a report template from a Produktempfehlung, which is
 * only read here. It first picks one of two completeness text blocks and marks radio-button images
 * for two risk questions. It then gives each of four product lines a label and a suitability
 * light. Finally it names three products for the top-ranked line, and shows a suitability light, a
 * text and a "daher"/"dennoch" word for each of three pension types. All output goes through
 * placeholder calls on the passed TXTextGenReportBasis.
 */
namespace DrateMex.Print
{
	using EvnoTo.Model.SzenarioDaten;
	using Common_Base_Calc.Types.Enums;
	using Common_Base.Enums;
	using Common_Core.Util;
	using Common_Print.TextGenerators;
	using Common_Print.TextGeneratorSubKlassen;
	using EvnoTo.Model.Types.Enums;
	using BaseUIPrint.Util;

	/// <summary>
	/// Holds no state, so one instance can print any number of recommendations.
	/// </summary>
	public class ReportProduktempfehlung
	{
		/// <summary>
		/// Writes into textGenReportBasis's current document, so it must run while that generator
		/// is replacing its text variables.
		/// </summary>
		public void PrintData(TXTextGenReportBasis textGenReportBasis, Produktempfehlung produktempfehlung)
		{
			// Beantwortung der Standardfragen
			textGenReportBasis.hideTxCTextConditional("<varBeantwortungFragenProduktempfehlungVollstaendigNeinStart>", "<varBeantwortungFragenProduktempfehlungVollstaendigNeinEnde>", produktempfehlung.isAlleFragenBeantwortet());
			// The two calls get opposite conditions, so for any answer state exactly one of the
			// Nein and Ja blocks has its hide condition true.
			textGenReportBasis.hideTxCTextConditional("<varBeantwortungFragenProduktempfehlungVollstaendigJaStart>", "<varBeantwortungFragenProduktempfehlungVollstaendigJaEnde>", !produktempfehlung.isAlleFragenBeantwortet());

			// Risiko_1
			textGenReportBasis.setTxCGrafikIfExists("<varRisiko1a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(produktempfehlung.getFrage1() == Produktempfehlung.eFrage1.a))));
			// In each trio of images only an option equal to the stored answer gets a true flag
			// and so the selected image. If the answer matches none of a, b and c, all three show
			// unselected.
			textGenReportBasis.setTxCGrafikIfExists("<varRisiko1b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(produktempfehlung.getFrage1() == Produktempfehlung.eFrage1.b))));
			textGenReportBasis.setTxCGrafikIfExists("<varRisiko1c>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(produktempfehlung.getFrage1() == Produktempfehlung.eFrage1.c))));

			// Risiko_4
			textGenReportBasis.setTxCGrafikIfExists("<varRisiko4a>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(produktempfehlung.getFrage2() == Produktempfehlung.eFrage2.a))));
			// These Risiko_4 placeholders take their state from getFrage2, not from a fourth
			// question.
			textGenReportBasis.setTxCGrafikIfExists("<varRisiko4b>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(produktempfehlung.getFrage2() == Produktempfehlung.eFrage2.b))));
			textGenReportBasis.setTxCGrafikIfExists("<varRisiko4c>", textGenReportBasis.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(produktempfehlung.getFrage2() == Produktempfehlung.eFrage2.c))));

			// Both prefixes lack the number and closing bracket, which the loop appends.
			var produktlinieBezeichungIDPrefix = "<varBezeichnungVALBERELProduktlinie";
			var produktlinieEmpfehlungIDPrefix = "<varEmpfehlungVALBERELProduktlinie";

			// The loop casts 0 to 3 to Produktlinie, so basis, spar, privat and rendite must keep
			// those numeric values. Placeholder numbers are one-based: i = 0 fills
			// "<varBezeichnungVALBERELProduktlinie1>". An index with no matching case gets no label,
			// but it still gets a suitability light.
			for (int i = 0; i < 4; i++)
			{
				switch ((Produktlinie)i)
				{
				    case Produktlinie.PRODUKTLINIE1:
						textGenReportBasis.setTxCTextIfExists(produktlinieBezeichungIDPrefix + (i + 1) + ">", "Produkt mit hoher Garantierente");
						break;
				    case Produktlinie.PRODUKTLINIE2:
						textGenReportBasis.setTxCTextIfExists(produktlinieBezeichungIDPrefix + (i + 1) + ">", "Garantieprodukt mit hoher möglicher Rente");
						break;
				    case Produktlinie.PRODUKTLINIE3:
						textGenReportBasis.setTxCTextIfExists(produktlinieBezeichungIDPrefix + (i + 1) + ">", "Ertragsorientiertes Produkt mit teilweiser Garantie");
						break;
				    case Produktlinie.PRODUKTLINIE4:
						textGenReportBasis.setTxCTextIfExists(produktlinieBezeichungIDPrefix + (i + 1) + ">", "Renditestarkes Produkt ohne Garantien");
						break;
				}

				// This runs outside the switch, so every index from 0 to 3 gets a light from its
				// own line's suitability, whatever label it got.
				textGenReportBasis.setTxCGrafikIfExists(produktlinieEmpfehlungIDPrefix + (i + 1) + ">", textGenReportBasis.LoadImageInStream(Ampeleignung.getAmpel(produktempfehlung.getEignungProduktlinie((Produktlinie)i))));
			}

			// Beste Produktschicht
			var bestesProdukt = produktempfehlung.getEignungProduktlinien().get(0).Key;

			// The first entry of getEignungProduktlinien is taken as the best line. If its key
			// matches no case, the three product names stay unset, but the lights and texts below
			// are still written.
			switch (bestesProdukt)
			{
				case Produktlinie.PRODUKTLINIE1:
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht1>", "Garantierter Rentenplan basis");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht2>", "Garantierter Rentenplan bAV");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht3>", "Garantierter Rentenplan privat");
					break;
				case Produktlinie.PRODUKTLINIE2:
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht1>", "GENERATION basic plus (100% FENTATIA-Fonds)");
					// PRODUKTLINIE2 to PRODUKTLINIE4 all use the same layer-2 product. Only the
					// fund share in layers 1 and 3 differs: 100%, 50% or 0%.
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht2>", "GENERATION business");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht3>", "GENERATION private plus (100% FENTATIA-Fonds)");
					break;
				case Produktlinie.PRODUKTLINIE3:
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht1>", "GENERATION basic plus (50% FENTATIA-Fonds)");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht2>", "GENERATION business");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht3>", "GENERATION private plus (50% FENTATIA-Fonds)");
					break;
				case Produktlinie.PRODUKTLINIE4:
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht1>", "GENERATION basic plus (0% FENTATIA-Fonds)");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht2>", "GENERATION business");
					textGenReportBasis.setTxCTextIfExists("<varBestesVALBERELProduktSchicht3>", "GENERATION private plus (0% FENTATIA-Fonds)");
					break;
			}

			// Layers 1, 2 and 3 map to Basisrente, bAV and Privat. These lights come from the
			// per-type suitability, not from the chosen best line.
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfehlungBestesVALBERELProduktSchicht1>", textGenReportBasis.LoadImageInStream(Ampeleignung.getAmpel(produktempfehlung.getEignung(Rententyp.Basisrente))));
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfehlungBestesVALBERELProduktSchicht2>", textGenReportBasis.LoadImageInStream(Ampeleignung.getAmpel(produktempfehlung.getEignung(Rententyp.bAV))));
			textGenReportBasis.setTxCGrafikIfExists("<varEmpfehlungBestesVALBERELProduktSchicht3>", textGenReportBasis.LoadImageInStream(Ampeleignung.getAmpel(produktempfehlung.getEignung(Rententyp.Privat))));

			// The same per-type suitability is printed as text through its enum text pair, so
			// light and text always agree.
			textGenReportBasis.setTxCTextIfExists("<varErgebnisBestesVALBERELProduktSchicht1>", EnumTextPairProvider.getEnumTextPair(produktempfehlung.getEignung(Rententyp.Basisrente)).getText());
			textGenReportBasis.setTxCTextIfExists("<varErgebnisBestesVALBERELProduktSchicht2>", EnumTextPairProvider.getEnumTextPair(produktempfehlung.getEignung(Rententyp.bAV)).getText());
			textGenReportBasis.setTxCTextIfExists("<varErgebnisBestesVALBERELProduktSchicht3>", EnumTextPairProvider.getEnumTextPair(produktempfehlung.getEignung(Rententyp.Privat)).getText());

			// The condition is whether suitability equals Eignung.gering, and it chooses between
			// "daher" and "dennoch". Every other Eignung value falls to the second branch.
			textGenReportBasis.setTxCTextConditional("<varUmsetzungProduktempfehlungBasisrenteDaherDennoch>", produktempfehlung.getEignung(Rententyp.Basisrente) == Eignung.gering, "daher", "dennoch");
			textGenReportBasis.setTxCTextConditional("<varUmsetzungProduktempfehlungBAVDaherDennoch>", produktempfehlung.getEignung(Rententyp.bAV) == Eignung.gering, "daher", "dennoch");
			textGenReportBasis.setTxCTextConditional("<varUmsetzungProduktempfehlungPrivateRenteDaherDennoch>", produktempfehlung.getEignung(Rententyp.Privat) == Eignung.gering, "daher", "dennoch");
		}
	}
}
