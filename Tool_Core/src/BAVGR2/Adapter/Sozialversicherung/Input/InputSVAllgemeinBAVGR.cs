/*
 * Implements the general social-insurance input interface by passing customer, person role, year
 * and default-brutto flag to InputSVBAVGR, adding nothing.
 */
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
	using ZaldeNor.Sozialversicherung.Input;

	using Common_Base_Calc.Types;
	using Common_Base_Calc.Types.Enums;

	using Common_Core.Model.Kundendaten;

	public class InputSVAllgemeinBAVGR : InputSVBAVGR, IInputSVAllgemein
	{

		public InputSVAllgemeinBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto) :
			base(kunde1, vipa1, year1, useDefaultBrutto)
		{
		}

	}

}
