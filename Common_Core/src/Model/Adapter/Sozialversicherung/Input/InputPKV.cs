/*
 * Computes monthly private health (KV) and care (PV) contributions for one person and year.
 * getBeitrag forms the monthly base, dropping the child premium and the Krankentagegeld part from
 * the pension year on. getBeitragJahrI grows the amount yearly from the calculation-date year up
 * to the year chosen by getRelevantesJahr. The KV part is split off with the GKV rate ratio, and
 * PV takes the remainder. The partner amounts given at construction are added, and every amount is
 * 0 from the year of death.
 */
using System;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputPKV : InputSV, IInputPKV
	{
		/// <summary>
		/// Partner amounts are fixed at construction; InputSozialversicherung passes either 0 or
		/// the partner's own PKV results.
		/// </summary>
		private readonly decimal beitragKV_Partner;
		
		private readonly decimal beitragPV_Partner;
		
		public InputPKV(Kunde kunde1, VIPA vipa1, int year1, decimal beitragKV_Partner1, decimal beitragPV_Partner1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
		{
			this.beitragKV_Partner = beitragKV_Partner1;
			this.beitragPV_Partner = beitragPV_Partner1;
		}
		
		
		public bool isIstZuschussFaehig()
		{
			// Only these four groups can receive a subsidy; every other group, pensioners
			// included, gets false.
			if ((this.getKunde().getPerson(this.getVipa()).getBerufsgruppe() == Berufsgruppe.MINIJOB) 
				|| (this.getKunde().getPerson(this.getVipa()).getBerufsgruppe() == Berufsgruppe.ARBEITNEHMER_OHNE_AVERSICHERUNG)
				|| (this.getKunde().getPerson(this.getVipa()).getBerufsgruppe() == Berufsgruppe.PFLICHTVERSICHERT)
				|| (this.getKunde().getPerson(this.getVipa()).getBerufsgruppe() == Berufsgruppe.SONSTIGE_MIT_ZUSCHUSS))
			{
				return true;
			}
			
			return false;
		}
		
		
		public decimal getBeitragKV()
		{
			if (this.getYear() >= this.getKunde().getGrunddatenOutputs().getTodesDatum(this.getVipa()).getYear())
			{
				return 0;
			}
			
			IKernparameterSV _parameters = KernparameterSV.getKernparameter(this.getYear());
			decimal _gesamt = _parameters.getBeitragssatzGKV() + _parameters.getZusatzBeitragGKV() + _parameters.getBeitragssatzPV();
			decimal _gkv = _parameters.getBeitragssatzGKV() + _parameters.getZusatzBeitragGKV();
			// Same rate ratio as in InputGKV, rounded to 4 places.
			decimal _satzGKV = MathUtilsJN.round(_gkv / _gesamt, 4);
			
			decimal _beitrag = this.getBeitrag();
			// The KV share is rounded to whole units before growth, e.g. 300 × 0.8391 = 251.73
			// gives 252.
			decimal _beitragKV = MathUtilsJN.round(_beitrag * _satzGKV, 0);
			
			decimal _result = getBeitragJahrI(_beitragKV) + this.beitragKV_Partner;
			
			return _result;
		}
		
		
		public decimal getBeitragPV()
		{
			if (this.getYear() >= this.getKunde().getGrunddatenOutputs().getTodesDatum(this.getVipa()).getYear())
			{
				return 0;
			}
			
			decimal _beitrag = this.getBeitrag();
			decimal _brutto = getBeitragJahrI(_beitrag);
			
			// getBeitragKV already contains beitragKV_Partner, so adding it back cancels it. The
			// result is the grown total minus this person's grown KV share plus the partner's PV.
			// Rounding differences from growing KV separately fall into PV.
			decimal _result = _brutto - this.getBeitragKV() + this.beitragPV_Partner + this.beitragKV_Partner;
			
			return _result;
		}
		
		
		public decimal getZusatzBeitrag()
		{
			// Read from the person's own data rather than KernparameterSV, unlike
			// getAllgemeinerSatz.
			decimal _result = this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getZusatzBeitragGKV();
			
			return _result;
		}
		
		
		public decimal getAllgemeinerSatz()
		{
			IKernparameterSV _parameters = KernparameterSV.getKernparameter(this.getYear());
			decimal _result = _parameters.getBeitragssatzGKV();
			
			return _result;
		}
		
		
		private decimal getBeitrag()
		{
			decimal _result = MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben() / decimal.Parse("12"));
			
			// From the pension start year on, the child premium and the Krankentagegeld parts are
			// each made monthly, rounded and subtracted.
			if (this.getYear() >= this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(this.getVipa()).getYear())
			{
				_result = _result - MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKinderPraemie() / decimal.Parse("12"));
				_result = _result - MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld() / decimal.Parse("12"));
			}
			
			return _result;
		}
		
		
		private decimal getBeitragJahrI(decimal beitrag)
		{
			// Growth factor is 1 plus the yearly increase, e.g. 0.03 gives 1.03; it passes through
			// double for Math.Pow before returning to decimal.
			double _faktor = 1 + (double)this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getSteigerungPrivateKrankenPflegeVersicherung();
			int _jahr = this.getRelevantesJahr();
			// Years between the relevant year and the calculation-date year; an earlier year gives
			// a negative exponent and shrinks the amount. Example: 200 with 1.03 over 2 years
			// gives 212.18.
			double _anzahlJahre = _jahr - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
			decimal _result = MathUtilsJN.roundDefault(beitrag * (decimal)Math.Pow(_faktor, _anzahlJahre));
			
			return _result;
		}
		
		
		private int getRelevantesJahr()
		{
			// If increases in old age are to be considered, growth runs right through the
			// requested year.
			if (this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter())
			{
			   int _result = this.getYear();
			   
			   return _result;
			}
			
			// Otherwise growth stops at the pension start year, e.g. pension in 2035 and year 2040
			// uses 2035.
			if (this.getYear() >= this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(this.getVipa()).getYear())
			{
				int _result = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(this.getVipa()).getYear();
				
				return _result;
			}
			
			return this.getYear();
		}
		
		
		public decimal getBeitragKVZuschussfaehig()
		{
			// The subsidy-eligible amounts are the full contributions, partner amounts included.
			decimal _result = this.getBeitragKV();
			
			return _result;
		}
		
		
		public decimal getBeitragPVZuschussfaehig()
		{
			decimal _result = this.getBeitragPV();
			
			return _result;
		}
	}
}
