/*
 * Supplies the U1, U2 and U3 levy rates to IInputUmlage, and all three return 0 whatever the
 * person or year. Every other value comes from InputSV, built with the bAV employer contribution
 * passed in.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;


namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputUmlage : InputSV, IInputUmlage
	{
		
		public InputUmlage(Kunde kunde1, VIPA vipa1, int year1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
		{
		}
		
		
		public decimal getUmlagesatz_U1()
		{
			decimal _result = 0;
			
			return _result;
		}
		
		
		public decimal getUmlagesatz_U2()
		{
			decimal _result = 0;
			
			return _result;
		}
		
		
		public decimal getUmlagesatz_U3()
		{
			decimal _result = 0;
			
			return _result;
		}
	}
}
