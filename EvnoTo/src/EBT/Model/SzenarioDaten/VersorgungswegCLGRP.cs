/*
 * Handles the GRP product, which is marked Obsolete. It calculates nothing and only checks inputs,
 * through ValidityCheck.CheckGRP for a result code and through getErrorText for the first German
 * message whose rule fails.
 */
using System;
using BriroBex.Common;

namespace EvnoTo.EBT.Model.SzenarioDaten
{
	[Obsolete("GRP wird nicht mehr unterstütz")]
	public class VersorgungswegCLGRP : VersorgungswegCL
	{
		public VersorgungswegCLGRP() { }

		/// <summary>
		/// The body is empty, so this class sets no pension or capital values of its own.
		/// </summary>
		protected override void berechneVersorgungsweg()
		{
		}

		public override ValidityCheck.VALIDITYERROR validate(decimal einmalbeitrag, int rentenbeginn, int alter)
		{
			// Also passes the earliest subsidised private-pension start age and the number of
			// payments in the final year, with a 0.0m amount and the single-premium variant.
			return ValidityCheck.CheckGRP(0.0m, rentenbeginn, alter,
				getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente(),
				getZeitdaten().getAnzahlGanzeJahreAnsparphase(), getZeitdaten().getAnzahlZahlungenEndjahr(),
				Common_Base_Calc.Types.Enums.Beitragsvariante.EINMALBEITRAG,
				einmalbeitrag, false);

        }


		public string getErrorText(decimal einmalbeitrag, int rentenbeginn, int alter)
		{
			if (alter > 70)
				return "Der Garantierte Rentenplan privat kann spätestens mit 70 Jahren abgeschlossen werden.";
			if (alter < 27)
				return "Der Garantierte Rentenplan privat kann frühestens mit 27 Jahren abgeschlossen werden.";
			if (getZeitdaten().getAnzahlGanzeJahreAnsparphase() < 10)
				return "Beim Garantierten Rentenplan privat beträgt die Aufschubdauer mindestens 10 Jahre.";
			int anzJahreAP = getZeitdaten().getAnzahlGanzeJahreAnsparphase();
			// && binds before ||, so 36 years always fail, while exactly 35 years fail only with 1
			// to 11 payments in the final year; 35 years with 0 or 12 payments pass.
			if (anzJahreAP > 35
				|| anzJahreAP == 35 && (getZeitdaten().getAnzahlZahlungenEndjahr() > 0 && getZeitdaten().getAnzahlZahlungenEndjahr() < 12))
				return "Beim Garantierten Rentenplan privat beträgt die Aufschubdauer maximal 35 Jahre.";
			if (rentenbeginn > 80)
				return "Beim Garantierten Rentenplan privat kann die Kapitalauszahlung spätestens mit 80 Jahren erfolgen. ";
			// Together with the check above, payout ages from 62 to 80 pass.
			if (rentenbeginn < 62)
				return "Beim Garantierten Rentenplan privat kann die Kapitalauszahlung frühestens mit 62 Jahren erfolgen.";
			if (einmalbeitrag < 7000)
				return "Die Mindestanlagesumme beim Garantierten Rentenplan privat beträgt 7.000 €.";
			if (einmalbeitrag > 1000000)
				return "Die Höchstbeitrag beim Garantierten Rentenplan privat beträgt 1.000.000 €.";
			return string.Empty;
		}
	}
}
