/*
 * Provides the levy input: inherits the shared inputs from InputSVBAVGR and reports a rate of zero
 * for each of U1, U2 and U3.
 */
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
	using System;

	using ZaldeNor.Sozialversicherung.Input;


	using Common_Base_Calc.Types;
	using Common_Base_Calc.Types.Enums;

	using Common_Core.Model.Kundendaten;

	public class InputUmlageBAVGR : InputSVBAVGR, IInputUmlage
	{

		public InputUmlageBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto) :
			base(kunde1, vipa1, year1, useDefaultBrutto)
		{
		}

		public Decimal getUmlagesatz_U1()
		{
			return 0.0M;
		}

		public Decimal getUmlagesatz_U2()
		{
			return 0.0M;
		}

		public Decimal getUmlagesatz_U3()
		{
			return 0.0M;
		}

	}

}
