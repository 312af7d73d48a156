/*
 * Supplies the statutory pension insurance inputs for one person and year, reading the person's
 * occupational group, compulsory scheme and pension scheme data from the customer record picked by
 * getVipa(). The insurance status, the employee flag and the top-up flag are worked out afresh
 * from these values and the inherited gross pay on every call. Their results therefore follow
 * whatever gross pay was set last, for example through the aggregate's setSVBrutto. The
 * contribution preset turns the yearly professional pension contribution into a monthly amount,
 * but only for years before the pension start year.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputRV : InputAVRV, IInputRV
	{
		
		/// <summary>
		/// Keeps no state of its own; the customer, person, year and employer subsidy amount are
		/// all passed to the base class.
		/// </summary>
		public InputRV(Kunde kunde1, VIPA vipa1, int year1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
		{
		}
		
		
		/// <summary>
		/// Pension insurance status by occupational group; a group not listed below falls through
		/// to FREI_WAEHLBAR.
		/// </summary>
		public VersicherungsstatusAVRV getVersicherungsstatus()
		{
			switch (this.getKunde().getPerson(this.getVipa()).getBerufsgruppe())
			{
				case Berufsgruppe.ARBEITNEHMER_OHNE_AVERSICHERUNG :
				case Berufsgruppe.MINIJOB :
				case Berufsgruppe.PFLICHTVERSICHERT : 
						// A pensioner in these groups stays compulsorily insured only while there
						// is gross pay subject to social insurance.
						if (this.isIstRentner())
						{
							// A pensioner with gross pay 0 gets FREI_WAEHLBAR, while any positive
							// amount, even 0.01, gives PFLICHT.
							if (this.getSVBrutto() > 0)
							{
							   VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.PFLICHT;
							   
							   return _result;
							}
							else
							{
							VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.FREI_WAEHLBAR;
							
							return _result;
							}
						}
						else
						{
						VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.PFLICHT;
						
						return _result;
						}
				// Only a scheme other than the three listed ones, such as GESETZLICH, reaches the
				// gross pay test below, which works the same way as for pensioners.
				case Berufsgruppe.NICHT_ARBEITNEHMER :
				// Membership of another compulsory scheme takes the person out of statutory
				// pension insurance.
				if ((this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.ANDERE)
					|| (this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.BERUFSSTAND)
					|| (this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.VORSORGEEINRICHTUNG))
				{
				return VersicherungsstatusAVRV.NICHT_VERSICHERT;
				}
				else
				{
				if (this.getSVBrutto() > 0)
				{
								VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.PFLICHT;
								
								return _result;
							}
							else
							{
							VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.FREI_WAEHLBAR;
							
							return _result;
							}
							
				   }
				// Unlike NICHT_ARBEITNEHMER, this group never becomes PFLICHT, whatever the gross
				// pay is.
				case Berufsgruppe.BERUFSSTAND :
				if ((this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.ANDERE)
					|| (this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.BERUFSSTAND)
					|| (this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.VORSORGEEINRICHTUNG))
				{
				return VersicherungsstatusAVRV.NICHT_VERSICHERT;
				}
				else
				{
				VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.FREI_WAEHLBAR;
				
				return _result;
				}
				case Berufsgruppe.RENTNER_OHNE_AVERSICHERUNGSPFLICHT :
				case Berufsgruppe.SELBSTAENDIGE_OHNE_AVERSICHERUNGSPFLICHT :
					{
						VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.FREI_WAEHLBAR;
						
						return _result;
					}
				// Any scheme other than GESETZLICH, including an unset one, gives FREI_WAEHLBAR.
				case Berufsgruppe.GESETZLICHE_UNFALLVERSICHERUNG :
					// Compulsory status applies only when the compulsory scheme is the
					// statutory one.
					if (this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.GESETZLICH)
					{
					VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.PFLICHT;
					
					return _result;
					}
					else
					{
					VersicherungsstatusAVRV _result = VersicherungsstatusAVRV.FREI_WAEHLBAR;
					
					return _result;
					}
			}
			
			return VersicherungsstatusAVRV.FREI_WAEHLBAR;
		}
		
		
		public Pflichtversorgung? getPflichtversorgung()
		{
			Pflichtversorgung? _result = this.getKunde().getPerson(this.getVipa()).getPflichtversorgung();
			
			return _result;
		}
		
		
		/// <summary>
		/// NICHT_ARBEITNEHMER counts as an employee only while there is gross pay subject to social
		/// insurance.
		/// </summary>
		public bool isIstArbeitnehmer()
		{
			switch (this.getKunde().getPerson(this.getVipa()).getBerufsgruppe())
			{
				case Berufsgruppe.ARBEITNEHMER_OHNE_AVERSICHERUNG :
				case Berufsgruppe.MINIJOB :
				case Berufsgruppe.GESETZLICHE_UNFALLVERSICHERUNG :
				case Berufsgruppe.PFLICHTVERSICHERT :
					
					{
					bool _result = true;
					
					return _result;
					}
				// Matches the status method, so a NICHT_ARBEITNEHMER without pay is neither an
				// employee nor compulsorily insured.
				case Berufsgruppe.NICHT_ARBEITNEHMER :
						if (this.getSVBrutto() > 0)
						{
						bool _result = true;
						
						return _result;
						}
						else
						{
					bool _result = false;
					
					return _result;
					}
				case Berufsgruppe.RENTNER_OHNE_AVERSICHERUNGSPFLICHT :
				case Berufsgruppe.SELBSTAENDIGE_OHNE_AVERSICHERUNGSPFLICHT :
				case Berufsgruppe.BERUFSSTAND :
					{
					bool _result = false;
					
					return _result;
					}
			}
			
			// Reached only for groups without a case above; these count as non-employees.
			return false;
		}
		
		
		/// <summary>
		/// Returns a constant false for every person and year.
		/// </summary>
		public bool isIstRegelbeitrag()
		{
			bool _result = false;
			
			return _result;
		}
		
		
		/// <summary>
		/// Monthly contribution to the professional pension scheme, paid only before the pension
		/// start year.
		/// </summary>
		public decimal getBeitragVorgegeben()
		{
			// Only the calendar years are compared, so the pension start year itself already gives
			// 0. For example, a yearly contribution of 2400 gives 200 per month in each year
			// before the start year.
			if (this.getYear() < this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(this.getVipa()).getYear())
			{
				decimal _result = MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragVersorgungswerk() / decimal.Parse("12"));
				
				return _result;
			}
			else
			{
				decimal _result = 0;
				
				return _result;
			}
		}
		
		
		/// <summary>
		/// Returns a constant true, so the preset from getBeitragVorgegeben is always treated as
		/// given.
		/// </summary>
		public bool isIstBeitragsvorgabe()
		{
			bool _result = true;
			
			return _result;
		}
		
		
		/// <summary>
		/// A minijob within the threshold under the statutory scheme never tops up; the first check
		/// must run before the scheme check.
		/// </summary>
		public bool isIstAufstockung()
		{
			// The limit is inclusive, so gross pay exactly equal to the minijob limit still blocks
			// the top-up. Pay one unit above the limit moves on to the scheme check.
			if (this.getKunde().getPerson(this.getVipa()).getBerufsgruppe() == Berufsgruppe.MINIJOB && this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.GESETZLICH && this.getSVBrutto() <= KernparameterSV.getKernparameter(this.getYear()).getMinijobgrenze())
			{
				bool _result = false;
				
				return _result;
			}
			
			if (this.getKunde().getPerson(this.getVipa()).getPflichtversorgung() == Pflichtversorgung.VORSORGEEINRICHTUNG)
			{
				bool _result = true;
				
				return _result;
			}
			
			// Every other scheme gives false here, including a GESETZLICH minijob above the limit
			// and an unset scheme.
			return false;
		}
	}
}
