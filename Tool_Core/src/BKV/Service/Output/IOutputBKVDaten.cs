namespace Tool_Core.BKV.Service.Output {
    
    /**
     * Interface for getting the calculation results for one target
     */
    public interface IOutputBKVDaten {

        /**
         * Get the calucalted results for the SVAGAnteil
         */
        decimal getSVAGAnteil();

        /**
         * Set the anteil for the results generated
         */
        void setSVAGAnteil(decimal anteil);

        decimal getAufwandErhoehung();

        void setAufwandErhoehung(decimal aufwand);

        void setAufwandVorSteuern(decimal aufwand);

        /**
         * This method calculates the actual Aufwand vor Steuern
         */
        decimal getAufwandVorSteuern();

        /// <summary>
        /// The tax-dependent values take the rate as an argument, so the same data can be shown for
        /// any rate.
        /// </summary>
        decimal getUnternehmensSteuern(decimal steuersatz);

        decimal getAufwandNachSteuern(decimal steuersatz);

        /// <summary>
        /// gesamt is the base for the percentage, so passing zero leaves the result undefined.
        /// </summary>
        decimal getGesamtAufwandInProzent(decimal gesamt, decimal steuersatz);
        
        /// <summary>
        /// The parameter name shows that a flat-rate wage tax amount is stored here, beside SOLZ
        /// and KIST.
        /// </summary>
        void setAufwandLST(decimal lstPauschBetrag);

        decimal getAufwandLST();

        void setAufwandSOLZ(decimal solz);

        decimal getAufwandSOLZ();

        void setAufwandKIST(decimal kist);

        decimal getAufwandKIST();

        /**
         * Get the calucalted results for the SVANAnteil
         */
        decimal getSVANAnteil();

        /**
         * Set the anteil for the results generated
         */
        void setSVANAnteil(decimal anteil);
    }
}
