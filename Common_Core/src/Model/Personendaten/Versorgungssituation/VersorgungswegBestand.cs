/*
 * Models one existing retirement provision of a customer: it holds entered inputs such as
 * contributions, dates and capital values, and derives from them the capital at saving end and at
 * annuity start, the gross annuity and the interest income. Setters record changes in an inherited
 * dirty flag. Getters of computed values call cleanUp, which clears the flag and runs the
 * saving-phase, single-premium, payout and interest steps in that order, each filling fields the
 * next step reads. Dates left unset are filled lazily from the application's calculation date and
 * from the chosen person's birth, death and retirement dates, so several getters write fields.
 * Results leave the class as Einkommen records for the payout, contribution and saving views. The
 * type and the VIPA value steer nearly every branch, and most paths need an attached customer.
 */
using System;
using System.Xml.Serialization;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Calc_Mapper;
using Common_Core.Model.Personendaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;

namespace Common_Core.Model.Personendaten.Versorgungssituation {
/// <summary>
///     Enthält Daten zu einem konkreten Versorgungsweg
/// </summary>
[Serializable]
[XmlInclude(typeof (GesetzlicheRente))]
public class VersorgungswegBestand : AbstractBaseObject, ICloneable {
    #region Constructor/Destructor

    /// <summary>
    /// Each new instance gets a fresh id from GuidUtilJN, and Equals and GetHashCode below compare
    /// and hash that id.
    /// </summary>
    public VersorgungswegBestand() {
        id = GuidUtilJN.getNewGuid();
    }

    /// <summary>
    /// Chains to the parameterless constructor, so the id is assigned before the type is stored.
    /// The type decides nearly every branch in the getters and calculations.
    /// </summary>
    public VersorgungswegBestand(VersorgungswegType type) : this() {
        versorgungswegType = type;
    }

    #endregion

    #region Attributes

    /// <summary>
    /// Contribution dynamics passed with the Sparleistung into FinancialRechner and the
    /// capital-product mapper. It also becomes the growth value of the contribution Einkommen
    /// records.
    /// </summary>
    private decimal beitragsdynamik;
    /// <summary>
    /// The getters treat a date equal to DateTimeJN.minValue() as unset and replace it lazily from
    /// the calculation date or the customer's base data.
    /// </summary>
    private DateTimeJN ansparEndDatum = new DateTimeJN();

    private DateTimeJN ansparStartDatum = new DateTimeJN();
    /// <summary>
    /// -1 marks an unset payment duration. getBeitragsZahlungsdauer replaces it with the length of
    /// the saving phase in years.
    /// </summary>
    private int beitragsZahlungsdauer = -1;
    /// <summary>
    /// When true, the getters of computed values always pass through cleanUp, and cleanUp also
    /// reruns the saving phase. getRentensteigerung and getBeitragsZahlungsdauer reset their stored
    /// values while this is set.
    /// </summary>
    private bool berechnet;
    private string bezeichnung = String.Empty;
    private decimal bruttorenteStartJahr;

    /// <summary>
    /// Identity compared by Equals and hashed by GetHashCode. It is set in the constructor and can
    /// be replaced through setId or the Id property.
    /// </summary>
    private string id;
    private bool isVisibleInUebersicht = true;

    /// <summary>
    /// Target year for getRenteProMonatFuerJahrX. It stays 0 until setJahrFuerNettoVersorgung is
    /// called.
    /// </summary>
    private int jahrFuerNettoversorgung;
    /// <summary>
    /// Results of berechneVerrentungsphase: the preserved part and the annuitised part of the
    /// capital at annuity start. kapitalErhaltWert then feeds berechneZinseinnahmen.
    /// </summary>
    private decimal kapitalErhaltWert;
    private decimal kapitalVerzehrWert;
    /// <summary>
    /// Capital at the end of the saving phase. It is either entered through setters and setValues
    /// or overwritten by berechneAnsparphase, berechneRenten or berechneEinmalbeitrag.
    /// </summary>
    private decimal kapitalwert_AnsparEndDatum;
    /// <summary>
    /// For single-premium types this is the starting capital that berechneEinmalbeitrag hands to
    /// the mapper. For fund types one setValues overload stores the entered capital here.
    /// </summary>
    private decimal kapitalwert_AnsparStartDatum;

    /// <summary>
    /// Capital at annuity start. For annuity types it equals the saving-end capital; for other
    /// types it is that capital grown at the after-tax return over the gap years.
    /// </summary>
    private decimal kapitalwert_RentenStartDatum;
    private ProduktVariante produktVariante;
    private decimal renditeSpareinlagen;
    private DateTimeJN rentenStartDatum = new DateTimeJN();
    /// <summary>
    /// -1 marks an unset increase rate for annuity types. getRentensteigerung fills it from
    /// configuration or from the customer's parameters on the first read.
    /// </summary>
    private decimal rentensteigerung = -1;
    private decimal riesterZulage;
    /// <summary>
    /// Defaults to 1, so the whole income counts as taxable in the Einkommen records unless
    /// changed.
    /// </summary>
    private decimal steuerpflichtigerAnteil = 1;
    private decimal sparleistung;
    /// <summary>
    /// Second contribution amount. For the § 100 EStG type setSparleistung_BAVAG clamps it, and
    /// berechneRenten adds it to the Sparleistung.
    /// </summary>
    private decimal sparleistung_BAVAG;
    private bool selected;

    /// <summary>
    /// Set through the constructor, the setter or the property. Every helper lookup for costs,
    /// interest, payment mode and product route keys on it.
    /// </summary>
    private VersorgungswegType versorgungswegType;
    private decimal zinseinnahmen;
    private string zusatzangaben = string.Empty;
    /// <summary>
    /// Selects which person's birth, death and retirement dates the calculations read; defaults to
    /// VIPA.V.
    /// </summary>
    private VIPA? vipa = VIPA.V;

    #endregion

    #region ICloneable

    /// <summary>
    ///     Erzeugt eine flache Kopie (ShallowCopy).
    /// </summary>
    /// <returns>Die Clone.</returns>
    public object Clone() {
        return ObjectUtilsJN.shallowCopy(this);
    }

    #endregion

    #region Getters/Setters

    public string getId() {
        return id;
    }

    public void setId(string id) {
        this.id = id;
    }

    /// <summary>
    /// Changing the person marks the object dirty, so cleanUp can recalculate with that person's
    /// dates.
    /// </summary>
    public void setVipa(VIPA? value) {
        VIPA? oldValue = vipa;
        vipa = value;
        // A change is recorded when exactly one side is null or the two values differ; a pending
        // dirty flag is kept.
        setDirty(!((oldValue == null && vipa == null) || oldValue != null && oldValue.Equals(vipa)) || isDirty());
        doDataChangedEvent(oldValue, vipa);
        doDataChangedEvent(oldValue, vipa);
    }

    public VIPA? getVipa() {
        return vipa;
    }

    public void setIsVisibleInUebersicht(bool value) {
        isVisibleInUebersicht = value;
    }

    public bool getIsVisibleInUebersicht() {
        return isVisibleInUebersicht;
    }

    /// <summary>
    /// Switching this flag marks the object dirty. The next cleanUp then reruns and, when the flag
    /// is true, includes berechneAnsparphase.
    /// </summary>
    public void setBerechnet(bool value) {
        bool oldValue = berechnet;
        berechnet = value;
        setDirty(oldValue != berechnet || isDirty());
        doDataChangedEvent(oldValue, berechnet);
        doDataChangedEvent(oldValue, berechnet);
    }

    public bool isBerechnet() {
        return berechnet;
    }

    public void setSelected(bool value) {
        selected = value;
    }

    public bool isSelected() {
        return selected;
    }

    /// <summary>
    /// Raises the change event but leaves the dirty flag alone, even though getZinsAnsparphase
    /// passes this value into the saving-phase calculation. A new value takes effect in a
    /// calculation only after some other change marks the object dirty.
    /// </summary>
    public void setRenditeSpareinlagen(decimal value) {
        decimal oldValue = renditeSpareinlagen;
        renditeSpareinlagen = value;
        doDataChangedEvent(oldValue, renditeSpareinlagen);
        doDataChangedEvent(oldValue, renditeSpareinlagen);
    }

    public decimal getRenditeSpareinlagen() {
        return renditeSpareinlagen;
    }

    /// <summary>
    /// Changes the type without setting the dirty flag, so computed values stay as last calculated
    /// until another setter marks the object dirty.
    /// </summary>
    public void setVersorgungswegType(VersorgungswegType value) {
        versorgungswegType = value;
    }

    public VersorgungswegType getVersorgungswegType() {
        return versorgungswegType;
    }

    /// <summary>
    /// Maps the type to an income category through VersorgungswegTypeHelper. The Einkommen records
    /// below use it as their Einkommensart.
    /// </summary>
    public Einkommensart getEinkommensart() {
        return VersorgungswegTypeHelper.getEinkommensart(getVersorgungswegType());
    }

    public virtual void setBezeichnung(string value) {
        bezeichnung = value;
    }

    public virtual string getBezeichnung() {
        return bezeichnung;
    }

    /// <summary>
    /// berechneVerrentungsphase also calls this setter with the computed annuity. cleanUp clears
    /// the dirty flag that this call may raise.
    /// </summary>
    public virtual void setBruttorenteStartJahr(decimal value) {
        decimal oldValue = bruttorenteStartJahr;
        bruttorenteStartJahr = value;
        setDirty(oldValue != bruttorenteStartJahr || isDirty());
        doDataChangedEvent(oldValue, bruttorenteStartJahr);
        doDataChangedEvent(oldValue, bruttorenteStartJahr);
    }

    /// <summary>
    /// Returns 0 without a customer. For calculated items and for non-annuity types the value comes
    /// out of cleanUp, recalculated if dirty. For entered annuities the stored value is returned as
    /// set.
    /// </summary>
    public virtual decimal getBruttorenteStartJahr() {
        if (getKunde() != null) {
            if (berechnet || !isVersorgungswegRente()) {
                cleanUp();
            }

            return bruttorenteStartJahr;
        }
        return 0;
    }

    /// <summary>
    /// The due year is the year after the saving phase ends: an AnsparEndDatum in 2040 gives 2041.
    /// The § 40b fictitious annuity below starts in this year.
    /// </summary>
    public int getFaellig() {
        return getAnsparEndDatum().getYear() + 1;
    }

    /// <summary>
    /// Setting -1 restores the unset state, which getRentensteigerung fills lazily for annuity
    /// types.
    /// </summary>
    public virtual void setRentensteigerung(decimal value) {
        decimal oldValue = rentensteigerung;
        rentensteigerung = value;
        setDirty(oldValue != rentensteigerung || isDirty());
        doDataChangedEvent(oldValue, rentensteigerung);
        doDataChangedEvent(oldValue, rentensteigerung);
    }

    /// <summary>
    ///     Liefert die Rentensteigerung zurueck.
    /// </summary>
    /// <pre> keine </pre>
    /// <post> Rentensteigerung wird zurueck geliefert. </post>
    /// <returns>
    ///     RenstensteigerungProzentsatz
    /// </returns>
    public virtual decimal getRentensteigerung() {
        // Fund types read the rate from the customer's parameters and ignore the stored field. A
        // constant-annuity capital conversion setting forces 0.
        if (isInvestmentFonds()) {
            if (getKunde().getVersorgungssituation().getKapitalverrentung().getKapitalVerrentungsArt() ==
                KapitalVerrentungsArt.KONSTANTE_RENTE) {
                return 0;
            }

            return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
        }

        // All remaining non-annuity types follow the same rule as fund types.
        if (!isVersorgungswegRente()) {
            if (getKunde().getVersorgungssituation().getKapitalverrentung().getKapitalVerrentungsArt() ==
                KapitalVerrentungsArt.KONSTANTE_RENTE) {
                return 0;
            }

            return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
        }

        // For annuity types the first read replaces the sentinel -1 and stores the result. The
        // default is then fixed unless berechnet is set.
        if (rentensteigerung == -1) {
            // This type takes the statutory pension increase from the user presets for new
            // customers, not from the customer's parameters.
            if (getVersorgungswegType() == VersorgungswegType.PRIVATE_RENTE_NACH_DEM_ALTERSEINKUENFTEGESETZ) {
                rentensteigerung =
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungGesetzlicheRente();
            }
            else {
                rentensteigerung = getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
            }
        }
        else if (isBerechnet()) {
            // For calculated items every read overwrites the stored value with the customer's
            // parameter, so a rate set through the setter does not survive a read while berechnet
            // is true.
            rentensteigerung = getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
        }


        return rentensteigerung;
    }

    /// <summary>
    /// The share stored here is copied into every Einkommen record this class builds, except the
    /// saving-phase list, which passes 0.
    /// </summary>
    public void setSteuerpflichtigerAnteil(decimal value) {
        decimal oldValue = steuerpflichtigerAnteil;
        steuerpflichtigerAnteil = value;
        setDirty(oldValue != steuerpflichtigerAnteil || isDirty());
        doDataChangedEvent(oldValue, steuerpflichtigerAnteil);
        doDataChangedEvent(oldValue, steuerpflichtigerAnteil);
    }

    public decimal getSteuerpflichtigerAnteil() {
        return steuerpflichtigerAnteil;
    }

    /// <summary>
    /// Stored without touching the dirty flag. For calculated or non-annuity items a later
    /// getZinseinnahmen may run cleanUp, and if the object is dirty berechneZinseinnahmen
    /// overwrites the value.
    /// </summary>
    public void setZinseinnahmen(decimal value) {
        this.zinseinnahmen = value;
    }

    /// <summary>
    /// Returns 0 without a customer; otherwise it may recalculate first, in the same way as
    /// getBruttorenteStartJahr.
    /// </summary>
    public decimal getZinseinnahmen() {
        if (getKunde() != null) {
            if (berechnet || !isVersorgungswegRente()) {
                cleanUp();
            }

            return zinseinnahmen;
        }
        return 0;
    }

    /// <summary>
    /// Yearly gross income is the annuity plus the interest: 12000 and 800 give 12800. The getters
    /// called here run cleanUp again, but they find the flag already cleared and skip it.
    /// </summary>
    public decimal getBruttoeinnahmen() {
        if (getKunde() != null) {
            if (berechnet || !isVersorgungswegRente()) {
                cleanUp();
            }

            return getBruttorenteStartJahr() + getZinseinnahmen();
        }
        return 0;
    }

    public void setSparleistung(decimal value) {
        decimal oldValue = sparleistung;
        sparleistung = value;
        setDirty(oldValue != sparleistung || isDirty());
        doDataChangedEvent(oldValue, sparleistung);
        doDataChangedEvent(oldValue, sparleistung);
    }

    public decimal getSparleistung() {
        return sparleistung;
    }

    /// <summary>
    /// Builds the contribution series for every saving year with FinancialRechner and returns the
    /// value for the year of the calculation date.
    /// </summary>
    public decimal getSparleistungAktuellesJahr() {
        IListJN<ZahlungsfreieJahre> zahlungsfreieJahre = new ListJN<ZahlungsfreieJahre>();

        // Years from start plus duration minus 1 up to the year before AnsparEndDatum are marked
        // payment-free. Example: start 2020, duration 10 and end 2040 mark 2029 through 2039.
        for (int i = getAnsparStartDatum().getYear() + getBeitragsZahlungsdauer() - 1; i < getAnsparEndDatum().getYear(); i++) {
            zahlungsfreieJahre.add(new ZahlungsfreieJahre(i));
        }

        IListJN<BetragDatum> sparleistungList = FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(getAnsparStartDatum(), getAnsparEndDatum(), getSparleistung(), getBeitragsdynamik(), zahlungsfreieJahre, false, 0, 0);

        // The year comes from the application context's calculation date, not from the system
        // clock.
        return sparleistungList.getJahresWertBetragDatum(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
    }

    /// <summary>
    /// Only the § 100 EStG type is clamped; every other type stores the value as given.
    /// </summary>
    public void setSparleistung_BAVAG(decimal value) {
        decimal oldValue = sparleistung_BAVAG;

        if (versorgungswegType == VersorgungswegType.BAV_PARAGRAPH_100_EStG) {
            // The value is treated as yearly and, divided by 12, must lie between 20 and 40 per
            // month. Example: 180 gives 15 a month and becomes 240, 600 gives 50 and becomes 480,
            // and 300 stays unchanged.
            if ((value / 12) < 20) {
                value = 240;
            }
            else if ((value / 12) > 40) {
                value = 480;
            }
        }

        sparleistung_BAVAG = value;
        setDirty(oldValue != sparleistung_BAVAG || isDirty());
        doDataChangedEvent(oldValue, sparleistung_BAVAG);
        doDataChangedEvent(oldValue, sparleistung_BAVAG);
    }

    public decimal getSparleistung_BAVAG() {
        return sparleistung_BAVAG;
    }

    /// <summary>
    /// Builds the same series as getSparleistungAktuellesJahr from the second contribution amount,
    /// with the same payment-free years.
    /// </summary>
    public decimal getSparleistungAktuellesJahr_BAVAG() {
        IListJN<ZahlungsfreieJahre> zahlungsfreieJahre = new ListJN<ZahlungsfreieJahre>();

        for (int i = getAnsparStartDatum().getYear() + getBeitragsZahlungsdauer() - 1; i < getAnsparEndDatum().getYear(); i++) {
            zahlungsfreieJahre.add(new ZahlungsfreieJahre(i));
        }

        IListJN<BetragDatum> sparleistungList = FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(getAnsparStartDatum(), getAnsparEndDatum(), getSparleistung_BAVAG(), getBeitragsdynamik(), zahlungsfreieJahre, false, 0, 0);

        return sparleistungList.getJahresWertBetragDatum(
            AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
    }

    /// <summary>
    /// The flag is raised only when compareDate reports a different date. Neither the stored date
    /// nor the new value may be null, because compareDate is called on the stored date here and in
    /// the getter.
    /// </summary>
    public void setAnsparStartDatum(DateTimeJN value) {
        DateTimeJN oldValue = ansparStartDatum;
        ansparStartDatum = value;
        setDirty(oldValue.compareDate(ansparStartDatum) != 0 || isDirty());
        doDataChangedEvent(oldValue, ansparStartDatum);
        doDataChangedEvent(oldValue, ansparStartDatum);
    }

    /// <summary>
    ///     Liefert das AnsparStartDatum.
    /// </summary>
    /// <pre>
    ///     ansparStartDatum != null
    /// </pre>
    /// <post> AnsparStartDatum wird zurueck geliefert. </post>
    /// <returns>
    ///     AnsparStartDatum
    /// </returns>
    public DateTimeJN getAnsparStartDatum() {
        // A minimum date counts as unset and is replaced by the calculation date. The replacement
        // is written into the field.
        if (ansparStartDatum.compareDate(DateTimeJN.minValue()) == 0) {
            ansparStartDatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        // Single-premium types always start at the calculation date, overriding any value that was
        // set.
        if (this.isEinmalbeitrag()) {
            ansparStartDatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        return ansparStartDatum;
    }

    /// <summary>
    /// With a customer the value is clamped to the chosen person's lifetime. Without one it is
    /// stored unchecked, and neither the dirty flag nor the change event is raised.
    /// </summary>
    public void setAnsparEndDatum(DateTimeJN value) {
        if (getKunde() != null) {
            DateTimeJN oldValue = ansparEndDatum;

            // Years up to the birth year are replaced by the birth date plus one year. Example:
            // born 1970-05-10, a value in 1969 gives 1971-05-10.
            if (value.getYear() <= getKunde().getPerson(vipa).getGeburtsdatum().getYear()) {
                ansparEndDatum = getKunde().getPerson(vipa).getGeburtsdatum().addYears(1);
            }
            else if (value.getYear() > (getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear() - 3)) {
                // Years after the death year minus 3 are capped at the first day of the death
                // month in that year: a death in 2055-08 gives 2052-08-01.
                ansparEndDatum = new DateTimeJN(getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear() - 3,
                    getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getMonth(), 1);
            }
            else {
                ansparEndDatum = value;
            }


            setDirty(oldValue.compareDate(ansparEndDatum) != 0 || isDirty());
            doDataChangedEvent(oldValue, ansparEndDatum);
            doDataChangedEvent(oldValue, ansparEndDatum);
        }
        else {
            ansparEndDatum = value;
        }
    }

    /// <summary>
    /// Annuity types and the special-case types use the stored date. All other types derive it as 1
    /// January of the year before the annuity start, ignoring the stored value; a start in 2035
    /// gives 2034-01-01.
    /// </summary>
    public DateTimeJN getAnsparEndDatum() {
        if (isSonderFallAnsparEndJahr() || isVersorgungswegRente()) {
            //  es wird das AnsparendeJahr zurueck gegeben - 1, wenn der Versorgugnsweg schon eine Rente ist
            if (ansparEndDatum.compareDate(DateTimeJN.minValue()) == 0) {
                // An unset date defaults to one year before the person's retirement start from the
                // customer's base data, which requires a customer.
                ansparEndDatum = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).addYears(-1);
            }

            return ansparEndDatum;
        }
        return new DateTimeJN(getRentenStartDatum().getYear() - 1, 1, 1);
    }

    /// <summary>
    /// Clamped like setAnsparEndDatum but with other targets: the first of the birth month in the
    /// year after birth, and 1 January of the death year minus 3.
    /// </summary>
    public void setRentenStartDatum(DateTimeJN value) {
        if (getKunde() != null) {
            DateTimeJN oldValue = rentenStartDatum;

            if (value.getYear() <= getKunde().getPerson(vipa).getGeburtsdatum().getYear()) {
                rentenStartDatum = new DateTimeJN(getKunde().getPerson(vipa).getGeburtsdatum().getYear() + 1,
                    getKunde().getPerson(vipa).getGeburtsdatum().getMonth(), 1);
            }
            else if (value.getYear() > (getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear() - 3)) {
                rentenStartDatum = new DateTimeJN(getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear() - 3,
                    1, 1);
            }
            else {
                rentenStartDatum = value;
            }

            setDirty(oldValue.compareDate(rentenStartDatum) != 0 || isDirty());
            doDataChangedEvent(oldValue, rentenStartDatum);
            doDataChangedEvent(oldValue, rentenStartDatum);
        }
        else {
            rentenStartDatum = value;
        }
    }

    /// <summary>
    ///     Liefert das Versorgugnswegbeginndatum.
    /// </summary>
    /// <pre> keine </pre>
    /// <post> Versorgugnswegbeginndatum wird zurueck geliefert. </post>
    /// <returns>
    ///     Versorgugnswegbeginndatum
    /// </returns>
    public virtual DateTimeJN getRentenStartDatum() {
        // An unset start with a customer is filled in as follows. Annuities start on the first of
        // the birth month in the year after the saving phase ends; other types use the person's
        // retirement start.
        if (getKunde() != null && rentenStartDatum.compareDate(DateTimeJN.minValue()) == 0) {
            if (isVersorgungswegRente()) {
                rentenStartDatum = new DateTimeJN(getAnsparEndDatum().getYear() + 1, getKunde().getPerson(vipa).getGeburtsdatum().getMonth(), 1);
            }
            else {
                rentenStartDatum = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa);
            }
        }

        // Fund types always follow the person's retirement start, overwriting any stored or set
        // value on every read.
        if (isInvestmentFonds()) {
            rentenStartDatum = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa);
        }

        // Annuity types always start on the first of the birth month in the year after
        // AnsparEndDatum, replacing any set value on every read. Example: saving end 2034 and
        // birth month 5 give 2035-05-01.
        if (isVersorgungswegRente()) {
            if (rentenStartDatum.compareDate(DateTimeJN.minValue()) == 0) {
                rentenStartDatum = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa);
            }

            rentenStartDatum = new DateTimeJN(getAnsparEndDatum().getYear() + 1, getKunde().getPerson(vipa).getGeburtsdatum().getMonth(), 1);
        }

        return rentenStartDatum;
    }

    public void setBeitragsdynamik(decimal value) {
        decimal oldValue = beitragsdynamik;
        beitragsdynamik = value;
        setDirty(oldValue != beitragsdynamik || isDirty());
        doDataChangedEvent(oldValue, beitragsdynamik);
        doDataChangedEvent(oldValue, beitragsdynamik);
    }

    public decimal getBeitragsdynamik() {
        return beitragsdynamik;
    }

    public void setBeitragsZahlungsdauer(int value) {
        int oldValue = beitragsZahlungsdauer;
        beitragsZahlungsdauer = value;
        setDirty(oldValue != beitragsZahlungsdauer || isDirty());
        doDataChangedEvent(oldValue, beitragsZahlungsdauer);
        doDataChangedEvent(oldValue, beitragsZahlungsdauer);
    }

    /// <summary>
    /// Unless berechnet is true, the stored value is replaced on every read. Example: start 2020
    /// and end 2040 give 21. A stored 15 survives only for calculated items, while a stored 25
    /// exceeds 20 and is reset to 21.
    /// </summary>
    public int getBeitragsZahlungsdauer() {
        // falls noch nicht berechnet worden ist und noch nicht gesetzt worden ist, setzen wir den default auf Dauer der Ansparphase (soweit diese schon gesetzt ist)
        if (!berechnet || beitragsZahlungsdauer == -1 ||
            beitragsZahlungsdauer > getAnsparEndDatum().getYear() - getAnsparStartDatum().getYear()) {
            beitragsZahlungsdauer = getAnsparEndDatum().getYear() - getAnsparStartDatum().getYear() + 1;
        }

        return beitragsZahlungsdauer;
    }

    public void setProduktVariante(ProduktVariante value) {
        ProduktVariante oldValue = produktVariante;
        produktVariante = value;
        setDirty(oldValue != produktVariante || isDirty());
        doDataChangedEvent(oldValue, produktVariante);
        doDataChangedEvent(oldValue, produktVariante);
    }

    public ProduktVariante getProduktVariante() {
        return produktVariante;
    }

    /// <summary>
    /// Returns the monthly gross income for the year set through setJahrFuerNettoVersorgung,
    /// compounded from the annuity start. Until that setter is called the year is 0, so the
    /// exponent is negative and the result shrinks.
    /// </summary>
    public decimal getRenteProMonatFuerJahrX() {
        decimal yearDiff = jahrFuerNettoversorgung - getRentenStartDatum().getYear();

        return ((getBruttoeinnahmen() *
                 (decimal) Math.Pow((double) (1 + getRentensteigerung()), (double) yearDiff)) / 12);
    }

    /// <summary>
    /// The exponent here is jahr minus rentenbeginnJahr, so the annuity grows after the start.
    /// </summary>
    public decimal getRenteProMonat(int rentenbeginnJahr, int jahr) {
        // Example: yearly income 12000, increase 0.02, start 2030 and year 2033 give 12000 × 1.02³
        // / 12 = 1061.208. The power is computed in double and cast back to decimal.
        decimal yearDiff = jahr - rentenbeginnJahr;

        return ((getBruttoeinnahmen() *
                 (decimal) Math.Pow((double) (1 + this.getRentensteigerung()), (double) yearDiff)) / 12);
    }

    public void setJahrFuerNettoVersorgung(int jahr) {
        jahrFuerNettoversorgung = jahr;
    }

    public void setKapitalwertRentenStartJahr(decimal value) {
        decimal oldValue = kapitalwert_RentenStartDatum;
        kapitalwert_RentenStartDatum = value;
        setDirty(oldValue != kapitalwert_RentenStartDatum || isDirty());
        doDataChangedEvent(oldValue, kapitalwert_RentenStartDatum);
        doDataChangedEvent(oldValue, kapitalwert_RentenStartDatum);
    }

    /// <summary>
    /// Reading may recalculate through cleanUp, as in getBruttorenteStartJahr. After that,
    /// berechneVerrentungsphase has filled this field.
    /// </summary>
    public decimal getKapitalwertRentenStartJahr() {
        if (getKunde() != null) {
            if (berechnet || !isVersorgungswegRente()) {
                cleanUp();
            }

            return kapitalwert_RentenStartDatum;
        }
        return 0;
    }

    public void setKapitalwertAnsparStartJahr(decimal value) {
        decimal oldValue = kapitalwert_AnsparStartDatum;
        kapitalwert_AnsparStartDatum = value;
        setDirty(oldValue != kapitalwert_AnsparStartDatum || isDirty());
        doDataChangedEvent(oldValue, kapitalwert_AnsparStartDatum);
        doDataChangedEvent(oldValue, kapitalwert_AnsparStartDatum);
    }

    /// <summary>
    /// berechneEinmalbeitrag calls this getter while cleanUp runs. The dirty flag is already
    /// cleared at that point, so the nested cleanUp returns at once.
    /// </summary>
    public decimal getKapitalwertAnsparStartJahr() {
        if (getKunde() != null) {
            if (berechnet || !isVersorgungswegRente()) {
                cleanUp();
            }

            return kapitalwert_AnsparStartDatum;
        }

        return 0;
    }

    /// <summary>
    /// Form display variant: annuity types and missing customers show 0, and other types show the
    /// possibly recalculated saving-end capital.
    /// </summary>
    public decimal getKapitalwertAnsparEndJahrFuerMaske() {
        if (getKunde() != null) {
            if (!isVersorgungswegRente()) {
                return getKapitalwert_AnsparEndJahr();
            }

            return 0;
        }
        return 0;
    }

    /// <summary>
    /// Same display rule for the capital at annuity start.
    /// </summary>
    public decimal getKapitalwertRentenStartJahrFuerMaske() {
        if (getKunde() != null) {
            if (!isVersorgungswegRente()) {
                return getKapitalwertRentenStartJahr();
            }

            return 0;
        }
        return 0;
    }

    public void setKapitalwert_AnsparEndJahr(decimal value) {
        decimal oldValue = kapitalwert_AnsparEndDatum;
        kapitalwert_AnsparEndDatum = value;
        setDirty(oldValue != kapitalwert_AnsparEndDatum || isDirty());
        doDataChangedEvent(oldValue, kapitalwert_AnsparEndDatum);
        doDataChangedEvent(oldValue, kapitalwert_AnsparEndDatum);
    }

    /// <summary>
    /// Read by the § 40b fictitious annuity and by the form variant above, both of which can
    /// trigger a recalculation.
    /// </summary>
    public decimal getKapitalwert_AnsparEndJahr() {
        if (getKunde() != null) {
            if (berechnet || !isVersorgungswegRente()) {
                cleanUp();
            }

            return kapitalwert_AnsparEndDatum;
        }

        return 0;
    }

    public void setZusatzangaben(string value) {
        zusatzangaben = value;
    }

    public string getZusatzangaben() {
        return zusatzangaben;
    }

    #endregion

    #region Methods

    /// <summary>
    /// Recalculation entry point called from the getters; it does work only while the dirty flag is
    /// set.
    /// </summary>
    protected override void cleanUp() {
        if (isDirty()) {
            // The flag is cleared first, so getters called during the calculation, which call
            // cleanUp again, return at once instead of recursing.
            setDirty(false);

            // The saving phase is recalculated only for items marked as calculated; otherwise the
            // entered end capital is kept.
            if (this.isBerechnet()) {
                berechneAnsparphase();
            }

            // For single premiums the end capital is computed again from the starting capital,
            // overwriting any earlier value.
            if (this.isEinmalbeitrag()) {
                berechneEinmalbeitrag();
            }

            // This step must follow the saving-phase steps because it reads
            // kapitalwert_AnsparEndDatum. Interest comes last because it reads the
            // kapitalErhaltWert set here.
            this.berechneVerrentungsphase();
            this.berechneZinseinnahmen();

            // setBruttorenteStartJahr inside the payout step raises the flag again when the
            // annuity changes. Clearing it here stops the next read from recalculating unchanged
            // inputs.
            setDirty(false);
        }
    }

    #region private calc methodes

    /// <summary>
    /// Computes the saving-end capital into kapitalwert_AnsparEndDatum, either by direct series
    /// compounding or through the capital-product mapper.
    /// </summary>
    private void berechneAnsparphase() {
        bool isThesErtrag = false;

        // Annuity types use the direct series calculation in berechneRenten instead of the mapper.
        if (isVersorgungswegRente()) {
            berechneRenten();
            return;
        }
        // Tax-saving data for the whole customer. From it, the saving-start year's total saving
        // and the age-income-law saving are passed to the mapper.
        InputSteuerersparnis input = new InputSteuerersparnis(getKunde());
        SteuerersparnisService steuerService = new SteuerersparnisService(input);

        VersorgungswegeOutput versorgungswegeOutput;

        /* Instanzierung des Mappers für Kapitalprodukte */
        Calc_Kapitalprodukte_Mapper uebergeordneterMapper = new Calc_Kapitalprodukte_Mapper();
        uebergeordneterMapper.setKunde(getKunde());

        // Last contribution year for the acquisition commission: a start in 2020 with 10 years
        // gives 2029.
        DateTimeJN ansparEndeJahrAbschlussprovision = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer() - 1);

        // The investment tax values stay 0 and isThesErtrag stays false unless the switch below
        // matches one of the four fund routes.
        decimal investmentSteuerpflichtigAnteil = 0;
        decimal bisherBasiszinsVorabpauschale = 0;
        decimal wkPauschaleBasiszins = 0;
        decimal investmentSatzTeilfreistellung = 0;


        // The time frame runs from the calculation date to the person's retirement start, with
        // monthly payments.
        IInputZeitdaten inputZeitdaten = new InputZeitdaten(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
            getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()),
            SetzungAnsparjahre.VIA_BERECHNUNGSDATUM_BIS_CALC_RENTENBEGINN,
            Zahlungsweise.MONATLICH);

        ZeitdatenService zeitdaten = new ZeitdatenService(inputZeitdaten);

        // Fund-linked annuity insurances and capital-forming benefits use the fund-linked annuity
        // product type, the type's cost rates and monthly payment.
        if (getVersorgungswegType() == VersorgungswegType.FONDSGEBUNDENE_PRIVATE_RENTENVERSICHERUNG_KLASSISCH ||
            getVersorgungswegType() == VersorgungswegType.FONDSGEBUNDENE_PRIVATE_RENTENVERSICHERUNG_CHANCENREICH ||
            getVersorgungswegType() == VersorgungswegType.VERMOEGENSWIRKSAME_LEISTUNGEN) {
            versorgungswegeOutput = uebergeordneterMapper.berechneKapitalprodukt(
                getVipa(),
                new Betrag(getSparleistung(), getBeitragsdynamik(), getAnsparStartDatum(),
                    ansparEndeJahrAbschlussprovision),
                getZinsAnsparphase(),
                0,
                getRentensteigerung(),
                investmentSteuerpflichtigAnteil,
                bisherBasiszinsVorabpauschale,
                wkPauschaleBasiszins,
                investmentSatzTeilfreistellung,
                Rententyp.FONDSGEBUNDENE_RENTENVERSICHERUNG,
                getRentenStartDatum(),
                getAnsparStartDatum(),
                new ListJN<BetragDatum>(),
                false,
                isThesErtrag,
                false,
                0,
                getVerwaltungskostenSatz(),
                getAbschlusskostenSatz(),
                getAnzahlVerteiljahre(),
                Zahlungsweise.MONATLICH,
                0,
                getBeitragsZahlungsdauer(),
                getProduktVariante(),
                Rententyp.FONDSGEBUNDENE_RENTENVERSICHERUNG,
                Beitragsvariante.KEIN_ZUSCHUSS,
                0,
                false,
                false,
                SetzungAnsparjahre.VIA_BERECHNUNGSDATUM_BIS_CALC_RENTENBEGINN,
                zeitdaten.getOutputZeitdaten(),
                steuerService.getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getAnsparStartDatum()),
                steuerService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), 0,
                0);
        }
        else {
            // Other types take their route from the helper. Only the four fund routes fill the tax
            // values, each from its own fund settings plus the shared basis-rate and cost lump
            // values.
            switch (getInvestmentweg()) {
                case Rententyp.INVESTMENTFONDS1:
                    investmentSteuerpflichtigAnteil =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSteuerpflichtigAnteil();
                    bisherBasiszinsVorabpauschale =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                    wkPauschaleBasiszins =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                    investmentSatzTeilfreistellung =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSatzTeilfreistellung();
                    isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().isThesErtrag();
                    break;
                case Rententyp.INVESTMENTFONDS2:
                    investmentSteuerpflichtigAnteil =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSteuerpflichtigAnteil();
                    bisherBasiszinsVorabpauschale =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                    wkPauschaleBasiszins = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                    investmentSatzTeilfreistellung =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSatzTeilfreistellung();
                    isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().isThesErtrag();
                    break;
                case Rententyp.INVESTMENTFONDS3:
                    investmentSteuerpflichtigAnteil =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().getSteuerpflichtigAnteil();
                    bisherBasiszinsVorabpauschale =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                    wkPauschaleBasiszins =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                    investmentSatzTeilfreistellung =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().getSatzTeilfreistellung();
                    isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().isThesErtrag();
                    break;
                case Rententyp.INVESTMENTFONDS4:
                    investmentSteuerpflichtigAnteil =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().getSteuerpflichtigAnteil();
                    bisherBasiszinsVorabpauschale =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                    wkPauschaleBasiszins =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                    investmentSatzTeilfreistellung =
                        getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().getSatzTeilfreistellung();
                    isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().isThesErtrag();
                    break;
            }

            // Unlike the fund-linked call, this one passes no management or acquisition cost
            // rates, 5 in the position that receives getAnzahlVerteiljahre above, and the type's
            // own payment mode and issue surcharge.
            versorgungswegeOutput = uebergeordneterMapper.berechneKapitalprodukt(
                getVipa(),
                new Betrag(getSparleistung(), getBeitragsdynamik(), getAnsparStartDatum(),
                    ansparEndeJahrAbschlussprovision),
                getZinsAnsparphase(),
                0,
                getRentensteigerung(),
                investmentSteuerpflichtigAnteil,
                bisherBasiszinsVorabpauschale,
                wkPauschaleBasiszins,
                investmentSatzTeilfreistellung,
                getInvestmentweg(),
                getRentenStartDatum(),
                getAnsparStartDatum(),
                new ListJN<BetragDatum>(),
                false,
                isThesErtrag,
                false,
                0,
                0,
                0,
                5,
                getZahlungsweise(),
                getAusgabeaufschlag(),
                getBeitragsZahlungsdauer(),
                getProduktVariante(),
                getInvestmentweg(),
                Beitragsvariante.KEIN_ZUSCHUSS,
                0,
                false,
                false,
                SetzungAnsparjahre.VIA_BERECHNUNGSDATUM_BIS_CALC_RENTENBEGINN,
                zeitdaten.getOutputZeitdaten(),
                steuerService.getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getAnsparStartDatum()),
                steuerService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), 0,
                0);
        }

        // Takes the capital at the retirement-start year from the mapper output for the chosen
        // person and stores it as the saving-end capital.
        kapitalwert_AnsparEndDatum = versorgungswegeOutput.getVersorgung(getVipa()).getKapitalwerte().getKapitalwertRentenBeginnJahr();
    }

    /// <summary>
    /// Computes the end capital for annuity types by building a contribution series and compounding
    /// it with FinancialRechner.
    /// </summary>
    private void berechneRenten() {
        IListJN<ZahlungsfreieJahre> zahlungsfreieJahre = new ListJN<ZahlungsfreieJahre>();

        // Years from start plus duration through AnsparEndDatum inclusive are payment-free: start
        // 2020, duration 10 and end 2040 mark 2030 to 2040.
        for (int i = getAnsparStartDatum().getYear() + getBeitragsZahlungsdauer();
             i <= getAnsparEndDatum().getYear();
             i++) {
            zahlungsfreieJahre.add(new ZahlungsfreieJahre(i));
        }

        // Both contribution amounts are combined into one series that uses the shared dynamics.
        IListJN<BetragDatum> sparleistungList = FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
            getAnsparStartDatum(),
            getAnsparEndDatum(),
            getSparleistung() + getSparleistung_BAVAG(),
            getBeitragsdynamik(),
            zahlungsfreieJahre,
            false,
            0,
            0);

        // Compounds the series with the type's interest rate, management cost rate and acquisition
        // cost rate. Whether payments count in arrears comes from the application settings.
        decimal kapitalwertAnsparEndeJahr = FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(
            getAnsparStartDatum(),
            getAnsparEndDatum(),
            sparleistungList,
            getZinsAnsparphase(),
            false,
            0,
            getVerwaltungskostenSatz(),
            false,
            0,
            getAbschlusskostenSatz(),
            getAnzahlVerteiljahre(),
            ConfigManager.getInstance().getApplicationSettings().isBerechnungNachschuessig(),
            Zahlungsweise.MONATLICH,
            FinancialRechner.getAnzahlPerioden(Zahlungsweise.MONATLICH),
            0,
            0,
            false,
            true);

        kapitalwert_AnsparEndDatum = kapitalwertAnsparEndeJahr;
    }

    /// <summary>
    /// Handles a single premium: there is no running contribution, and the starting capital is
    /// passed both inside the Betrag and as a separate argument.
    /// </summary>
    private void berechneEinmalbeitrag() {
        /* Instanzierung des Mappers für Kapitalprodukte */
        Calc_Kapitalprodukte_Mapper uebergeordneterMapper = new Calc_Kapitalprodukte_Mapper();
        uebergeordneterMapper.setKunde(getKunde());

        bool isThesErtrag = false;

        // Unlike berechneAnsparphase, nothing is subtracted here: a start in 2020 with 10 years
        // gives 2030.
        DateTimeJN ansparEndeJahrAbschlussprovision = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer());

        decimal investmentSteuerpflichtigAnteil = 0;
        decimal bisherBasiszinsVorabpauschale = 0;
        decimal wkPauschaleBasiszins = 0;
        decimal investmentSatzTeilfreistellung = 0;
        // Uses the same fund-route switch as berechneAnsparphase. Types outside the four routes
        // keep the zero defaults.
        switch (getInvestmentweg()) {
            case Rententyp.INVESTMENTFONDS1:
                investmentSteuerpflichtigAnteil =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSteuerpflichtigAnteil();
                bisherBasiszinsVorabpauschale =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                wkPauschaleBasiszins = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                investmentSatzTeilfreistellung =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSatzTeilfreistellung();
                isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().isThesErtrag();
                break;
            case Rententyp.INVESTMENTFONDS2:
                investmentSteuerpflichtigAnteil =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSteuerpflichtigAnteil();
                bisherBasiszinsVorabpauschale =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                wkPauschaleBasiszins = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                investmentSatzTeilfreistellung =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSatzTeilfreistellung();
                isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().isThesErtrag();
                break;
            case Rententyp.INVESTMENTFONDS3:
                investmentSteuerpflichtigAnteil =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().getSteuerpflichtigAnteil();
                bisherBasiszinsVorabpauschale =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                wkPauschaleBasiszins = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                investmentSatzTeilfreistellung =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().getSatzTeilfreistellung();
                isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().isThesErtrag();
                break;
            case Rententyp.INVESTMENTFONDS4:
                investmentSteuerpflichtigAnteil =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().getSteuerpflichtigAnteil();
                bisherBasiszinsVorabpauschale =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
                wkPauschaleBasiszins = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
                investmentSatzTeilfreistellung =
                    getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().getSatzTeilfreistellung();
                isThesErtrag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().isThesErtrag();
                break;
        }

        IInputZeitdaten inputZeitdaten = new InputZeitdaten(
            AppContextProvider.getApplicationContext().getBerechnungsdatum(),
            getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()),
            SetzungAnsparjahre.VIA_BERECHNUNGSDATUM_BIS_CALC_RENTENBEGINN,
            Zahlungsweise.MONATLICH);

        ZeitdatenService zeitdaten = new ZeitdatenService(inputZeitdaten);

        InputSteuerersparnis input = new InputSteuerersparnis(getKunde());
        SteuerersparnisService steuerService = new SteuerersparnisService(input);

        // The contribution amount is 0, so only the starting capital grows until the
        // retirement-start year.
        VersorgungswegeOutput versorgungswegeOutput = uebergeordneterMapper.berechneKapitalprodukt(
            getVipa(),
            new Betrag(0, getBeitragsdynamik(), getAnsparStartDatum(), ansparEndeJahrAbschlussprovision,
                getKapitalwertAnsparStartJahr()),
            getKapitalwertAnsparStartJahr(),
            getZinsAnsparphase(),
            0,
            getRentensteigerung(),
            investmentSteuerpflichtigAnteil,
            bisherBasiszinsVorabpauschale,
            wkPauschaleBasiszins,
            investmentSatzTeilfreistellung,
            getInvestmentweg(),
            getRentenStartDatum(),
            getAnsparStartDatum(),
            new ListJN<BetragDatum>(),
            false,
            isThesErtrag,
            false,
            0,
            0,
            0,
            5,
            Zahlungsweise.MONATLICH,
            0,
            getBeitragsZahlungsdauer(),
            getProduktVariante(),
            getInvestmentweg(),
            Beitragsvariante.KEIN_ZUSCHUSS,
            0,
            false,
            false,
            SetzungAnsparjahre.VIA_BERECHNUNGSDATUM_BIS_CALC_RENTENBEGINN,
            zeitdaten.getOutputZeitdaten(),
            steuerService.getOutputSteuerersparnis().getGesamtersparnis().getJahresWertBetragDatum(getAnsparStartDatum()),
            steuerService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), 0,
            0);

        kapitalwert_AnsparEndDatum = versorgungswegeOutput.getVersorgung(getVipa()).getKapitalwerte().getKapitalwertRentenBeginnJahr();
    }

    /// <summary>
    /// Turns the saving-end capital into the capital at annuity start and splits it into an
    /// annuitised part and a preserved part. It then sets the gross annuity for the start year.
    /// </summary>
    private void berechneVerrentungsphase() {
        if (isVersorgungswegRente()) {
            // Annuity types annuitise the whole saving-end capital and preserve nothing.
            kapitalwert_RentenStartDatum = kapitalwert_AnsparEndDatum;
            kapitalVerzehrWert = this.kapitalwert_RentenStartDatum;
        }
        else {
            // Other types start paying out on the first of the birth month in the later of the
            // retirement-start year and the year after saving ends. The field is written directly,
            // bypassing the clamping setter.
            rentenStartDatum = new DateTimeJN(
                Math.Max(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear(), getAnsparEndDatum().getYear() + 1),
                getKunde().getPerson(vipa).getGeburtsdatum().getMonth(), 1);


            // The flat tax rate from the tax service determines the after-tax return of the second
            // investment fund.
            IInputSteuer input = new InputSteuer(getKunde());
            SteuerService steuerService = new SteuerService(input);

            decimal abgeltungsteuersatz = steuerService.getOutput().getAbgeltungsteuersatz();
            decimal renditeNachSteuern =
                getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getNachsteuerrenditeInvestmentfonds2Berechnet(
                    abgeltungsteuersatz);

            // Grows the capital over the years between saving end and payout start. Example:
            // 100000 at 0.03, saving end 2034 and start 2036 give exponent 1 and 103000. With no
            // gap the exponent is 0 and the capital is unchanged.
            kapitalwert_RentenStartDatum = kapitalwert_AnsparEndDatum * (decimal) Math.Pow(
                                               (double) (1 + renditeNachSteuern),
                                               getRentenStartDatum().getYear() -
                                               getAnsparEndDatum().getYear() -
                                               1);
            // Example: a preservation share of 0.4 on 103000 leaves 61800 to annuitise and 41200
            // preserved.
            kapitalVerzehrWert = kapitalwert_RentenStartDatum *
                                 (1 - getKunde().getVersorgungssituation().getKapitalverrentung()
                                     .getKapitalverrentungProzentsatzKapitalerhaltung());
        }

        kapitalErhaltWert = kapitalwert_RentenStartDatum - kapitalVerzehrWert;

        // FinancialRechner computes the start-year annuity from the customer's gross conversion
        // rate and increase, the unisex end date and the application's payment settings. The
        // result goes through the setter, which can raise the dirty flag again.
        setBruttorenteStartJahr(FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(
            getRentenStartDatum(),
            getRentenEndeDatum(),
            kapitalVerzehrWert,
            getKunde().getBerechnungsparameter().getRentenprodukteParameter().getBruttoVerrentungsZinssatz(),
            getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten(),
            true,
            getUnisexEnddatum(),
            ConfigManager.getInstance().getApplicationSettings().isBerechnungNachschuessig(),
            ConfigManager.getInstance().getApplicationSettings().getZahlungsweise(),
            ConfigManager.getInstance().getApplicationSettings().isBerechnungUnterjaehrig(),
            getKunde().getAktuellesProgramm().getUnterjaehrigeVerzinsungsart()));
    }

    /// <summary>
    ///     Je nach Versorgungsweg kommen hier unterschiedliche Daten zum Einsatz.
    /// </summary>
    /// <returns></returns>
    private DateTimeJN getUnisexEnddatum() {
        // Annuity types measure from the saving start, and all other types from the payout start.
        DateTimeJN rentenOderAnsparstart;

        if (this.isVersorgungswegRente()) {
            rentenOderAnsparstart = getAnsparStartDatum();
        }
        else {
            rentenOderAnsparstart = getRentenStartDatum();
        }


        // Riester items use the risk-life product type when the ignore setting is off or the
        // saving start lies in 2006 through 2012. Otherwise, and for every other type, the neutral
        // product type is used.
        if (getVersorgungswegType() == VersorgungswegType.RIESTER_RENTE) {
            if (!ConfigManager.getInstance().getApplicationSettings().isIgnoreUnisexRentenEndeDatumRiesterBestand() ||
                (getAnsparStartDatum().getYear() >= 2006 &&
                 getAnsparStartDatum().getYear() <= 2012)) {
                return UnisexUtil.berechneUnisexEnddatum(
                    Rententyp.RISKOLEBENSVERSICHERUNG,
                    getKunde().getGrunddatenOutputs().getTodesDatum(vipa),
                    rentenOderAnsparstart,
                    getKunde().getPerson(vipa).getGeschlecht(),
                    getKunde().getGrunddatenOutputs().getUnisexAnpassungsMonateGrundsaetzlich(vipa));
            }
        }

        return UnisexUtil.berechneUnisexEnddatum(
            Rententyp.KEIN,
            getKunde().getGrunddatenOutputs().getTodesDatum(vipa),
            rentenOderAnsparstart,
            getKunde().getPerson(vipa).getGeschlecht(),
            getKunde().getGrunddatenOutputs().getUnisexAnpassungsMonateGrundsaetzlich(vipa));
    }

    /// <summary>
    /// Yearly interest on the preserved capital at the second fund's gross return: 41200 × 0.05
    /// gives 2060. Annuity types preserve nothing and so get 0.
    /// </summary>
    private void berechneZinseinnahmen() {
        zinseinnahmen =
            kapitalErhaltWert *
            getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getBruttorendite();
    }

    /// <summary>
    ///     Liefert den Ausgabeaufschlag zurueck.
    /// </summary>
    /// <pre> keine </pre>
    /// <post> Ausgabeaufschlag wird zurueck geliefert. </post>
    /// <returns>
    ///     Ausgabeaufschlag
    /// </returns>
    private decimal getAusgabeaufschlag() {
        // This and the private helpers below delegate to VersorgungswegBestandHelper or
        // VersorgungswegTypeHelper, passing the type and, where needed, the product variant and
        // the customer's parameters.
        return VersorgungswegBestandHelper.getAusgabeaufschlag(getVersorgungswegType(),
            getKunde().getBerechnungsparameter());
    }

    private Zahlungsweise getZahlungsweise() {
        return VersorgungswegBestandHelper.getZahlungsweise(getVersorgungswegType());
    }

    private int getAnzahlVerteiljahre() {
        return VersorgungswegBestandHelper.getAnzahlVerteiljahre(getVersorgungswegType(),
            getProduktVariante(), getKunde().getBerechnungsparameter());
    }

    private decimal getAbschlusskostenSatz() {
        return VersorgungswegBestandHelper
            .getAbschlusskostenSatz(getVersorgungswegType(), getProduktVariante(), getKunde().getBerechnungsparameter());
    }

    private decimal getVerwaltungskostenSatz() {
        return VersorgungswegBestandHelper.getVerwaltungskostenSatz(getVersorgungswegType(),
            getProduktVariante(), getKunde().getBerechnungsparameter());
    }

    private decimal getZinsAnsparphase() {
        // This is the only helper call that also receives the entered renditeSpareinlagen.
        return VersorgungswegBestandHelper.getZinsAnsparphase(getVersorgungswegType(),
            getProduktVariante(), getKunde().getBerechnungsparameter(), renditeSpareinlagen);
    }

    private Rententyp getInvestmentweg() {
        return VersorgungswegBestandHelper.getInvestmentweg(getVersorgungswegType());
    }

    private bool isVersorgungswegRente() {
        // This check is the switch between the annuity branch and the capital branch used
        // throughout the getters and calculations.
        return VersorgungswegTypeHelper.isVersorgungswegRente(getVersorgungswegType());
    }

    /// <summary>
    ///     Liefert, ob der Versorgungsweg eine BAV nach Paragraph 100 EStG ist.
    /// </summary>
    /// <returns></returns>
    public bool isVersorgungswegBAVParagraph100() {
        return getVersorgungswegType() == VersorgungswegType.BAV_PARAGRAPH_100_EStG;
    }

    /// <summary>
    ///     Liefert, ob ein VersorgungswegTyp ein Einmalbeitrag ist.
    /// </summary>
    /// <returns>Liefert, ob ein VersorgungswegTyp ein Einmalbeitrag ist</returns>
    private bool isEinmalbeitrag() {
        return VersorgungswegBestandHelper.isEinmalbeitrag(getVersorgungswegType());
    }

    private bool isSonderFallAnsparEndJahr() {
        return VersorgungswegBestandHelper.isSonderFallAnsparEndJahr(getVersorgungswegType());
    }

    private bool isInvestmentFonds() {
        return VersorgungswegTypeHelper.isInvestmentFonds(getVersorgungswegType());
    }

    private DateTimeJN getRentenEndeDatum() {
        // Needs an attached customer, because it reads the end of the payout period for the chosen
        // person from the base data.
        return getKunde().getGrunddatenOutputs().getRentenEndeDatum(vipa);
    }

    public bool isIstKapitalverrentungsprodukt() {
        return VersorgungswegTypeHelper.isKapitalverrentungsprodukt(getVersorgungswegType());
    }

    /// <summary>
    /// Exports the payout as income: a record with the gross annuity and its increase over the
    /// payout years, plus an interest record without growth. Reading these values may trigger
    /// cleanUp.
    /// </summary>
    public IListJN<Einkommen> getListVersorgungswegAlsEinkommen() {
        IListJN<Einkommen> einkommenVW = new ListJN<Einkommen>();

        if (getKunde() == null) {
            return einkommenVW;
        }

        Einkommen einkVersorgungsweg = new Einkommen(
            getBruttorenteStartJahr(),
            getRentensteigerung(),
            getRentenStartDatum().getYear(),
            getRentenEndeDatum().getYear(),
            getEinkommensart(),
            0,
            getSteuerpflichtigerAnteil());
        einkommenVW.add(einkVersorgungsweg);

        // Zero or negative interest adds no record, so the list holds one or two entries.
        if (getZinseinnahmen() > 0) {
            Einkommen einkZinsVW = new Einkommen(
                getZinseinnahmen(),
                0,
                getRentenStartDatum().getYear(),
                getRentenEndeDatum().getYear(),
                Einkommensart.KAPITAL_AUS_DEPOSITEN);
            einkommenVW.add(einkZinsVW);
        }

        return einkommenVW;
    }

    /// <summary>
    /// Contribution view: the yearly contribution with its dynamics from the saving start to the
    /// last contribution year.
    /// </summary>
    public IListJN<Einkommen> getListVersorgungswegAlsEinkommenMitBeitrag() {
        IListJN<Einkommen> einkommenVW = new ListJN<Einkommen>();

        if (getKunde() == null) {
            return einkommenVW;
        }

        // The last contribution year is the start year plus duration minus 1: 2020 with 10 years
        // gives 2029.
        DateTimeJN beitragsEndeJahr = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer() - 1);

        Einkommen einkVersorgungsweg = new Einkommen(
            getSparleistung(),
            getBeitragsdynamik(),
            getAnsparStartDatum().getYear(),
            beitragsEndeJahr.getYear(),
            getEinkommensart(),
            0,
            getSteuerpflichtigerAnteil());
        einkommenVW.add(einkVersorgungsweg);

        return einkommenVW;
    }

    /// <summary>
    /// Builds the same record from the second contribution amount, with no dynamics.
    /// </summary>
    public IListJN<Einkommen> getListVersorgungswegAlsEinkommenMitBeitrag_BAVAG() {
        IListJN<Einkommen> einkommenVW = new ListJN<Einkommen>();

        if (getKunde() == null) {
            return einkommenVW;
        }

        DateTimeJN beitragsEndeJahr = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer() - 1);

        Einkommen einkVersorgungsweg = new Einkommen(
            getSparleistung_BAVAG(),
            0,
            getAnsparStartDatum().getYear(),
            beitragsEndeJahr.getYear(),
            getEinkommensart(),
            0,
            getSteuerpflichtigerAnteil());
        einkommenVW.add(einkVersorgungsweg);

        return einkommenVW;
    }

    /// <summary>
    /// Single-record forms of the lists above. Without a customer they return an empty Einkommen
    /// instead of an empty list.
    /// </summary>
    public Einkommen getVersorgungswegAlsEinkommen() {
        if (getKunde() == null) {
            return new Einkommen();
        }

        Einkommen einkVW = new Einkommen(
            getBruttorenteStartJahr(),
            getRentensteigerung(),
            getRentenStartDatum().getYear(),
            getRentenEndeDatum().getYear(),
            getEinkommensart(),
            0,
            getSteuerpflichtigerAnteil());

        return einkVW;
    }

    /// <summary>
    /// Returns the interest record even when the interest is 0, unlike the list form.
    /// </summary>
    public Einkommen getVersorgungswegAlsEinkommenZinsen() {
        if (getKunde() == null) {
            return new Einkommen();
        }

        Einkommen einkVW = new Einkommen(
            getZinseinnahmen(),
            0,
            getRentenStartDatum().getYear(),
            getRentenEndeDatum().getYear(),
            Einkommensart.KAPITAL_AUS_DEPOSITEN);

        return einkVW;
    }

    public Einkommen getVersorgungswegAlsEinkommenMitBeitrag() {
        if (getKunde() == null) {
            return new Einkommen();
        }

        DateTimeJN beitragsEndeJahr = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer() - 1);

        Einkommen einkVW = new Einkommen(
            getSparleistung(),
            getBeitragsdynamik(),
            getAnsparStartDatum().getYear(),
            beitragsEndeJahr.getYear(),
            getEinkommensart(),
            0,
            getSteuerpflichtigerAnteil());

        return einkVW;
    }

    public Einkommen getVersorgungswegAlsEinkommenMitBeitrag_BAVAG() {
        if (getKunde() == null) {
            return new Einkommen();
        }

        DateTimeJN beitragsEndeJahr = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer() - 1);

        Einkommen einkVW = new Einkommen(
            getSparleistung_BAVAG(),
            0,
            getAnsparStartDatum().getYear(),
            beitragsEndeJahr.getYear(),
            getEinkommensart(),
            0,
            getSteuerpflichtigerAnteil());

        return einkVW;
    }

    /// <summary>
    /// Fictitious annuity for § 40b direct insurance: a tenth of the saving-end capital, paid
    /// yearly as a special payment for ten years from the due year. Example: 50000 gives 5000 in
    /// each year from 2041 through 2050.
    /// </summary>
    public IListJN<Einkommen> getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente() {
        IListJN<Einkommen> einkommenVW = new ListJN<Einkommen>();

        if (getKunde() == null) {
            return einkommenVW;
        }

        Einkommen einkVersorgungsweg = new Einkommen(
            getKapitalwert_AnsparEndJahr() * 0.1M,
            0,
            getFaellig(),
            getFaellig() + 9,
            Einkommensart.SONDERZAHLUNG,
            0,
            getSteuerpflichtigerAnteil());
        einkommenVW.add(einkVersorgungsweg);

        return einkommenVW;
    }

    /// <summary>
    /// The saving-phase export passes a taxable share of 0 instead of steuerpflichtigerAnteil.
    /// </summary>
    public IListJN<Einkommen> getListVersorgungswegAlsEinkommenAnsparphase() {
        IListJN<Einkommen> einkommenVW = new ListJN<Einkommen>();
        DateTimeJN ansparendeBeitragszahlung = getAnsparStartDatum().addYears(getBeitragsZahlungsdauer() - 1);

        if (getKunde() == null) {
            return einkommenVW;
        }


        Einkommen einkVersorgungsweg = new Einkommen(
            getSparleistung(),
            getBeitragsdynamik(),
            getAnsparStartDatum().getYear(),
            ansparendeBeitragszahlung.getYear(),
            getEinkommensart(),
            0,
            0);

        einkommenVW.add(einkVersorgungsweg);
        return einkommenVW;
    }


    /// <summary>
    /// The bulk setters write fields directly, so none of the setter clamping or dirty tracking
    /// applies. Recalculation happens only when something else marks the object dirty.
    /// </summary>
    public void setValues(
        string bezeichnung,
        DateTimeJN ansparEndDatum,
        decimal kapitalAnsparEndDatum,
        VIPA? vipa) {
        this.bezeichnung = bezeichnung;
        this.ansparEndDatum = ansparEndDatum;
        kapitalwert_AnsparEndDatum = kapitalAnsparEndDatum;
        this.vipa = vipa;

        doDataChangedEvent();
        doDataChangedEvent();
    }

    public void setValues(
        string bezeichnung,
        DateTimeJN ansparEndDatum,
        decimal kapitalAnsparStartOderEndDatum,
        VIPA? vipa,
        decimal renditeSpareinlagen) {
        this.bezeichnung = bezeichnung;
        this.ansparEndDatum = ansparEndDatum;

        // Fund types receive the amount as starting capital, and all other types as saving-end
        // capital.
        if (isInvestmentFonds()) {
            kapitalwert_AnsparStartDatum = kapitalAnsparStartOderEndDatum;
        }
        else {
            kapitalwert_AnsparEndDatum = kapitalAnsparStartOderEndDatum;
        }

        this.vipa = vipa;
        this.renditeSpareinlagen = renditeSpareinlagen;

        doDataChangedEvent();
        doDataChangedEvent();
    }

    public void setValues(
        string bezeichnung,
        DateTimeJN ansparEndDatum,
        VIPA? vipa,
        decimal bruttoRente,
        decimal rentensteigerung) {
        this.bezeichnung = bezeichnung;

        // For this type the date argument is stored as the annuity start rather than the saving
        // end.
        if (versorgungswegType == VersorgungswegType.Persönliche_Versorgungsanwartschaft_im_Versorgungsausgleich) {
            this.rentenStartDatum = ansparEndDatum;
        }
        else {
            this.ansparEndDatum = ansparEndDatum;
        }

        this.vipa = vipa;
        // Stored directly, so passing -1 restores the unset state that getRentensteigerung fills
        // lazily.
        this.bruttorenteStartJahr = bruttoRente;
        this.rentensteigerung = rentensteigerung;
        doDataChangedEvent();
        doDataChangedEvent();
    }

    public void setValues(
        string bezeichnung,
        VIPA? vipa,
        DateTimeJN ansparStartDatum,
        decimal sparleistung,
        decimal dynamik) {
        this.bezeichnung = bezeichnung;
        this.vipa = vipa;
        this.ansparStartDatum = ansparStartDatum;
        this.sparleistung = sparleistung;
        beitragsdynamik = dynamik;
        doDataChangedEvent();
        doDataChangedEvent();
    }

    /// <summary>
    /// Sets the saving parameters only. The duration is stored as given and still passes through
    /// the checks in getBeitragsZahlungsdauer on every read.
    /// </summary>
    public void setValues(
        DateTimeJN ansparStartDatum,
        decimal dynamik,
        decimal sparleistung,
        DateTimeJN ansparEndDatum,
        ProduktVariante produktvariante,
        int beitragsZahlungsdauer,
        decimal sparleistung_BAVAG) {
        this.ansparStartDatum = ansparStartDatum;
        beitragsdynamik = dynamik;
        this.beitragsZahlungsdauer = beitragsZahlungsdauer;
        this.sparleistung = sparleistung;
        this.ansparEndDatum = ansparEndDatum;
        this.produktVariante = produktvariante;
        this.sparleistung_BAVAG = sparleistung_BAVAG;
        doDataChangedEvent();
        doDataChangedEvent();
    }

    #endregion


    /// <summary>
    /// Declared with new, so this hides object.GetHashCode instead of overriding it: hash-based
    /// collections and calls through object use the base version. It hashes the id when one is
    /// present.
    /// </summary>
    public new int GetHashCode() {
        if (getId() != null) {
            return getId().GetHashCode();
        }

        return base.GetHashCode();
    }

    /// <summary>
    ///     Hier müssen alle Vergleichsoperationen gemacht werden.
    /// </summary>
    /// <param name="obj"> Bereits konvertiertes Objekt, welches zum Vergleich von diesem Objekt mitgegeben wird</param>
    /// <returns>
    ///     True - Wenn das Objekt bzw. das Unterobjekt das selben Type ist und die Werte übereinstimmen
    ///     False - Wenn die Werte nicht übereinstimmen oder der Type nicht übereinstimmt
    /// </returns>
    public new bool Equals(object obj) {
        // Also declared with new, so only calls through a VersorgungswegBestand reference reach
        // it. Two items are equal when ObjectUtilsJN.compareTypes accepts their types and both
        // carry the same non-null id.
        bool returnValue;

        if (obj == null) {
            returnValue = false;
        }
        else if (obj == this) {
            returnValue = true;
        }
        else if (obj is VersorgungswegBestand) {
            VersorgungswegBestand temp = (VersorgungswegBestand) obj;
            bool isIdEqual;

            // A missing id on either side makes distinct objects unequal; the same reference was
            // already matched as equal above.
            if (getId() == null || temp.getId() == null) {
                isIdEqual = false;
            }
            else {
                isIdEqual = getId().Equals(temp.getId());
            }

            returnValue = ObjectUtilsJN.compareTypes(this, temp) && isIdEqual;
        }
        else {
            returnValue = false;
        }

        return returnValue;
    }

    public void setRiesterZulage(decimal zulagen) {
        decimal oldValue = riesterZulage;
        riesterZulage = zulagen;
        setDirty(oldValue != riesterZulage || isDirty());
        doDataChangedEvent(oldValue, riesterZulage);
        doDataChangedEvent(oldValue, riesterZulage);
    }

    public decimal getRiesterZulage() {
        return riesterZulage;
    }

    /// <summary>
    /// Property wrappers route through the get and set methods. Reading them, for example during
    /// XML serialization, can run the lazy defaults and cleanUp, and writing them goes through
    /// clamping and dirty tracking.
    /// </summary>
    public virtual string Id {
        get { return getId(); }
        set { setId(value); }
    }

    public virtual string Bezeichnung {
        get { return getBezeichnung(); }
        set { setBezeichnung(value); }
    }

    /// <summary>
    /// Reading this property may recalculate through cleanUp and returns 0 when no customer is
    /// attached.
    /// </summary>
    public virtual decimal BruttorenteStartJahr {
        get { return getBruttorenteStartJahr(); }
        set { setBruttorenteStartJahr(value); }
    }

    public virtual decimal Rentensteigerung {
        get { return getRentensteigerung(); }
        set { setRentensteigerung(value); }
    }

    /// <summary>
    /// Reading applies the date rules of getRentenStartDatum and can store a changed start date.
    /// </summary>
    public virtual DateTimeJN RentenStartDatum {
        get { return getRentenStartDatum(); }
        set { setRentenStartDatum(value); }
    }

    public VIPA? Vipa {
        get { return getVipa(); }
        set { setVipa(value); }
    }

    public bool IsVisibleInUebersicht {
        get { return getIsVisibleInUebersicht(); }
        set { setIsVisibleInUebersicht(value); }
    }

    public bool Berechnet {
        get { return isBerechnet(); }
        set { setBerechnet(value); }
    }

    public decimal RenditeSpareinlagen {
        get { return getRenditeSpareinlagen(); }
        set { setRenditeSpareinlagen(value); }
    }

    public VersorgungswegType VersorgungswegType {
        get { return getVersorgungswegType(); }
        set { setVersorgungswegType(value); }
    }

    public decimal SteuerpflichtigerAnteil {
        get { return getSteuerpflichtigerAnteil(); }
        set { setSteuerpflichtigerAnteil(value); }
    }

    public decimal Zinseinnahmen {
        get { return getZinseinnahmen(); }
        set { setZinseinnahmen(value); }
    }

    public decimal Sparleistung {
        get { return getSparleistung(); }
        set { setSparleistung(value); }
    }

    public decimal Sparleistung_BAVAG {
        get { return getSparleistung_BAVAG(); }
        set { setSparleistung_BAVAG(value); }
    }

    public DateTimeJN AnsparStartDatum {
        get { return getAnsparStartDatum(); }
        set { setAnsparStartDatum(value); }
    }

    /// <summary>
    /// Setting applies the lifetime clamp only when a customer is attached; without one the value
    /// is stored as given.
    /// </summary>
    public DateTimeJN AnsparEndDatum {
        get { return getAnsparEndDatum(); }
        set { setAnsparEndDatum(value); }
    }

    public decimal Beitragsdynamik {
        get { return getBeitragsdynamik(); }
        set { setBeitragsdynamik(value); }
    }

    /// <summary>
    /// The getter may rewrite the stored duration, so the value read back can differ from the one
    /// that was set.
    /// </summary>
    public int BeitragsZahlungsdauer {
        get { return getBeitragsZahlungsdauer(); }
        set { setBeitragsZahlungsdauer(value); }
    }

    public ProduktVariante ProduktVariante {
        get { return getProduktVariante(); }
        set { setProduktVariante(value); }
    }

    public decimal KapitalwertRentenStartJahr {
        get { return getKapitalwertRentenStartJahr(); }
        set { setKapitalwertRentenStartJahr(value); }
    }

    public decimal KapitalwertAnsparStartJahr {
        get { return getKapitalwertAnsparStartJahr(); }
        set { setKapitalwertAnsparStartJahr(value); }
    }

    public decimal Kapitalwert_AnsparEndJahr {
        get { return getKapitalwert_AnsparEndJahr(); }
        set { setKapitalwert_AnsparEndJahr(value); }
    }

    public string Zusatzangaben {
        get { return getZusatzangaben(); }
        set { setZusatzangaben(value); }
    }

    public decimal RiesterZulage {
        get { return getRiesterZulage(); }
        set { setRiesterZulage(value); }
    }

    #endregion
}
}
