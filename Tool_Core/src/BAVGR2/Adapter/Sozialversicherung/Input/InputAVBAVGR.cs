/*
 * Decides the unemployment insurance status from the occupation, using the pensioner check and SV
 * gross inherited from the base classes. Employee-like groups pay the employee share. Pensioners
 * among them pay only when they have SV gross, and every other group gets KEINE_ZAHLUNG.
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
	public class InputAVBAVGR : InputAVRVBAVGR, IInputAV
	{
		public InputAVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto)
			: base(kunde1, vipa1, year1, useDefaultBrutto)
		{
		}

		public VersicherungsstatusAVRV getVersicherungsstatus()
		{
			switch (getKunde().getPerson(getVipa()).getBerufsgruppe())
			{
				case Berufsgruppe.ANGESTELLTER:
				case Berufsgruppe.ARBEITER:
				case Berufsgruppe.SOLDAT_ZEITSOLDAT:
				case Berufsgruppe.AZUBI:
					// isIstRentner is true for these groups once the year reaches the pension
					// start year. They then pay only with SV gross above 0, and a gross of exactly
					// 0 means no payment.
					if (isIstRentner())
					{
						if (getSVBrutto() > 0)
						{
							return VersicherungsstatusAVRV.ARBEITNEHMERANTEIL;
						}

						return VersicherungsstatusAVRV.KEINE_ZAHLUNG;
					}

					return VersicherungsstatusAVRV.ARBEITNEHMERANTEIL;

				case Berufsgruppe.SELBSTAENDIG:
				case Berufsgruppe.STUDENT:
				case Berufsgruppe.BEAMTER:
				case Berufsgruppe.NICHT_ERWERBSTAETIG:
					return VersicherungsstatusAVRV.KEINE_ZAHLUNG;
				default:
					return VersicherungsstatusAVRV.KEINE_ZAHLUNG;
			}
		}
	}
}
