/*
 * Fills a Word report template for a customer scenario by replacing text placeholders and showing
 * or hiding marked sections. The constructor indexes optional premium and benefit entries by key.
 * ErsetzeTextvariablen first runs the base replacements, then computes statutory pension figures
 * through GRVService. Those figures feed three setters for desired cover, GFV and BUS. For GFV and
 * BUS, a matching entry from the constructor list decides whether the section is shown and
 * supplies its amounts; with no entry, the scenario's own flag and values are used.
 */
using System;
using System.Collections.Generic;
using ZaldeNor.GRV.Input;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Print.TextGenerators;
using EvnoTo.BIO;
using EvnoTo.BIO.Model;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Types;
using EvnoTo.BIO.Types.Enum;
using EvnoTo.BIO.Model.SzenarioDaten;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.BUS;
using EvraRia.Util;

namespace DrateMex.BIO.Print
{
	/// <summary>
	/// Summary description for TXTextGenReportROPT.
	/// </summary>
	public class TXTextGenReportROPT : TXTextGenReportBasis
	{
		/// <summary>
		/// Passed negated as the hide flag for the block between the Biometrie-Rechner markers in
		/// ErsetzeTextvariablen.
		/// </summary>
		private readonly bool ausBIORechner;
		/// <summary>
		/// Keyed by each entry's Key; setGFV and setBUS look up only "GFV" and "BUS", so entries
		/// under other keys are stored but never read.
		/// </summary>
		private readonly Dictionary<String, BeitragLeistungData> beitragLeistungsData = new Dictionary<String, BeitragLeistungData>();
		/// <summary>
		/// Null until ErsetzeTextvariablen assigns it, so setGFV and setBUS must only run after
		/// that assignment.
		/// </summary>
		private BIOSzenario szenario;

		///<summary>
		/// CTOR
		///</summary>
		public TXTextGenReportROPT(List<BeitragLeistungData> list, bool ausBIORechner)
		{
			// A null list leaves the dictionary empty, so both setters fall back to the scenario
			// values.
			if (list != null)
			{
				foreach (BeitragLeistungData beitragLeistungsData in list)
				{
					// Dictionary.Add throws on a duplicate or null Key, so the list may hold at
					// most one entry per product key.
					this.beitragLeistungsData.Add(beitragLeistungsData.Key, beitragLeistungsData);
				}
			}

			this.ausBIORechner = ausBIORechner;
		}

		///<see cref="TXTextGenReportBasis"/>
		public override string getFilePathVorlage()
		{
			// Plain concatenation adds no separator, so the configured template path must already
			// end with one.
			return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageBIO_ROPT.doc";
		}

		///<see cref="TXTextGenReportBasis"/>
		protected override void ErsetzeTextvariablen()
		{
			// The base replacements run before this report's own placeholders are set.
			base.ErsetzeTextvariablen();

			// Stored in the field because setGFV and setBUS read szenario rather than re-reading
			// the customer.
			szenario = (BIOSzenario) getKunde().getSzenario();

			// The GRV input is built from the customer with VIPA.VI, and its output is computed
			// once here and shared by all later steps.
			IInputGRV inputGRV = new InputGRV(getKunde(), VIPA.VI);
			GRVService grvService = new GRVService(inputGRV);

			ZaldeNor.GRV.Output.IOutputGRV outputGRV = grvService.getOutputGRV();

			#region Bruttogehalt ausblenden
            // The flag is true when the report was not opened from the BIO calculator.
            hideTxCTextConditional("<varBiometrieRechnerStart>", "<varBiometrieRechnerEnde>", !ausBIORechner);
			#endregion

			setTxCTextIfExists("<varBerufBU>", szenario.getBerufBU());
			setTxCTextIfExists("<varBerufGFVSKV>", szenario.getBerufGFVSKV());
			setTxCTextIfExists("<varBildungsBerufsabschluss>", EnumTextPairProvider.getEnumTextPair(szenario.getBUS().getEducation()).getText());
			setTxCTextIfExists("<varAnteilBuerotaetigkeit>", EnumTextPairProvider.getEnumTextPair(szenario.getBUS().getDeskWorkAllocation()).getText());

			setTxCTextConditional("<varMotorradfahrer>", szenario.getRLS().isMotorcyclist(), "ja", "nein");
			setTxCTextConditional("<varRaucher>", getKunde().getInteressent().isRaucher(), "ja", "nein");

			#region Kunde Angestellter/Beamter
            // Hidden for the two self-employed groups, shown for ANGESTELLTER and every other
            // occupation group.
            hideTxCTextConditional("<varKundeMitNettogehaltSTART>",
								 "<varKundeMitNettogehaltENDE>",
								 !(getKunde().getInteressent().getBerufsgruppe() != Berufsgruppe.SELBSTAENDIG_EALS_FREIBERUFLER
								 && getKunde().getInteressent().getBerufsgruppe() != Berufsgruppe.SELBSTAENDIG_EGEWERBETREIBENDER
								 || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.ANGESTELLTER
								));
			#endregion

			#region BestehendeAbsicherungVorhanden

            // The flag is true only when both the BUS and the GFV existing cover totals are zero
            // or below, given the same three statutory pension amounts.
            hideTxCTextConditional("<varBestehendeArbeitskraftabsicherungVorhandenStart>",
								 "<varBestehendeArbeitskraftabsicherungVorhandenEnde>",
								 (szenario.getBUS().getBestehendeAbsicherungGesamt(outputGRV.getVolleErwerbsminderungsrente(), outputGRV.getTeilweiseErwerbsminderungsrente(), outputGRV.getRentenhoeheteilweiseBU()) <= 0
								  && ((BIOSzenario)getKunde().getSzenario()).getGFV().getBestehendeAbsicherungGesamt(outputGRV.getVolleErwerbsminderungsrente(), outputGRV.getTeilweiseErwerbsminderungsrente(), outputGRV.getRentenhoeheteilweiseBU()) <= 0)
								);
			#endregion

			setBestehendeArbeitskraftabsicherung(outputGRV.getVolleErwerbsminderungsrente(),
												outputGRV.getTeilweiseErwerbsminderungsrente());
			setGFV(outputGRV.getVolleErwerbsminderungsrente(),
				outputGRV.getTeilweiseErwerbsminderungsrente(),
				outputGRV.getRentenhoeheteilweiseBU());
			setBUS(outputGRV.getVolleErwerbsminderungsrente(),
				outputGRV.getTeilweiseErwerbsminderungsrente(),
				outputGRV.getRentenhoeheteilweiseBU());
		}

		private void setBestehendeArbeitskraftabsicherung(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente)
		{
			setTxCTextIfExists("<varGewuenschteArbeitskraftabsicherung>", ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung().EUROWertLong());
			setTxCTextConditional("<varvolleteilweiseEMR>", ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.teilweise, "teilweise", "volle");
			// The chosen pension is divided by 12 before formatting, e.g. 14,400 becomes 1,200.
			// Any type other than volle takes the teilweise amount.
			setTxCTextIfExists("<varVolleErwerbsminderungsrente_{VI}/TeilweiseErwerbsminderungsrente_{VI}>", ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.volle ? (volleErwerbsminderungsrente / 12).EUROWertLong() : (teilweiseErwerbsminderungsrente / 12).EUROWertLong());
		}

		private void setGFV(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
		{
			if (szenario.getGFV().isPremium()) setTxCTextIfExists("<varTarifGFV>", "Premium Grundfähigkeitsschutz");
			else setTxCTextIfExists("<varTarifGFV>", "Grundfähigkeitsversicherung");

			// An entry under "GFV" overrides the scenario. With an entry, umsetzen is its
			// Umsetzung. Without one, the next step replaces it with the scenario's own flag.
			BeitragLeistungData beitragLeistungsData = this.beitragLeistungsData.ContainsKey("GFV") ? this.beitragLeistungsData["GFV"] : null;
			bool umsetzen = beitragLeistungsData != null && beitragLeistungsData.Umsetzung;

			if (beitragLeistungsData == null)
				umsetzen = szenario.getGFV().isUmsetzen();

			hideTxCTextConditional("<varAnzeigeGFVStart>", "<varAnzeigeGFVEnde>", !umsetzen);

			// The existing and open cover amounts are written even when umsetzen is false, because
			// they sit outside the conditional section.
			setTxCTextIfExists("<varBestehendeAbsicherungCLGFV>", szenario.getGFV().getBestehendeAbsicherung().EUROWertLong());
			setTxCTextIfExists("<varBestehendeAbsicherungCLBUSGFV>", szenario.getGFV().getBestehendeAbsicherungBU().EUROWertLong());
			setTxCTextIfExists("<varBestehendeAbsicherungCLEUGFV>", szenario.getGFV().getBestehendeAbsicherungEU().EUROWertLong());
			setTxCTextIfExists("<varOffeneAbsicherungCLGFV>", szenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente,
																				    teilweiseErwerbsminderungsrente,
																				    rentenhoeheteilweiseBU).EUROWertLong());
			// Premium, benefit, start date and tariff options are filled only when the section is
			// shown.
			if (umsetzen)
			{
				// With no dictionary entry, premium and benefit come from the scenario; otherwise
				// they come from the entry's current values.
				if (beitragLeistungsData == null)
				{
					setTxCTextIfExists("<varBeitragGFV>", szenario.getGFV().getBeitrag().EUROWertLong());
					setTxCTextIfExists("<varRenteGFV>", szenario.getGFV().getLeistung().EUROWertLong());
				}
				else
				{
					setTxCTextIfExists("<varBeitragGFV>", beitragLeistungsData.AktuelleLeistung.EUROWertLong());
					setTxCTextIfExists("<varRenteGFV>", beitragLeistungsData.AktuellerBeitrag.EUROWertLong());
				}

				setTxCTextIfExists("<varVersicherungsbeginnGFV>", szenario.getGFV().getVersicherungsbeginn().toShortDateString());
				// The lifelong option is answered ja/nein only for the premium tariff; the basic
				// tariff always gets the fixed "nicht möglich".
				if (szenario.getGFV().isPremium()) setTxCTextConditional("<varLebenslangGFV>", szenario.getGFV().isLebenslang(), "ja", "nein");
				else
				    setTxCTextIfExists("<varLebenslangGFV>", "nicht möglich");

				String abText = "0";
				// Maps the waiting-period code to months: 0 gives "0", 1 gives "6" and 2 gives
				// "12". Any other code keeps the initial "0".
				switch (szenario.getGFV().getKarenzzeit())
				{
					case 0: abText = "0";
						break;
					case 1: abText = "6";
						break;
					case 2: abText = "12";
						break;
				}
				setTxCTextIfExists("<varKarenzzeitGFV>", abText);

				// Only a value of exactly 1 prints "1%"; every other value prints "0%".
				setTxCTextConditional("<varErhoehungNachLeistungGFV>", szenario.getGFV().getErhoehungNachLeistung() == 1, "1%", "0%");
				setTxCTextConditional("<varErhoehungVorLeistungGFV>", szenario.getGFV().getErhoehungVorLeistung(), "3%", "0%");

				String endAlterString = "0";
				// A cessation age not listed here keeps the placeholder text "0".
				switch (szenario.getGFV().getEndAlter())
				{
					case EnumCessationAge.CessationAge_55: endAlterString = "55"; break;
					case EnumCessationAge.CessationAge_60: endAlterString = "60"; break;
					case EnumCessationAge.CessationAge_62: endAlterString = "62"; break;
					case EnumCessationAge.CessationAge_65: endAlterString = "65"; break;
					case EnumCessationAge.CessationAge_67: endAlterString = "67"; break;
				}
				setTxCTextIfExists("<varEndalterGFV>", endAlterString);
			}
		}

		private void setBUS(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
		{
			// Same override rule as GFV, looked up under "BUS".
			BeitragLeistungData beitragLeistungsData = this.beitragLeistungsData.ContainsKey("BUS") ? this.beitragLeistungsData["BUS"] : null;
			bool umsetzen = beitragLeistungsData != null && beitragLeistungsData.Umsetzung;

			if (beitragLeistungsData == null)
				umsetzen = szenario.getBUS().isUmsetzen();

			hideTxCTextConditional("<varAnzeigeBUSStart>", "<varAnzeigeBUSEnde>", !umsetzen);

			// These amounts are written regardless of umsetzen.
			setTxCTextIfExists("<varBestehendeAbsicherungCLBUS>", szenario.getBUS().getBestehendeAbsicherung().EUROWertLong());
			setTxCTextIfExists("<varBestehendeAbsicherungCLGFVBUS>", szenario.getBUS().getBestehendeAbsicherungGFV().EUROWertLong());
			setTxCTextIfExists("<varOffeneAbsicherungCLBUS>", szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente,
																				   teilweiseErwerbsminderungsrente,
																				   rentenhoeheteilweiseBU).EUROWertLong());
			if (umsetzen)
			{
				if (beitragLeistungsData == null)
				{
					setTxCTextIfExists("<varBeitragBUS>", szenario.getBUS().getBeitrag().EUROWertLong());
					// The benefit uses EUROWertLongRound while the premium uses EUROWertLong, in
					// both branches.
					setTxCTextIfExists("<varRenteBUS>", szenario.getBUS().getLeistung().EUROWertLongRound());
				}
				else
				{
					setTxCTextIfExists("<varBeitragBUS>", beitragLeistungsData.AktuelleLeistung.EUROWertLong());
					setTxCTextIfExists("<varRenteBUS>", beitragLeistungsData.AktuellerBeitrag.EUROWertLongRound());
				}

				setTxCTextIfExists("<varVersicherungsbeginnBUS>", szenario.getBUS().getVersicherungsbeginn().toShortDateString());

				string abText = "0";
				// ONE_DAY prints "0", THREE_MONTH prints "3" and SIX_MONTH prints "6". Other
				// values keep "0".
				switch (szenario.getBUS().getDeferredPeriod())
				{
					case DeferredPeriod.ONE_DAY: abText = "0";
						break;
					case DeferredPeriod.THREE_MONTH: abText = "3";
						break;
					case DeferredPeriod.SIX_MONTH: abText = "6";
						break;
				}
				setTxCTextIfExists("<varKarenzzeitBUS>", abText);
				
				string erhoehungNachLeistung = "0";
				// Unlisted values keep "0" without a percent sign, unlike the listed cases.
				switch (szenario.getBUS().getPostClaimEscalation())
				{
					case PostClaimEscalation.NO_ESCALATION: erhoehungNachLeistung = "0%";
						break;
					case PostClaimEscalation.THREE_PERCENT: erhoehungNachLeistung = "3%";
						break;
				}
				setTxCTextIfExists("<varErhoehungNachLeistungBUS>", erhoehungNachLeistung);

				string erhoehungVorLeistungText = "0";
				// As above, an unlisted indexation value prints "0" without a percent sign.
				switch (szenario.getBUS().getPreClaimIndexation())
				{
					case PreClaimIndexation.NO_INDEXATION: erhoehungVorLeistungText = "0%";
						break;
					case PreClaimIndexation.THREE_PERCENT: erhoehungVorLeistungText = "3%";
						break;
				}
				setTxCTextIfExists("<varErhoehungVorLeistungBUS>", erhoehungVorLeistungText );

				// Both ages are printed with ToString, with no currency or date formatting.
				setTxCTextIfExists("<varLebensjahrVersicherungsdauerBUS>",szenario.getBUS().getVersicherungsalter().ToString());
				setTxCTextIfExists("<varLebensjahrLeistungsdauerBUS>",szenario.getBUS().getEndalter().ToString());
			}
		}
	}
}
