namespace Tool_Core.BAVArbG.Model.SzenarioDaten
{
    #region

    using ZaldeNor.Sozialversicherung.Input.Base;
    using ZaldeNor.Steuer.Input.Kernparameter;

    using Common_Base;
    using Common_Base.Application;
    using Common_Base.Config;
    using Common_Base.Delegates;

    using Common_Base_Calc.Types.Enums;

    using Common_Core.Basisklassen;
    using Common_Core.Model.Adapter.ArbGR;
    using Common_Core.Model.Adapter.ArbGR.Input;
    using Common_Core.Model.Adapter.ArbGR.Output;
    using Common_Core.UserConfig;

    using EvraRia.Util;

    using Tool_Core.BAVArbG.Service.Input;

    #endregion

    /// <summary>
    /// Gegebenheiten des Arbeitgebers für die Entgeltumwandlung
    /// </summary>
    public class BAVArbG : AbstractBaseObject
    {
        #region Eingabewerte die voreingestellt werden

        /// <summary>
        /// AG-Zuschuss in % des umgewandelten Beitrags
        /// </summary>
        private decimal agZuschussProzent = 0.15m;

        /// <summary>
        /// Bruttoentgeltumwandlungsbetrag pro Monat (Euro)
        /// </summary>
        private decimal bruttoentgeltumwandlung = 600;

        /// <summary>
        /// geschätzter Anteil der Entgeltumwandlung in Prozent der den Mitarbeitern zugute kommt
        /// </summary>
        private decimal geschaetzteMitarbeiterbeteiligung = 0.5m;

        /// <summary>
        /// Gewährung des Zuschusses für Verdienste über der BBGRV
        /// </summary>
        private bool gewaehrungZuschuss_VerdienstUeber_BBGRV = true;

        /// <summary>
        /// Gewährung des Zuschusses für Verdienste zwischen BBGKV und BBGRV
        /// </summary>
        private bool gewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV = true;

        /// <summary>
        /// Gewährung des Zuschusses für Verdienste zwischen Paragraph100 und BBGKV
        /// </summary>
        private bool gewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV = true;

        /// <summary>
        /// Gewährung des Zuschusses für Verdienste zwischen Midijob und Paragraph100
        /// </summary>
        private bool gewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100 = true;

        /// <summary>
        /// Gewerbesteuer-Hebesatz
        /// </summary>
        private decimal gewerbesteuersatz = 4.05m;

        /// <summary>
        /// Defaults to Altersrente. setRententyp raises the change event with the old and new
        /// values like every other setter here.
        /// </summary>
        private Rententyp rententyp = Rententyp.Altersrente;

        /// <summary>
        /// zeitraum, indem geschätzt wird, dass Vorteil besteht
        /// </summary>
        private int zeitraumVorteilBAV = 25;

        #endregion

        #region Anzahl der Mitarbeiter, die in verschiedene Verdienstklassen fallen

        /// <summary>
        /// Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// Allgemeiner Fall (Wenn kein AG-Zuschuss gewertt wird)
        /// </summary>
        private int anzahlMA_VerdienstUeber_BBGRV = 0;

        /// <summary>
        ///   Eingabe des AG-Zuschusses zur Entgeltumwandlung
        /// </summary>
        /// <returns></returns>
        private decimal agZuschuss = 0;

        /// <summary>
        ///   AG-Beitrag vom AG-Zuschuss
        /// </summary>
        private decimal agBeitrag = 0;

        /// <summary>
        /// Only stored and reported by this class. Nothing shown here uses it in a calculation.
        /// </summary>
        private bool agFoerderungParagraph100 = false;

        /// <summary>
        /// Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// Besoderer Fall: Wenn AG-Zuschuss gewertet wird
        /// </summary>
        private int anzahlMA_VerdienstZwischenBBGKV_BBGRV = 0;

        /// <summary>
        /// Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// Besoderer Fall: Wenn AG-Zuschuss gewertet wird
        /// </summary>
        private int anzahlMA_VerdienstZwischenMidijob_Paragraph100 = 0;

        /// <summary>
        /// Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// Besoderer Fall: Wenn AG-Zuschuss gewertet wird
        /// </summary>
        private int anzahlMA_VerdienstZwischenParagraph100_BBGKV = 0;

        /// <summary>
        /// der Wert der vom Adapter geliefert wird
        /// </summary>
        private IOutputArbGR outputArbGR;

        /// <summary>
        /// Umlage U1
        /// </summary>
        private decimal umlageU1 = 0;

        /// <summary>
        /// Umlage U2
        /// </summary>
        private decimal umlageU2 = 0;

        /// <summary>
        /// Umlage U3
        /// </summary>
        private decimal umlageU3 = 0;

        /// <summary>
        ///   Verwaltungsgebühren für den Arbeitgeber
        /// </summary>
        private decimal vlArbeitgeber = 0;

        /// <summary>
        ///   Verwaltungsgebühren für den Arbeitgeber im Erstbezug
        /// </summary>
        private decimal vlArbeitgeberErstbezug = 0;

        /// <summary>
        ///   Verwaltungsgebühren für den Arbeitnehmer
        /// </summary>
        private decimal vlArbeitnehmer = 0;

        /// <summary>
        /// wenn der AG statt der Vl den AN-Beitrag übernimmt
        /// </summary>
        private bool beitragANAusVL = false;

        /// <summary>
        /// Wenn der AG statt der Vl den AG-Beitrag übernimmt
        /// </summary>
        private bool beitragAGStattVL = false;

        /// <summary>
        /// ob der Unternehmenssteuersatz geschätzt ist (Gewerbesteuer + 
        /// Körperschaftssteuer (zzgl. Solidaritätszuschlag)) oder eingegeben
        /// </summary>
        private bool unternehmenssteuersatzEingabe = false;

        /// <summary>
        /// falls der Unternehmenssteuersatz nicht geschätzt, sondern eingegeben wird
        /// </summary>
        private decimal unternehmenssteuersatzEingegeben = 0;

        #endregion

        /// <summary>
        /// erzeugt die Gegebenheiten des Arbeitgebers und belegt die Umlage U3 vor
        /// </summary>
        public BAVArbG()
        {
            // Starts with an empty output object so that getOutputArbGR never returns null, even
            // while cleanUp cannot calculate yet (no Kunde, or the service fails).
            this.outputArbGR = new OutputArbGR();

            // U3 is preset from the core parameters of the calculation year only when the UI shows
            // the levy inputs. Otherwise it stays 0, and the SV savings rates below contain no U3
            // share until the user sets one.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBavArgbUmlageInput())
            {
                this.umlageU3 = KernparameterSV.getKernparameter(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getUmlageU3();
            }
        }

        /// <summary>
        /// setzt die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <param name="value">Wert</param>
        public void setAnzahlMA_VerdienstUeber_BBGRV(int value)
        {
            // All setters follow one pattern: remember the old value, store the new one, then
            // raise the change event with both. The event is raised even when the value did not
            // change.
            var oldValue = this.anzahlMA_VerdienstUeber_BBGRV;
            this.anzahlMA_VerdienstUeber_BBGRV = value;

            this.doDataChangedEvent(oldValue, this.anzahlMA_VerdienstUeber_BBGRV);
        }

        /// <summary>
        ///   liefert die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int getAnzahlMA_VerdienstUeber_BBGRV()
        {
            return this.anzahlMA_VerdienstUeber_BBGRV;
        }

        /// <summary>
        ///   setzt die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <param name="value">Wert</param>
        public void setAnzahlMA_VerdienstZwischenBBGKV_BBGRV(int value)
        {
            int oldValue = this.anzahlMA_VerdienstZwischenBBGKV_BBGRV;
            this.anzahlMA_VerdienstZwischenBBGKV_BBGRV = value;

            this.doDataChangedEvent(oldValue, this.anzahlMA_VerdienstZwischenBBGKV_BBGRV);
        }

        /// <summary>
        ///   liefert die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int getAnzahlMA_VerdienstZwischenBBGKV_BBGRV()
        {
            return this.anzahlMA_VerdienstZwischenBBGKV_BBGRV;
        }

        /// <summary>
        ///   setzt die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <param name="value">Wert</param>
        public void setAnzahlMA_VerdienstZwischenParagraph100_BBGKV(int value)
        {
            int oldValue = this.anzahlMA_VerdienstZwischenParagraph100_BBGKV;
            this.anzahlMA_VerdienstZwischenParagraph100_BBGKV = value;

            this.doDataChangedEvent(oldValue, this.anzahlMA_VerdienstZwischenParagraph100_BBGKV);
        }

        /// <summary>
        ///   liefert die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int getAnzahlMA_VerdienstZwischenParagraph100_BBGKV()
        {
            return this.anzahlMA_VerdienstZwischenParagraph100_BBGKV;
        }

        /// <summary>
        ///   setzt die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <param name="value">Wert</param>
        public void setAnzahlMA_VerdienstZwischenMidijob_Paragraph100(int value)
        {
            int oldValue = this.anzahlMA_VerdienstZwischenMidijob_Paragraph100;
            this.anzahlMA_VerdienstZwischenMidijob_Paragraph100 = value;

            this.doDataChangedEvent(oldValue, this.anzahlMA_VerdienstZwischenMidijob_Paragraph100);
        }

        /// <summary>
        ///   liefert die Anzahl der Mitarbeiter die Verdienste in der jeweils anderen Kategorie haben.
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int getAnzahlMA_VerdienstZwischenMidijob_Paragraph100()
        {
            return this.anzahlMA_VerdienstZwischenMidijob_Paragraph100;
        }

        /// <summary>
        ///   setzt die Gewährung des Zuschusses für Verdienste über der BBGRV
        /// </summary>
        /// <param name="value">Wert</param>
        public void setGewaehrungZuschussVerdienstUeberBBGRV(bool value)
        {
            var oldValue = this.gewaehrungZuschuss_VerdienstUeber_BBGRV;
            this.gewaehrungZuschuss_VerdienstUeber_BBGRV = value;

            this.doDataChangedEvent(oldValue, this.gewaehrungZuschuss_VerdienstUeber_BBGRV);
        }

        /// <summary>
        ///   liefert die Gewährung des Zuschusses für Verdienste über der BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isGewaehrungZuschussVerdienstUeberBBGRV()
        {
            return this.gewaehrungZuschuss_VerdienstUeber_BBGRV;
        }

        /// <summary>
        ///   setzt die Gewährung des Zuschusses für Verdienste zwischen BBGKV und BBGRV
        /// </summary>
        /// <param name="value">Wert</param>
        public void setGewaehrungZuschussVerdienstZwischenBBGKVBBGRV(bool value)
        {
            var oldValue = this.gewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV;
            this.gewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV = value;

            this.doDataChangedEvent(oldValue, this.gewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV);
        }

        /// <summary>
        ///   liefert die Gewährung des Zuschusses für Verdienste zwischen BBGKV und BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isGewaehrungZuschussVerdienstZwischenBBGKVBBGRV()
        {
            return this.gewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV;
        }

        /// <summary>
        ///   setzt die Gewährung des Zuschusses für Verdienste zwischen Paragraph100 und BBGKV
        /// </summary>
        /// <param name="value">Wert</param>
        public void setGewaehrungZuschussVerdienstZwischenParagraph100BBGKV(bool value)
        {
            var oldValue = this.gewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV;
            this.gewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV = value;

            this.doDataChangedEvent(oldValue, this.gewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV);
        }

        /// <summary>
        ///   liefert die Gewährung des Zuschusses für Verdienste zwischen Paragraph100 und BBGKV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isGewaehrungZuschussVerdienstZwischenParagraph100BBGKV()
        {
            return this.gewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV;
        }

        /// <summary>
        ///   setzt die Gewährung des Zuschusses für Verdienste zwischen Midijob und Paragraph100
        /// </summary>
        /// <param name="value">Wert</param>
        public void setGewaehrungZuschussVerdienstZwischenMidijobParagraph100(bool value)
        {
            var oldValue = this.gewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100;
            this.gewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100 = value;

            this.doDataChangedEvent(oldValue, this.gewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100);
        }

        /// <summary>
        ///   liefert die Gewährung des Zuschusses für Verdienste zwischen Midijob und Paragraph100
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isGewaehrungZuschussVerdienstZwischenMidijobParagraph100()
        {
            return this.gewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100;
        }

        #region Parameter für die Berechnung der Steuerersparnis bei Körperschaften

        // Gewerbesteuersatz (10,125%): entspricht einem Gewerbehebesatz von 405%
        /// <summary>
        /// setzt den Gewerbesteuer-Hebesatz
        /// </summary>
        /// <param name="value">Wert</param>
        public void setGewerbesteuersatz(decimal value)
        {
            var oldValue = this.gewerbesteuersatz;
            this.gewerbesteuersatz = value;

            this.doDataChangedEvent(oldValue, this.gewerbesteuersatz);
        }
        /// <summary>
        /// liefert den Gewerbesteuer-Hebesatz
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getGewerbesteuersatz()
        {
            return this.gewerbesteuersatz;
        }

        /// <summary>
        /// setzt ob der Unternehmenssteuersatz geschätzt ist (Gewerbesteuer + 
        /// Körperschaftssteuer (zzgl. Solidaritätszuschlag)) oder eingegeben wird
        /// </summary>
        /// <param name="value">Wert</param>
        public void setUnternehmenssteuersatzEingabe(bool value)
        {
            var oldValue = this.unternehmenssteuersatzEingabe;
            this.unternehmenssteuersatzEingabe = value;
            this.doDataChangedEvent(oldValue, this.unternehmenssteuersatzEingabe);
        }

        /// <summary>
        /// liefert ob der Unternehmenssteuersatz geschätzt ist (Gewerbesteuer + 
        /// Körperschaftssteuer (zzgl. Solidaritätszuschlag)) oder eingegeben wird
        /// </summary>
        /// <returns>ist-Wert</returns>
        public bool isUnternehmenssteuersatzEingabe()
        {
            return this.unternehmenssteuersatzEingabe;
        }

        /// <summary>
        /// setzt den eingegebenen Unternehmenssteuersatz
        /// </summary>
        /// <param name="value">Wert</param>
        public void setUnternehmenssteuersatzEingegeben(decimal value)
        {
            var oldValue = this.unternehmenssteuersatzEingegeben;
            this.unternehmenssteuersatzEingegeben = value;
            this.doDataChangedEvent(oldValue, this.unternehmenssteuersatzEingegeben);
        }

        /// <summary>
        /// liefert den eingegebenen Unternehmenssteuersatz
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getUnternehmenssteuersatzEingegeben()
        {
            return this.unternehmenssteuersatzEingegeben;
        }

        /// <summary>
        /// liefert den Unternehmenssteuersatz
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getUnternehmenssteuersatz()
        {
            // A user-entered rate takes precedence over the estimate. Clearing the flag falls back
            // to the estimate but keeps the entered value for later.
            if (this.unternehmenssteuersatzEingabe)
            {
                return this.unternehmenssteuersatzEingegeben;
            }

            return getUnternehmenssteuersatzBerechnet();
        }

        /// <summary>
        /// liefert den Unternehmenssteuersatz
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getUnternehmenssteuersatzBerechnet()
        {
            // The tax parameters come from the year of the application's calculation date. A
            // different calculation date can therefore give a different rate for the same
            // Hebesatz.
            IKernparameterST kernparameterST =
                KernparameterST.getKernparameter(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());

            // The Hebesatz is held as a factor (4.05, not 405). For example, with a Messzahl of
            // 0.035, a corporate rate of 0.15 and a surcharge of 0.055: 4.05 × 0.035 + 0.15 ×
            // 1.055 = 0.14175 + 0.15825 = 0.30.
            return (this.gewerbesteuersatz * kernparameterST.getGewerbesteuermesszahl())
                   + (kernparameterST.getKoerperschaftssteuersatz()
                      * (1 + kernparameterST.getSolidaritaetszuschlagSatz()));
        }

        #endregion
        
        /// <summary>
        /// setzt der Bruttoentgeltumwandlungsbetrag pro Monat (Euro)
        /// </summary>
        /// <param name="value">Wert</param>
        public void setBruttoentgeltumwandlung(decimal value)
        {
            var oldValue = this.bruttoentgeltumwandlung;
            this.bruttoentgeltumwandlung = value;

            this.doDataChangedEvent(oldValue, this.bruttoentgeltumwandlung);
        }

        /// <summary>
        /// liefert der Bruttoentgeltumwandlungsbetrag pro Monat (Euro)
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getBruttoentgeltumwandlung()
        {
            return this.bruttoentgeltumwandlung;
        }

        /// <summary>
        ///   liefert den  geschätzter Anteil der Entgeltumwandlung in Prozent der den Mitarbeitern zugute kommt
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getGeschaetzteMitarbeiterbeteiligung()
        {
            return this.geschaetzteMitarbeiterbeteiligung;
        }

        /// <summary>
        ///   setzt den  geschätzter Anteil der Entgeltumwandlung in Prozent der den Mitarbeitern zugute kommt
        /// </summary>
        /// <param name="value">Wert</param>
        public void setGeschaetzteMitarbeiterbeteiligung(decimal value)
        {
            decimal oldValue = this.geschaetzteMitarbeiterbeteiligung;
            this.geschaetzteMitarbeiterbeteiligung = value;

            this.doDataChangedEvent(oldValue, this.geschaetzteMitarbeiterbeteiligung);
        }

        /// <summary>
        /// wenn die einmonatige Myterschichtregelung des § 10 Paragrpah 3 Mitarbeiterhaftung genutztr wird
        /// (Anpassung des AGZuschusses)
        /// </summary>
        /// <param name="value">Wert</param>
        public void setAgFoerderungParagraph100(bool value)
        {
            var oldValue = this.agFoerderungParagraph100;
            this.agFoerderungParagraph100 = value;
            this.doDataChangedEvent(oldValue, this.agFoerderungParagraph100);
        }

        /// <summary>
        /// wenn die einmonatige Myterschichtregelung des § 10 Paragrpah 3 Mitarbeiterhaftung genutztr wird
        ///   (Anpassung des AGZuschusses)
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isAgFoerderungParagraph100()
        {
            return this.agFoerderungParagraph100;
        }

        /// <summary>
        /// setzt der AG-Zuschuss in % des umgewandelten Beitrags
        /// </summary>
        /// <param name="value">Wert</param>
        public void setAGZuschussProzent(decimal value)
        {
            var oldValue = this.agZuschussProzent;
            this.agZuschussProzent = value;

            this.doDataChangedEvent(oldValue, this.agZuschussProzent);
        }

        /// <summary>
        /// liefert der AG-Zuschuss in % des umgewandelten Beitrags
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getAGZuschussProzent()
        {
            return this.agZuschussProzent;
        }

        /// <summary>
        /// setzt der zeitraum, indem geschätzt wird, dass Vorteil besteht
        /// </summary>
        /// <param name="value">Wert</param>
        public void setZeitraumVorteilBAV(int value)
        {
            var oldValue = this.zeitraumVorteilBAV;
            this.zeitraumVorteilBAV = value;

            this.doDataChangedEvent(oldValue, this.zeitraumVorteilBAV);
        }

        /// <summary>
        /// liefert der zeitraum, indem geschätzt wird, dass Vorteil besteht
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int getZeitraumVorteilBAV()
        {
            return this.zeitraumVorteilBAV;
        }

        #region Umlagesätze (die aus static-entnommen werden, aber trotzdem vorausgefüllt werden sollen)

        /// <summary>
        /// setzt der Umlagesatz U1
        /// </summary>
        /// <param name="value">Wert</param>
        public void setUmlageU1(decimal value)
        {
            var oldValue = this.umlageU1;
            this.umlageU1 = value;

            this.doDataChangedEvent(oldValue, this.umlageU1);
        }


        /// <summary>
        /// liefert der Umlagesatz U1
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getUmlageU1()
        {
            return this.umlageU1;
        }

        /// <summary>
        /// setzt der Umlagesatz U2
        /// </summary>
        /// <param name="value">Wert</param>
        public void setUmlageU2(decimal value)
        {
            var oldValue = this.umlageU2;
            this.umlageU2 = value;

            this.doDataChangedEvent(oldValue, this.umlageU2);
        }


        /// <summary>
        /// liefert der Umlagesatz U2
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getUmlageU2()
        {
            return this.umlageU2;
        }

        /// <summary>
        /// setzt der Umlagesatz U3
        /// </summary>
        /// <param name="value">Wert</param>
        public void setUmlageU3(decimal value)
        {
            var oldValue = this.umlageU3;
            this.umlageU3 = value;

            this.doDataChangedEvent(oldValue, this.umlageU3);
        }

        /// <summary>
        /// liefert der Umlagesatz U3
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getUmlageU3()
        {
            return this.umlageU3;
        }

        #endregion

        /// <summary>
        ///   liefert den IOutputArbGRObjekt
        /// </summary>
        /// <returns>IOutputArbGR-Objekt</returns>
        public IOutputArbGR getOutputArbGR()
        {
            // Every read first runs cleanUp, which recalculates only when the object is dirty and
            // a Kunde is set. Callers therefore always see the result for the current inputs, or
            // the last successful one.
            this.cleanUp();

            return this.outputArbGR;
        }

        /// <summary>
        /// liefert den BAVErsparnisZeitraum
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getBAVErsparnisZeitraum()
        {
            // Multiplies the after-tax saving from the calculation service by the number of years
            // of the estimated advantage. For example, 500 × 25 = 12,500.
            return this.getOutputArbGR().getErsparnisNachSteuer() * this.getZeitraumVorteilBAV();
        }

        /// <summary>
        /// liefert der ProzentSVErsparnisZwischenBBGKV_BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getProzentSVErsparnisZwischenBBGKV_BBGRV()
        {
            // Uses the output row at index 1. This band counts only the employer AV and RV rates
            // plus the three levies. KV and PV are left out here, unlike in the Paragraph100–BBGKV
            // band. Each getOutputArbGR call may trigger a recalculation.
            return this.getOutputArbGR().getOutputArbGRDaten().get(1).getBAVOutput().getOutputBAV_NachUmwandlung()
                .getSatzAV_AG() + this.getOutputArbGR().getOutputArbGRDaten().get(1).getBAVOutput()
                .getOutputBAV_NachUmwandlung().getSatzRV_AG() + this.getUmlageU1() + this.getUmlageU2()
                   + this.getUmlageU3();
        }

        /// <summary>
        /// liefert der ProzentSVErsparnisZwischenParagraph100_BBGKV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getProzentSVErsparnisZwischenParagraph100_BBGKV()
        {
            // Same output row (index 1) as the band above, but this band adds the employer KV and
            // PV rates. For example, AV 0.012 + KV 0.073 + PV 0.0153 + RV 0.093 + U1 0.01 + U2
            // 0.003 + U3 0.0015 = 0.2078.
            return this.getOutputArbGR().getOutputArbGRDaten().get(1).getBAVOutput().getOutputBAV_NachUmwandlung()
                .getSatzAV_AG() + this.getOutputArbGR().getOutputArbGRDaten().get(1).getBAVOutput()
                .getOutputBAV_NachUmwandlung().getSatzKV_AG()
                   + this.getOutputArbGR().getOutputArbGRDaten().get(1).getBAVOutput().getOutputBAV_NachUmwandlung()
                .getSatzPV_AG() + this.getOutputArbGR().getOutputArbGRDaten().get(1).getBAVOutput()
                .getOutputBAV_NachUmwandlung().getSatzRV_AG() + this.getUmlageU1() + this.getUmlageU2()
                   + this.getUmlageU3();
        }

        /// <summary>
        /// liefert der ProzentSVErsparnisZwischenMidijob_Paragraph100
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getProzentSVErsparnisZwischenMidijob_Paragraph100()
        {
            // Takes its rates from the output row at index 2, not index 1. The sum has the same
            // parts as the Paragraph100–BBGKV band.
            return this.getOutputArbGR().getOutputArbGRDaten().get(2).getBAVOutput().getOutputBAV_NachUmwandlung()
                .getSatzAV_AG() + this.getOutputArbGR().getOutputArbGRDaten().get(2).getBAVOutput()
                .getOutputBAV_NachUmwandlung().getSatzKV_AG()
                   + this.getOutputArbGR().getOutputArbGRDaten().get(2).getBAVOutput().getOutputBAV_NachUmwandlung()
                .getSatzPV_AG() + this.getOutputArbGR().getOutputArbGRDaten().get(2).getBAVOutput()
                .getOutputBAV_NachUmwandlung().getSatzRV_AG() + this.getUmlageU1() + this.getUmlageU2()
                   + this.getUmlageU3();
        }


        /// <summary>
        ///   setzt die Eingabe des AG-Zuschusses zur Entgeltumwandlung
        /// </summary>
        /// <param name="agZuschuss1">Das AG-Zuschuss zur Entgeltumwandlung</param>
        public void setAGZuschuss(decimal agZuschuss1)
        {
            var oldValue = this.agZuschuss;
            this.agZuschuss = agZuschuss1;

            this.doDataChangedEvent(oldValue, this.agZuschuss);
        }

        /// <summary>
        ///   liefert die Eingabe des AG-Zuschusses zur Entgeltumwandlung
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getAGZuschuss()
        {
            return this.agZuschuss;
        }

        /// <summary>
        ///   liefert den AG-Beitrag vom AG-Zuschuss
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getAGBeitrag()
        {
            return this.agBeitrag;
        }

        /// <summary>
        ///   setzt  den AG-Beitrag vom AG-Zuschuss
        /// </summary>
        /// <param name="agBeitrag1">Der AGBeitrag vom AG-Zuschuss</param>
        public void setAGBeitrag(decimal agBeitrag1)
        {
            var oldValue = this.agBeitrag;
            this.agBeitrag = agBeitrag1;

            this.doDataChangedEvent(oldValue, this.agBeitrag);
        }

        /// <summary>
        ///   liefert Verwaltungsgebühren für den Arbeitgeber
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getVLArbeitgeber()
        {
            return this.vlArbeitgeber;
        }

        /// <summary>
        ///   setzt Verwaltungsgebühren für den Arbeitgeber
        /// </summary>
        /// <param name="vlArbeitgeber1">Verwaltungsgebühren für den Arbeitgeber</param>
        public void setVLArbeitgeber(decimal vlArbeitgeber1)
        {
            var oldValue = this.vlArbeitgeber;
            this.vlArbeitgeber = vlArbeitgeber1;

            this.doDataChangedEvent(oldValue, this.vlArbeitgeber);
        }

        /// <summary>
        ///   liefert Verwaltungsgebühren für den Arbeitgeber im Erstbezug
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getVLArbeitgeberErstbezug()
        {
            // When any employee or employer fee is set, the first-payout fee is reported as 0. It
            // is therefore never added on top of the running fees in getMaxEntgeltwandlungSLV. The
            // stored value is kept and returns once both fees are 0.
            if ((this.getVLArbeitnehmer() > 0) || (this.getVLArbeitgeber() > 0))
            {
                return 0;
            }

            return this.vlArbeitgeberErstbezug;
        }

        /// <summary>
        ///   setzt  Verwaltungsgebühren für den Arbeitgeber im Erstbezug
        /// </summary>
        /// <param name="vlArbeitgeberErstbezug1">Verwaltungsgebühren für den Arbeitgeber im Erstbezug</param>
        public void setVLArbeitgeberErstbezug(decimal vlArbeitgeberErstbezug1)
        {
            decimal oldValue = this.vlArbeitgeberErstbezug;
            this.vlArbeitgeberErstbezug = vlArbeitgeberErstbezug1;

            this.doDataChangedEvent(oldValue, this.vlArbeitgeberErstbezug);
        }

        /// <summary>
        ///   liefert Verwaltungsgebühren für den Arbeitnehmer
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getVLArbeitnehmer()
        {
            return this.vlArbeitnehmer;
        }

        /// <summary>
        ///   setzt  Verwaltungsgebühren für den Arbeitnehmer
        /// </summary>
        /// <param name="vlArbeitnehmer1">Verwaltungsgebühren für den Arbeitnehmer</param>
        public void setVLArbeitnehmer(decimal vlArbeitnehmer1)
        {
            var oldValue = this.vlArbeitnehmer;
            this.vlArbeitnehmer = vlArbeitnehmer1;

            this.doDataChangedEvent(oldValue, this.vlArbeitnehmer);
        }

        /// <summary>
        ///   liefert der AG den AN-Beitrag übernimmt
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isBeitragANAusVL()
        {
            return this.beitragANAusVL;
        }

        /// <summary>
        ///   setzt   der AG den AN-Beitrag übernimmt
        /// </summary>
        /// <param name="value">Wert</param>
        public void setBeitragANAusVL(bool value)
        {
            var oldValue = this.beitragANAusVL;
            this.beitragANAusVL = value;

            this.doDataChangedEvent(oldValue, this.beitragANAusVL);
        }

        /// <summary>
        ///   liefert der AG den AG-Beitrag übernimmt
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool isBeitragAGStattVL()
        {
            return this.beitragAGStattVL;
        }

        /// <summary>
        ///   setzt der AG den AG-Beitrag übernimmt
        /// </summary>
        /// <param name="value">Wert</param>
        public void setBeitragAGStattVL(bool value)
        {
            var oldValue = this.beitragAGStattVL;
            this.beitragAGStattVL = value;

            this.doDataChangedEvent(oldValue, this.beitragAGStattVL);
        }

        /// <summary>
        /// liefert der RenteTyp ist-Wert
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public Rententyp getRententyp()
        {
            return this.rententyp;
        }

        /// <summary>
        /// setzt der RenteTyp
        /// </summary>
        /// <param name="value">Wert</param>
        public void setRententyp(Rententyp value)
        {
            var oldValue = this.rententyp;
            this.rententyp = value;

            this.doDataChangedEvent(oldValue, this.rententyp);
        }

        /// <summary>
        /// liefert die MaxEntgeltWandlungSLV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal getMaxEntgeltwandlungSLV()
        {
            // The SV core parameters are built for the calculation year, using the growth
            // assumptions from the new-customer presets rather than values specific to this Kunde.
            DateTimeJN stichtag = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            KernparameterSVUtil localKernparameterSV = new KernparameterSVUtil(
                stichtag.getYear(),

                // setze hardCoded Allgemeine Daten
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten()
                    .getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten()
                    .getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten()
                    .getSteigerungBezugsgroesseGKVWest());
            
            // The whole limit derives from this allowance, so it changes with the calculation
            // year.
            decimal freibetrag = localKernparameterSV.getFreibetrag363();

            // The allowance is doubled and then reduced by the fixed employer contribution and
            // employer payment. For example, with an allowance of 300, 2 × 300 − 50 − 10 = 540.
            // The result can be negative when the two contributions exceed twice the allowance.
            decimal maxBetrag = (freibetrag * 2) - this.agZuschuss - this.agBeitrag;

            decimal agZuschussBetrag = 0.0m;
            // A zero or negative percentage leaves no subsidy share, which also avoids dividing by
            // 1 + p where p would be −1.
            if (this.agZuschussProzent > 0)
            {
                // Separates the subsidy out of a total that already includes it. For example, 1150
                // × 0.15 / 1.15 = 150, which leaves 1000, and 15% of 1000 is again 150. The result
                // is rounded with MathUtilsJN's default rounding.
                agZuschussBetrag = MathUtilsJN.roundDefault(maxBetrag * this.agZuschussProzent / (1 + this.agZuschussProzent));
            }

            decimal valVLTotal = 0.0m;
            // Fees reduce the limit only when the employer takes over a contribution from them.
            // Otherwise they are ignored, even if set.
            if (this.beitragANAusVL || this.beitragAGStattVL)
            {
                // Goes through getVLArbeitgeberErstbezug, so the first-payout fee counts only when
                // both running fees are 0.
                valVLTotal = this.vlArbeitgeber + getVLArbeitgeberErstbezug() + this.vlArbeitnehmer;
            }

            // Whatever remains after the subsidy share and the fees is the maximum conversion
            // amount. It is not clamped at 0.
            return maxBetrag - agZuschussBetrag - valVLTotal;
        }

        /// <summary>
        /// setzt den IOutputArbGRObjekt 
        /// </summary>
        protected override void cleanUp()
        {
            // Without a Kunde no input can be built. In that case the dirty flag stays set, so the
            // next read tries again.
            if (!this.isDirty() || this.getKunde() == null)
            {
                return;
            }

            // Any exception from building the input or running the service leaves the previous
            // output and the dirty flag as they were. The next read recalculates again.
            try
            {
                // The input is built from this object as it is at this moment, so all fields set
                // before the read are part of the calculation.
                IInputArbGR input = new InputArbGR(this.getKunde(), this);
                ArbGRService service = new ArbGRService(input);
                this.outputArbGR = service.getOutputArbGR();

                // Reset only after a successful calculation, so a failed run is retried on the
                // next read.
                this.setDirty(false);
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// liefert der AnzahlMA_VerdienstUeber_BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int AnzahlMA_VerdienstUeber_BBGRV
        {
            // Each property delegates to its get/set method, so property assignments also raise
            // the change event.
            get
            {
                return this.getAnzahlMA_VerdienstUeber_BBGRV();
            }

            set
            {
                this.setAnzahlMA_VerdienstUeber_BBGRV(value);
            }
        }

        /// <summary>
        /// liefert der AnzahlMA_VerdienstZwischenBBGKV_BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int AnzahlMA_VerdienstZwischenBBGKV_BBGRV
        {
            get
            {
                return this.getAnzahlMA_VerdienstZwischenBBGKV_BBGRV();
            }

            set
            {
                this.setAnzahlMA_VerdienstZwischenBBGKV_BBGRV(value);
            }
        }

        /// <summary>
        /// liefert der AnzahlMA_VerdienstZwischenParagraph100_BBGKV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int AnzahlMA_VerdienstZwischenParagraph100_BBGKV
        {
            get
            {
                return this.getAnzahlMA_VerdienstZwischenParagraph100_BBGKV();
            }

            set
            {
                this.setAnzahlMA_VerdienstZwischenParagraph100_BBGKV(value);
            }
        }

        /// <summary>
        /// liefert der AnzahlMA_VerdienstZwischenMidijob_Paragraph100
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int AnzahlMA_VerdienstZwischenMidijob_Paragraph100
        {
            get
            {
                return this.getAnzahlMA_VerdienstZwischenMidijob_Paragraph100();
            }

            set
            {
                this.setAnzahlMA_VerdienstZwischenMidijob_Paragraph100(value);
            }
        }

        /// <summary>
        /// liefert der GewaehrungZuschuss_VerdienstUeber_BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool GewaehrungZuschuss_VerdienstUeber_BBGRV
        {
            get
            {
                return this.isGewaehrungZuschussVerdienstUeberBBGRV();
            }

            set
            {
                this.setGewaehrungZuschussVerdienstUeberBBGRV(value);
            }
        }

        /// <summary>
        /// liefert der GewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool GewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV
        {
            get
            {
                return this.isGewaehrungZuschussVerdienstZwischenBBGKVBBGRV();
            }

            set
            {
                this.setGewaehrungZuschussVerdienstZwischenBBGKVBBGRV(value);
            }
        }

        /// <summary>
        /// liefert der GewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool GewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV
        {
            get
            {
                return this.isGewaehrungZuschussVerdienstZwischenParagraph100BBGKV();
            }

            set
            {
                this.setGewaehrungZuschussVerdienstZwischenParagraph100BBGKV(value);
            }
        }

        /// <summary>
        /// liefert der GewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool GewaehrungZuschuss_VerdienstZwischenMidijob_Paragraph100
        {
            get
            {
                return this.isGewaehrungZuschussVerdienstZwischenMidijobParagraph100();
            }

            set
            {
                this.setGewaehrungZuschussVerdienstZwischenMidijobParagraph100(value);
            }
        }

        /// <summary>
        /// liefert der Gewerbesteuersatz
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal Gewerbesteuersatz
        {
            get
            {
                return this.getGewerbesteuersatz();
            }

            set
            {
                this.setGewerbesteuersatz(value);
            }
        }

        /// <summary>
        /// liefert der Bruttoentgeltumwandlung
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal Bruttoentgeltumwandlung
        {
            get
            {
                return this.getBruttoentgeltumwandlung();
            }

            set
            {
                this.setBruttoentgeltumwandlung(value);
            }
        }

        /// <summary>
        /// liefert der GeschaetzteMitarbeiterbeteiligung
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal GeschaetzteMitarbeiterbeteiligung
        {
            get
            {
                return this.getGeschaetzteMitarbeiterbeteiligung();
            }

            set
            {
                this.setGeschaetzteMitarbeiterbeteiligung(value);
            }
        }

        /// <summary>
        /// liefert der AgFoerderungParagraph100
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool AgFoerderungParagraph100
        {
            get
            {
                return this.isAgFoerderungParagraph100();
            }

            set
            {
                this.setAgFoerderungParagraph100(value);
            }
        }

        /// <summary>
        /// liefert der AGZuschussProzent
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal AGZuschussProzent
        {
            get
            {
                return this.getAGZuschussProzent();
            }

            set
            {
                this.setAGZuschussProzent(value);
            }
        }

        /// <summary>
        /// liefert der ZeitraumVorteilBAV
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public int ZeitraumVorteilBAV
        {
            get
            {
                return this.getZeitraumVorteilBAV();
            }

            set
            {
                this.setZeitraumVorteilBAV(value);
            }
        }

        /// <summary>
        /// liefert der UmlageU1
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal UmlageU1
        {
            get
            {
                return this.getUmlageU1();
            }

            set
            {
                this.setUmlageU1(value);
            }
        }

        /// <summary>
        /// liefert der UmlageU2
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal UmlageU2
        {
            get
            {
                return this.getUmlageU2();
            }

            set
            {
                this.setUmlageU2(value);
            }
        }

        /// <summary>
        /// liefert der UmlageU3
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal UmlageU3
        {
            get
            {
                return this.getUmlageU3();
            }

            set
            {
                this.setUmlageU3(value);
            }
        }

        /// <summary>
        /// liefert der AGZuschuss
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal AGZuschuss
        {
            get
            {
                return this.getAGZuschuss();
            }

            set
            {
                this.setAGZuschuss(value);
            }
        }

        /// <summary>
        /// liefert der AGBeitrag
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal AGBeitrag
        {
            get
            {
                return this.getAGBeitrag();
            }

            set
            {
                this.setAGBeitrag(value);
            }
        }

        /// <summary>
        /// liefert der VLArbeitgeber
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal VLArbeitgeber
        {
            get
            {
                return this.getVLArbeitgeber();
            }

            set
            {
                this.setVLArbeitgeber(value);
            }
        }

        /// <summary>
        /// liefert der VLArbeitgeberErstbezug
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal VLArbeitgeberErstbezug
        {
            get
            {
                return this.getVLArbeitgeberErstbezug();
            }

            set
            {
                this.setVLArbeitgeberErstbezug(value);
            }
        }

        /// <summary>
        /// liefert der VLArbeitnehmer
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public decimal VLArbeitnehmer
        {
            get
            {
                return this.getVLArbeitnehmer();
            }

            set
            {
                this.setVLArbeitnehmer(value);
            }
        }

        /// <summary>
        /// liefert der BeitragANAusVL
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool BeitragANAusVL
        {
            get
            {
                return this.isBeitragANAusVL();
            }

            set
            {
                this.setBeitragANAusVL(value);
            }
        }

        /// <summary>
        /// liefert der BeitragAGStattVL
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public bool BeitragAGStattVL
        {
            get
            {
                return this.isBeitragAGStattVL();
            }

            set
            {
                this.setBeitragAGStattVL(value);
            }
        }

        /// <summary>
        /// liefert der Rententyp
        /// </summary>
        /// <returns>Ist-Wert</returns>
        public Rententyp Rententyp
        {
            get
            {
                return this.getRententyp();
            }

            set
            {
                this.setRententyp(value);
            }
        }
    }
}
