/*
 * Shows or hides sections of a report template according to the user's print choices. PrintData
 * takes a report builder and reads the print-settings singleton. It first sets the logo block from
 * the cover-page variant. It then walks every settings entry and compares the entry's control name
 * with a fixed set of checkbox names. On a match, it calls hideTxCTextConditional with that
 * section's start and end marker strings and a flag equal to the negation of the checkbox state.
 * Entries whose names match nothing are skipped. All changes go to the builder that was passed in,
 * and nothing is returned.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base.Print;
using System.Collections.Generic;
using Common_Print.TextGenerators;

namespace Common_Print.TextGeneratorSubKlassen
{
	/// <summary>
	/// Has no fields, so an instance carries no state between calls, and the result depends only on
	/// the builder and the current print settings.
	/// </summary>
	public sealed class ReportAnalyseAuswahl
	{
		/// <summary>
		/// The builder is dereferenced without a null check, so callers must pass an instance. The
		/// logo call always runs before the loop, even when the settings list is empty.
		/// </summary>
		public void PrintData(TXTextGenReportBasis textGenReportBasis)
		{
            // The ternary evaluates to true for every cover-page variant other than Anwender_Logo.
            // For example, Anwender_Logo gives false and any other variant gives true, which is
            // the same as writing a != comparison.
            textGenReportBasis.hideTxCTextConditional("<varLogoJaStart>", "<varLogoJaEnde>", (PrintSettings.getInstance().getDeckblattVariante() == DeckblattVariante.Anwender_Logo ? false : true));
			// The list is read once from the singleton. Each entry contributes at most its own
			// matching branches, because the names checked below are all distinct strings.
			IEnumerable<PrintSettingsDetail> lstPrintSettingsDetail = PrintSettings.getInstance().getPrintSettingsDetailListe();
			// The checks are separate if statements rather than else-if. Every comparison runs for
			// each entry, but an entry can match only the branch with its exact name.
			foreach (PrintSettingsDetail printSettingsDetail in lstPrintSettingsDetail)
			{
				// The comparison uses string ==, which is ordinal and case-sensitive. A control
				// named "chkdeckblatt" would match nothing, and its section would receive no call.
				if (printSettingsDetail.getNameControl() == "chkDeckblatt")
				{
						// The flag is the negation of isChecked, so an unchecked entry passes true
						// and a checked entry passes false. The same pattern repeats in every
						// branch below.
						textGenReportBasis.hideTxCTextConditional("<varDeckblattAnzeigeStart>", "<varDeckblattAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkPersEinkommen")
				{
						textGenReportBasis.hideTxCTextConditional("<varPersoenlicheDatenAnzeigeStart>", "<varPersoenlicheDatenAnzeigeEnde>", !printSettingsDetail.isChecked()); 
				}

				if (printSettingsDetail.getNameControl() == "chkRentebedarf")
				{
						textGenReportBasis.hideTxCTextConditional("<varRentenbedarfAnzeigeStart>", "<varRentenbedarfAnzeigeEnde>", !printSettingsDetail.isChecked()); 
				}

				// This is the one checkbox that drives two regions, so both marker pairs receive
				// the same flag.
				if (printSettingsDetail.getNameControl() == "chkAnlagewuensche")
				{
						textGenReportBasis.hideTxCTextConditional("<varAnlagewuenscheAnzeigeStart>", "<varAnlagewuenscheAnzeigeEnde>", !printSettingsDetail.isChecked());
						// The risk-appetite markers have no checkbox of their own in this method.
						// Their flag always comes from chkAnlagewuensche.
						textGenReportBasis.hideTxCTextConditional("<varRisikoneigungAnzeigeStart>", "<varRisikoneigungAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktalternativen")
				{
						textGenReportBasis.hideTxCTextConditional("<varProduktalternativenAnzeigeStart>", "<varProduktalternativenAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseBasisrente")
				{
						textGenReportBasis.hideTxCTextConditional("<varBasisrenteAnzeigeStart>", "<varBasisrenteAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				// chkProduktAnalyseBAV and chkProduktAnalyseBAV_DVPKPF pass the same BAV marker
				// pair. If both entries are present, that region receives two calls in list order.
				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseBAV")
				{
						textGenReportBasis.hideTxCTextConditional("<varBAVAnzeigeStart>", "<varBAVAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseBAV_DVPKPF")
				{
						textGenReportBasis.hideTxCTextConditional("<varBAVAnzeigeStart>", "<varBAVAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				// The UKDZ variant uses its own markers, separate from the BAV pair shared by the
				// two checkboxes above.
				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseBAV_UKDZ")
				{
						textGenReportBasis.hideTxCTextConditional("<varBAVUKDZAnzeigeStart>", "<varBAVUKDZAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalysePK")
				{
						textGenReportBasis.hideTxCTextConditional("<varPKAnzeigeStart>", "<varPKAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalysePF")
				{
						textGenReportBasis.hideTxCTextConditional("<varPFAnzeigeStart>", "<varPFAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseUK")
				{
						textGenReportBasis.hideTxCTextConditional("<varUKAnzeigeStart>", "<varUKAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseDZ")
				{
						textGenReportBasis.hideTxCTextConditional("<varDZAnzeigeStart>", "<varDZAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseRiester")
				{
						textGenReportBasis.hideTxCTextConditional("<varRiesterAnzeigeStart>", "<varRiesterAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				// Two names share the same prefix here. Because the comparison is exact rather
				// than prefix-based, chkProduktAnalyseKlassischeRente does not also match the
				// ...Kapital entry below.
				if (printSettingsDetail.getNameControl() == "chkProduktAnalyseKlassischeRente")
					{
							textGenReportBasis.hideTxCTextConditional("<varPrivateRenteAnzeigeStart>", "<varPrivateRenteAnzeigeEnde>", !printSettingsDetail.isChecked());
					}

					if (printSettingsDetail.getNameControl() == "chkProduktAnalyseKlassischeRenteKapital")
					{
							textGenReportBasis.hideTxCTextConditional("<varPrivateRenteKapitalleistungAnzeigeStart>", "<varPrivateRenteKapitalleistungAnzeigeEnde>", !printSettingsDetail.isChecked());
					}
				// chkProduktanalyseKapital uses a lowercase "a" in "analyse", unlike the
				// chkProduktAnalyse... names above. Because matching is case-sensitive, the
				// settings entry must use this exact spelling.
				if (printSettingsDetail.getNameControl() == "chkProduktanalyseKapital") {

					textGenReportBasis.hideTxCTextConditional("<varKapitalprodukteAnzeigeStart>", "<varKapitalprodukteAnzeigeEnde>", !printSettingsDetail.isChecked());
				}
				// This is the capital-payout variant of the branch above. It has its own separate
				// marker pair.
				if (printSettingsDetail.getNameControl() == "chkProduktanalyseKapitalKapital")
				{

					textGenReportBasis.hideTxCTextConditional("<varKapitalprodukteKapitalAnzeigeStart>", "<varKapitalprodukteKapitalAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkSteuerErsparnis")
				{
						textGenReportBasis.hideTxCTextConditional("<varSteuerersparnisAnzeigeStart>", "<varSteuerersparnisAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkBedarfsdeckung")
				{
						textGenReportBasis.hideTxCTextConditional("<varBedarfsdeckungAnzeigeStart>", "<varBedarfsdeckungAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkInfoHinweis")
				{
						textGenReportBasis.hideTxCTextConditional("<varInformationenAnzeigeStart>", "<varInformationenAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkVersorgungsbedarf")
				{
						textGenReportBasis.hideTxCTextConditional("<varVersorgungsbedarfAnzeigeStart>", "<varVersorgungsbedarfAnzeigeEnde>", !printSettingsDetail.isChecked()); 
				}

				// The Empfehlung markers are also set by chkEmpfehlung further down. When both
				// entries exist, the region receives one call per entry, in list order.
				if (printSettingsDetail.getNameControl() == "chkBURegeln")
				{
						textGenReportBasis.hideTxCTextConditional("<varEmpfehlungAnzeigeStart>", "<varEmpfehlungAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkWiederanlage")
				{
						textGenReportBasis.hideTxCTextConditional("<varWiederanlageAnzeigeStart>", "<varWiederanlageAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				// The Realbeitrag checkboxes map to NettoAufwand markers, so the checkbox name and
				// the marker name do not share the same word.
				if (printSettingsDetail.getNameControl() == "chkRealbeitragBasisrente")
				{
						textGenReportBasis.hideTxCTextConditional("<varNettoAufwandBasisrenteAnzeigeStart>", "<varNettoAufwandBasisrenteAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkRealbeitragBAV_DVPKPF")
				{
						textGenReportBasis.hideTxCTextConditional("<varNettoAufwandBAVAnzeigeStart>", "<varNettoAufwandBAVAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkRealbeitragBAV_UKDZ")
				{
						textGenReportBasis.hideTxCTextConditional("<varNettoAufwandBAVUKDZAnzeigeStart>", "<varNettoAufwandBAVUKDZAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkRealbeitragRiester")
				{
						// This marker uses "Nettoaufwand" with a lowercase "a", unlike the other
						// NettoAufwand markers. The template must contain this exact spelling for
						// the call to find its section.
						textGenReportBasis.hideTxCTextConditional("<varNettoaufwandRiesterAnzeigeStart>", "<varNettoaufwandRiesterAnzeigeEnde>", !printSettingsDetail.isChecked());
				}
				if (printSettingsDetail.getNameControl() == "chkRealbeitragKlassischeRente")
				{
						textGenReportBasis.hideTxCTextConditional("<varNettoAufwandPrivateRenteAnzeigeStart>", "<varNettoAufwandPrivateRenteAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkVLUmwandlung")
				{
						textGenReportBasis.hideTxCTextConditional("<varUmwandlungVLAnzeigeStart>", "<varUmwandlungVLAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				// This is the second source for the Empfehlung region, alongside chkBURegeln
				// above.
				if (printSettingsDetail.getNameControl() == "chkEmpfehlung")
				{
						textGenReportBasis.hideTxCTextConditional("<varEmpfehlungAnzeigeStart>", "<varEmpfehlungAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkBAVVorgaben")
				{
						// The marker starts with a lowercase "b" (varbAV...), which differs in
						// case from the varBAV... markers used for the product-analysis sections.
						textGenReportBasis.hideTxCTextConditional("<varbAVVorgabenAnzeigeStart>", "<varbAVVorgabenAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkRisikoanalyse")
				{
						textGenReportBasis.hideTxCTextConditional("<varRisikoabdeckungAnzeigeStart>", "<varRisikoabdeckungAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkBreakEvenAlter")
				{
						textGenReportBasis.hideTxCTextConditional("<varBreakEvenAlterAnzeigeStart>", "<varBreakEvenAlterAnzeigeEnde>", !printSettingsDetail.isChecked()); 
				}

				if (printSettingsDetail.getNameControl() == "chkPruefungErgebnis")
				{
						textGenReportBasis.hideTxCTextConditional("<varPruefungErgebnisAnzeigeStart>", "<varPruefungErgebnisAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkAuswirkungen")
				{
						textGenReportBasis.hideTxCTextConditional("<varAuswirkungenAnzeigeStart>", "<varAuswirkungenAnzeigeEnde>", !printSettingsDetail.isChecked()); 
				}

				if (printSettingsDetail.getNameControl() == "chkWuenscheZiele")
				{
						textGenReportBasis.hideTxCTextConditional("<varWuenscheZieleAnzeigeStart>", "<varWuenscheZieleAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkWohnRiesterVergleich")
				{
						textGenReportBasis.hideTxCTextConditional("<varWohnRiesterVergleichAnzeigeStart>", "<varWohnRiesterVergleichAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkRiesterRentenVertrag")
				{
						textGenReportBasis.hideTxCTextConditional("<varRiesterRentenVertragAnzeigeStart>", "<varRiesterRentenVertragAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkBausparvertragMitRiester")
				{
						textGenReportBasis.hideTxCTextConditional("<varBausparvertragMitRiesterAnzeigeStart>", "<varBausparvertragMitRiesterAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkErgebnisVI")
				{
						textGenReportBasis.hideTxCTextConditional("<varErgebnisVIAnzeigeStart>", "<varErgebnisVIAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkErgebnisPA")
				{
						textGenReportBasis.hideTxCTextConditional("<varErgebnisPAAnzeigeStart>", "<varErgebnisPAAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkBestehendeBAV")
				{
						textGenReportBasis.hideTxCTextConditional("<varBestehendeBAVAnzeigeStart>", "<varBestehendeBAVAnzeigeEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkAbsicherungsluecke")
				{
						// From here on, several marker pairs drop the "Anzeige" part and keep only
						// Start and Ende. The template must use these exact strings.
						textGenReportBasis.hideTxCTextConditional("<varAbsicherungslueckenStart>", "<varAbsicherungslueckenEnde>", !printSettingsDetail.isChecked());
				}

				if (printSettingsDetail.getNameControl() == "chkRisikofragen")
				{
						textGenReportBasis.hideTxCTextConditional("<varRisikofragenStart>", "<varRisikofragenEnde>", !printSettingsDetail.isChecked());
				}

				// chkVersorgung is distinct from chkVersorgungsbedarf above because matching is
				// exact. It controls the Absicherungsalternativen region.
				if (printSettingsDetail.getNameControl() == "chkVersorgung")
				{
						textGenReportBasis.hideTxCTextConditional("<varAbsicherungsalternativenStart>", "<varAbsicherungsalternativenEnde>", !printSettingsDetail.isChecked());
				}

				// chkEinkommen is a different name from chkPersEinkommen, so each controls its own
				// region: this one controls Lebenseinkommen, the other the personal-data block.
				if (printSettingsDetail.getNameControl() == "chkEinkommen")
				{
					textGenReportBasis.hideTxCTextConditional("<varLebenseinkommenStart>", "<varLebenseinkommenEnde>", !printSettingsDetail.isChecked());
				}
				if (printSettingsDetail.getNameControl() == "chkInvestmentstrategie")
				{
					// This is the last mapping. Any settings entry added without a branch here
					// leaves its template section with no call from this method.
					textGenReportBasis.hideTxCTextConditional("<varInvestmentstrategieAnzeigeStart>", "<varInvestmentstrategieAnzeigeEnde>", !printSettingsDetail.isChecked());
				}
			}
		}
	}
}
