namespace Tool_Core.BRASANOR.Types.Enums {
    public enum BerechnungsbasisBRASANOR {
        /// <summary>
        /// The number is the percentage of the forecast total capital used as the base;
        /// garantiertesGesamtkapital uses the guaranteed amount.
        /// </summary>
        prognostiziertesGesamtkapital100,
        prognostiziertesGesamtkapital95,
        prognostiziertesGesamtkapital90,
        prognostiziertesGesamtkapital85,
        prognostiziertesGesamtkapital80,
        prognostiziertesGesamtkapital70,
        garantiertesGesamtkapital,

        // The guaranteed capital under the name the print (Tool_Print) uses: no forecast risk, so no shortfall.
        RISIKOE = garantiertesGesamtkapital
    }
}
