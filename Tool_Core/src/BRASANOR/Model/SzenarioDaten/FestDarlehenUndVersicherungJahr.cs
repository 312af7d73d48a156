using System;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten
{
    /**
     * Enthält einen Kreditposten des Produkts BRASANOR (Netto)
     */
    public class FestDarlehenUndVersicherungJahr
    {
        /// <summary>
        /// One row of the yearly table; values are stored as passed, with no checks or derived
        /// fields.
        /// </summary>
        private int jahr;
        private decimal noetigerBeitrag;
        private decimal zinsen;
        private decimal bruttoAufwandJahr;
        private decimal steuerabzug;
        private decimal nettoAufwandJahr;
        private decimal minderaufwandJahr;
        private decimal nettoaufwandAbdiskontiertJahr;

        /// <summary>
        /// The parameterless constructor leaves every value at zero and jahr at 0.
        /// </summary>
        public FestDarlehenUndVersicherungJahr()
            : base()
        {
        }

        /// <summary>
        /// Argument order matches the caller in FestDarlehenUndVersicherung.cleanUp; jahr is
        /// 1-based there, so the first row is year 1.
        /// </summary>
        public FestDarlehenUndVersicherungJahr(int jahr,
                                decimal noetigerBeitrag,
                                decimal zinsen,
                                decimal bruttoAufwandJahr,
                                decimal steuerabzug,
                                decimal nettoaufwandJahr,
                                decimal minderaufwandJahr,
                                decimal nettoaufwandAbdiskontiertJahr)
        {
            this.setJahr(jahr);
            this.setNoetigerBeitrag(noetigerBeitrag);
            this.setZinsen(zinsen);
            this.setBruttoAufwandJahr(bruttoAufwandJahr);
            this.setSteuerabzug(steuerabzug);
            this.setNettoAufwandJahr(nettoaufwandJahr);
            this.setMinderaufwandJahr(minderaufwandJahr);
            this.setNettoaufwandAbdiskontiertJahr(nettoaufwandAbdiskontiertJahr);
        }

        /**
         * Setter fuer die Eigenschaft jahr
         * @param ein Objekt vom Type int
         */
        public void setJahr(int value)
        {
            this.jahr = value;
        }

        /**
         * Getter fuer die Eigenschaft jahr
         * @return ein Objekt vom Type int
         */
        public int getJahr()
        {
            return this.jahr;
        }

        /**
         * Setter fuer die Eigenschaft noetigerBeitrag
         * @param ein Objekt vom Type decimal
         */
        public void setNoetigerBeitrag(decimal value)
        {
            // Is 0 for years after the contribution period, as passed by the caller.
            this.noetigerBeitrag = value;
        }

        /**
         * Getter fuer die Eigenschaft noetigerBeitrag
         * @return ein Objekt vom Type decimal
         */
        public decimal getNoetigerBeitrag()
        {
            return this.noetigerBeitrag;
        }

        /**
         * Setter fuer die Eigenschaft zinsen
         * @param ein Objekt vom Type decimal
         */
        public void setZinsen(decimal value)
        {
            this.zinsen = value;
        }

        /**
         * Getter fuer die Eigenschaft zinsen
         * @return ein Objekt vom Type decimal
         */
        public decimal getZinsen()
        {
            return this.zinsen;
        }

        /*
         * Getter fuer die Eigenschaft bruttoAufwandJahr
         * @return ein Objekt vom Type decimal
         */
        public decimal getBruttoAufwandJahr()
        {
            return bruttoAufwandJahr;
        }
        /*
         * Setter fuer die Eigenschaft bruttoAufwandJahr
         * @param ein Objekt vom Type decimal
         */
        public void setBruttoAufwandJahr(decimal bruttoAufwandJahr)
        {
            // The caller passes net cost plus the tax relief of the year, so this equals
            // nettoAufwandJahr plus steuerabzug.
            this.bruttoAufwandJahr = bruttoAufwandJahr;
        }

        /*
         * Setter fuer die Eigenschaft steuerabzug
         * @param ein Objekt vom Type decimal
         */
        public void setSteuerabzug(decimal value)
        {
            this.steuerabzug = value;
        }

        /*
         * Getter fuer die Eigenschaft steuerabzug
         * @return ein Objekt vom Type decimal
         */
        public decimal getSteuerabzug()
        {
            return this.steuerabzug;
        }

        /*
         * Setter fuer die Eigenschaft nettoAufwandJahr
         * @param ein Objekt vom Type decimal
         */
        public void setNettoAufwandJahr(decimal value)
        {
            // Net cost after subtracting the insurance payment; in year 1 it may include an
            // upfront top-up, and in the last year the insurance shortfall or surplus.
            this.nettoAufwandJahr = value;
        }

        /*
         * Getter fuer die Eigenschaft nettoAufwandJahr
         * @return ein Objekt vom Type decimal
         */
        public decimal getNettoAufwandJahr()
        {
            return this.nettoAufwandJahr;
        }

        /*
         * Setter fuer die Eigenschaft minderaufwandJahr
         * @param ein Objekt vom Type decimal
         */
        public void setMinderaufwandJahr(decimal value)
        {
            // Positive when this year costs less than the annuity loan after discounting.
            this.minderaufwandJahr = value;
        }

        /*
         * Getter fuer die Eigenschaft minderaufwandJahr
         * @return ein Objekt vom Type decimal
         */
        public decimal getMinderaufwandJahr()
        {
            return this.minderaufwandJahr;
        }

        /*
         * Setter fuer die Eigenschaft nettoaufwandAbdiskontiertJahr
         * @param ein Objekt vom Type decimal
         */
        public void setNettoaufwandAbdiskontiertJahr(decimal value)
        {
            // Rounded by the caller; year 1 is not discounted.
            this.nettoaufwandAbdiskontiertJahr = value;
        }

        /*
         * Getter fuer die Eigenschaft nettoaufwandAbdiskontiertJahr
         * @return ein Objekt vom Type decimal
         */
        public decimal getNettoaufwandAbdiskontiertJahr()
        {
            return this.nettoaufwandAbdiskontiertJahr;
        }
    }
}
