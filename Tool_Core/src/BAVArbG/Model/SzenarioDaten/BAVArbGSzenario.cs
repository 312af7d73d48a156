namespace Tool_Core.BAVArbG.Model.SzenarioDaten
{
    #region

    using Common_Base.Delegates;

    using Common_Core.Model.SzenarioDaten;

    #endregion

    /// <summary>
    /// Szenario mit den Gegebenheiten des Arbeitgebers für die Entgeltumwandlung
    /// </summary>
    public class BAVArbGSzenario : Szenario
    {
        #region Constructors and Destructors

        /// <summary>
        /// erzeugt das Szenario mit zwei vorbelegten Gegebenheiten des Arbeitgebers
        /// </summary>
        public BAVArbGSzenario()
        {
            // The scenario always holds two employer variants side by side. Both start with the
            // class defaults.
            this.bAVArbG = new BAVArbG();
            this.bAVArbG2 = new BAVArbG();

            // The second variant differs only in a higher conversion amount (1200 instead of 600)
            // and employee share (0.8 instead of 0.5).
            this.bAVArbG2.setBruttoentgeltumwandlung(1200);
            this.bAVArbG2.setGeschaetzteMitarbeiterbeteiligung(0.8m);

            // With this flag set in both variants, the fees reduce the maximum conversion amount
            // by default.
            this.bAVArbG.setBeitragANAusVL(true);
            this.bAVArbG2.setBeitragANAusVL(true);
        }

        #endregion

        #region Fields

        /// <summary>
        /// BAVArbG
        /// </summary>
        private BAVArbG bAVArbG;

        /// <summary>
        /// BAVArbG2
        /// </summary>
        private BAVArbG bAVArbG2;

        #endregion

        #region Public Methods and Operators

        /// <summary>
        /// Both variants receive the Kunde before the base initialisation. Until then cleanUp
        /// cannot calculate and the outputs stay empty.
        /// </summary>
        public override void initKunde()
        {
            this.bAVArbG.setKunde(this.getKunde());
            this.bAVArbG2.setKunde(this.getKunde());

            base.initKunde();
        }

        #endregion

        #region Methods

        protected override void initSzenario()
        {
            base.initSzenario();

            // Switches off the limit of the employer subsidy to the maximum SV contribution for
            // this scenario.
            this.getBAVAGDaten().setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(false);
        }

        public override void addEvents()
        {
            base.addEvents();

            // Forwards changes in either variant to the scenario's listeners. removeEvents must
            // deregister the same handler.
            this.bAVArbG.registerDataChangedEvent(this.doDataChangedEvent);
            this.bAVArbG2.registerDataChangedEvent(this.doDataChangedEvent);
        }

        public override void removeEvents()
        {
            base.removeEvents();

            this.bAVArbG.deregisterDataChangedEvent(this.doDataChangedEvent);
            this.bAVArbG2.deregisterDataChangedEvent(this.doDataChangedEvent);
        }

        public override void deinitSzenario()
        {
            base.deinitSzenario();

            // After this the getters return null, so later calls on a deinitialised scenario must
            // not use the variants.
            this.bAVArbG = null;
            this.bAVArbG2 = null;
        }

        public override void validateAfterLoadSavedData()
        {
            // Saved data can bring the limit back, so it is switched off again after every load.
            base.validateAfterLoadSavedData();

            // always un-check Begrenzung des Zuschussanspruchs auf maximal 50% des SV-Beitrags
            this.getBAVAGDaten().setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(false);
        }

        /// <summary>
        /// setzt den bAVArbG-Wert
        /// </summary>
        /// <param name="value">Wert</param>
        public void setBAVArbG(BAVArbG value)
        {
            // Replacing a variant does not move the event registration or the Kunde to the new
            // object.
            this.bAVArbG = value;
        }

        /// <summary>
        /// liefert den bAVArbG-Ist-Wert
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public BAVArbG getBAVArbG()
        {
            return this.bAVArbG;
        }

        /// <summary>
        /// setzt den bAVArbG2-Wert
        /// </summary>
        /// <param name="value">Wert</param>
        public void setBAVArbG2(BAVArbG value)
        {
            this.bAVArbG2 = value;
        }

        /// <summary>
        /// liefert den bAVArbG2-Ist-Wert
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public BAVArbG getBAVArbG2()
        {
            return this.bAVArbG2;
        }

        /// <summary>
        /// liefert den SteuerBruttoGrenzeParagraph100-Ist-Wert
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getSteuerBruttoGrenzeParagraph100()
        {
            // A fixed amount, independent of the calculation year and the Kunde.
            return 2200.0m;
        }

        /// <summary>
        /// liefert den BAVArbG-Ist-Wert
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public BAVArbG BAVArbG
        {
            get
            {
                return this.getBAVArbG();
            }
            set
            {
                this.setBAVArbG(value);
            }
        }

        /// <summary>
        /// liefert den BAVArbG2-Ist-Wert
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public BAVArbG BAVArbG2
        {
            get
            {
                return this.getBAVArbG2();
            }
            set
            {
                this.setBAVArbG2(value);
            }
        }

        #endregion
    }
}
