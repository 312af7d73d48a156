using Tool_Core.BKV.Service;

namespace Tool_Core.BKV.Service.Output {
    /**
     * Interface for getting the calculation results
     */
    public interface IOutputBKV {

        /// <summary>
        /// Company-wide totals; the results for each target come from getOutput.
        /// </summary>
        decimal getGesamtlohnsumme();

        void setGesamtlohnsumme(decimal summe);

        decimal getSummeVersicherungsbeitraege();

        void setSummeVersicherungsbeitraege(decimal beitrag);

        /**
         * Get the calculation results for one target
         * 
         * @param value Specify the target to return the results for
         */
        IOutputBKVDaten getOutput(BerechnungsTarget value);

        decimal getGesamtlohnsummeOhneAG();

        void setGesamtlohnsummeOhneAG(decimal summe);
				
		/// <summary>
		/// The company tax rate is passed in, so the value is worked out on each call and is not
		/// stored.
		/// </summary>
		decimal getGesamtlohnsummeNachSteuern(decimal unternehmensSteuersatz);		
    }
}
