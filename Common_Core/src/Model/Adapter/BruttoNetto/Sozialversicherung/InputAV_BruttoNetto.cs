/*
 * Supplies the unemployment-insurance status for a gross-to-net run. getVersicherungsstatus maps
 * the Berufsgruppe to VOLL or ENTFREIT, using isIstRentner and the SV gross stored in the base
 * class by setSVBrutto. That gross must therefore be set before the status is read, otherwise it
 * counts as 0.
 */
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;
	using VersicherungsstatusAVRV = ZaldeNor.Sozialversicherung.Input.VersicherungsstatusAVRV;
	using IInputAV = ZaldeNor.Sozialversicherung.Input.IInputAV;

	public class InputAV_BruttoNetto : InputAVRV_BruttoNetto, IInputAV
	{
		private readonly Berufsgruppe berufsgruppe;

		public InputAV_BruttoNetto(int year1, Berufsgruppe berufsgruppe1, Bundesland? bundesland1) : base(year1, berufsgruppe1, bundesland1)
		{
			this.berufsgruppe = berufsgruppe1;
		}

		public VersicherungsstatusAVRV getVersicherungsstatus()
		{
			switch (berufsgruppe)
			{
					/* Die Spezialberechnung wird nur selten verwendet, da bei der Berufsgruppe nur selten Rentner sind (z.B. Aushilfstätigkeiten).
					 * Da sie aber auch auswählbar ist, muss sie abgedeckt sein.
					 */
				case Berufsgruppe.UNSTEUERBARE_LEISTUNGEN:
				case Berufsgruppe.ARBEITSFOERDERUNGSKOSTENERSATZ:
				case Berufsgruppe.ANGESTELLTER: case Berufsgruppe.ARBEITER: case Berufsgruppe.Angestellter_oeffentlicherDienst: case Berufsgruppe.Manuell_taetig: case Berufsgruppe.Nicht_manuell_taetig: case Berufsgruppe.Temporaerarbeitnehmer:
				case Berufsgruppe.GEFAELLIGKEITSDIENSTE:
				case Berufsgruppe.AUSZUBILDENDE:
					// A pensioner in these groups is fully insured only with a positive SV gross;
					// a gross of 0 gives ENTFREIT. A non-pensioner is always VOLL.
					if (isIstRentner())
					{
						if (getSVBrutto() > new decimal(0))
						{
							return VersicherungsstatusAVRV.VOLL;
						}
						else
						{
							return VersicherungsstatusAVRV.ENTFREIT;
						}
					}
					else
					{
						return VersicherungsstatusAVRV.VOLL;
					}
				case Berufsgruppe.MINIJOBBER:
					// A Minijobber with an SV gross of 0, including one whose gross was never set,
					// is ENTFREIT.
					if (getSVBrutto() > new decimal(0))
					{
						return VersicherungsstatusAVRV.VOLL;
					}
					else
					{
						return VersicherungsstatusAVRV.ENTFREIT;
					}
				case Berufsgruppe.BEAMTE:
				case Berufsgruppe.BERGLEUTE:
				case Berufsgruppe.BUEHNEN_UND_ORCHESTERMITGLIEDER:
					return VersicherungsstatusAVRV.ENTFREIT;
				// RENTNER and every other group not listed above are ENTFREIT.
				default:
					return VersicherungsstatusAVRV.ENTFREIT;

			}
		}
	}
}
