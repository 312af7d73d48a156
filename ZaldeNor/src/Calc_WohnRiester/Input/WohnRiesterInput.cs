/*
 * Holds every setting a WohnRiester calculation reads, as plain fields behind get/set pairs, with
 * no logic between storing and returning a value. One sealed class implements both the Ansparphase
 * and the Darlehensphase input interfaces, so one object and one set of fields serve both views. A
 * value set through one view is what the other view reads. Callers fill the object through the
 * setters in any order and then pass it on. A getter called before its setter returns the field
 * initializer below or the type's default of 0, false or null.
 */
#region namespaces

using ZaldeNor.Calc_WohnRiester.Input.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

#endregion

namespace ZaldeNor.Calc_WohnRiester.Input {
  /// <summary>
  /// No setter checks its argument, so any range, sign or null goes straight into the field. A rule
  /// such as a positive duration has to be kept by the caller or by the code that reads these
  /// values.
  /// </summary>
  public sealed class WohnRiesterInput : IWohnRiesterAnsparphaseInput, IWohnRiesterDarlehensphaseInput {
    #region Attributs for AnsparphaseInput

    /// <summary>
    /// Starts as a fresh DateTimeJN rather than null, so getAnsparStartjahr returns an object even
    /// if setAnsparStartjahr is never called.
    /// </summary>
    private DateTimeJN ansparStartjahr = new DateTimeJN();
    private int ansparDauer;
    /// <summary>
    /// Both loan durations start at 1 rather than 0, so an object whose durations are never set
    /// still reports a term of 1. Setting 0 or a negative value is accepted unchanged.
    /// </summary>
    private int bauspardarlehensDauer = 1;
    private int darlehensDauer = 1;
    private DateTimeJN riesterRentenStartDatum = new DateTimeJN();
    private decimal zinsAnsparphaseRiesterRente;
    /// <summary>
    /// This quota defaults to 0.4 and the reinvestment rate below to 0.0025. A caller-supplied
    /// value must use the same scale as these defaults, since nothing here rescales it: setting 40
    /// where 0.4 is meant is stored as 40.
    /// </summary>
    private decimal mindestZuteilungsQuote = 0.4m;
    /// <summary>
    /// Built with new decimal(int), which gives the exact whole amount 250000. Together with the
    /// eigenkapital default of 50000 it is what a never-configured object reports.
    /// </summary>
    private decimal immobilienpreis = new decimal(250000);
    private decimal zinsWiederanlageSteuerersparnis = 0.0025m;
    /// <summary>
    /// Starts as an empty list, so getKinder does not return null unless setKinder was given null.
    /// The list is handed out by reference, so entries added through the returned list change this
    /// input directly.
    /// </summary>
    private IListJN<IKind> kinder = new ListJN<IKind>();
    private decimal eigenkapital = new decimal(50000);
    private int anzahlVerteiljahreRiesterRente;
    /// <summary>
    /// Defaults to 5. The matching count for the Riester pension, anzahlVerteiljahreRiesterRente,
    /// has no initializer and so starts at 0.
    /// </summary>
    private int anzahlVerteiljahreRiesterBausparvertrag = 5;
    /// <summary>
    /// The only bool field that starts true. wiederanlageSteuerersparnis and
    /// riesterFoerderungFolgejahr start false.
    /// </summary>
    private bool beruecksichtigungDarlehensphase = true;
    private decimal verwaltungskostenSatzRiesterRente;
    private decimal abschlusskostenSatzRiesterRente;
    private decimal mindestZuteilungsQuoteFinanzierungsbausparvertrag = 0.4m;
    /// <summary>
    /// Defaults to 0.02. Like every rate here, it is returned exactly as set, with no conversion
    /// between percent and fraction.
    /// </summary>
    private decimal abzinsungsfaktorRiesterSteuer = 0.02m;
    /// <summary>
    /// Kept apart from zinsWiederanlageSteuerersparnis. The rate keeps its 0.0025 default while
    /// this flag is false, and setting one never changes the other.
    /// </summary>
    private bool wiederanlageSteuerersparnis;

    #endregion

    #region Attributs for DarlehensphaseInput

    /// <summary>
    /// No field in this region has an initializer. Numbers start at 0 and bools at false, and the
    /// reference fields personendatenVI, personendatenPA and sterbetafel stay null until their
    /// setters run.
    /// </summary>
    private decimal zinsAnsparphaseBausparvertrag;
    private decimal zinsDarlehensphaseBausparvertrag;
    private decimal quoteBausparabschlussgebuehr;
    private decimal zinsBankdarlehen;
    private decimal grenzsteuersatzGesamtHeute;
    private decimal grenzsteuersatzGesamtImAlter;
    private decimal grenzsteuersatzEinkommensteuer;
    private decimal grenzsteuersatzSolidaritaetszuschlag;
    private decimal grenzsteuersatzKirchensteuer;
    /// <summary>
    /// VI and PA are two separate WohnRiesterPersonendaten slots, each filled by its own setter.
    /// Nothing links them, so one may be set while the other stays null.
    /// </summary>
    private WohnRiesterPersonendaten personendatenVI;
    private WohnRiesterPersonendaten personendatenPA;
    /// <summary>
    /// An enum field, so until setUnterjaehrigeVerzinsungsart runs it holds the enum's zero value.
    /// </summary>
    private UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart;
    private decimal ausgabeaufschlagSatzRiesterRente;
    private int finanzierungsbausparAnsparDauer;
    private decimal zinsFestdarlehen;
    private decimal zinsDarlehensphaseFinanzierungsbausparvertrag;
    private decimal zinsAnsparphaseFinanzierungsbausparvertrag;
    private decimal zuschlagSparleistung;
    private decimal zuschlagSparleistungFinanzierungsbausparvertrag;
    private decimal rueckzahlungsrate;
    private decimal rueckzahlungsrateFinanzierungsbausparvertrag;
    private int finanzierungsbausparDarlehensDauerEffektiv;
    private decimal gefoerderterAnteilEigenkapital;
    private decimal gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag;
    private bool riesterFoerderungFolgejahr;
    private decimal zinsbonus;
    private decimal zinsBankdarlehenNachFestschreibung;
    /// <summary>
    /// Null until setSterbetafel runs.
    /// </summary>
    private ISterbetafel sterbetafel;

    #endregion

    /// <summary>
    /// Stores the reference passed in and replaces the default instance from the field initializer.
    /// Null is accepted.
    /// </summary>
    public void setRiesterRentenStartDatum(DateTimeJN value) {
      riesterRentenStartDatum = value;
    }

    public DateTimeJN getRiesterRentenStartDatum() {
      return riesterRentenStartDatum;
    }

    public void setZinsAnsparphaseRiesterRente(decimal value) {
      zinsAnsparphaseRiesterRente = value;
    }

    public decimal getZinsAnsparphaseRiesterRente() {
      return zinsAnsparphaseRiesterRente;
    }

    public void setVerwaltungskostenSatzRiesterRente(decimal value) {
      verwaltungskostenSatzRiesterRente = value;
    }

    public decimal getVerwaltungskostenSatzRiesterRente() {
      return verwaltungskostenSatzRiesterRente;
    }

    public void setAbschlusskostenSatzRiesterRente(decimal value) {
      abschlusskostenSatzRiesterRente = value;
    }

    public decimal getAbschlusskostenSatzRiesterRente() {
      return abschlusskostenSatzRiesterRente;
    }

    public void setGrenzsteuersatzGesamtHeute(decimal value) {
      grenzsteuersatzGesamtHeute = value;
    }

    public decimal getGrenzsteuersatzGesamtHeute() {
      return grenzsteuersatzGesamtHeute;
    }

    public void setGrenzsteuersatzGesamtImAlter(decimal value) {
      grenzsteuersatzGesamtImAlter = value;
    }

    public decimal getGrenzsteuersatzGesamtImAlter() {
      return grenzsteuersatzGesamtImAlter;
    }

    public decimal getGrenzsteuersatzEinkommensteuer() {
      return grenzsteuersatzEinkommensteuer;
    }

    public void setGrenzsteuersatzEinkommensteuer(decimal value) {
      grenzsteuersatzEinkommensteuer = value;
    }

    public decimal getGrenzsteuersatzSolidaritaetszuschlag() {
      return grenzsteuersatzSolidaritaetszuschlag;
    }

    public void setGrenzsteuersatzSolidaritaetszuschlag(decimal value) {
      grenzsteuersatzSolidaritaetszuschlag = value;
    }

    public decimal getGrenzsteuersatzKirchensteuer() {
      return grenzsteuersatzKirchensteuer;
    }

    public void setGrenzsteuersatzKirchensteuer(decimal value) {
      grenzsteuersatzKirchensteuer = value;
    }

    /// <summary>
    /// Replaces the whole list rather than copying its entries, so the caller and this input share
    /// one list afterwards. Passing null discards the empty default, and getKinder then returns
    /// null.
    /// </summary>
    public void setKinder(IListJN<IKind> value) {
      kinder = value;
    }

    public IListJN<IKind> getKinder() {
      return kinder;
    }

    /// <summary>
    /// Stores the given object as it is. The same instance may also be passed to
    /// setPersonendatenPA, and then both slots refer to one object.
    /// </summary>
    public void setPersonendatenVI(WohnRiesterPersonendaten value) {
      personendatenVI = value;
    }

    public WohnRiesterPersonendaten getPersonendatenVI() {
      return personendatenVI;
    }

    public void setPersonendatenPA(WohnRiesterPersonendaten value) {
      personendatenPA = value;
    }

    public WohnRiesterPersonendaten getPersonendatenPA() {
      return personendatenPA;
    }

    public void setZuschlagSparleistung(decimal value) {
      zuschlagSparleistung = value;
    }

    public decimal getZuschlagSparleistung() {
      return zuschlagSparleistung;
    }

    public void setZuschlagSparleistungFinanzierungsbausparvertrag(decimal value) {
      zuschlagSparleistungFinanzierungsbausparvertrag = value;
    }

    public decimal getZuschlagSparleistungFinanzierungsbausparvertrag() {
      return zuschlagSparleistungFinanzierungsbausparvertrag;
    }

    public void setRueckzahlungsrate(decimal value) {
      rueckzahlungsrate = value;
    }

    public decimal getRueckzahlungsrate() {
      return rueckzahlungsrate;
    }

    public void setRueckzahlungsrateFinanzierungsbausparvertrag(decimal value) {
      rueckzahlungsrateFinanzierungsbausparvertrag = value;
    }

    public decimal getRueckzahlungsrateFinanzierungsbausparvertrag() {
      return rueckzahlungsrateFinanzierungsbausparvertrag;
    }

    public void setZinsBankdarlehenNachFestschreibung(decimal value) {
      zinsBankdarlehenNachFestschreibung = value;
    }

    public decimal getZinsBankdarlehenNachFestschreibung() {
      return zinsBankdarlehenNachFestschreibung;
    }

    /// <summary>
    /// Only a stored value, not derived from finanzierungsbausparAnsparDauer or any other field
    /// here. The caller keeps related durations consistent.
    /// </summary>
    public void setFinanzierungsbausparDarlehensDauerEffektiv(int value) {
      finanzierungsbausparDarlehensDauerEffektiv = value;
    }

    public int getFinanzierungsbausparDarlehensDauerEffektiv() {
      return finanzierungsbausparDarlehensDauerEffektiv;
    }

    public void setGefoerderterAnteilEigenkapital(decimal value) {
      gefoerderterAnteilEigenkapital = value;
    }

    public decimal getGefoerderterAnteilEigenkapital() {
      return gefoerderterAnteilEigenkapital;
    }

    public void setGefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag(decimal value) {
      gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag = value;
    }

    public decimal getGefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag() {
      return gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag;
    }

    public void setRiesterFoerderungFolgejahr(bool value) {
      riesterFoerderungFolgejahr = value;
    }

    public bool isRiesterFoerderungFolgejahr() {
      return riesterFoerderungFolgejahr;
    }

    public UnterjaehrigeVerzinsungsart getUnterjaehrigeVerzinsungsart() {
      return unterjaehrigeVerzinsungsart;
    }

    public void setUnterjaehrigeVerzinsungsart(UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart1) {
      unterjaehrigeVerzinsungsart = unterjaehrigeVerzinsungsart1;
    }

    public void setZinsbonus(decimal value) {
      zinsbonus = value;
    }

    public decimal getZinsbonus() {
      return zinsbonus;
    }

    /// <summary>
    /// Overwrites the 250000 default. The value is not compared with eigenkapital, so equity larger
    /// than the price is stored without complaint.
    /// </summary>
    public void setImmobilienpreis(decimal value) {
      immobilienpreis = value;
    }

    public decimal getImmobilienpreis() {
      return immobilienpreis;
    }

    /// <summary>
    /// Overwrites the 50000 default. Like every other setter it accepts zero or a negative amount
    /// unchanged.
    /// </summary>
    public void setEigenkapital(decimal value) {
      eigenkapital = value;
    }

    public decimal getEigenkapital() {
      return eigenkapital;
    }

    public void setQuoteBausparabschlussgebuehr(decimal value) {
      quoteBausparabschlussgebuehr = value;
    }

    public decimal getQuoteBausparabschlussgebuehr() {
      return quoteBausparabschlussgebuehr;
    }

    /// <summary>
    /// Overwrites the 0.4 default. This quota and mindestZuteilungsQuoteFinanzierungsbausparvertrag
    /// are separate fields with equal defaults, so setting one leaves the other at 0.4.
    /// </summary>
    public void setMindestZuteilungsQuote(decimal value) {
      mindestZuteilungsQuote = value;
    }

    public decimal getMindestZuteilungsQuote() {
      return mindestZuteilungsQuote;
    }

    public void setZinsAnsparphaseBausparvertrag(decimal value) {
      zinsAnsparphaseBausparvertrag = value;
    }

    public decimal getZinsAnsparphaseBausparvertrag() {
      return zinsAnsparphaseBausparvertrag;
    }

    public void setAnsparStartjahr(DateTimeJN value) {
      ansparStartjahr = value;
    }

    public DateTimeJN getAnsparStartjahr() {
      return ansparStartjahr;
    }

    /// <summary>
    /// Replaces a starting value of 0, unlike anzahlVerteiljahreRiesterBausparvertrag, which starts
    /// at 5.
    /// </summary>
    public void setAnzahlVerteiljahreRiesterRente(int value) {
      anzahlVerteiljahreRiesterRente = value;
    }

    public int getAnzahlVerteiljahreRiesterRente() {
      return anzahlVerteiljahreRiesterRente;
    }

    /// <summary>
    /// Changes only the flag. The reinvestment rate read through getZinsWiederanlageSteuerersparnis
    /// stays at 0.0025 or at its last set value either way.
    /// </summary>
    public void setWiederanlageSteuerersparnis(bool value) {
      wiederanlageSteuerersparnis = value;
    }

    public bool isWiederanlageSteuerersparnis() {
      return wiederanlageSteuerersparnis;
    }

    public void setZinsWiederanlageSteuerersparnis(decimal value) {
      zinsWiederanlageSteuerersparnis = value;
    }

    public decimal getZinsWiederanlageSteuerersparnis() {
      return zinsWiederanlageSteuerersparnis;
    }

    /// <summary>
    /// Overwrites the default of 1. darlehensDauer and bauspardarlehensDauer are separate fields,
    /// so each term must be set on its own.
    /// </summary>
    public void setDarlehensDauer(int value) {
      darlehensDauer = value;
    }

    public int getDarlehensDauer() {
      return darlehensDauer;
    }

    public void setBauspardarlehensDauer(int value) {
      bauspardarlehensDauer = value;
    }

    public int getBauspardarlehensDauer() {
      return bauspardarlehensDauer;
    }

    public void setAnsparDauer(int value) {
      ansparDauer = value;
    }

    public int getAnsparDauer() {
      return ansparDauer;
    }

    public void setAnzahlVerteiljahreRiesterBausparvertrag(int value) {
      anzahlVerteiljahreRiesterBausparvertrag = value;
    }

    public int getAnzahlVerteiljahreRiesterBausparvertrag() {
      return anzahlVerteiljahreRiesterBausparvertrag;
    }

    public void setZinsDarlehensphaseBausparvertrag(decimal value) {
      zinsDarlehensphaseBausparvertrag = value;
    }

    public decimal getZinsDarlehensphaseBausparvertrag() {
      return zinsDarlehensphaseBausparvertrag;
    }

    public void setZinsBankdarlehen(decimal value) {
      zinsBankdarlehen = value;
    }

    public decimal getZinsBankdarlehen() {
      return zinsBankdarlehen;
    }

    public void setAusgabeaufschlagSatzRiesterRente(decimal value) {
      ausgabeaufschlagSatzRiesterRente = value;
    }

    public decimal getAusgabeaufschlagSatzRiesterRente() {
      return ausgabeaufschlagSatzRiesterRente;
    }

    /// <summary>
    /// Turning this off changes only the stored flag. The Darlehensphase fields keep whatever
    /// values they hold, and their getters still return them.
    /// </summary>
    public void setBeruecksichtigungDarlehensphase(bool value) {
      beruecksichtigungDarlehensphase = value;
    }

    public bool isBeruecksichtigungDarlehensphase() {
      return beruecksichtigungDarlehensphase;
    }

    public void setFinanzierungsbausparAnsparDauer(int value) {
      finanzierungsbausparAnsparDauer = value;
    }

    public int getFinanzierungsbausparAnsparDauer() {
      return finanzierungsbausparAnsparDauer;
    }

    public void setZinsFestdarlehen(decimal value) {
      zinsFestdarlehen = value;
    }

    public decimal getZinsFestdarlehen() {
      return zinsFestdarlehen;
    }

    public void setZinsDarlehensphaseFinanzierungsbausparvertrag(decimal value) {
      zinsDarlehensphaseFinanzierungsbausparvertrag = value;
    }

    public decimal getZinsDarlehensphaseFinanzierungsbausparvertrag() {
      return zinsDarlehensphaseFinanzierungsbausparvertrag;
    }

    public void setZinsAnsparphaseFinanzierungsbausparvertrag(decimal value) {
      zinsAnsparphaseFinanzierungsbausparvertrag = value;
    }

    public decimal getZinsAnsparphaseFinanzierungsbausparvertrag() {
      return zinsAnsparphaseFinanzierungsbausparvertrag;
    }

    /// <summary>
    /// Overwrites the 0.4 default independently of mindestZuteilungsQuote.
    /// </summary>
    public void setMindestZuteilungsQuoteFinanzierungsbausparvertrag(decimal value) {
      mindestZuteilungsQuoteFinanzierungsbausparvertrag = value;
    }

    public decimal getMindestZuteilungsQuoteFinanzierungsbausparvertrag() {
      return mindestZuteilungsQuoteFinanzierungsbausparvertrag;
    }

    /// <summary>
    /// Overwrites the 0.02 default with no range check, so a value of 0 or above 1 is stored as
    /// given.
    /// </summary>
    public void setAbzinsungsfaktorRiesterSteuer(decimal value) {
      abzinsungsfaktorRiesterSteuer = value;
    }

    public decimal getAbzinsungsfaktorRiesterSteuer() {
      return abzinsungsfaktorRiesterSteuer;
    }

    /// <summary>
    /// Stores the ISterbetafel reference as passed, so the table object is shared with the caller.
    /// </summary>
    public void setSterbetafel(ISterbetafel value) {
      sterbetafel = value;
    }

    /// <summary>
    /// Returns null when setSterbetafel has not been called, since the field has no initializer.
    /// </summary>
    public ISterbetafel getSterbetafel() {
      return sterbetafel;
    }
  }
}
