/*
 * Holds the output figures of a Wohn-Riester financing calculation: private decimal, int, date and
 * per-year BetragDatum list fields, each reached through its own set and get method. The class
 * computes, validates and cross-checks nothing. Values come in only through the setters and go out
 * only through the getters, so every total holds exactly what was last stored, whether or not it
 * matches its parts. No call order is required. A getter called before its setter returns the
 * field's default: zero for numbers, a newly built list for most list fields, null for two list
 * fields, and a (1, 1, 1) date for the last repayment year.
 */
using System;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

using Common_Base_Calc.Types.Finance;

namespace ZaldeNor.Calc_WohnRiester.Output
{
    /// <summary>
    /// Template im SC_Documents.
    /// Ersteller: CSV-Export unter WohnRiester
    /// </summary>
    public sealed class Vertrag
    {
        // eigenkapitalwertAnsparEndjahr in E12:F21
        private decimal eigenkapitalwertAnsparEndjahr;
        // angespartesEigenkapital in E16:F21 (nach letztem Ansparjahr nicht mehr dynamisch!!!)
        private IListJN<BetragDatum> angespartesEigenkapitalAlleJahre;
        // angespartesEigenkapital in E16:F21 (letztes Ansparjahr)
        private BetragDatum angespartesEigenkapitalAnsparEndjahr;
        // wohnRiesterFoerderungAnsparphase in E12:F21
        private decimal wohnRiesterFoerderungAnsparphase;
        // eingesetztesEigenkapital in R9:S19
        private decimal eingesetztesEigenkapital;
        // Finanzierungssumme in Normalform notwendig
        private decimal darlehenssumme;
        // Bausparsumme für die Finanzierung
        private decimal bausparsumme;
        // Bauspardarlehen für die Finanzierung
        private decimal bauspardarlehen;
        // Bausparabschlussgebühr für die Finanzierung
        private decimal bausparAbschlussgebuehr;
        // nicht durch Wohnriester finanziert
        private decimal bankdarlehen;
        // summeRiesterFoerderungDarlehensphase in X13:Y13
        private decimal summeRiesterFoerderungDarlehensphase;
        // summeZinslast in G16:H21
        private decimal summeZinslastBauspardarlehen;
        /// <summary>
        /// This is the bank-loan counterpart of summeZinslastBauspardarlehen. The comment below
        /// describes summeZinslast as the sum of these two, but no code in this class adds them.
        /// Changing either part leaves summeZinslast as it was until its own setter is called.
        /// </summary>
        private decimal summeZinslastBankdarlehen;
        // summeZinslast = summeZinslastBauspardarlehen + summeZinslastBankdarlehen
        private decimal summeZinslast;
        // ersparteDarlehenszinsen in U12:V21
        private decimal ersparteDarlehenszinsen;
        // wohnRiesterFoerderungDarlehensphase in T12:V21
        private decimal wohnRiesterFoerderungDarlehensphase;
        // summeEigenerFinanzierungsaufwand in K12:L21
        private decimal summeEigenerFinanzierungsaufwand;
        // standWohnfoerderkontoAlleJahre in X12:Y21, X26:Y32
        private IListJN<BetragDatum> standWohnfoerderkontoAlleJahre;
        // summeRiesterSteuerAbgezinst in O12:P21, U26:V33
        private decimal summeRiesterSteuerAbgezinst;
        // summeWohnRiesterFoerderung in N12:O21
        private decimal summeWohnRiesterFoerderung;
        // wohnRiesterVorteil in B26:C33, E46, E54
        private decimal wohnRiesterVorteil;
        /// <summary>
        /// This value is stored apart from wohnRiesterVorteil, and the class has no link between
        /// them. Setting one never rescales or changes the other, so whoever stores them must keep
        /// them consistent.
        /// </summary>
        private decimal normierterWohnriesterVorteil;
        // riesterFoerderungDarlehensphaseAlleJahre in T12:U21
        private IListJN<BetragDatum> riesterFoerderungDarlehensphaseAlleJahre = new ListJN<BetragDatum>();
        // restTilgungssumme in D16:E21
        private IListJN<BetragDatum> summeTilgungAlleJahre = new ListJN<BetragDatum>();
        // zinslast in F16:G21
        private IListJN<BetragDatum> zinslastAlleJahre = new ListJN<BetragDatum>();
        // eigenerFinanzierungsaufwand in K12:M21
        private IListJN<BetragDatum> eigenerFinanzierungsaufwandDarlehensphaseAlleJahre = new ListJN<BetragDatum>();
        // summeEigenerFinanzierungsaufwandDarlehensphase in K12:L21
        private decimal summeEigenerFinanzierungsaufwandDarlehensphase;
        // restTilgungssummeBankdarlehen im letzten Jahr
        private decimal restTilgungssummeBankdarlehenBauspardarlehensEndjahr;
        // vorlaeufigeSparleistungAlleJahre in W12:X21
        private IListJN<BetragDatum> vorlaeufigeSparleistungAlleJahre = new ListJN<BetragDatum>();
        // sparleistungAnsparphase in W16:X21, AD13
        private IListJN<BetragDatum> sparleistungAnsparphaseAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This is one of two interest figures for the Riester support in the savings phase, kept
        /// side by side. The other, on the next line, leaves out the reinvested tax savings. Each
        /// has its own setter, so updating one does not touch the other.
        /// </summary>
        private decimal zinsenRiesterFoerderungAnsparphase;
        private decimal zinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis; // nicht in den Druck aufnehmen
        /// <summary>
        /// This scalar total is kept apart from sparleistungAnsparphaseAlleJahre. Replacing or
        /// editing that list does not recompute it. For example, if the list holds yearly entries
        /// of 1,000 and 1,200, this field stays 0 until setSummeSparleistungAnsparphase(2,200) is
        /// called.
        /// </summary>
        private decimal summeSparleistungAnsparphase;
        // annuitaetBauspardarlehenAlleJahre in Q16:R31
        private IListJN<BetragDatum> annuitaetBauspardarlehenAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This total sits beside annuitaetBauspardarlehenAlleJahre and follows the same pattern as
        /// the other sums in this class. The per-year list and its sum are set independently, so
        /// nothing keeps the sum equal to the total of the list's amounts.
        /// </summary>
        private decimal summeAnnuitaetBauspardarlehen;
        // zulagenDarlehensphaseAlleJahre in U12:U21
        private IListJN<BetragDatum> zulagenDarlehensphaseAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This total for the loan phase is stored separately from
        /// summeZulagenBauspardarlehensphase, summeZulagenBankdarlehensphase and summeZulagen
        /// further down. None of these sums is derived from another here.
        /// </summary>
        private decimal summeZulagenDarlehensphase;
        // steuerersparnisDarlehensphaseAlleJahre in V12:V21
        private IListJN<BetragDatum> steuerersparnisDarlehensphaseAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This is the tax-saving counterpart of summeZulagenDarlehensphase, with the same rule: it
        /// is not summed from steuerersparnisDarlehensphaseAlleJahre by this class.
        /// </summary>
        private decimal summeSteuerersparnisDarlehensphase;
        // sparleistungDarlehensphaseAlleJahre in X16:X21
        private IListJN<BetragDatum> sparleistungDarlehensphaseAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This loan-phase total is held apart from summeSparleistungBauspardarlehensphase and
        /// summeSparleistungAnsparphase. Each is written only by its own setter.
        /// </summary>
        private decimal summeSparleistungDarlehensphase;
        // eigenerFinanzierungsaufwandBauspardarlehenAlleJahre in X12:Y31
        private IListJN<BetragDatum> eigenerFinanzierungsaufwandBauspardarlehenAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This is a plain decimal with no range check. Whatever scale the setter receives, a
        /// fraction or a percentage, comes back unchanged from getZuteilungsQuote.
        /// </summary>
        private decimal zuteilungsQuote;
        /// <summary>
        /// This is the overall grant total across phases. It is not summed from the phase-specific
        /// grant fields below, so it can differ from their sum if it is set inconsistently.
        /// </summary>
        private decimal summeZulagen;
        /// <summary>
        /// This is the overall tax-saving total. Like summeZulagen, it is independent of the
        /// phase-split totals stored in the same class.
        /// </summary>
        private decimal summeSteuerersparnis;
        /// <summary>
        /// The fields from here down to summeRiesterFoerderungBankdarlehensphase split Riester
        /// support into savings, building-savings-loan and bank-loan phases. Each one is a separate
        /// stored value with its own setter and no relation enforced between them.
        /// </summary>
        private decimal summeRiesterFoerderungBausparphase;
        private decimal summeZulagenBauspardarlehensphase;
        private decimal summeZulagenBankdarlehensphase;
        private decimal summeSteuerersparnisBauspardarlehensphase;
        private decimal summeSteuerersparnisBankdarlehensphase;
        /// <summary>
        /// This is a phase-specific support total. Storing it does not update
        /// summeRiesterFoerderungDarlehensphase or
        /// summeRiesterFoerderungFinanzierungsbausparDarlehensphase.
        /// </summary>
        private decimal summeRiesterFoerderungBauspardarlehensphase;
        private decimal summeRiesterFoerderungBankdarlehensphase;
        /// <summary>
        /// This savings figure for the building-savings-loan phase is stored independently of
        /// sparleistungDarlehensphaseAlleJahre and summeSparleistungDarlehensphase.
        /// </summary>
        private decimal summeSparleistungBauspardarlehensphase;
        private decimal summeNettobeitragBauspardarlehensphase;
        /// <summary>
        /// The fields ending in AnteilFinanzierungOhneRiester form a second set of results next to
        /// the plain effective-cost, tax and advantage fields. Both sets are stored separately, and
        /// nothing here derives one set from the other.
        /// </summary>
        private decimal summeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester;
        private decimal summeEffektiverEigenerFinanzierungsaufwand;
        /// <summary>
        /// The share value is kept apart from summeEffektiverEigenerFinanzierungsaufwand. Setting
        /// the absolute amount does not recompute this share.
        /// </summary>
        private decimal summeEffektiverEigenerFinanzierungsaufwandAnteil;
        private decimal summeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester;
        private decimal summeWohnRiesterFoerderungAnteilFinanzierungOhneRiester;
        /// <summary>
        /// This is the advantage figure for the comparison case, stored independently of
        /// wohnRiesterVorteil and normierterWohnriesterVorteil.
        /// </summary>
        private decimal wohnRiesterVorteilAnteilFinanzierungOhneRiester;

        /*******
        neu für Version 1.0.0.9
        *******/
        // zuversteuernderRiesterBetragAlleJahre in AA12:AA21, U26:U31
        private IListJN<BetragDatum> zuversteuernderRiesterBetragAlleJahre = new ListJN<BetragDatum>();
        // riesterSteuerAlleJahre in Y12:Y21, T26:T31
        private IListJN<BetragDatum> riesterSteuerAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This is kept separately from darlehenssumme. Setting one does not change the other, even
        /// though both describe a loan amount.
        /// </summary>
        private decimal darlehenssummeEigeneLeistung;

        /*******
        neu für Version 1.0.2.3
        *******/
        // riesterSteuerungAbgezinstAlleJahre in Z12:Z21, V26:V31
        private IListJN<BetragDatum> riesterSteuerungAbgezinstAlleJahre = new ListJN<BetragDatum>();

        /*******
        neu für Version 1.0.7.0 - Finanzierungsbausparvertrag (Vorausdarlehen oder Sofortdarlehen)
        *******/
        // vorlaeufigeSparleistungAlleJahre in W12:X21
        private IListJN<BetragDatum> sparleistungFinanzierungsbausparAnsparphaseAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This count defaults to 0 until set and has no lower bound. A negative or zero value is
        /// stored and returned as given.
        /// </summary>
        private int anzahlVerteiljahreFinanzierungsbausparvertrag;
        /// <summary>
        /// These three values parallel bausparsumme, bauspardarlehen and bausparAbschlussgebuehr
        /// but belong to the financing building-savings contract. Each group is written only
        /// through its own setters.
        /// </summary>
        private decimal finanzierungsBausparsumme;
        private decimal finanzierungsBauspardarlehen;
        private decimal finanzierungsBausparabschlussgebuehr;
        // annuitaetBauspardarlehenAlleJahre in Q16:R31
        private IListJN<BetragDatum> annuitaetFinanzierungsbausparDarlehenAlleJahre = new ListJN<BetragDatum>();
        // restTilgungssummeBauspardarlehenAlleJahre in J16:J31
        private IListJN<BetragDatum> restTilgungssummeFinanzierungsbausparDarlehenAlleJahre = new ListJN<BetragDatum>();
        // zinslastBauspardarlehenAlleJahre in T16:T31
        private IListJN<BetragDatum> zinslastFinanzierungsbausparDarlehenAlleJahre = new ListJN<BetragDatum>();
        // tilgungBauspardarlehenAlleJahre in D16:D31
        private IListJN<BetragDatum> tilgungFinanzierungsbausparDarlehenAlleJahre = new ListJN<BetragDatum>();
        // summeZinslast in F16:H21
        private decimal summeZinslastFestdarlehen;
        /// <summary>
        /// This per-year list pairs with summeZinslastFestdarlehen above. The sum is not derived
        /// from the list's entries here.
        /// </summary>
        private IListJN<BetragDatum> zinslastFestdarlehenAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This is the interest total for the financing building-savings loan, separate from
        /// summeZinslastBauspardarlehen and summeZinslast. No code in this class combines these
        /// interest totals.
        /// </summary>
        private decimal summeZinslastFinanzierungsbausparDarlehen;
        /// <summary>
        /// This is a plain decimal with no validation. Its sign and magnitude are whatever the
        /// setter last stored.
        /// </summary>
        private decimal bausparzinsenNachKosten;
        // summeRiesterFoerderungDarlehensphase in X13:Y13
        private decimal summeRiesterFoerderungFinanzierungsbausparDarlehensphase;
        /// <summary>
        /// This is a stored decimal only. It is not applied to any other field in this class.
        /// </summary>
        private decimal zinsbonus;
        /// <summary>
        /// From here down, each per-year list starts as a newly built ListJN, so its getter never
        /// returns null unless a setter stores null. angespartesEigenkapitalAlleJahre and
        /// standWohnfoerderkontoAlleJahre have no initializer and stay null until set.
        /// </summary>
        private IListJN<BetragDatum> eigenkapitalwertAnsparAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This list of total annuities is stored next to the separate Bauspar and bank annuity
        /// lists. Nothing here checks that it matches their combined values.
        /// </summary>
        private IListJN<BetragDatum> gesamtAnnuitaetBauspardarlehensphaseAlleJahre = new ListJN<BetragDatum>();
        private IListJN<BetragDatum> restTilgungssummeBauspardarlehenAlleJahre = new ListJN<BetragDatum>();
        private IListJN<BetragDatum> zinslastBauspardarlehenAlleJahre = new ListJN<BetragDatum>();
        private IListJN<BetragDatum> tilgungBauspardarlehenAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// The bank-loan lists for annuity, residual repayment sum, interest and repayment each
        /// have their own setter. Replacing one does not rebuild the others.
        /// </summary>
        private IListJN<BetragDatum> annuitaetBankdarlehenAlleJahre = new ListJN<BetragDatum>();
        private IListJN<BetragDatum> restTilgungssummeBankdarlehenAlleJahre = new ListJN<BetragDatum>();
        private IListJN<BetragDatum> zinslastBankdarlehenAlleJahre = new ListJN<BetragDatum>();
        private IListJN<BetragDatum> tilgungBankdarlehenAlleJahre = new ListJN<BetragDatum>();
        /// <summary>
        /// This field starts as a DateTimeJN built from (1, 1, 1) rather than left null.
        /// getLetztesTilgungsjahr returns that value until setLetztesTilgungsjahr stores another
        /// date.
        /// </summary>
        private DateTimeJN letztesTilgungsjahr = new DateTimeJN(1, 1, 1);
        /// <summary>
        /// Despite the factor name, this is a per-year list of BetragDatum entries rather than a
        /// single number, and it starts as an empty new list.
        /// </summary>
        private IListJN<BetragDatum> tilgungsRiesterFaktor = new ListJN<BetragDatum>();

        /// <summary>
        /// The list setters store the reference they receive without copying it. The caller and
        /// this object then share one list, so a later Add by the caller changes what the getter
        /// returns. Passing null is accepted and stored as is.
        /// </summary>
        public void setEigenkapitalwertAnsparAlleJahre(IListJN<BetragDatum> value)
        { this.eigenkapitalwertAnsparAlleJahre = value; }
        /// <summary>
        /// This returns the live list held in the field, not a copy. Any change a reader makes to
        /// the returned list changes this object's state as well.
        /// </summary>
        public IListJN<BetragDatum> getEigenkapitalwertAnsparAlleJahre() { return eigenkapitalwertAnsparAlleJahre; }
        public void setEigenkapitalwertAnsparEndjahr(decimal value)
        { this.eigenkapitalwertAnsparEndjahr = value; }
        public decimal getEigenkapitalwertAnsparEndjahr() { return eigenkapitalwertAnsparEndjahr; }
        /// <summary>
        /// angespartesEigenkapitalAlleJahre has no field initializer. Until this setter runs,
        /// getAngespartesEigenkapitalAlleJahre returns null, so readers must set it first or handle
        /// null.
        /// </summary>
        public void setAngespartesEigenkapitalAlleJahre(IListJN<BetragDatum> value)
        { this.angespartesEigenkapitalAlleJahre = value; }
        public IListJN<BetragDatum> getAngespartesEigenkapitalAlleJahre() { return angespartesEigenkapitalAlleJahre; }
        /// <summary>
        /// This stores the single end-year BetragDatum apart from the per-year list. Setting the
        /// list does not fill this field, and setting this field does not add to the list.
        /// </summary>
        public void setAngespartesEigenkapitalAnsparEndjahr(BetragDatum value)
        { this.angespartesEigenkapitalAnsparEndjahr = value; }
        public BetragDatum getAngespartesEigenkapitalAnsparEndjahr() { return angespartesEigenkapitalAnsparEndjahr; }
        public void setWohnRiesterFoerderungAnsparphase(decimal value)
        { this.wohnRiesterFoerderungAnsparphase = value; }
        public decimal getWohnRiesterFoerderungAnsparphase() { return wohnRiesterFoerderungAnsparphase; }
        public void setSparleistungAnsparphaseAlleJahre(IListJN<BetragDatum> value)
        { this.sparleistungAnsparphaseAlleJahre = value; }
        public IListJN<BetragDatum> getSparleistungAnsparphaseAlleJahre() { return sparleistungAnsparphaseAlleJahre; }
        public void setSummeSparleistungAnsparphase(decimal value)
        { this.summeSparleistungAnsparphase = value; }
        public decimal getSummeSparleistungAnsparphase() { return summeSparleistungAnsparphase; }
        public void setAnnuitaetBauspardarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.annuitaetBauspardarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getAnnuitaetBauspardarlehenAlleJahre() { return annuitaetBauspardarlehenAlleJahre; }
        public void setSummeAnnuitaetBauspardarlehen(decimal value)
        { this.summeAnnuitaetBauspardarlehen = value; }
        public decimal getSummeAnnuitaetBauspardarlehen() { return summeAnnuitaetBauspardarlehen; }
        public void setZinsenRiesterFoerderungAnsparphase(decimal value)
        { this.zinsenRiesterFoerderungAnsparphase = value; }
        public decimal getZinsenRiesterFoerderungAnsparphase() { return zinsenRiesterFoerderungAnsparphase; }
        /// <summary>
        /// This replaces the (1, 1, 1) starting date. Any date is accepted without comparing it to
        /// the entries of the repayment lists.
        /// </summary>
        public void setLetztesTilgungsjahr(DateTimeJN value)
        { this.letztesTilgungsjahr = value; }
        public DateTimeJN getLetztesTilgungsjahr() { return letztesTilgungsjahr; }
        public void setTilgungsRiesterFaktor(IListJN<BetragDatum> value)
        { this.tilgungsRiesterFaktor = value; }
        public IListJN<BetragDatum> getTilgungsRiesterFaktor() { return tilgungsRiesterFaktor; }
        /// <summary>
        /// The scalar setters from here on assign the value directly, without rounding or range
        /// checks. A negative decimal, for example, is stored and returned unchanged.
        /// </summary>
        public void setEingesetztesEigenkapital(decimal value)
        { this.eingesetztesEigenkapital = value; }
        public decimal getEingesetztesEigenkapital() { return eingesetztesEigenkapital; }
        public void setDarlehenssumme(decimal value)
        { this.darlehenssumme = value; }
        public decimal getDarlehenssumme() { return darlehenssumme; }
        public void setBauspardarlehen(decimal value)
        { this.bauspardarlehen = value; }
        public decimal getBauspardarlehen() { return bauspardarlehen; }
        public void setZulagenDarlehensphaseAlleJahre(IListJN<BetragDatum> value)
        { this.zulagenDarlehensphaseAlleJahre = value; }
        public IListJN<BetragDatum> getZulagenDarlehensphaseAlleJahre() { return zulagenDarlehensphaseAlleJahre; }
        public void setSummeZulagenDarlehensphase(decimal value)
        { this.summeZulagenDarlehensphase = value; }
        public decimal getSummeZulagenDarlehensphase() { return summeZulagenDarlehensphase; }
        public void setSteuerersparnisDarlehensphaseAlleJahre(IListJN<BetragDatum> value)
        { this.steuerersparnisDarlehensphaseAlleJahre = value; }
        public IListJN<BetragDatum> getSteuerersparnisDarlehensphaseAlleJahre() { return steuerersparnisDarlehensphaseAlleJahre; }
        public void setSummeSteuerersparnisDarlehensphase(decimal value)
        { this.summeSteuerersparnisDarlehensphase = value; }
        public decimal getSummeSteuerersparnisDarlehensphase() { return summeSteuerersparnisDarlehensphase; }
        public void setTilgungBauspardarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.tilgungBauspardarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getTilgungBauspardarlehenAlleJahre() { return tilgungBauspardarlehenAlleJahre; }
        public void setZinslastBauspardarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.zinslastBauspardarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getZinslastBauspardarlehenAlleJahre() { return zinslastBauspardarlehenAlleJahre; }
        /// <summary>
        /// The total must be stored explicitly. For example, with
        /// setSummeZinslastBauspardarlehen(1,200) and setSummeZinslastBankdarlehen(3,400),
        /// getSummeZinslast still returns its earlier value, or 0 if it was never set, until
        /// setSummeZinslast(4,600) is called.
        /// </summary>
        public void setSummeZinslast(decimal value)
        { this.summeZinslast = value; }
        public decimal getSummeZinslast() { return summeZinslast; }
        public void setBankdarlehen(decimal value)
        { this.bankdarlehen = value; }
        public decimal getBankdarlehen() { return bankdarlehen; }
        public void setAnnuitaetBankdarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.annuitaetBankdarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getAnnuitaetBankdarlehenAlleJahre() { return annuitaetBankdarlehenAlleJahre; }
        public void setTilgungBankdarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.tilgungBankdarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getTilgungBankdarlehenAlleJahre() { return tilgungBankdarlehenAlleJahre; }
        public void setZinslastBankdarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.zinslastBankdarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getZinslastBankdarlehenAlleJahre() { return zinslastBankdarlehenAlleJahre; }
        public void setSummeSparleistungDarlehensphase(decimal value)
        { this.summeSparleistungDarlehensphase = value; }
        public decimal getSummeSparleistungDarlehensphase() { return summeSparleistungDarlehensphase; }
        public void setSparleistungDarlehensphaseAlleJahre(IListJN<BetragDatum> value)
        { this.sparleistungDarlehensphaseAlleJahre = value; }
        public IListJN<BetragDatum> getSparleistungDarlehensphaseAlleJahre() { return sparleistungDarlehensphaseAlleJahre; }
        public void setBausparsumme(decimal value)
        { this.bausparsumme = value; }
        public decimal getBausparsumme() { return bausparsumme; }
        public void setBausparAbschlussgebuehr(decimal value)
        { this.bausparAbschlussgebuehr = value; }
        public decimal getBausparAbschlussgebuehr() { return bausparAbschlussgebuehr; }
        public void setGesamtAnnuitaetBauspardarlehensphaseAlleJahre(IListJN<BetragDatum> value)
        { this.gesamtAnnuitaetBauspardarlehensphaseAlleJahre = value; }
        public IListJN<BetragDatum> getGesamtAnnuitaetBauspardarlehensphaseAlleJahre() { return gesamtAnnuitaetBauspardarlehensphaseAlleJahre; }
        public void setRestTilgungssummeBauspardarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.restTilgungssummeBauspardarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getRestTilgungssummeBauspardarlehenAlleJahre() { return restTilgungssummeBauspardarlehenAlleJahre; }
        public void setRestTilgungssummeBankdarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.restTilgungssummeBankdarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getRestTilgungssummeBankdarlehenAlleJahre() { return restTilgungssummeBankdarlehenAlleJahre; }
        /// <summary>
        /// This sum is stored independently of riesterFoerderungDarlehensphaseAlleJahre and the
        /// phase-split Riester sums further down.
        /// </summary>
        public void setSummeRiesterFoerderungDarlehensphase(decimal value)
        { this.summeRiesterFoerderungDarlehensphase = value; }
        public decimal getSummeRiesterFoerderungDarlehensphase() { return summeRiesterFoerderungDarlehensphase; }

        /// <summary>
        /// These two setters write only their own part. Neither updates summeZinslast.
        /// </summary>
        public void setSummeZinslastBauspardarlehen(decimal value)
        { this.summeZinslastBauspardarlehen = value; }
        public decimal getSummeZinslastBauspardarlehen() { return summeZinslastBauspardarlehen; }
        public void setSummeZinslastBankdarlehen(decimal value)
        { this.summeZinslastBankdarlehen = value; }
        public decimal getSummeZinslastBankdarlehen() { return summeZinslastBankdarlehen; }

        public void setErsparteDarlehenszinsen(decimal value)
        { this.ersparteDarlehenszinsen = value; }
        public decimal getErsparteDarlehenszinsen() { return ersparteDarlehenszinsen; }
        public void setWohnRiesterFoerderungDarlehensphase(decimal value)
        { this.wohnRiesterFoerderungDarlehensphase = value; }
        public decimal getWohnRiesterFoerderungDarlehensphase() { return wohnRiesterFoerderungDarlehensphase; }
        public void setSummeEigenerFinanzierungsaufwand(decimal value)
        { this.summeEigenerFinanzierungsaufwand = value; }
        public decimal getSummeEigenerFinanzierungsaufwand() { return summeEigenerFinanzierungsaufwand; }
        /// <summary>
        /// standWohnfoerderkontoAlleJahre has no field initializer, so
        /// getStandWohnfoerderkontoAlleJahre returns null until this setter has run.
        /// </summary>
        public void setStandWohnfoerderkontoAlleJahre(IListJN<BetragDatum> value)
        { this.standWohnfoerderkontoAlleJahre = value; }
        public IListJN<BetragDatum> getStandWohnfoerderkontoAlleJahre() { return standWohnfoerderkontoAlleJahre; }
        /// <summary>
        /// The method name capitalises Versteuernder while the field does not. Both refer to
        /// zuversteuernderRiesterBetragAlleJahre.
        /// </summary>
        public void setZuVersteuernderRiesterBetragAlleJahre(IListJN<BetragDatum> value)
        { this.zuversteuernderRiesterBetragAlleJahre = value; }
        public IListJN<BetragDatum> getZuVersteuernderRiesterBetragAlleJahre() { return zuversteuernderRiesterBetragAlleJahre; }
        public void setRiesterSteuerAlleJahre(IListJN<BetragDatum> value)
        { this.riesterSteuerAlleJahre = value; }
        public IListJN<BetragDatum> getRiesterSteuerAlleJahre() { return riesterSteuerAlleJahre; }
        /// <summary>
        /// The methods use the spelling RiesterSteuerung, matching their field. They are separate
        /// from summeRiesterSteuerAbgezinst, which has its own setter.
        /// </summary>
        public void setRiesterSteuerungAbgezinstAlleJahre(IListJN<BetragDatum> value)
        { this.riesterSteuerungAbgezinstAlleJahre = value; }
        public IListJN<BetragDatum> getRiesterSteuerungAbgezinstAlleJahre() { return riesterSteuerungAbgezinstAlleJahre; }
        public void setSummeRiesterSteuerAbgezinst(decimal value)
        { this.summeRiesterSteuerAbgezinst = value; }
        public decimal getSummeRiesterSteuerAbgezinst() { return summeRiesterSteuerAbgezinst; }
        public void setSummeWohnRiesterFoerderung(decimal value)
        { this.summeWohnRiesterFoerderung = value; }
        public decimal getSummeWohnRiesterFoerderung() { return summeWohnRiesterFoerderung; }
        /// <summary>
        /// This stores the advantage as given. normierterWohnriesterVorteil and
        /// wohnRiesterVorteilAnteilFinanzierungOhneRiester are not derived from it.
        /// </summary>
        public void setWohnRiesterVorteil(decimal value)
        { this.wohnRiesterVorteil = value; }
        public decimal getWohnRiesterVorteil() { return wohnRiesterVorteil; }
        public void setNormierterWohnriesterVorteil(decimal value)
        { this.normierterWohnriesterVorteil = value; }
        public decimal getNormierterWohnriesterVorteil() { return normierterWohnriesterVorteil; }
        public void setRiesterFoerderungDarlehensphaseAlleJahre(IListJN<BetragDatum> value)
        { this.riesterFoerderungDarlehensphaseAlleJahre = value; }
        public IListJN<BetragDatum> getRiesterFoerderungDarlehensphaseAlleJahre() { return riesterFoerderungDarlehensphaseAlleJahre; }
        public void setSummeTilgungAlleJahre(IListJN<BetragDatum> value)
        { this.summeTilgungAlleJahre = value; }
        public IListJN<BetragDatum> getSummeTilgungAlleJahre() { return summeTilgungAlleJahre; }
        public void setZinslastAlleJahre(IListJN<BetragDatum> value)
        { this.zinslastAlleJahre = value; }
        public IListJN<BetragDatum> getZinslastAlleJahre() { return zinslastAlleJahre; }
        public void setEigenerFinanzierungsaufwandDarlehensphaseAlleJahre(IListJN<BetragDatum> value)
        { this.eigenerFinanzierungsaufwandDarlehensphaseAlleJahre = value; }
        public IListJN<BetragDatum> getEigenerFinanzierungsaufwandDarlehensphaseAlleJahre() { return eigenerFinanzierungsaufwandDarlehensphaseAlleJahre; }
        public void setSummeEigenerFinanzierungsaufwandDarlehensphase(decimal value)
        { this.summeEigenerFinanzierungsaufwandDarlehensphase = value; }
        public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase() { return summeEigenerFinanzierungsaufwandDarlehensphase; }
        /// <summary>
        /// This is a single scalar for the end year, separate from
        /// restTilgungssummeBankdarlehenAlleJahre. Nothing here reads it from the last entry of
        /// that list.
        /// </summary>
        public void setRestTilgungssummeBankdarlehenBauspardarlehensEndjahr(decimal value)
        { this.restTilgungssummeBankdarlehenBauspardarlehensEndjahr = value; }
        public decimal getRestTilgungssummeBankdarlehenBauspardarlehensEndjahr() { return restTilgungssummeBankdarlehenBauspardarlehensEndjahr; }
        public void setVorlaeufigeSparleistungAlleJahre(IListJN<BetragDatum> value)
        { this.vorlaeufigeSparleistungAlleJahre = value; }
        public IListJN<BetragDatum> getVorlaeufigeSparleistungAlleJahre() { return vorlaeufigeSparleistungAlleJahre; }
        public void setEigenerFinanzierungsaufwandBauspardarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.eigenerFinanzierungsaufwandBauspardarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getEigenerFinanzierungsaufwandBauspardarlehenAlleJahre() { return eigenerFinanzierungsaufwandBauspardarlehenAlleJahre; }
        /// <summary>
        /// The explicit this qualifier in the getter makes no difference. It returns the same field
        /// as an unqualified access would.
        /// </summary>
        public void setZuteilungsQuote(decimal value)
        { this.zuteilungsQuote = value; }
        public decimal getZuteilungsQuote() { return this.zuteilungsQuote; }
        public void setSummeZulagen(decimal value)
        { this.summeZulagen = value; }
        public decimal getSummeZulagen() { return summeZulagen; }
        public void setSummeSteuerersparnis(decimal value)
        { this.summeSteuerersparnis = value; }
        public decimal getSummeSteuerersparnis() { return summeSteuerersparnis; }

        public void setSummeZulagenBauspardarlehensphase(decimal value)
        { this.summeZulagenBauspardarlehensphase = value; }
        public decimal getSummeZulagenBauspardarlehensphase() { return summeZulagenBauspardarlehensphase; }
        public void setSummeSteuerersparnisBauspardarlehensphase(decimal value)
        { this.summeSteuerersparnisBauspardarlehensphase = value; }
        public decimal getSummeSteuerersparnisBauspardarlehensphase() { return summeSteuerersparnisBauspardarlehensphase; }
        public void setSummeRiesterFoerderungBausparphase(decimal value)
        { this.summeRiesterFoerderungBausparphase = value; }
        public decimal getSummeRiesterFoerderungBausparphase() { return summeRiesterFoerderungBausparphase; }

        public void setSummeZulagenBankdarlehensphase(decimal value)
        { this.summeZulagenBankdarlehensphase = value; }
        public decimal getSummeZulagenBankdarlehensphase() { return summeZulagenBankdarlehensphase; }
        public void setSummeSteuerersparnisBankdarlehensphase(decimal value)
        { this.summeSteuerersparnisBankdarlehensphase = value; }
        public decimal getSummeSteuerersparnisBankdarlehensphase() { return summeSteuerersparnisBankdarlehensphase; }
        public void setSummeRiesterFoerderungBauspardarlehensphase(decimal value)
        { this.summeRiesterFoerderungBauspardarlehensphase = value; }
        public decimal getSummeRiesterFoerderungBauspardarlehensphase() { return summeRiesterFoerderungBauspardarlehensphase; }
        public void setSummeRiesterFoerderungBankdarlehensphase(decimal value)
        { this.summeRiesterFoerderungBankdarlehensphase = value; }
        public decimal getSummeRiesterFoerderungBankdarlehensphase() { return summeRiesterFoerderungBankdarlehensphase; }
        public void setSummeSparleistungBauspardarlehensphase(decimal value)
        { this.summeSparleistungBauspardarlehensphase = value; }
        public decimal getSummeSparleistungBauspardarlehensphase() { return summeSparleistungBauspardarlehensphase; }
        public void setSummeNettobeitragBauspardarlehensphase(decimal value)
        { this.summeNettobeitragBauspardarlehensphase = value; }
        public decimal getSummeNettobeitragBauspardarlehensphase() { return summeNettobeitragBauspardarlehensphase; }
        public void setSummeEffektiverEigenerFinanzierungsaufwand(decimal value)
        { this.summeEffektiverEigenerFinanzierungsaufwand = value; }
        public decimal getSummeEffektiverEigenerFinanzierungsaufwand() { return summeEffektiverEigenerFinanzierungsaufwand; }
        public void setSummeEffektiverEigenerFinanzierungsaufwandAnteil(decimal value)
        { this.summeEffektiverEigenerFinanzierungsaufwandAnteil = value; }
        public decimal getSummeEffektiverEigenerFinanzierungsaufwandAnteil() { return summeEffektiverEigenerFinanzierungsaufwandAnteil; }
        public void setSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester(decimal value)
        { this.summeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester = value; }
        public decimal getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester() { return summeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester; }
        public void setSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester(decimal value)
        { this.summeWohnRiesterFoerderungAnteilFinanzierungOhneRiester = value; }
        public decimal getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester() { return summeWohnRiesterFoerderungAnteilFinanzierungOhneRiester; }
        public void setWohnRiesterVorteilAnteilFinanzierungOhneRiester(decimal value)
        { this.wohnRiesterVorteilAnteilFinanzierungOhneRiester = value; }
        public decimal getWohnRiesterVorteilAnteilFinanzierungOhneRiester() { return wohnRiesterVorteilAnteilFinanzierungOhneRiester; }
        public void setSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester(decimal value)
        { this.summeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester = value; }
        public decimal getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester() { return summeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester; }
        public void setDarlehenssummeEigeneLeistung(decimal value)
        { this.darlehenssummeEigeneLeistung = value; }
        public decimal getDarlehenssummeEigeneLeistung() { return darlehenssummeEigeneLeistung; }
        /// <summary>
        /// This figure is written only through this pair and is independent of
        /// zinsenRiesterFoerderungAnsparphase.
        /// </summary>
        public void setZinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis(decimal value)
        { this.zinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis = value; }
        public decimal getZinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis() { return zinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis; }

        public void setSparleistungFinanzierungsbausparAnsparphaseAlleJahre(IListJN<BetragDatum> value)
        { this.sparleistungFinanzierungsbausparAnsparphaseAlleJahre = value; }
        public IListJN<BetragDatum> getSparleistungFinanzierungsbausparAnsparphaseAlleJahre() { return sparleistungFinanzierungsbausparAnsparphaseAlleJahre; }
        /// <summary>
        /// This accepts any int, including 0 or a negative number. The value is not checked against
        /// the length of any per-year list.
        /// </summary>
        public void setAnzahlVerteiljahreFinanzierungsbausparvertrag(int value)
        { this.anzahlVerteiljahreFinanzierungsbausparvertrag = value; }
        public int getAnzahlVerteiljahreFinanzierungsbausparvertrag() { return anzahlVerteiljahreFinanzierungsbausparvertrag; }
        public void setFinanzierungsBausparsumme(decimal value)
        { this.finanzierungsBausparsumme = value; }
        public decimal getFinanzierungsBausparsumme() { return finanzierungsBausparsumme; }
        public void setFinanzierungsBauspardarlehen(decimal value)
        { this.finanzierungsBauspardarlehen = value; }
        public decimal getFinanzierungsBauspardarlehen() { return finanzierungsBauspardarlehen; }
        public void setFinanzierungsBausparabschlussgebuehr(decimal value)
        { this.finanzierungsBausparabschlussgebuehr = value; }
        public decimal getFinanzierungsBausparabschlussgebuehr() { return finanzierungsBausparabschlussgebuehr; }
        /// <summary>
        /// The four Finanzierungsbauspar loan lists for annuity, residual repayment sum, interest
        /// and repayment share the reference semantics of the other list setters. The stored list
        /// is the caller's own instance.
        /// </summary>
        public void setAnnuitaetFinanzierungsbausparDarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.annuitaetFinanzierungsbausparDarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getAnnuitaetFinanzierungsbausparDarlehenAlleJahre() { return annuitaetFinanzierungsbausparDarlehenAlleJahre; }
        public void setRestTilgungssummeFinanzierungsbausparDarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.restTilgungssummeFinanzierungsbausparDarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getRestTilgungssummeFinanzierungsbausparDarlehenAlleJahre() { return restTilgungssummeFinanzierungsbausparDarlehenAlleJahre; }
        public void setZinslastFinanzierungsbausparDarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.zinslastFinanzierungsbausparDarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getZinslastFinanzierungsbausparDarlehenAlleJahre() { return zinslastFinanzierungsbausparDarlehenAlleJahre; }
        public void setTilgungFinanzierungsbausparDarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.tilgungFinanzierungsbausparDarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getTilgungFinanzierungsbausparDarlehenAlleJahre() { return tilgungFinanzierungsbausparDarlehenAlleJahre; }
        /// <summary>
        /// This list is independent of summeZinslastFestdarlehen. Replacing the list does not
        /// recompute that sum.
        /// </summary>
        public void setZinslastFestdarlehenAlleJahre(IListJN<BetragDatum> value)
        { this.zinslastFestdarlehenAlleJahre = value; }
        public IListJN<BetragDatum> getZinslastFestdarlehenAlleJahre() { return zinslastFestdarlehenAlleJahre; }
        public void setSummeZinslastFestdarlehen(decimal value)
        { this.summeZinslastFestdarlehen = value; }
        public decimal getSummeZinslastFestdarlehen() { return summeZinslastFestdarlehen; }
        public void setSummeZinslastFinanzierungsbausparDarlehen(decimal value)
        { this.summeZinslastFinanzierungsbausparDarlehen = value; }
        public decimal getSummeZinslastFinanzierungsbausparDarlehen() { return summeZinslastFinanzierungsbausparDarlehen; }
        public void setBausparzinsenNachKosten(decimal value)
        { this.bausparzinsenNachKosten = value; }
        public decimal getBausparzinsenNachKosten() { return bausparzinsenNachKosten; }
        /// <summary>
        /// This support total for the financing building-savings loan phase is separate from
        /// summeRiesterFoerderungDarlehensphase. Neither setter changes the other field.
        /// </summary>
        public void setSummeRiesterFoerderungFinanzierungsbausparDarlehensphase(decimal value)
        { this.summeRiesterFoerderungFinanzierungsbausparDarlehensphase = value; }
        public decimal getSummeRiesterFoerderungFinanzierungsbausparDarlehensphase() { return summeRiesterFoerderungFinanzierungsbausparDarlehensphase; }
        /// <summary>
        /// This accessor pair is the last in the class. Like every setter here, it assigns exactly
        /// one field and triggers no other change.
        /// </summary>
        public void setZinsbonus(decimal value)
        { this.zinsbonus = value; }
        public decimal getZinsbonus() { return zinsbonus; }

    }
}
