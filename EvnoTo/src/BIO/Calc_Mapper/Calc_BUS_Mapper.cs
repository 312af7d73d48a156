/*
 * Builds a BUS_Input from the current customer, the BU occupation chosen in the BIO scenario and
 * the caller's parameters. It passes that input to Calc_BUS.berechne_BUS together with the offer
 * and proposal parameters and returns only the Quote of the print output. The customer is read
 * from the application context on first use and reused for every later call on the same instance.
 */
using EvnoTo.BIO.Model.SzenarioDaten;
using static EvnoTo.BIO.Model.SzenarioDaten.OccupationList;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.BUS;
using BriroBex.BUS;
using BriroBex.Common;
using Common_Base.Application;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using Common_Core.Basisklassen.Interfaces;
using MathUtilsJN=EvraRia.Util.MathUtilsJN;


namespace EvnoTo.BIO.Calc_Mapper
{
	public class Calc_BUS_Mapper
	{
		/// <summary>
		/// Filled by getKunde on first access and never reset, so one mapper instance stays bound
		/// to the customer it first saw.
		/// </summary>
		private Kunde kunde;


		private Kunde getKunde()
		{
			if(kunde == null)
			{
				kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
			}
			return kunde;
		}

		/// <summary>
		/// calcBenefit decides what leistung means: false treats it as the benefit amount rounded
		/// to whole units, and true treats it as the contribution amount rounded to two decimals,
		/// e.g. 85.456 becomes 85.46.
		/// </summary>
		public BUS_Quote berechne(DateTimeJN versicherungsbeginn,OfferParameter offerParameter,ProposalParameter proposalParameter,Contact_Enums.DeskworkAllocation deskWorkAllocation,Contact_Enums.EducationLevels education,decimal leistung,int endalter,DeferredPeriod deferredPeriod,PostClaimEscalation postClaimEscalation,PreClaimIndexation preClaimIndexation,int maxRetirementAge,bool calcBenefit)
		{
			BIOSzenario bioSzenario = (BIOSzenario)((IBaseKunde)getKunde()).getSzenario();
			
			bool isPolicyOwner = false;
			BUS_Input bus_Input = new BUS_Input();
			OccupationBU occupationBU = bioSzenario.getOccupcationList().getOccupationBU(bioSzenario.getBerufBU());
			// The same Client later serves as both life assured and policy owner. Its age is the
			// exact age at versicherungsbeginn, and the occupation class is looked up again by the
			// occupation name.
			Client client = CLHelper.generateClient(isPolicyOwner, getKunde().getInteressent().getAlterExakt(versicherungsbeginn), getKunde().getInteressent().getGeschlecht(), getKunde().getInteressent().isRaucher(), false, string.Empty, string.Empty, string.Empty, getKunde().getInteressent().getGeburtsdatum(), null, null, occupationBU.Name, bioSzenario.getBUS().getBerufClassBU(occupationBU.Name), occupationBU.Gefahrenstoffe, getKunde().isVerheiratet(), getKunde().getInteressent().getBerufsgruppe(), string.Empty, string.Empty, deskWorkAllocation, education, maxRetirementAge);
			
			if(!calcBenefit)
			{
				bus_Input.CalculationBasis = CalculationBasis.BenefitAmount;
				bus_Input.CalculationBasisAmount = MathUtilsJN.round(leistung, 0);
			}
			else
			{
				bus_Input.CalculationBasis = CalculationBasis.ContribAmount;
				bus_Input.CalculationBasisAmount = MathUtilsJN.round(leistung, 2);
			}
			bus_Input.ClaimEndAge = endalter;
			bus_Input.DeferredPeriod = deferredPeriod;
			bus_Input.LifeAssured = client;
			bus_Input.PolicyOwner = client;
			bus_Input.PolicyStartDate = versicherungsbeginn.getDateTime();
			bus_Input.PostClaimEscalation = postClaimEscalation;
			bus_Input.PreClaimIndexation = preClaimIndexation;
			BUS_PrintOutput bus_PrintOutput = Calc_BUS.berechne_BUS(bus_Input, offerParameter, proposalParameter);
			return bus_PrintOutput.Quote;
		}
	}
}
