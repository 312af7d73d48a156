/*
 * Adds the pensioner test shared by the unemployment and pension insurance inputs on top of the
 * general SV input.
 */
#region Imports


using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;

#endregion

namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
	public class InputAVRVBAVGR : InputSVBAVGR, IInputAVRV
	{
		public InputAVRVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto) :
			base(kunde1, vipa1, year1, useDefaultBrutto)
		{
		}

		/// <summary>
		/// True for the RENTNER group. AZUBI, ARBEITER, ANGESTELLTER and SOLDAT_ZEITSOLDAT count as
		/// pensioners from the pension start year on. Example: with a start in 2030, year 2030
		/// gives true and 2029 gives false.
		/// </summary>
		public bool isIstRentner()
		{
			if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.RENTNER)
			{
				return true;
			}

			Kunde kunde = getKunde();
			VIPA hvipa = getVipa();
			if (getYear()
			    >= kunde.getGrunddatenOutputs()
			            .getRentenbeginnDatum(hvipa)
			            .getYear())
			{
				Berufsgruppe? b = getKunde().getPerson(getVipa()).getBerufsgruppe();

				if (b == Berufsgruppe.AZUBI || b == Berufsgruppe.ARBEITER || b == Berufsgruppe.ANGESTELLTER
				    || b == Berufsgruppe.SOLDAT_ZEITSOLDAT)
				{
					return true;
				}
			}

			return false;
		}
	}
}
