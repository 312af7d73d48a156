/*
 * Builds an RLS_Input for the given calculator type from the current customer and the caller's
 * values, runs Calc_RLS.berechne_RLS and returns only its Quote. The customer is read from the
 * application context on first use and cached per instance.
 */
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.RLS;
using BriroBex.Common;
using BriroBex.RLS;
using Common_Base.Application;
using Common_Core.ApplicationContext;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using MathUtilsJN=EvraRia.Util.MathUtilsJN;


namespace EvnoTo.BIO.Calc_Mapper
{
	public class Calc_RLS_Mapper
	{
		private Kunde kunde;
		private Kunde getKunde()
		{
			if(kunde == null)
			{
				kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
			}
			return kunde;
		}

		public RLS_Quote berechne(Calculator_Types calculatorTypes,DateTimeJN versicherungsbeginn,OfferParameter offerParameter,ProposalParameter proposalParameter,bool motorcyclist,int ziellaufzeit,bool minbeitrag,decimal leistung,int erhoehung)
		{
			RLS_Input rLS_Input = new RLS_Input(calculatorTypes);
			// The client carries no occupation: an empty name, and -1 in the two slots that take
			// occupation class and hazard data in the BUS mapper. It also gets a fixed deskwork
			// share, a fixed education level and 67 as retirement age. Only motorcyclist varies
			// per call.
			Client client = CLHelper.generateClient(false, getKunde().getInteressent().getAlterExakt(versicherungsbeginn), getKunde().getInteressent().getGeschlecht(), getKunde().getInteressent().isRaucher(), motorcyclist, string.Empty, string.Empty, string.Empty, getKunde().getInteressent().getGeburtsdatum(), null, null, string.Empty, -1, -1, getKunde().isVerheiratet(), getKunde().getInteressent().getBerufsgruppe(), string.Empty, string.Empty, Contact_Enums.DeskworkAllocation.Deskwork55to75Percent, Contact_Enums.EducationLevels.Job, 67);
			// With minbeitrag the amount goes into CalculationBasisAmount and life cover is zero.
			// Otherwise leistung becomes the life cover, rounded to whole units, and the basis
			// amount is zero.
			if(minbeitrag)
			{
				rLS_Input.CalculationBasis = RLSCalculationBasis.Minimum;
				rLS_Input.CalculationBasisAmount = MathUtilsJN.roundDefault(leistung);
				rLS_Input.Life1LifeCover = default(decimal);
			}
			else
			{
				rLS_Input.CalculationBasis = RLSCalculationBasis.LifeCoverAmount;
				rLS_Input.CalculationBasisAmount = default(decimal);
				rLS_Input.Life1LifeCover = MathUtilsJN.round(leistung, 0);
			}
			// Passed as text with a percent sign, e.g. erhoehung 3 gives "3%".
			rLS_Input.IndexationRate = erhoehung + "%";
			rLS_Input.LifeAssured1 = client;
			rLS_Input.PercentAddLife1 = 0;
			rLS_Input.PolicyOwner = client;
			rLS_Input.PolicyStartDate = versicherungsbeginn.getDateTime();
			rLS_Input.PolicyTerm = ziellaufzeit;
			RLS_PrintOutput rLS_PrintOutput = Calc_RLS.berechne_RLS(rLS_Input, offerParameter, proposalParameter);
			return rLS_PrintOutput.Quote;
		}
	}
}
