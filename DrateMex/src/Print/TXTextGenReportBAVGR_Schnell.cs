/*
 * Fills the placeholders of a text-template report for a company-pension scenario with up to three
 * proposals (V1, V2, V3), and shows or hides conditional sections of the template.
 * ErsetzeTextvariablen first runs the base replacements and then decides, from the number of
 * proposals and the pension variant, which benefit results and tariff settings go into which
 * proposal slot. setLeistungen writes the calculated benefit amounts for one slot. setVorgaben
 * writes that slot's tariff details: tariff text, start date, calculation system, dynamics,
 * disability (BU) options and escalation texts. getVersicherungsalter caps the BU coverage age for
 * a tariff.
 */
using System;
using Common_Base;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.Common;
using EvnoTo.Model.Basic;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.Service.Output;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using SyraNor.Quotes.QuariNia.Benefits;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using Tool_Core.BAVGR2.Types;
using Tool_Print.BAVGR2.Print;

namespace DrateMex.Print
{
	/// <summary>
	/// Report for the company-pension scenario that adds proposal-specific placeholders on top of
	/// the base report.
	/// </summary>
	public class TXTextGenReportBAVGR_Schnell : TXTextGenReport_Schnell
	{
		/// <summary>
		/// Same object that is passed to the base constructor. It is used directly for the smoker
		/// check and some retirement-age lookups, while other calls go through getVIPA().
		/// </summary>
		private VIPA vipa;

		public TXTextGenReportBAVGR_Schnell(VIPA vipa, ReportArtBAVGR2 reportArtBAVGR2)
			: base(vipa, reportArtBAVGR2)
		{
			this.vipa = vipa;
		}

		/// <summary>
		/// Fills the V1 slot unconditionally, V2 when there are more than one proposal, and V3 when
		/// there are more than two. The order matters: result and result2 from V1 and V2 are reused
		/// when V3 is the sum of both ways.
		/// </summary>
		protected override void ErsetzeTextvariablen()
		{
			// Base replacements run first, so everything below only adds the BAVGR-specific
			// placeholders.
			base.ErsetzeTextvariablen();
			// The cast throws InvalidCastException if the customer's scenario is not a
			// BAVGRSzenarioCL.
			BAVGRSzenarioCL szenario = (BAVGRSzenarioCL)getKunde().getSzenario();
			// The combination-section flag is true for every variant except
			// KOMBINATION_WEG_1_UND_WEG_2.
			hideTxCTextConditional("<varKombination2BAVWegeStart>", "<varKombination2BAVWegeEnde>", szenario.getPersonBAVGR(getVIPA()).getBAVGR2Variante() != BAVGR2Variante.KOMBINATION_WEG_1_UND_WEG_2);
			IOutputBAVLeistung result = szenario.calculateLeistungen(getKunde(), getVIPA(), 1);
			// Starts as an empty result, so result2 is never null even when no second proposal is
			// calculated.
			IOutputBAVLeistung result2 = new OutputBAVLeistung();
			setLeistungen("V1", result);
			setVorgaben("V1", szenario);
			if (szenario.getPersonBAVGR(getVIPA()).getAnzahlVorschlaege() > 1)
			{
				result2 = szenario.calculateLeistungen(getKunde(), getVIPA(), 2);
				setLeistungen("V2", result2);
				setVorgaben("V2", szenario);
				// Only the combination variant has a second way whose BU or premium-waiver choice
				// counts toward the shared section.
				bool buOderBeitragsbefreiungWeg2 = false;
				if (szenario.getPersonBAVGR(getVIPA()).getBAVGR2Variante() == BAVGR2Variante.KOMBINATION_WEG_1_UND_WEG_2)
				{
					TarifObjectVALBEREL tarifObject2 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL2();
					// True only when way 2 uses product variant SYRANOR_DaAe and has either a BU
					// pension or a premium waiver on BU.
					buOderBeitragsbefreiungWeg2 = (tarifObject2.getProduktVariante() == ProduktVariante.SYRANOR_DaAe && tarifObject2.getProduktVariante().HasValue && (tarifObject2.getHatBU() || tarifObject2.isBeitragsBefreiungBU()));
				}
				TarifObjectVALBEREL tarifObject1 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL1();
				bool buOderBeitragsbefreiung = tarifObject1.getProduktVariante() == ProduktVariante.SYRANOR_DaAe && tarifObject1.getProduktVariante().HasValue && (tarifObject1.getHatBU() || tarifObject1.isBeitragsBefreiungBU());
				// The shared section counts as wanted if either way qualifies. For example, way 1
				// without BU and way 2 with a premium waiver gives true.
				bool buOderBeitragsbefreiungGewuenscht = buOderBeitragsbefreiung || buOderBeitragsbefreiungWeg2;
				hideTxCTextConditional("<varBURenteOderBeitragsbefreiungGewuenschtJaStart>", "<varBURenteOderBeitragsbefreiungGewuenschtJaEnde>", !buOderBeitragsbefreiungGewuenscht);
			}
			else
			{
				// With one proposal (or none), only tariff object 1 decides the shared
				// BU-or-waiver section.
				TarifObjectVALBEREL tarifObject1 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL1();
				bool buOderBeitragsbefreiung = tarifObject1.getProduktVariante() == ProduktVariante.SYRANOR_DaAe && tarifObject1.getProduktVariante().HasValue && (tarifObject1.getHatBU() || tarifObject1.isBeitragsBefreiungBU());
				hideTxCTextConditional("<varBURenteOderBeitragsbefreiungGewuenschtJaStart>", "<varBURenteOderBeitragsbefreiungGewuenschtJaEnde>", !buOderBeitragsbefreiung);
			}
			if (szenario.getPersonBAVGR(getVIPA()).getAnzahlVorschlaege() > 2)
			{
				TarifObjectVALBEREL tarifObject1 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL1();
				TarifObjectVALBEREL tarifObject2 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL2();
				// For a non-combination variant, V3 is its own third calculation. For the
				// combination variant, V3 is the sum of the V1 and V2 results computed above.
				if (szenario.getPersonBAVGR(getVIPA()).getBAVGR2Variante() != BAVGR2Variante.KOMBINATION_WEG_1_UND_WEG_2)
				{
					result = szenario.calculateLeistungen(getKunde(), getVIPA(), 3);
				}
				else
				{
					result = szenario.berechneSummeAus2Wegen(result, result2);
					setVorgaben("V2", szenario);
				}
				// The BU-pension section is wanted when either of the first two tariff objects has
				// BU.
				bool hatBU = tarifObject1.getHatBU() || tarifObject2.getHatBU();
				hideTxCTextConditional("<varBURenteGewuenschtJaStart>", "<varBURenteGewuenschtJaEnde>", !hatBU);
				setLeistungen("V3", result);
				setVorgaben("V3", szenario);
			}
			// With exactly two proposals, the V2 tariff placeholders are written a second time
			// after V3 handling, which does not run in this case.
			if (szenario.getPersonBAVGR(getVIPA()).getAnzahlVorschlaege() == 2)
			{
				TarifObjectVALBEREL tarifObject1 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL1();
				TarifObjectVALBEREL tarifObject2 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL2();
				bool hatBU = tarifObject1.getHatBU() || tarifObject2.getHatBU();
				hideTxCTextConditional("<varBURenteGewuenschtJaStart>", "<varBURenteGewuenschtJaEnde>", !hatBU);
				setVorgaben("V2", szenario);
			}
			if (szenario.getPersonBAVGR(getVIPA()).getAnzahlVorschlaege() == 1)
			{
				TarifObjectVALBEREL tarifObject1 = szenario.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL1();
				bool hatBU = tarifObject1.getHatBU();
				hideTxCTextConditional("<varBURenteGewuenschtJaStart>", "<varBURenteGewuenschtJaEnde>", !hatBU);
			}
			// Defaults to "Nichtraucher" and switches only when the person is flagged as a smoker.
			string raucherstatus = "Nichtraucher";
			if (getKunde().getPerson(vipa).isRaucher())
			{
				raucherstatus = "Raucher";
			}
			setTxCTextIfExists("<varRaucherstatus>", raucherstatus);
		}

		/// <summary>
		/// Any slot name other than "V1" reads tariff object 2 and way 2, so "V3" also takes its
		/// tariff details from the second tariff object. Placeholders have the form
		/// "&lt;varName_{V1}&gt;".
		/// </summary>
		private void setVorgaben(string vorschlag, BAVGRSzenarioCL bavgrSzenarioCl)
		{
			TarifObjectVALBEREL tarifObject;
			string tarifText;
			Rententyp rententyp;

			if (vorschlag == "V1")
			{
				tarifObject = bavgrSzenarioCl.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL1();
				rententyp = bavgrSzenarioCl.getPersonBAVGR(getVIPA()).getAusgewaehlterWeg(1);
				// The tariff text is looked up in the configured pension-way texts by product
				// variant and selected way.
				tarifText = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege()
					.getText(bavgrSzenarioCl.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL(1).getProduktVariante(),
						bavgrSzenarioCl.getPersonBAVGR(getVIPA()).getAusgewaehlterWeg(1));
			}
			else
			{
				tarifObject = bavgrSzenarioCl.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL2();
				rententyp = bavgrSzenarioCl.getPersonBAVGR(getVIPA()).getAusgewaehlterWeg(2);
				tarifText = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege()
					.getText(bavgrSzenarioCl.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL(2).getProduktVariante(),
						bavgrSzenarioCl.getPersonBAVGR(getVIPA()).getAusgewaehlterWeg(2));
			}
			setTxCTextIfExists("<varTarif_{" + vorschlag + "}>", tarifText);
			// The stored start date is first passed through getValidVersicherungsbeginn, and the
			// adjusted date is printed in short form.
			setTxCTextIfExists("<varVersicherungsbeginn_{" + vorschlag + "}>", tarifObject.getValidVersicherungsbeginn(tarifObject.getVersicherungsbeginn()).toShortDateString());
			IListJN<KeyValuePairJN<Enum, string>> availableEnumsWithText = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Partsurrender));
			// Builds a copy of the calculation-system texts in which DP reads "Gruppentarif / DP".
			// The entry in the source list is changed to plain "DP" in the same loop.
			IListJN<KeyValuePairJN<Enum, string>> listJN = new ListJN<KeyValuePairJN<Enum, string>>();
			foreach (KeyValuePairJN<Enum, string> item in availableEnumsWithText)
			{
				KeyValuePairJN<Enum, string> keyValuePairJN = new KeyValuePairJN<Enum, string>(item.Key, item.Value);
				if ((Partsurrender)keyValuePairJN.Key == Partsurrender.DP)
				{
					keyValuePairJN.Value = "Gruppentarif / DP";
					item.Value = "DP";
				}
				listJN.add(keyValuePairJN);
			}
			Partsurrender partsurrender = tarifObject.getPartsurrender();
			// REVOLUTIONAER products print from the source list (DP shows as "DP"); all other
			// products print from the copy (DP shows as "Gruppentarif / DP").
			if (tarifObject.getProduktVariante() == ProduktVariante.REVOLUTIONAER)
			{
				foreach (KeyValuePairJN<Enum, string> berechnungssystem in availableEnumsWithText)
				{
					if (partsurrender == (Partsurrender)berechnungssystem.Key)
					{
						setTxCTextIfExists("<varBerechnungssystem_{" + vorschlag + "}>", berechnungssystem.Value.Trim());
					}
				}
			}
			else
			{
				foreach (KeyValuePairJN<Enum, string> berechnungssystem in listJN)
				{
					if (partsurrender == (Partsurrender)berechnungssystem.Key)
					{
						setTxCTextIfExists("<varBerechnungssystem_{" + vorschlag + "}>", berechnungssystem.Value.Trim());
					}
				}
			}
			int rentenbeginnAlter = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(getVIPA());
			setTxCTextIfExists("<varRentenBeginnAlter_{" + vorschlag + "}>", rentenbeginnAlter.ToString());
			// Both outcomes pass the same one-decimal percentage of the general value development.
			setTxCTextConditional("<varWertentwicklung_{" + vorschlag + "}>", tarifObject.getProduktVariante() == ProduktVariante.REVOLUTIONAER, FormatJN.ProzentWertN1(tarifObject.getWertentwicklung().getWertentwicklungAllgemein()), FormatJN.ProzentWertN1(tarifObject.getWertentwicklung().getWertentwicklungAllgemein()));
			// The guaranteed pension period depends on the retirement age, so the tariff object
			// returns a valid value for that age.
			int rentengarantiezeit = tarifObject.getValideRentengarantiezeit(getKunde().getGrunddatenOutputs().getRentenbeginnAlter(getVIPA()));
			setTxCTextIfExists("<varRentengarantiezeit_{" + vorschlag + "}>", rentengarantiezeit.ToString());
			decimal validBeitragsdynamik = tarifObject.getValideBeitragsdynamik(rententyp);
			setTxCTextIfExists("<varBeitragsdynamik_{" + vorschlag + "}>", FormatJN.ProzentWert(validBeitragsdynamik));
			// Only a dynamic of exactly 0.0175 gets the " (nach BBG)" suffix. Any other value, for
			// example 0.02, gets an empty string.
			setTxCTextIfExists("<varTextDynamikBBG_{" + vorschlag + "}>", (validBeitragsdynamik == 0.0175m) ? " (nach BBG)" : string.Empty);
			setTxCTextConditional("<varBeitragsbefreiungBeiBU_{" + vorschlag + "}>", tarifObject.isBeitragsBefreiungBU(), "Ja", "Nein");
			if (vorschlag == "V3")
			{
				TarifObjectVALBEREL tarifObject3 = bavgrSzenarioCl.getPersonBAVGRCL(getVIPA()).getTarifObjectVALBEREL(3);
				setTxCTextConditional("<varBeitragsbefreiungBU_{" + vorschlag + "}>", tarifObject3.isBeitragsBefreiungBU(), "ja", "nein");
			}
			setTxCTextConditional("<varBeitragsbefreiungBU_{" + vorschlag + "}>", tarifObject.isBeitragsBefreiungBU(), "ja", "nein");
			setTxCTextConditional("<varBURenteGewuenscht_{" + vorschlag + "}>", tarifObject.getHatBU(), "ja", "nein");
			hideTxCTextConditional("<varBURenteGewuenschtJaStart_{" + vorschlag + "}>", "<varBURenteGewuenschtJaEnde_{" + vorschlag + "}>", !tarifObject.getHatBU());
			setTxCTextIfExists("<varbAVBUBeruf_{" + vorschlag + "}>", tarifObject.getBerufKey());
			// Prints the text of the first enum entry matching the education level. If nothing
			// matches, the placeholder is not set.
			foreach (KeyValuePairJN<Enum, string> bildungsabschluss in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Contact_Enums.EducationLevels)))
			{
				if (tarifObject.getEducationLevel() == (Contact_Enums.EducationLevels)bildungsabschluss.Key)
				{
					setTxCTextIfExists("<varbAVBUBildungsabschluss_{" + vorschlag + "}>", bildungsabschluss.Value);
					break;
				}
			}
			foreach (KeyValuePairJN<Enum, string> bueroanteil in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Contact_Enums.DeskworkAllocation)))
			{
				if (tarifObject.getDeskWorkAllocation() == (Contact_Enums.DeskworkAllocation)bueroanteil.Key)
				{
					setTxCTextIfExists("<varbAVBUAnteilBuerotaetigkeit_{" + vorschlag + "}>", bueroanteil.Value);
					break;
				}
			}
			// Starts at "keine", so a value with no case below also prints "keine".
			string wopIndexationText = "keine";
			switch (tarifObject.getWOPIndexation())
			{
				case WOPIndexation.BBG:
					wopIndexationText = "BBG";
					break;
				case WOPIndexation.FivePercent:
					wopIndexationText = "5 %";
					break;
				case WOPIndexation.None:
					wopIndexationText = "keine";
					break;
				case WOPIndexation.OnePercent:
					wopIndexationText = "1 %";
					break;
				case WOPIndexation.SevenPercent:
					wopIndexationText = "7 %";
					break;
				case WOPIndexation.TenPercent:
					wopIndexationText = "10 %";
					break;
				case WOPIndexation.ThreePercent:
					wopIndexationText = "3 %";
					break;
			}
			setTxCTextIfExists("<varbAVBUErhoehungHauptvertragLeistungsfall_{" + vorschlag + "}>", wopIndexationText);
			// The BU amount is printed as is, without the monthly division that setLeistungen
			// applies to the retirement pensions.
			setTxCTextIfExists("<varbAVBUMonatsrente_{" + vorschlag + "}>", FormatJN.EUROWertLong((decimal)tarifObject.getAmountBU()));
			rentenbeginnAlter = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa);
			setTxCTextIfExists("<varbAVBULeistungsdauer_{" + vorschlag + "}>", rentenbeginnAlter.ToString());
			// BU coverage runs to the capped age from getVersicherungsalter, not to the retirement
			// age printed just above.
			int versicherungsalter = getVersicherungsalter(tarifObject);
			setTxCTextIfExists("<varbAVBUVersicehrugnsdauer_{" + vorschlag + "}>", versicherungsalter.ToString());
			// Deferred periods with no case below leave an empty text.
			string karenzzeitText = "";
			switch (tarifObject.getDeferredPeriod())
			{
				case DeferredPeriod.None:
					karenzzeitText = "keine";
					break;
				case DeferredPeriod.ThreeMonths:
					karenzzeitText = "3 Monate";
					break;
				case DeferredPeriod.SixMonths:
					karenzzeitText = "6 Monate";
					break;
			}
			setTxCTextIfExists("<varbAVBUKarenzzeit_{" + vorschlag + "}>", karenzzeitText);
			string preClaimIndexationText = "";
			switch (tarifObject.getPreClaimIndexation())
			{
				case PreClaimIndexation.FivePercent:
					// The "5 %" the BU options dialog offers as the highest increase.
					preClaimIndexationText = "5 %";
					break;
				case PreClaimIndexation.None:
					preClaimIndexationText = "keine";
					break;
				case PreClaimIndexation.one_and_aHalfPercent:
					preClaimIndexationText = "1,5 %";
					break;
				case PreClaimIndexation.OnePercent:
					preClaimIndexationText = "1 %";
					break;
				case PreClaimIndexation.three_and_aHalfPercent:
					preClaimIndexationText = "3,5 %";
					break;
				case PreClaimIndexation.two_and_aHalfPercent:
					preClaimIndexationText = "2,5 %";
					break;
			}
			setTxCTextIfExists("<varbAVBUErhoehungVorLeistungsfall_{" + vorschlag + "}>", preClaimIndexationText);
			string postClaimEscalationText = "";
			switch (tarifObject.getPostClaimEscalation())
			{
				case PostClaimEscalation.None:
					postClaimEscalationText = "keine";
					break;
				case PostClaimEscalation.OnePercent:
					postClaimEscalationText = "1 %";
					break;
				case PostClaimEscalation.ThreePercent:
					postClaimEscalationText = "3 %";
					break;
			}
			setTxCTextIfExists("<varbAVBUErhoehungNachLeistungsfall_{" + vorschlag + "}>", postClaimEscalationText);
			// Same BU-or-waiver rule as in ErsetzeTextvariablen, but it controls the section for
			// this one proposal slot.
			bool buOderBeitragsbefreiung = tarifObject.getProduktVariante() == ProduktVariante.SYRANOR_DaAe && tarifObject.getProduktVariante().HasValue && (tarifObject.getHatBU() || tarifObject.isBeitragsBefreiungBU());
			hideTxCTextConditional("<varBURenteOderBeitragsbefreiungGewuenschtJaStart_{" + vorschlag + "}>", "<varBURenteOderBeitragsbefreiungGewuenschtJaEnde_{" + vorschlag + "}>", !buOderBeitragsbefreiung);
		}

		/// <summary>
		/// Returns the smallest of 67, the occupation's age limit and the retirement age. For
		/// example, an age limit of 63 with retirement at 67 gives 63. The OccupationList is
		/// created on each call.
		/// </summary>
		public int getVersicherungsalter(TarifObjectVALBEREL tarifObjectValberel)
		{
			OccupationList occupationList = new OccupationList();
			string berufKey = tarifObjectValberel.getBerufKey();
			return Math.Min(Math.Min(67, occupationList.getOccupationBU(berufKey).Altersgrenze), getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa));
		}

		/// <summary>
		/// Guaranteed and possible pensions are divided by 12 before formatting, so 2400 becomes
		/// 200. Capital payouts and the BU pension are printed unchanged.
		/// </summary>
		private void setLeistungen(string vorschlag, IOutputBAVLeistung outputBavLeistung)
		{
			setTxCTextIfExists("<varGarantierteKapitalauszahlung_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBavLeistung.getGarantierteKapitalauszahlung()));
			setTxCTextIfExists("<varGarantierteRente_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBavLeistung.getGarantierteRente() / new decimal(12)));
			setTxCTextIfExists("<varMoeglicheKapitalauszahlung_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBavLeistung.getKapitalauszahlung()));
			setTxCTextIfExists("<varMoeglicheRente_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBavLeistung.getRente() / new decimal(12)));
			setTxCTextIfExists("<varBURente_{" + vorschlag + "}>", FormatJN.EUROWertLong(outputBavLeistung.getBURente()));
		}
	}
}
