/*
 * Adapts one person's health-insurance data for a given year to IInputBasisKV. Status flags, the
 * Krankengeld claim and the preset Basistarif amount are read fresh on every call through
 * kunde.getPerson(vipa). Contributions, the PKV subsidy and the year are plain fields that only
 * their setters change. The Krankengeld claim is decided in order: pension year first, then
 * occupational group, then the person's own flag.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using EvraRia.Util;
using Common_Base.Application;


namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputBasisKV : IInputBasisKV
	{
		/// <summary>
		/// kunde and vipa are fixed at construction and every lookup goes through
		/// kunde.getPerson(vipa); a null kunde is not rejected here and only throws on the first
		/// read.
		/// </summary>
		private readonly Kunde kunde = null;
		
		private readonly VIPA vipa = 0;
		
		/// <summary>
		/// beitragKV, beitragPV and zuschussPKV start at 0, and nothing in this class computes
		/// them; callers must set them before reading.
		/// </summary>
		private decimal beitragKV = 0;
		
		private decimal beitragPV = 0;
		
		private int year = 0;
		
		private decimal zuschussPKV = 0;
		
		public InputBasisKV(Kunde kunde1, VIPA vipa1, int year1)
		{
			this.kunde = kunde1;
			this.vipa = vipa1;
			this.setYear(year1);
		}
		
		
		public bool isIstPrivat()
		{
			bool _result = this.kunde.getPerson(this.vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.PKV;
			
			return _result;
		}
		
		
		public bool isIstBasistarifBekannt()
		{
			// The Basistarif counts as known only when the Komfortleistung preset is NEIN; any
			// other preset value gives false.
			bool _result = this.kunde.getPerson(this.vipa).getSozialversicherungsdaten().getVorgabeKomfortleistung() == VorgabeKomfortleistung.NEIN;
			
			return _result;
		}
		
		
		public bool isIstAnspruchKrankengeld()
		{
			// The pension check comes first, so from the pension start year on there is never a
			// claim, whatever the group. Example: pension begins in 2030, so year 2030 gives false
			// and 2029 goes on to the group test.
			if (this.getYear() >= this.kunde.getGrunddatenOutputs().getRentenbeginnDatum(this.vipa).getYear())
			{
				bool _result = false;
				
				return _result;
			}
			// These four groups always have a claim before the pension year, without consulting
			// the person's own flag.
			if ((this.kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.RENTNER_OHNE_AVERSICHERUNGSPFLICHT) || (this.kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.MINIJOB) || (this.kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.PFLICHTVERSICHERT) || (this.kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.ARBEITNEHMER_OHNE_AVERSICHERUNG))
			{
				bool _result = true;
				
				return _result;
			}
			
			return this.kunde.getPerson(this.vipa).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
		}
		
		
		public decimal getBasisTarifVorgegeben()
		{
			// The annual deductible amount is turned into a monthly figure by dividing by 12 and
			// rounding with roundDefault, e.g. 2400 per year gives 200.
			decimal _result = MathUtilsJN.roundDefault(this.kunde.getPerson(this.vipa).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungAbsetzbar() / decimal.Parse("12"));
			
			return _result;
		}
		
		
		public void setBeitragKV(decimal beitrag)
		{
			this.beitragKV = beitrag;
		}
		
		
		public decimal getBeitragKV()
		{
			decimal _result = this.beitragKV;
			
			return _result;
		}
		
		
		public decimal getBeitragKVGesamt()
		{
			// The total is just the KV contribution; no PV or partner amounts are added.
			decimal _result = this.getBeitragKV();
			
			return _result;
		}
		
		
		public void setBeitragPV(decimal beitrag)
		{
			this.beitragPV = beitrag;
		}
		
		
		public decimal getBeitragPV()
		{
			decimal _result = this.beitragPV;
			
			return _result;
		}
		
		
		public decimal getSatzAbsetzbarerBeitrag()
		{
			decimal _result = this.kunde.getPerson(this.vipa).getSozialversicherungsdaten().getSatzAbsetzbarerKVPVBeitrag();
			
			return _result;
		}
		
		
		public decimal getZuschussPKV()
		{
			decimal _result = this.zuschussPKV;
			
			return _result;
		}
		public void setZuschussPKV(decimal value)
		{
			this.zuschussPKV = value;
		}
		
		
		public bool isPV100()
		{
			bool _result = false;
			
			return _result;
		}
		
		
		public void setYear(int value)
		{
			this.year = value;
		}
		
		
		public int getYear()
		{
			int _result = this.year;
			
			return _result;
		}
	}
}
