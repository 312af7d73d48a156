/*
 * Handles the GRP product path, which is marked obsolete. It calculates no benefits and only
 * writes the error text that ValidityCheck produces for the input. The arguments are the same as
 * in the GNB failure branch: the premium annualised by multiplying by 12, minimum age 62, fixed
 * contribution variant and VIPA, and time data from getZeitdaten. BAVServiceLeistung reaches this
 * class only when isGRP returns true, which it never does.
 */
using System;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using EvnoTo.Service.Output;
using EvnoTo.Service.Input;
using Common_Base.Config;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using BriroBex.Common;

namespace EvnoTo.Service
{
	[Obsolete("GRP wird nicht mehr unterstütz")]
    public class ErmittleGRP
    {
        /// <summary>
        /// Minimum product age forwarded to the error text.
        /// </summary>
        private const int MIN_PRODUCT_AGE = 62;

        public static void Calculate(IInputBAVLeistung input, OfferParameter offerParameter, IOutputBAVLeistung outputBav)
        {
            // Fehlertext ermitteln
            IOutputZeitdaten zeitDaten = getZeitdaten(input.getVersicherungsbeginn(), input.getRentenbeginnDatum());
            // Overwrites any error text already in the output, and no amounts are set.
            outputBav.setErrorText(ValidityCheck.getErrorText(input.getRententyp(), input.getProduktVariante(), input.getProduktbeitrag() * 12, 0, input.getRentenbeginnalter(), input.getAlterExakt(), Beitragsvariante.JAEHRLICHE_KONSTANTE_BEITRAGSZAHLUNG_NW, VIPA.KEINE, 0, false, MIN_PRODUCT_AGE, zeitDaten.getAnzahlGanzeJahreAnsparphase(), zeitDaten.getAnzahlZahlungenEndjahr(), input.isBeitragsBefreiungBU(),input.getParametersBU().getHatBU()));
        }
		
		/// <summary>
		/// Builds the same yearly time data as the helper in ErmittleGNB, from the start date, the
		/// pension start date and the configured saving years.
		/// </summary>
		private static IOutputZeitdaten getZeitdaten(EvraRia.Util.DateTimeJN versicherungsbeginn, EvraRia.Util.DateTimeJN rentenbeginnDatum)
        {
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(
                versicherungsbeginn,
                rentenbeginnDatum,
                ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                Zahlungsweise.JAEHRLICH);

            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            return zeitdatenService.getOutputZeitdaten();
        }
    }
}
