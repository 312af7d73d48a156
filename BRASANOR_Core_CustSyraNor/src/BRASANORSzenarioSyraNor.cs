/*
 * Builds the scenario variant whose pension insurance is a RentenversicherungCL, and the connector
 * that prices it through the GNP quote calculator. The constructor sets the tariff to VALBEREL_GNP
 * and switches off contribution-duration adjustment. addEvents feeds that object's data changes
 * into the scenario's doDataChangedEvent. WebConnectorSyraNor works in three steps: setData caches
 * the current customer's scenario, calcGNP turns a premium or a target capital into a GNP_Input,
 * and Calc_GNP.berechne_GNP returns regular premium, single premium and maturity value. Both
 * pricing methods read the cached scenario, so setData has to run before either of them.
 */
using Tool_Core.BRASANOR.Web;
using Tool_Core.BRASANOR.Web.Interfaces;
using System;
using System.Collections.Generic;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Types.Enums;
using Common_Base.Delegates;
using Common_Core.ApplicationContext;
using Common_Base.Application;
using Tool_Core.BRASANOR.Types;
using BRASANOR_Core_CustSyraNor.Web;
using Common_Core.Basisklassen;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.BRASANOR.Calc.Types;
using EvnoTo.Common;

namespace BRASANOR_Core_CustSyraNor.Model.SzenarioDaten {
	/// <summary>
	/// The base pension getters are overridden to return one shared RentenversicherungCL, so base
	/// code and this subclass always work on the same object.
	/// </summary>
	public class BRASANORSzenarioSyraNor : BRASANORSzenario {
		/// <summary>
		/// addEvents and removeEvents act on whichever instance this field holds when they are
		/// called.
		/// </summary>
		private RentenversicherungCL rentenversicherungCL;

		public BRASANORSzenarioSyraNor() {
			// This must be assigned before the calls below, because getRentenversicherung returns
			// this field.
			rentenversicherungCL = new RentenversicherungCL();
			// Both getters return the same object, so each pair of calls below hits one instance
			// twice. The second setTarif sees no change and keeps the growth rate, but it still
			// calls doDataChangedEvent.
			getRentenversicherung().setTarif(Tool_Core.BRASANOR.Types.Enums.Tarif.VALBEREL_GNP);
			getRentenversicherungCL().setTarif(Tool_Core.BRASANOR.Types.Enums.Tarif.VALBEREL_GNP);
			getRentenversicherung().setBeitragsZahlungsDauerAnpassen(false);
			getRentenversicherungCL().setBeitragsZahlungsDauerAnpassen(false);
		}
		public override void addEvents() {
			base.addEvents();
			// Tariff, growth-rate and fund-code changes on the pension object now reach the
			// scenario's change handler.
			rentenversicherungCL.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
		}

		public override void removeEvents() {
			base.removeEvents();
			rentenversicherungCL.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
		}

		protected override void initWebServiceConnector() {
			if(webConnector == null) {
				// The connector is created only once. Later calls keep the existing instance.
				webConnector = new WebConnectorSyraNor();
			}
		}

		public override void initKunde() {
			// Kunde_DataChangedEvent never lets the maximum term fall below this minimum.
			getDarlehensangaben().setMinLaufzeit(12);
			getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteBerechnen(true);
			getRentenversicherung().setBeitragsZahlungsDauerAnpassen(false);
			getRentenversicherungCL().setBeitragsZahlungsDauerAnpassen(false);
			// The customer is passed on to the pension object. Its setKunde also hands the
			// customer to its Antragsteller.
			rentenversicherungCL.setKunde(getKunde());
			// Data-change handling is switched off during base.initKunde and switched back on
			// after it returns.
			AppContextProvider.getApplicationContext().setDisableDataChange(true);
			base.initKunde();
			AppContextProvider.getApplicationContext().setDisableDataChange(false);
		}

		protected override void initSzenario() {
			base.initSzenario();
		}

		public override void deinitSzenario() {
			base.deinitSzenario();
			// The connector is disposed only after the base teardown has finished.
			getWebConnector().Dispose();
		}

		public void setRentenversicherungCL(RentenversicherungCL value) {
			rentenversicherungCL = value;
		}

		public RentenversicherungCL getRentenversicherungCL() {
			return rentenversicherungCL;
		}

		public override Rentenversicherung getRentenversicherung() {
			return getRentenversicherungCL();
		}

		public override Rentenversicherung getRentenversicherungFuerGesamtkapital() {
			return getRentenversicherungCL();
		}

		public IListJN<MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung> getMergeAnnuitaetendarlehenFesetdarlehenRentenversicherung() {
			// Annuity-loan years are paired with fixed-loan-plus-insurance years by year. See the
			// merge class for the matching rules.
			return MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung.getList(getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getAlleJahre(), getFestDarlehenUndVersicherung().getAlleJahre());
		}

		public override void Kunde_DataChangedEvent() {
			if(getKunde() != null) {
				// The term is capped so the loan ends by age 80. At age 45 this gives max(12, 35)
				// = 35. At age 75 it gives max(12, 5) = 12, so the minimum wins.
				getDarlehensangaben().setMaxLaufzeit(Math.Max(getDarlehensangaben().getMinLaufzeit(), 80 - getKunde().getInteressent().getAlter()));
			}
			base.Kunde_DataChangedEvent();
		}

		/// <summary>
		/// The new keyword hides a base member of the same name. A reference typed as the base
		/// class reaches the base member, not this field.
		/// </summary>
		public new RentenversicherungCL RentenversicherungCL {
			get { return rentenversicherungCL; }
			set { rentenversicherungCL = value; }
		}
	}
}

namespace BRASANOR_Core_CustSyraNor.Web {
	internal class WebConnectorSyraNor : IWebServiceConnector, IDisposable {
		/// <summary>
		/// This stays null until setData runs.
		/// </summary>
		private BRASANOR_Core_CustSyraNor.Model.SzenarioDaten.BRASANORSzenarioSyraNor szenario;
		private Tool_Core.BRASANOR.Types.Enums.WebServiceConnectionStatus status;

		public WebConnectorSyraNor() {
		}

		public decimal getMaximaleBeitragssumme() {
			// This is a fixed constant built from the decimal's raw parts with scale 1. It does
			// not depend on the scenario.
			return new decimal(1316134912, 2328, 0, false, 1);
		}

		public void setData() {
			// The cast throws InvalidCastException if the customer's scenario is any other
			// BRASANORSzenario type.
			szenario = (BRASANOR_Core_CustSyraNor.Model.SzenarioDaten.BRASANORSzenarioSyraNor)((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getSzenario();
		}

		public Tool_Core.BRASANOR.Types.Enums.WebServiceConnectionStatus getStatus() {
			return status;
		}

		public bool isCanReadRequestXML() {
			return true;
		}

		/// <summary>
		/// This is the forward calculation. The annual premium goes to calcGNP as BEITRAGSWUNSCH,
		/// and the quote's maturity value is returned as both the illustrated and the projected
		/// capital.
		/// </summary>
		public KapitalWerte getIllustrierteKapitallabfindung(decimal jahresbeitrag, DateTimeJN versicherungsbeginn) {
			// The status is reset at the start of each call.
			status = Tool_Core.BRASANOR.Types.Enums.WebServiceConnectionStatus.Undefined;
			Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsw = szenario.getRentenversicherungCL().getZahlungsweise();
			BriroBex.Common.OutputVALBEREL outputVALBEREL = null;
			// Only the two GNP tariffs create a quote. For any other tariff outputVALBEREL stays null,
			// and getMaturityValue then throws.
			switch(szenario.getRentenversicherungCL().getTarif()) {
				case Tool_Core.BRASANOR.Types.Enums.Tarif.VALBEREL_GNP:
					// The last numeric argument is the FENTATIA share in percent. VALBEREL_GNP sends 100 and
					// VALBEREL_GNPMITZUSATZ sends 0.
					outputVALBEREL = calcGNP(jahresbeitrag, zahlungsw, Common_Base_Calc.Types.Enums.Beitragsvariante.BEITRAGSWUNSCH, versicherungsbeginn, 100, szenario.getRentenversicherungCL().getFendeDorsCode());
					break;
				case Tool_Core.BRASANOR.Types.Enums.Tarif.VALBEREL_GNPMITZUSATZ:
					outputVALBEREL = calcGNP(jahresbeitrag, zahlungsw, Common_Base_Calc.Types.Enums.Beitragsvariante.BEITRAGSWUNSCH, versicherungsbeginn, 0, szenario.getRentenversicherungCL().getFendeDorsCode());
					break;
			}

			decimal prognostizier = outputVALBEREL.getMaturityValue();

			KapitalWerte ret = new KapitalWerte();
			ret.setIllustriertesKapital(prognostizier);
			ret.setPrognostiziertesKapital(prognostizier);
			ret.setBeitrag(jahresbeitrag);
			return ret;
		}

		/// <summary>
		/// This is the backward calculation. The target capital goes to calcGNP as SUMME, and the
		/// premium the quote needs is returned on a yearly basis.
		/// </summary>
		public KapitalWerte getNoetigerBeitrag(decimal kapital, DateTimeJN versicherungsbeginn) {
			status = Tool_Core.BRASANOR.Types.Enums.WebServiceConnectionStatus.Undefined;
			// The fallback of 1 is returned when the tariff produces no quote, or when the payment
			// mode matches none of the cases below.
			decimal jahresbeitrag = new decimal(1);

			Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsw = szenario.getRentenversicherungCL().getZahlungsweise();
			BriroBex.Common.OutputVALBEREL outputVALBEREL = null;
			switch(szenario.getRentenversicherungCL().getTarif()) {
				case Tool_Core.BRASANOR.Types.Enums.Tarif.VALBEREL_GNP:
					outputVALBEREL = calcGNP(kapital, zahlungsw, Common_Base_Calc.Types.Enums.Beitragsvariante.SUMME, versicherungsbeginn, 100, szenario.getRentenversicherungCL().getFendeDorsCode());
					break;
				case Tool_Core.BRASANOR.Types.Enums.Tarif.VALBEREL_GNPMITZUSATZ:
					outputVALBEREL = calcGNP(kapital, zahlungsw, Common_Base_Calc.Types.Enums.Beitragsvariante.SUMME, versicherungsbeginn, 0, szenario.getRentenversicherungCL().getFendeDorsCode());
					break;
			}

			if(outputVALBEREL != null) {
				//Die Beiträge werden je nach Zahlrhythmus ausgewählt und weitergereicht

				switch(zahlungsw) {
					case Common_Base_Calc.Types.Enums.Zahlungsweise.EINMALZAHLUNG:
						// A single premium is passed through unchanged.
						jahresbeitrag = outputVALBEREL.getSinglePremium();
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.JAEHRLICH:
						jahresbeitrag = outputVALBEREL.getRegularPremium();
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.HALBJAEHRLICH:
						// The service quotes the premium per instalment, so it is multiplied by
						// the number of instalments per year. For example, a monthly 150 becomes
						// 1800.
						jahresbeitrag = outputVALBEREL.getRegularPremium() * 2;
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.VIERTELJAEHRLICH:
						jahresbeitrag = outputVALBEREL.getRegularPremium() * 4;
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.MONATLICH:
						jahresbeitrag = outputVALBEREL.getRegularPremium() * 12;
						break;
				}
			}

			KapitalWerte ret = new KapitalWerte();
			ret.setBeitrag(jahresbeitrag);
			// The requested capital is returned as the guaranteed capital.
			ret.setGarantiertesKapital(kapital);
			return ret;
		}

		public bool isCheckForMindestbeitrag() {
			return true;
		}


		/// <summary>
		/// The prospect is read from the application context, not from the cached scenario. The age
		/// is the exact age at the start of the insurance.
		/// </summary>
		private SyraNor.Quotes.QuariNia.Contacts.Client fillClient(DateTimeJN versicherungsbeginn) {
			SyraNor.Quotes.QuariNia.Contacts.Client mClient = new SyraNor.Quotes.QuariNia.Contacts.Client();
			mClient.Age = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getInteressent().getAlterExakt(versicherungsbeginn);

			mClient.DateOfBirth = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getInteressent().getGeburtsdatum().getDateTime();

			// Any value other than WEIBLICH maps to "1".
			if(((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getInteressent().getGeschlecht() == Common_Base_Calc.Types.Enums.Geschlecht.WEIBLICH)
				mClient.Gender = "0";
			else
				mClient.Gender = "1";

			mClient.IsNonSmoker = !((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getInteressent().isRaucher();

			return mClient;
		}

		/// <summary>
		/// The amount in beitrag means a yearly premium under BEITRAGSWUNSCH and a target benefit
		/// otherwise. The fentatiaAnteil percentage and the fund code decide the fund split.
		/// </summary>
		private BriroBex.Common.OutputVALBEREL calcGNP(decimal beitrag, Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsweise, Common_Base_Calc.Types.Enums.Beitragsvariante beitragsvariante, DateTimeJN versicherungsbeginn, int fentatiaAnteil, string fendeDorsCode) {


			SyraNor.Quotes.QuariNia.Products.GNP.GNP_Input input = new SyraNor.Quotes.QuariNia.Products.GNP.GNP_Input();
			input.BrokerCommissionCode = SyraNor.Quotes.QuariNia.Enums.CommissionOptions.Plan;

			if(beitragsvariante == Common_Base_Calc.Types.Enums.Beitragsvariante.BEITRAGSWUNSCH) {
				input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Final;
				switch(zahlungsweise) {
					case Common_Base_Calc.Types.Enums.Zahlungsweise.JAEHRLICH:
						// The yearly premium is rounded to cents.
						input.CalculationBasisAmount = Math.Round(beitrag, 2, MidpointRounding.AwayFromZero);
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.HALBJAEHRLICH:
						// The rounded yearly amount is split into instalments without rounding
						// again. For example, 1000.01 / 12 is about 83.3342.
						input.CalculationBasisAmount = Math.Round(beitrag, 2, MidpointRounding.AwayFromZero) / new decimal(2);
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.VIERTELJAEHRLICH:
						input.CalculationBasisAmount = Math.Round(beitrag, 2, MidpointRounding.AwayFromZero) / new decimal(4);
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.MONATLICH:
						input.CalculationBasisAmount = Math.Round(beitrag, 2, MidpointRounding.AwayFromZero) / new decimal(12);
						break;
					case Common_Base_Calc.Types.Enums.Zahlungsweise.EINMALZAHLUNG:
						// A single payment switches PremiumType to One and rounds to whole units,
						// so 7000.50 becomes 7001. CalculationBasisAmount is not set on this path.
						input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.One;
						input.SinglePremium = Math.Round(beitrag, 0, MidpointRounding.AwayFromZero);
						break;
				}
				input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNP.CalculationBasis.Premium;
			}
			else {
				input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNP.CalculationBasis.BenefitAmount;

				// In SUMME mode the target benefit is sent whole, never split by payment
				// frequency.
				input.CalculationBasisAmount = Math.Round(beitrag, 2, MidpointRounding.AwayFromZero);
				if(zahlungsweise == Common_Base_Calc.Types.Enums.Zahlungsweise.EINMALZAHLUNG) {
					input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.One;
				}
				else {
					input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Final;
				}
			}

			// EINMALZAHLUNG has no case here, so PremiumFrequency is left unset.
			switch(zahlungsweise) {
				case Common_Base_Calc.Types.Enums.Zahlungsweise.JAEHRLICH:
					input.PremiumFrequency = 3;
					break;
				case Common_Base_Calc.Types.Enums.Zahlungsweise.HALBJAEHRLICH:
					input.PremiumFrequency = 2;
					break;
				case Common_Base_Calc.Types.Enums.Zahlungsweise.VIERTELJAEHRLICH:
					input.PremiumFrequency = 1;
					break;
				case Common_Base_Calc.Types.Enums.Zahlungsweise.MONATLICH:
					input.PremiumFrequency = 0;
					break;
			}
			// The index lookup takes the rate as a percentage, so 0.06 becomes 6. The text is "6%"
			// for 0.06 and "4.5%" for 0.045, and the decimal separator depends on the current
			// culture.
			input.FundGrowthRate = BriroBex.Common.CLHelper.getIndexOfRendite((double)(this.szenario.getRentenversicherungCL().getWertentwicklung() * 100));
			input.FundGrowthRateText = this.szenario.getRentenversicherungCL().getWertentwicklung().ToString("0.#%");
			input.GuaranteedPeriod = 5;

			EvraRia.Collection.MapJN<string, int> mapFondsAufteilung = new EvraRia.Collection.MapJN<string, int>();
			

			// This is integer division: 100 becomes 1, 0 stays 0, and any value below 100
			// truncates to 0.
			fentatiaAnteil = fentatiaAnteil / 100;
			// The branch is chosen from the FENTATIA share and whether the fund code is an APM
			// fund.
			if (fentatiaAnteil == 1) {
				// 100%  FENTATIA 
				input.FENTATIACheck = true;
				input.FENTATIAFundPercentage = 100;
				input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.SpecifiedPercentageFENTATIA;
			} else if (ValberelFund.isAPM(fendeDorsCode) && fentatiaAnteil == 0) {
				//100% APM
				input.APMFundPercentage = 100;
				input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.SelectedFundsFENTATIADefaultAll;
			} else if (ValberelFund.isAPM(fendeDorsCode) && fentatiaAnteil > 0) {
				//X% UPW Y% APM
				int uwpfondsPercentage = fentatiaAnteil * 100;
				int apmfondsPercentage = 100 - uwpfondsPercentage;

				input.FENTATIACheck = true;
				input.FENTATIAFundPercentage = uwpfondsPercentage;

				input.APMFundPercentage = apmfondsPercentage;

				input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.CombinedUWPandAPM;
			}
			else { // FondsMix
				int uwpfondsPercentage = fentatiaAnteil * 100;
				int summeProzent = 0;
				// mapFondsAufteilung is always empty here, so summeProzent is 0. The first inner
				// branch runs only when the FENTATIA share is 100, and in that case the earlier 100%
				// FENTATIA branch has already returned.
				foreach (KeyValuePair<string, int> p in mapFondsAufteilung) {
					if (p.Key.Length > 0) summeProzent += p.Value;
				}

				if (uwpfondsPercentage + summeProzent == 100) {
					foreach (KeyValuePair<string, int> p in mapFondsAufteilung) {
						if (p.Key.Length > 0) input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(p.Key), p.Value));
					}

					if (fentatiaAnteil == 0) {
						input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.DefaultFundFENTATIADefaultAll;

					} else {
						input.FENTATIACheck = true;
						input.FENTATIAFundPercentage = uwpfondsPercentage;

						input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.SelectedFundsFENTATIAFund10020;
					}
				} else {
					if (fentatiaAnteil == 0) {
						// 100% fond
						input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.DefaultFundFENTATIADefaultAll;
						// With no FENTATIA and a fund that is not APM, the whole premium goes into the
						// selected fund.
						input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(fendeDorsCode), 100));
					} else {
						// The chosen fund gets whatever share FENTATIA does not take.
						int fondsAnteilWunsch = 100 - uwpfondsPercentage;

						input.FENTATIACheck = true;
						input.FENTATIAFundPercentage = uwpfondsPercentage;
						input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.SelectedFundsFENTATIAFund10020;
						input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(fendeDorsCode), fondsAnteilWunsch));
					}
				}
			}

			input.FundGrowthGroup = 4;
			//Erhöhung der Versicherungsleistung pro Jahr
			input.IndexationRate = "0%";
			// The same prospect is both the insured life and the policy owner. Each call builds a
			// separate Client object.
			input.LifeAssured = fillClient(versicherungsbeginn);
			input.PolicyOwner = fillClient(versicherungsbeginn);
			input.PolicyStartDate = versicherungsbeginn.getDateTime();
			// The loan term is also used as the policy term.
			input.RetirementAgeOrTerm = szenario.getDarlehensangaben().getLaufzeit();
			input.DurationCode = 1;
			input.ShortenedPremiumPaymentTerm = 0;

			SyraNor.Quotes.QuariNia.Products.GNP.GNP_PrintOutput cleoutput = BriroBex.GNP.Calc_GNP.berechne_GNP(input, null);
			BriroBex.Common.OutputVALBEREL ret = new BriroBex.Common.OutputVALBEREL();
			// The quote fields are copied only when both Quote and its Output are present.
			// Otherwise the new OutputVALBEREL is returned with nothing set.
			if (cleoutput.Quote != null && cleoutput.Quote.Output != null) {
				ret.setRegularPremium(cleoutput.Quote.Output.RegularPremium);
				ret.setSinglePremium(cleoutput.Quote.Output.SinglePremium);
				ret.setMaturityValue(cleoutput.Quote.Output.MaturityValue);
			}

			return ret;
		}

		public void Dispose() {
		}

		public void startBerechnung() { }
		public void stopBerechnung() { }
	}

}
