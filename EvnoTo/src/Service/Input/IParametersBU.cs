/*
 * Parameter set for BU: occupation key and group, education level, share of desk work, smoker and
 * marital flags, maximum retirement and claim-end ages, deferred period, and the indexation and
 * escalation choices. It also holds the insured amount and whether BU is included. The enum types
 * come from the SyraNor quote namespaces and Common_Base_Calc.
 */
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Benefits;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using Common_Base_Calc.Types.Enums;

namespace EvnoTo.Service.Input
{
	public interface IParametersBU
	{
		string getBerufKey();
		void setBerufKey(string key);

 		Contact_Enums.EducationLevels getEducationLevel();
  		void setEducationLevel(Contact_Enums.EducationLevels educationLevel);

  		Contact_Enums.DeskworkAllocation getDeskWorkAllocation();
  		void setDeskWorkAllocation(Contact_Enums.DeskworkAllocation deskWorkAllocation);

		int getMaxRetirenmentAge();
		void setMaxRetirenmentAge(int retirenmentAge);

		bool isSmoker();
		void setIsSmoker(bool smoker);

		Berufsgruppe getBerufsgruppe();
		void setBerufsgruppe(Berufsgruppe berufsgruppe);

		bool isVerheiratet();
		void setVerheiratet(bool isVerheiratet);

		SyraNor.Quotes.QuariNia.Enums.DeferredPeriod getDeferredPeriod();
		void setDeferredPeriod(SyraNor.Quotes.QuariNia.Enums.DeferredPeriod deferredPeriod);

		PostClaimEscalation getPostClaimEscalation();
		void setPostClaimEscalation(PostClaimEscalation postClaimEscalation);

		PreClaimIndexation getPreClaimIndexation();
		void setPreClaimIndexation(PreClaimIndexation preClaimIndexation);

		WOPIndexation getWOPIndexation();
		void setWOPIndexation(WOPIndexation wopIndexation);

		/// <summary>
		/// The BU amount is a double, unlike the decimal amounts used in the BAV input and output
		/// interfaces.
		/// </summary>
		double getAmountBU();
		void setAmountBU(double value);

		bool getHatBU();
		void setHatBU(bool value);

		void setClaimEndAge(int value);

		int getClaimEndAge();
		/// <summary>
		/// The same pair is declared on IInputBAVLeistung, and IInputBAVKMCLE inherits this one
		/// through IParametersBU.
		/// </summary>
		void setBeitragsBefreiungBU(bool value);
		bool isBeitragsBefreiungBU();

	}
}
