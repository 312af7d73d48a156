using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Basisklassen;

namespace Common_Core.Model.Personendaten
{
    /// <summary>
    /// Objekt zur Speicherung der relevanten biometrischen Daten eines Interssenten.
    /// 
    /// </summary>
    public class Biometriedaten : AbstractBaseObject, IBiometriedaten
    {
        #region attributes
        /// <summary>
        /// Vorgabe, ob der Bedarf der Berufsunfähigkeit prozentual oder absolut ist.
        /// </summary>
        private VorgabeAbsicherungsbedarf buVorgabeAbsicherungsbedarf;

        /// <summary>
        /// Prozentsatz des erforderlichen BU-Absicherungsbedarfs.
        /// </summary>
        private decimal buBedarfProzent = new decimal(1);

        /// <summary>
        /// Absolute Angabe des erforderlichen BU-Absicherungsbedarfs.
        /// </summary>
        private decimal buBedarf;

        /// <summary>
        /// Absolute Angabe des bestehenden BU-Absicherungsbedarfs.
        /// </summary>
        private decimal bestehendeAbsicherungBU;

        /// <summary>
        /// Absolute Angabe des bestehenden EU-Absicherungsbedarfs.
        /// </summary>
        private decimal bestehendeAbsicherungEU;

        /// <summary>
        /// Absolute Angabe der bestehenden Grundfähigkeitsabsicherung.
        /// </summary>
        private decimal bestehendeAbsicherungGrundfaehigkeit;

        /// <summary>
        /// Vorgabe, ob der Bedarf der Hinterbliebenenabsicherung prozentual oder absolut ist.
        /// </summary>
        private VorgabeAbsicherungsbedarf hibliVorgabeAbsicherungsbedarf;

        /// <summary>
        /// Prozentsatz des erforderlichen Hibli-Absicherungsbedarfs.
        /// </summary>
        private decimal hibliBedarfProzent = new decimal (0.7);

        /// <summary>
        /// Absolute Angabe des erforderlichen Hibli-Absicherungsbedarfs.
        /// </summary>
        private decimal hibliBedarf;

        /// <summary>
        /// Anzahl der Jahre, die für eine vollständiges Hibli-Absicherung benötigt werden.
        /// </summary>
        private int hibliZeitraumDeckungLuecke = 20;

        /// <summary>
        /// Höhe der Kredittilgung im Todesfall.
        /// </summary>
        private decimal hibliKredit;

        /// <summary>
        /// Absolute Angabe des bestehenden Hibli-Absicherungsbedarfs.
        /// </summary>
        private decimal hibliBestehendeAbsicherung;

        #endregion attributes

        #region public methods

        /// <summary>
        /// Setzt <see cref="buVorgabeAbsicherungsbedarf"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBUVorgabeAbsicherungsbedarf(VorgabeAbsicherungsbedarf value)
        {
            VorgabeAbsicherungsbedarf oldData = this.buVorgabeAbsicherungsbedarf;
            this.buVorgabeAbsicherungsbedarf = value;
            // Every setter passes the old and new values to doDataChangedEvent, so listeners see
            // each change; this one does so even when the value is unchanged.
            doDataChangedEvent(oldData, this.buVorgabeAbsicherungsbedarf);
        }

        /// <summary>
        /// Gibt <see cref="buVorgabeAbsicherungsbedarf"/> zurück.
        /// </summary>
        /// <returns><see cref="buVorgabeAbsicherungsbedarf"/></returns>
        public VorgabeAbsicherungsbedarf getBUVorgabeAbsicherungsbedarf()
        {
            return this.buVorgabeAbsicherungsbedarf;
        }

        /// <summary>
        /// Setzt <see cref="buBedarfProzent"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBuBedarfProzent(decimal value)
        {
            decimal oldData = this.buBedarfProzent;
            this.buBedarfProzent = value;
            doDataChangedEvent(oldData, this.buBedarfProzent);
        }

        /// <summary>
        /// Gibt <see cref="buBedarfProzent"/> zurück.
        /// </summary>
        /// <returns><see cref="buBedarfProzent"/></returns>
        public decimal getBuBedarfProzent()
        {
            return this.buBedarfProzent;
        }

        /// <summary>
        /// Setzt <see cref="buBedarf"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBuBedarf(decimal value)
        {
            decimal oldData = this.buBedarf;
            this.buBedarf = value;
            doDataChangedEvent(oldData, this.buBedarf);
        }

        /// <summary>
        /// Gibt <see cref="buBedarf"/> zurück.
        /// </summary>
        /// <returns><see cref="buBedarf"/></returns>
        public decimal getBuBedarf()
        {
            return this.buBedarf;
        }

        /// <summary>
        /// Setzt <see cref="bestehendeAbsicherungBU"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBestehendeAbsicherungBU(decimal value)
        {
            decimal oldData = this.bestehendeAbsicherungBU;
            this.bestehendeAbsicherungBU = value;
            doDataChangedEvent(oldData, this.bestehendeAbsicherungBU);
        }

        /// <summary>
        /// Gibt <see cref="bestehendeAbsicherungBU"/> zurück.
        /// </summary>
        /// <returns><see cref="bestehendeAbsicherungBU"/></returns>
        public decimal getBestehendeAbsicherungBU()
        {
            return this.bestehendeAbsicherungBU;
        }

        /// <summary>
        /// Setzt <see cref="bestehendeAbsicherungEU"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBestehendeAbsicherungEU(decimal value)
        {
            decimal oldData = this.bestehendeAbsicherungEU;
            this.bestehendeAbsicherungEU = value;
            doDataChangedEvent(oldData, this.bestehendeAbsicherungEU);
        }

        /// <summary>
        /// Gibt <see cref="bestehendeAbsicherungEU"/> zurück.
        /// </summary>
        /// <returns><see cref="bestehendeAbsicherungEU"/></returns>
        public decimal getBestehendeAbsicherungEU()
        {
            return this.bestehendeAbsicherungEU;
        }

        /// <summary>
        /// Setzt <see cref="bestehendeAbsicherungGrundfaehigkeit"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBestehendeAbsicherungGrundfaehigkeit(decimal value)
        {
            decimal oldData = this.bestehendeAbsicherungGrundfaehigkeit;
            this.bestehendeAbsicherungGrundfaehigkeit = value;
            doDataChangedEvent(oldData, this.bestehendeAbsicherungGrundfaehigkeit);
        }

        /// <summary>
        /// Gibt <see cref="bestehendeAbsicherungGrundfaehigkeit"/> zurück.
        /// </summary>
        /// <returns><see cref="bestehendeAbsicherungGrundfaehigkeit"/></returns>
        public decimal getBestehendeAbsicherungGrundfaehigkeit()
        {
            return this.bestehendeAbsicherungGrundfaehigkeit;
        }

        /// <summary>
        /// Setzt <see cref="hibliVorgabeAbsicherungsbedarf"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHibliVorgabeAbsicherungsbedarf(VorgabeAbsicherungsbedarf value)
        {
            VorgabeAbsicherungsbedarf oldData = this.hibliVorgabeAbsicherungsbedarf;
            this.hibliVorgabeAbsicherungsbedarf = value;
            doDataChangedEvent(oldData, this.hibliVorgabeAbsicherungsbedarf);
        }

        /// <summary>
        /// Gibt <see cref="hibliVorgabeAbsicherungsbedarf"/> zurück.
        /// </summary>
        /// <returns><see cref="hibliVorgabeAbsicherungsbedarf"/></returns>
        public VorgabeAbsicherungsbedarf getHibliVorgabeAbsicherungsbedarf()
        {
            return this.hibliVorgabeAbsicherungsbedarf;
        }

        /// <summary>
        /// Setzt <see cref="hibliBedarfProzent"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHibliBedarfProzent(decimal value)
        {
            decimal oldData = this.hibliBedarfProzent;
            this.hibliBedarfProzent = value;
            doDataChangedEvent(oldData, this.hibliBedarfProzent);
        }

        /// <summary>
        /// Gibt <see cref="hibliBedarfProzent"/> zurück.
        /// </summary>
        /// <returns><see cref="hibliBedarfProzent"/></returns>
        public decimal getHibliBedarfProzent()
        {
            return this.hibliBedarfProzent;
        }

        /// <summary>
        /// Setzt <see cref="hibliBedarf"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHibliBedarf(decimal value)
        {
            decimal oldData = this.hibliBedarf;
            this.hibliBedarf = value;
            doDataChangedEvent(oldData, this.hibliBedarf);
        }

        /// <summary>
        /// Gibt <see cref="hibliBedarf"/> zurück.
        /// </summary>
        /// <returns><see cref="hibliBedarf"/></returns>
        public decimal getHibliBedarf()
        {
            return this.hibliBedarf;
        }

        /// <summary>
        /// Setzt <see cref="hibliZeitraumDeckungLuecke"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHibliZeitraumDeckungLuecke(int value)
        {
            // The old value is stored as decimal so that both arguments of the change event have
            // the same type as those of the other setters.
            decimal oldData = this.hibliZeitraumDeckungLuecke;
            this.hibliZeitraumDeckungLuecke = value;
            doDataChangedEvent(oldData, this.hibliZeitraumDeckungLuecke);
        }

        /// <summary>
        /// Gibt <see cref="hibliZeitraumDeckungLuecke"/> zurück.
        /// </summary>
        /// <returns><see cref="hibliZeitraumDeckungLuecke"/></returns>
        public int getHibliZeitraumDeckungLuecke()
        {
            return this.hibliZeitraumDeckungLuecke;
        }

        /// <summary>
        /// Setzt <see cref="hibliKredit"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHibliKredit(decimal value)
        {
            decimal oldData = this.hibliKredit;
            this.hibliKredit = value;
            doDataChangedEvent(oldData, this.hibliKredit);
        }

        /// <summary>
        /// Gibt <see cref="hibliKredit"/> zurück.
        /// </summary>
        /// <returns><see cref="hibliKredit"/></returns>
        public decimal getHibliKredit()
        {
            return this.hibliKredit;
        }

        /// <summary>
        /// Setzt <see cref="hibliBestehendeAbsicherung"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHibliBestehendeAbsicherung(decimal value)
        {
            decimal oldData = this.hibliBestehendeAbsicherung;
            this.hibliBestehendeAbsicherung = value;
            doDataChangedEvent(oldData, this.hibliBestehendeAbsicherung);
        }

        /// <summary>
        /// Gibt <see cref="hibliBestehendeAbsicherung"/> zurück.
        /// </summary>
        /// <returns><see cref="hibliBestehendeAbsicherung"/></returns>
        public decimal getHibliBestehendeAbsicherung()
        {
            return this.hibliBestehendeAbsicherung;
        }
        #endregion public methods

        #region properties

        #region superclassproperties

        /// <summary>
        /// Intentionally empty; this class holds no resources to release.
        /// </summary>
        protected override void cleanUp()
        {
        }
        #endregion superclassproperties

        #region interfaceproperties

        #endregion interfaceproperties
        #region Getter/Setter
        /// <summary>
        /// The properties go through the setters, so changes made through bindings also raise the
        /// change event.
        /// </summary>
        public VorgabeAbsicherungsbedarf BUVorgabeAbsicherungsbedarf
        {
            get { return getBUVorgabeAbsicherungsbedarf(); }
            set { setBUVorgabeAbsicherungsbedarf(value); }
        }
        public decimal BUBedarfProzent
        {
            get { return getBuBedarfProzent(); }
            set { setBuBedarfProzent(value); }
        }
        public decimal BUBedarf
        {
            get { return getBuBedarf(); }
            set { setBuBedarf(value); }
        }
        public decimal BestehendeAbsicherungBU
        {
            get { return getBestehendeAbsicherungBU(); }
            set { setBestehendeAbsicherungBU(value); }
        }
        public decimal BestehendeAbsicherungEU
        {
            get { return getBestehendeAbsicherungEU(); }
            set { setBestehendeAbsicherungEU(value); }
        }
        public VorgabeAbsicherungsbedarf HibliVorgabeAbsicherungsbedarf
        {
            get { return getHibliVorgabeAbsicherungsbedarf(); }
            set { setHibliVorgabeAbsicherungsbedarf(value); }
        }
        public decimal HibliBedarfProzent
        {
            get { return getHibliBedarfProzent(); }
            set { setHibliBedarfProzent(value); }
        }
        public decimal HibliBedarf
        {
            get { return getHibliBedarf(); }
            set { setHibliBedarf(value); }
        }
        public int HibliZeitraumDeckungLuecke
        {
            get { return getHibliZeitraumDeckungLuecke(); }
            set { setHibliZeitraumDeckungLuecke(value); }
        }
        public decimal HibliKredit
        {
            get { return getHibliKredit(); }
            set { setHibliKredit(value); }
        }
        public decimal HibliBestehendeAbsicherung
        {
            get { return getHibliBestehendeAbsicherung(); }
            set { setHibliBestehendeAbsicherung(value); }
        }
        #endregion Getter/Setter
        #endregion properties
    }
}
