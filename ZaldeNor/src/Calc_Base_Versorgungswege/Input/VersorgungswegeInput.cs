using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection;

namespace ZaldeNor.Calc_Base_Versorgungswege.Input
{
    /// <summary>
    ///
    /// </summary>
    public class VersorgungswegeInput
    {
        /// <summary>
        /// Marginal tax rate today; a plain decimal field with no range check, so a caller may
        /// store any value, including negative ones or values above 1.
        /// </summary>
        private decimal grenzsteuersatzGesamtHeute;
        /// <summary>
        /// Marginal tax rate in retirement; like the rate for today, it is stored exactly as given,
        /// without any check.
        /// </summary>
        private decimal grenzsteuersatzGesamtImAlter;
        /// <summary>
        /// Zins
        /// </summary>
        private decimal zinsAnsparphase;
        /// <summary>
        /// _zinswertLp
        /// </summary>
        private decimal zinsLeistungsphase;

        /// <summary>
        /// Bez. Schuessig Personendaten VI
        /// </summary>
        private Personen personendatenVI;

        /// <summary>
        /// Bez. Schuessig Personendaten PA
        /// </summary>
        private Personen personendatenPA;

        /// <summary>
        /// Combined person data; getPersonendaten returns this object for any VIPA value other than
        /// VI or PA, including a null one.
        /// </summary>
        private Personen personendatenGesamt;

        /// <summary>
        /// Bez. Schuessig Mittlerer Sparbetrag Steuerersparnis
        /// </summary>
        private decimal steuerersparnisAlterseinkuenftegesetzSchnitt;

        /// <summary>
        /// Bez. Schuessig Rententyp
        /// </summary>
        private Rententyp rententyp;

        /// <summary>
        /// Inflation
        /// </summary>
        private decimal inflation = 0.02m;

        /// <summary>
        /// Administration cost rate; stored as given, and the default is 0 because no initialiser
        /// is set.
        /// </summary>
        private decimal verwaltungskostenSatz;

        /// <summary>
        /// Acquisition cost rate; defaults to 0 until a caller sets it.
        /// </summary>
        private decimal abschlusskostenSatz;

        /// <summary>
        /// Front-end load rate; defaults to 0 until a caller sets it.
        /// </summary>
        private decimal ausgabeaufschlagSatz;

        /// <summary>
        /// Number of years used for spreading; defaults to 5, and the setter accepts any int,
        /// including zero or negative values.
        /// </summary>
        private int anzahlVerteiljahre = 5;

        /// <summary>
        /// Flag for counting the pension when voluntarily health-insured; it is false by default.
        /// </summary>
        private bool beruecksichtigungRenteBeiFreiwilligKrankenversichert;

        /// <summary>
        /// Tax rate applied to a lump-sum capital payout; it defaults to 0.
        /// </summary>
        private decimal steuersatzBeiKapitalauszahlung;

        /// <summary>
        /// Yearly amounts stored as BetragDatum entries; the constructor starts it as an empty
        /// list, so it is not null unless a caller passes null to the setter.
        /// </summary>
        private IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz;

        /// <summary>
        /// Selects the calculation named "nachschuessig"; false by default, and it is read through
        /// isBerechnungNachschuessig, whose getter name is spelled differently from the setter.
        /// </summary>
        private bool berechnungNachSchuessig;

        /// <summary>
        /// Sub-annual calculation is switched on by default; callers must clear it explicitly to
        /// turn it off.
        /// </summary>
        private bool berechnungUnterjaehrig = true;

        /// <summary>
        /// When false, getSchnittRealbeitragNull and getSchnittRealbeitragNull_Gesamtersparnis in
        /// AnsparphaseSummen floor their result at 0; when true, negative results are passed
        /// through.
        /// </summary>
        private bool ermittlungNegativerWert;

        /// <summary>
        /// Bez.Schuessig Faktor Sofortsteuerabschlag
        /// </summary>
        private decimal faktorSofortSteuerabschlag = 1.0m;

        /// <summary>
        /// Bez.Schuessig abschlagsSteuersatzGesamt
        /// </summary>
        private decimal abschlagsSteuersatzGesamt = 0.26375m;

        /// <summary>
        /// Bez.Schuessig basiszinsVorabpauschale
        /// </summary>
        private decimal basiszinsVorabpauschale = 0.014m;

        /// <summary>
        /// Bez.Schuessig wkPauschaleBasiszins
        /// </summary>
        private decimal wkPauschaleBasiszins = 0.3m;

        /// <summary>
        /// Bez.Schuessig satzTeilfreistellung
        /// </summary>
        private decimal satzTeilfreistellung = 0.3m;

        /// <summary>
        /// Marks an accumulating fund; false by default.
        /// </summary>
        private bool thesaurierenderFonds;

        /// <summary>
        ///Bez.Schuessig unterjaehrigeVerzinsungsart
        /// </summary>
        private UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart;

        /// <summary>
        /// Bez. Schuessig kinder
        /// </summary>
        private IListJN<IKind> kinder;

        /// <summary>
        /// Separate marginal income-tax rate; it is kept independently of
        /// grenzsteuersatzGesamtHeute, and nothing in this class keeps the two consistent.
        /// </summary>
        private decimal grenzsteuersatzEinkommensteuer;

        /// <summary>
        /// Separate marginal rate for the solidarity surcharge; it defaults to 0.
        /// </summary>
        private decimal grenzsteuersatzSolidaritaetszuschlag;

        /// <summary>
        /// Separate marginal rate for church tax; it defaults to 0.
        /// </summary>
        private decimal grenzsteuersatzKirchensteuer;

        /// <summary>
        /// Reduction flag; it is false by default.
        /// </summary>
        private bool berechneMitKuerzung;

        /// <summary>
        /// Mindestbeitrag SofortRente
        /// </summary>
        private decimal minimalerKonstanterBeitrag;

        /// <summary>
        /// Bez.Schuessig Summe der maximal foerderbaren Sparleistung
        /// </summary>
        private IListJN<BetragDatum> sparleistungMaximalFoerderbarBasisrente;

        /// <summary>
        /// Bez.Schuessig Summe der abzugsfaehigen Sparleistung
        /// </summary>
        private IListJN<BetragDatum> sparleistungAbzugsgfaehigBasisrente;

        /// <summary>
        /// Bez.Schuessig BerechnungAbzugsfaehigeSonderausgaben IntegerOption
        /// </summary>
        private bool beschraenkungSparleistungAufHoechstbeitrag;

        /// <summary>
        /// Total saving for the current year; it is stored only and not derived from any other
        /// field in this class.
        /// </summary>
        private decimal gesamtErsparnisAktuellesJahr;

        /// <summary>
        /// Bez.Schuessig first Mittlerer Zahlbetrag gesamt
        /// </summary>
        private decimal gesamtersparnisSchnitt;

        /// <summary>
        ///Bez.Schuessig BerechnungSteuerersparnis IntegerOption
        /// </summary>
        private bool berechnungSteuerersparnisNachEinkommensteuer;

        /// <summary>
        /// Bez.Schuessig berechneMindestkapitalwert
        /// </summary>
        private bool mindestauszahlungKapitalwert;

        /// <summary>
        /// Career-starter bonus for VI is granted by default; it is set to true at declaration.
        /// </summary>
        private bool gewaehrungBerufseinsteigerbonus = true;

        /// <summary>
        /// Career-starter bonus for PA is granted by default, and it is stored separately from the
        /// VI flag.
        /// </summary>
        private bool gewaehrungBerufseinsteigerbonusPA = true;

        /// <summary>
        /// Bez.Schuessig berechnunigBruttoRenditeAnsparphase
        /// </summary>
        private bool berechnungBruttoRenditeAnsparphase = true;

        /// <summary>
        /// Bez.Schuessig berechneOnlyVI
        /// </summary>
        private bool berechneOnlyVI;

        /// <summary>
        /// Bez.Schuessig setzungAnsparjahre
        /// </summary>
        private SetzungAnsparjahre setzungAnsparjahre;

	    /// <summary>
	    ///
	    /// </summary>
	    public VersorgungswegeInput ()
        {
            // Every reference-typed field is initialised here, so the getters return empty objects
            // or empty lists instead of null until a caller replaces them.
            this.personendatenVI = new Personen ();
            this.personendatenPA = new Personen ();
            this.personendatenGesamt = new Personen ();
            // An empty children list makes getAnzahlKindergeldberechtigteKinderJahrI return 0
            // instead of throwing.
            this.kinder = new ListJN<IKind>();
            this.sparleistungMaximalFoerderbarBasisrente = new ListJN<BetragDatum>();
            this.sparleistungAbzugsgfaehigBasisrente = new ListJN<BetragDatum>();
            this.steuerersparnisAlterseinkuenftegesetz = new ListJN<BetragDatum>();
        }

	    /// <summary>
	    ///  setPersonVI
	    /// </summary>
	    /// <param name="value"></param>
	    public void setPersonVI (Personen value)
        {
		    // The reference itself is stored, so later changes the caller makes to the passed
		    // object are visible through this input.
		    this.personendatenVI = value;
	    }

	    /// <summary>
	    /// getPersonVI
	    /// </summary>
	    /// <returns></returns>
	    public Personen getPersonVI ()
        {
		    return this.personendatenVI;
	    }

	    /// <summary>
	    ///  setPersonPA
	    /// </summary>
	    /// <param name="value"></param>
	    public void setPersonPA (Personen value)
        {
		    this.personendatenPA = value;
	    }

	    /// <summary>
	    /// getPersonPA
	    /// </summary>
	    /// <returns></returns>
	    public Personen getPersonPA ()
        {
		    return this.personendatenPA;
	    }

	    /// <summary>
	    ///  setPersonGesamt
	    /// </summary>
	    /// <param name="value"></param>
	    public void setPersonGesamt (Personen value)
        {
		    this.personendatenGesamt = value;
	    }

	    /// <summary>
	    /// getPersonGesamt
	    /// </summary>
	    /// <returns></returns>
	    public Personen getPersonGesamt ()
        {
		    return this.personendatenGesamt;
	    }

	    /// <summary>
	    ///  setZinsAnsparphase
	    /// </summary>
	    /// <param name="value"></param>
	    public void setZinsAnsparphase (decimal value)
        {
		    this.zinsAnsparphase = value;
	    }

	    /// <summary>
	    /// getZinsAnsparphase
	    /// </summary>
	    /// <returns></returns>
	    public decimal getZinsAnsparphase ()
        {
		    return this.zinsAnsparphase;
	    }

	    /// <summary>
	    ///  setZinsLeistungsphase
	    /// </summary>
	    /// <param name="value"></param>
	    public void setZinsLeistungsphase (decimal value)
        {
		    this.zinsLeistungsphase = value;
	    }

	    /// <summary>
	    /// getZinsLeistungsphase
	    /// </summary>
	    /// <returns></returns>
	    public decimal getZinsLeistungsphase ()
        {
		    return this.zinsLeistungsphase;
	    }

	    /// <summary>
	    ///  setGrenzsteuersatzGesamtHeute
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGrenzsteuersatzGesamtHeute (decimal value)
        {
		    this.grenzsteuersatzGesamtHeute = value;
	    }

	    /// <summary>
	    /// getGrenzsteuersatzGesamtHeute
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGrenzsteuersatzGesamtHeute ()
        {
		    return this.grenzsteuersatzGesamtHeute;
	    }

	    /// <summary>
	    ///  setGrenzsteuersatzGesamtImAlter
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGrenzsteuersatzGesamtImAlter (decimal value)
        {
		    this.grenzsteuersatzGesamtImAlter = value;
	    }

	    /// <summary>
	    /// getGrenzsteuersatzGesamtImAlter
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGrenzsteuersatzGesamtImAlter ()
        {
		    return this.grenzsteuersatzGesamtImAlter;
	    }

	    /// <summary>
	    ///  setSteuerersparnisAlterseinkuenftegesetzSchnitt
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSteuerersparnisAlterseinkuenftegesetzSchnitt (decimal value)
        {
		    this.steuerersparnisAlterseinkuenftegesetzSchnitt = value;
	    }

	    /// <summary>
	    /// getSteuerersparnisAlterseinkuenftegesetzSchnitt
	    /// </summary>
	    /// <returns></returns>
	    public decimal getSteuerersparnisAlterseinkuenftegesetzSchnitt ()
        {
		    return this.steuerersparnisAlterseinkuenftegesetzSchnitt;
	    }

	    /// <summary>
	    ///  setGesamtersparnisSchnitt
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGesamtersparnisSchnitt (decimal value)
        {
		    this.gesamtersparnisSchnitt = value;
	    }

	    /// <summary>
	    /// getGesamtersparnisSchnitt
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGesamtersparnisSchnitt ()
        {
		    return this.gesamtersparnisSchnitt;
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="vipa"></param>
	    /// <returns></returns>
	    public Personen getPersonendaten (Nullable<VIPA> vipa)
        {
		    // A null vipa fails both equality checks and falls through to the combined person
		    // data.
		    if (vipa == VIPA.VI)
            {
			    return this.getPersonVI ();
		    }
		    else if (vipa == VIPA.PA)
            {
			    return this.getPersonPA ();
		    }
		    else
            {
                // Any value that is neither VI nor PA, including null, selects the combined person
                // data.
                return this.getPersonGesamt ();
		    }
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="vipa"></param>
	    /// <param name="personendaten"></param>
	    public void setPersonendaten (VIPA vipa, Personen personendaten)
        {
            // Only VI is tested here; every other value is written to PA. The combined person data
            // can only be set through setPersonGesamt.
            if (vipa == VIPA.VI)
            {
                this.setPersonVI(personendaten);
            }
            else
                this.setPersonPA(personendaten);
	    }

	    /// <summary>
	    ///  setRententyp
	    /// </summary>
	    /// <param name="value"></param>
	    public void setRententyp (Rententyp value)
        {
		    this.rententyp = value;
	    }

	    /// <summary>
	    /// getRententyp
	    /// </summary>
	    /// <returns></returns>
	    public Rententyp getRententyp ()
        {
		    return this.rententyp;
	    }

	    /// <summary>
	    ///  setInflation
	    /// </summary>
	    /// <param name="value"></param>
	    public void setInflation (decimal value)
        {
		    this.inflation = value;
	    }

	    /// <summary>
	    /// getInflation
	    /// </summary>
	    /// <returns></returns>
	    public decimal getInflation ()
        {
		    return this.inflation;
	    }

	    /// <summary>
	    ///  setVerwaltungskostenSatz
	    /// </summary>
	    /// <param name="value"></param>
	    public void setVerwaltungskostenSatz (decimal value)
        {
		    this.verwaltungskostenSatz = value;
	    }

	    /// <summary>
	    /// getVerwaltungskostenSatz
	    /// </summary>
	    /// <returns></returns>
	    public decimal getVerwaltungskostenSatz ()
        {
		    return this.verwaltungskostenSatz;
	    }

	    /// <summary>
	    ///  setAbschlusskostenSatz
	    /// </summary>
	    /// <param name="value"></param>
	    public void setAbschlusskostenSatz (decimal value)
        {
		    this.abschlusskostenSatz = value;
	    }

	    /// <summary>
	    /// getAbschlusskostenSatz
	    /// </summary>
	    /// <returns></returns>
	    public decimal getAbschlusskostenSatz ()
        {
		    return this.abschlusskostenSatz;
	    }

	    /// <summary>
	    ///  setAusgabeaufschlagSatz
	    /// </summary>
	    /// <param name="value"></param>
	    public void setAusgabeaufschlagSatz (decimal value)
        {
		    this.ausgabeaufschlagSatz = value;
	    }

	    /// <summary>
	    /// getAusgabeaufschlagSatz
	    /// </summary>
	    /// <returns></returns>
	    public decimal getAusgabeaufschlagSatz ()
        {
		    return this.ausgabeaufschlagSatz;
	    }

	    /// <summary>
	    ///  setAnzahlVerteiljahre
	    /// </summary>
	    /// <param name="value"></param>
	    public void setAnzahlVerteiljahre (int value)
        {
		    this.anzahlVerteiljahre = value;
	    }

	    /// <summary>
	    /// getAnzahlVerteiljahre
	    /// </summary>
	    /// <returns></returns>
	    public int getAnzahlVerteiljahre ()
        {
		    return this.anzahlVerteiljahre;
	    }

	    /// <summary>
	    ///  setBeruecksichtigungRenteBeiFreiwilligKrankenversichert
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBeruecksichtigungRenteBeiFreiwilligKrankenversichert (bool value)
        {
		    this.beruecksichtigungRenteBeiFreiwilligKrankenversichert = value;
	    }

	    /// <summary>
	    /// isBeruecksichtigungRenteBeiFreiwilligKrankenversichert
	    /// </summary>
	    /// <returns></returns>
	    public bool isBeruecksichtigungRenteBeiFreiwilligKrankenversichert ()
        {
		    return beruecksichtigungRenteBeiFreiwilligKrankenversichert;
	    }

	    /// <summary>
	    ///  setSteuersatzBeiKapitalauszahlung
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSteuersatzBeiKapitalauszahlung (decimal value)
        {
		    this.steuersatzBeiKapitalauszahlung = value;
	    }

	    /// <summary>
	    /// getSteuersatzBeiKapitalauszahlung
	    /// </summary>
	    /// <returns></returns>
	    public decimal getSteuersatzBeiKapitalauszahlung ()
        {
		    return this.steuersatzBeiKapitalauszahlung;
	    }

	    /// <summary>
	    ///  setSteuerersparnisAlterseinkuenftegesetz
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSteuerersparnisAlterseinkuenftegesetz (IListJN<BetragDatum> value)
        {
		    // The list reference is stored as is; passing null here makes the yearly lookups that
		    // depend on it run against null.
		    this.steuerersparnisAlterseinkuenftegesetz = value;
	    }

	    /// <summary>
	    /// getSteuerersparnisAlterseinkuenftegesetz
	    /// </summary>
	    /// <returns></returns>
	    public IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetz ()
        {
		    return this.steuerersparnisAlterseinkuenftegesetz;
	    }

	    /// <summary>
	    ///  setBerechnungNachSchuessig
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBerechnungNachSchuessig (bool value)
        {
		    this.berechnungNachSchuessig = value;
	    }

	    /// <summary>
	    /// isBerechnungNachschuessig
	    /// </summary>
	    /// <returns></returns>
	    public bool isBerechnungNachschuessig ()
        {
		    return berechnungNachSchuessig;
	    }
	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBerechnungUnterjaehrig (bool value)
        {
		    this.berechnungUnterjaehrig = value;
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <returns></returns>
	    public bool isBerechnungUnterjaehrig ()
        {
		    return berechnungUnterjaehrig;
	    }

	    /// <summary>
	    ///  setErmittlungNegativerWert
	    /// </summary>
	    /// <param name="value"></param>
	    public void setErmittlungNegativerWert (bool value)
        {
		    this.ermittlungNegativerWert = value;
	    }

	    /// <summary>
	    /// isErmittlungNegativerWert
	    /// </summary>
	    /// <returns></returns>
	    public bool isErmittlungNegativerWert ()
        {
		    return ermittlungNegativerWert;
	    }

	    /// <summary>
	    ///  setFaktorSofortSteuerabschlag
	    /// </summary>
	    /// <param name="value"></param>
	    public void setFaktorSofortSteuerabschlag (decimal value)
        {
		    this.faktorSofortSteuerabschlag = value;
	    }

	    /// <summary>
	    /// getFaktorSofortSteuerabschlag
	    /// </summary>
	    /// <returns></returns>
	    public decimal getFaktorSofortSteuerabschlag ()
        {
		    return this.faktorSofortSteuerabschlag;
	    }

	    /// <summary>
	    ///  setAbschlagsSteuersatzGesamt
	    /// </summary>
	    /// <param name="value"></param>
	    public void setAbschlagsSteuersatzGesamt (decimal value)
        {
		    this.abschlagsSteuersatzGesamt = value;
	    }

	    /// <summary>
	    /// getAbschlagsSteuersatzGesamt
	    /// </summary>
	    /// <returns></returns>
	    public decimal getAbschlagsSteuersatzGesamt ()
        {
		    return this.abschlagsSteuersatzGesamt;
	    }

	    /// <summary>
	    ///  setBasiszinsVorabpauschale
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBasiszinsVorabpauschale (decimal value)
        {
		    this.basiszinsVorabpauschale = value;
	    }

	    /// <summary>
	    /// getBasiszinsVorabpauschale
	    /// </summary>
	    /// <returns></returns>
	    public decimal getBasiszinsVorabpauschale ()
        {
		    return this.basiszinsVorabpauschale;
	    }

	    /// <summary>
	    ///  setWkPauschaleBasiszins
	    /// </summary>
	    /// <param name="value"></param>
	    public void setWkPauschaleBasiszins (decimal value)
        {
		    this.wkPauschaleBasiszins = value;
	    }

	    /// <summary>
	    /// getWkPauschaleBasiszins
	    /// </summary>
	    /// <returns></returns>
	    public decimal getWkPauschaleBasiszins ()
        {
		    return this.wkPauschaleBasiszins;
	    }

	    /// <summary>
	    ///  setSatzTeilfreistellung
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSatzTeilfreistellung (decimal value)
        {
		    this.satzTeilfreistellung = value;
	    }

	    /// <summary>
	    /// getSatzTeilfreistellung
	    /// </summary>
	    /// <returns></returns>
	    public decimal getSatzTeilfreistellung ()
        {
		    return this.satzTeilfreistellung;
	    }

	    /// <summary>
	    ///  setThesaurierenderFonds
	    /// </summary>
	    /// <param name="value"></param>
	    public void setThesaurierenderFonds (bool value)
        {
		    this.thesaurierenderFonds = value;
	    }

	    /// <summary>
	    /// isThesaurierenderFonds
	    /// </summary>
	    /// <returns></returns>
	    public bool isThesaurierenderFonds ()
        {
            return this.thesaurierenderFonds;
	    }

	    /// <summary>
	    ///  setKinder
	    /// </summary>
	    /// <param name="value"></param>
	    public void setKinder (IListJN<IKind> value)
        {
		    // The list is stored as is; a null value makes
		    // getAnzahlKindergeldberechtigteKinderJahrI throw when the foreach loop starts.
		    this.kinder = value;
	    }

	    /// <summary>
	    /// getKinder
	    /// </summary>
	    /// <returns></returns>
	    public IListJN<IKind> getKinder ()
        {
		    return this.kinder;
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="jahr">relativer Jahreswert</param>
	    /// <returns></returns>
	    public int getAnzahlKindergeldberechtigteKinderJahrI (int jahr)
        {

		    // Counts the children who are eligible for child benefit in the relative year jahr;
		    // each child is counted at most once per call.
		    int anzahlKinder = 0;

		    foreach (IKind kind in this.getKinder())
            {

			    // The second argument is always 0 here; its meaning is defined by IKind.
			    if (kind.isKindergeldberechtigt (jahr, 0))
                {
				    anzahlKinder++;
			    }

		    }

		    return anzahlKinder;
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="vipa"></param>
	    /// <returns></returns>
	    public RiesterKombination getKombination (VIPA vipa)
        {
		    // The family status is read from the person selected by vipa; a null vipa is not
		    // possible here because the parameter is not nullable.
		    if (this.getPersonendaten (vipa).getFamilienstand () == Familienstand.SINGLE)
            {
                // A single person gets the eligible or non-eligible variant depending only on
                // their own Foerderfaehig flag.
                if(this.getPersonendaten(vipa).isFoerderfaehig())
                    return RiesterKombination.SINGLE_FOERDERFAEHIG;
                else
                    return RiesterKombination.SINGLE;
            }
		    else
            {
			    // For non-single persons, both VI and PA are checked regardless of vipa. The
			    // results are: both eligible gives BEIDE, neither gives KEINE, and exactly one
			    // gives EINE.
			    if (this.getPersonVI().isFoerderfaehig() && this.getPersonPA().isFoerderfaehig())
                {
				    return RiesterKombination.PARTNER_FOERDERFAEHIG_BEIDE;
			    }
			    else if (!this.getPersonVI().isFoerderfaehig() && !this.getPersonPA().isFoerderfaehig())
                {
				    return RiesterKombination.PARTNER_KEINE;
			    }
			    else
                {
				    return RiesterKombination.PARTNER_FOERDERFAEHIG_EINE;
			    }
		    }
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="vipa"></param>
	    /// <returns></returns>
	    public RiesterBerechnetePerson getBerechnetePerson (VIPA vipa)
        {
            // Only the selected person's Foerderfaehig flag decides the result; the family status
            // is not consulted.
            if (this.getPersonendaten(vipa).isFoerderfaehig())
                return RiesterBerechnetePerson.GEFOERDERTE_PERSON;
            else
                return RiesterBerechnetePerson.ALLE;
	    }

	    /// <summary>
	    ///  setBerechneMitKuerzung
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBerechneMitKuerzung (bool value)
        {
		    this.berechneMitKuerzung = value;
	    }

	    /// <summary>
	    /// isBerechneMitKuerzung
	    /// </summary>
	    /// <returns></returns>
	    public bool isBerechneMitKuerzung ()
        {
		    return berechneMitKuerzung;
	    }

	    /// <summary>
	    ///  setSparleistungMaximalFoerderbarBasisrente
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSparleistungMaximalFoerderbarBasisrente (IListJN<BetragDatum> value)
        {
		    this.sparleistungMaximalFoerderbarBasisrente = value;
	    }

	    /// <summary>
	    /// getSparleistungMaximalFoerderbarBasisrente
	    /// </summary>
	    /// <returns></returns>
	    public IListJN<BetragDatum> getSparleistungMaximalFoerderbarBasisrente ()
        {
		    return this.sparleistungMaximalFoerderbarBasisrente;
	    }

	    /// <summary>
	    ///  setSparleistungAbzugsgfaehigBasisrente
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSparleistungAbzugsgfaehigBasisrente (IListJN<BetragDatum> value)
        {
		    this.sparleistungAbzugsgfaehigBasisrente = value;
	    }

	    /// <summary>
	    /// getSparleistungAbzugsgfaehigBasisrente
	    /// </summary>
	    /// <returns></returns>
	    public IListJN<BetragDatum> getSparleistungAbzugsgfaehigBasisrente ()
        {
		    return this.sparleistungAbzugsgfaehigBasisrente;
	    }

	    /// <summary>
	    ///  setMinimalerKonstanterBeitrag
	    /// </summary>
	    /// <param name="value"></param>
	    public void setMinimalerKonstanterBeitrag (decimal value)
        {
		    this.minimalerKonstanterBeitrag = value;
	    }

	    /// <summary>
	    /// getMinimalerKonstanterBeitrag
	    /// </summary>
	    /// <returns></returns>
	    public decimal getMinimalerKonstanterBeitrag ()
        {
		    return this.minimalerKonstanterBeitrag;
	    }

	    /// <summary>
	    ///  setGesamtErsparnisAktuellesJahr
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGesamtErsparnisAktuellesJahr (decimal value)
        {
		    this.gesamtErsparnisAktuellesJahr = value;
	    }

	    /// <summary>
	    /// getGesamtErsparnisAktuellesJahr
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGesamtErsparnisAktuellesJahr ()
        {
		    return this.gesamtErsparnisAktuellesJahr;
	    }

	    /// <summary>
	    ///  setBerechnungSteuerersparnisNachEinkommensteuer
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBerechnungSteuerersparnisNachEinkommensteuer (bool value)
        {
		    this.berechnungSteuerersparnisNachEinkommensteuer = value;
	    }

	    /// <summary>
	    /// isBerechnungSteuerersparnisNachEinkommensteuer
	    /// </summary>
	    /// <returns></returns>
	    public bool isBerechnungSteuerersparnisNachEinkommensteuer ()
        {
		    return this.berechnungSteuerersparnisNachEinkommensteuer;
	    }

	    /// <summary>
	    ///  setMindestauszahlungKapitalwert
	    /// </summary>
	    /// <param name="value"></param>
	    public void setMindestauszahlungKapitalwert (bool value)
        {
		    this.mindestauszahlungKapitalwert = value;
	    }

	    /// <summary>
	    /// isMindestauszahlungKapitalwert
	    /// </summary>
	    /// <returns></returns>
	    public bool isMindestauszahlungKapitalwert ()
        {
		    return this.mindestauszahlungKapitalwert;
	    }

	    /// <summary>
	    ///  setGrenzsteuersatzEinkommensteuer
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGrenzsteuersatzEinkommensteuer (decimal value)
        {
		    this.grenzsteuersatzEinkommensteuer = value;
	    }

	    /// <summary>
	    /// getGrenzsteuersatzEinkommensteuer
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGrenzsteuersatzEinkommensteuer ()
        {
		    return this.grenzsteuersatzEinkommensteuer;
	    }

	    /// <summary>
	    ///  setGrenzsteuersatzSolidaritaetszuschlag
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGrenzsteuersatzSolidaritaetszuschlag (decimal value)
        {
		    this.grenzsteuersatzSolidaritaetszuschlag = value;
	    }

	    /// <summary>
	    /// getGrenzsteuersatzSolidaritaetszuschlag
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGrenzsteuersatzSolidaritaetszuschlag ()
        {
		    return this.grenzsteuersatzSolidaritaetszuschlag;
	    }

	    /// <summary>
	    ///  setGrenzsteuersatzKirchensteuer
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGrenzsteuersatzKirchensteuer (decimal value)
        {
		    this.grenzsteuersatzKirchensteuer = value;
	    }

	    /// <summary>
	    /// getGrenzsteuersatzKirchensteuer
	    /// </summary>
	    /// <returns></returns>
	    public decimal getGrenzsteuersatzKirchensteuer ()
        {
		    return this.grenzsteuersatzKirchensteuer;
	    }

	    /// <summary>
	    ///  setGewaehrungBerufseinsteigerbonus
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGewaehrungBerufseinsteigerbonus (bool value)
        {
		    this.gewaehrungBerufseinsteigerbonus = value;
	    }

	    /// <summary>
	    /// isGewaehrungBerufseinsteigerbonus
	    /// </summary>
	    /// <returns></returns>
	    public bool isGewaehrungBerufseinsteigerbonus ()
        {
		    return gewaehrungBerufseinsteigerbonus;
	    }

	    /// <summary>
	    ///  setGewaehrungBerufseinsteigerbonusPA
	    /// </summary>
	    /// <param name="value"></param>
	    public void setGewaehrungBerufseinsteigerbonusPA (bool value)
        {
		    this.gewaehrungBerufseinsteigerbonusPA = value;
	    }

	    /// <summary>
	    /// isGewaehrungBerufseinsteigerbonusPA
	    /// </summary>
	    /// <returns></returns>
	    public bool isGewaehrungBerufseinsteigerbonusPA ()
        {
		    return gewaehrungBerufseinsteigerbonusPA;
	    }

	    /// <summary>
	    ///  setBeschraenkungSparleistungAufHoechstbeitrag
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBeschraenkungSparleistungAufHoechstbeitrag (bool value)
        {
		    this.beschraenkungSparleistungAufHoechstbeitrag = value;
	    }

	    /// <summary>
	    /// isBeschraenkungSparleistungAufHoechstbeitrag
	    /// </summary>
	    /// <returns></returns>
	    public bool isBeschraenkungSparleistungAufHoechstbeitrag ()
        {
		    return beschraenkungSparleistungAufHoechstbeitrag;
	    }

	    /// <summary>
	    ///  setBerechnungBruttoRenditeAnsparphase
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBerechnungBruttoRenditeAnsparphase (bool value)
        {
		    this.berechnungBruttoRenditeAnsparphase = value;
	    }

	    /// <summary>
	    /// isBerechnungBruttoRenditeAnsparphase
	    /// </summary>
	    /// <returns></returns>
	    public bool isBerechnungBruttoRenditeAnsparphase ()
        {
		    return berechnungBruttoRenditeAnsparphase;
	    }

	    /// <summary>
	    ///  setBerechneOnlyVI
	    /// </summary>
	    /// <param name="value"></param>
	    public void setBerechneOnlyVI (bool value)
        {
		    this.berechneOnlyVI = value;
	    }

	    /// <summary>
	    /// isBerechneOnlyVI
	    /// </summary>
	    /// <returns></returns>
	    public bool isBerechneOnlyVI ()
        {
		    return berechneOnlyVI;
	    }
	    /// <summary>
	    ///  setSetzungAnsparjahre
	    /// </summary>
	    /// <param name="value"></param>
	    public void setSetzungAnsparjahre (SetzungAnsparjahre value)
        {
		    this.setzungAnsparjahre = value;
	    }

	    /// <summary>
	    /// getSetzungAnsparjahre
	    /// </summary>
	    /// <returns></returns>
	    public SetzungAnsparjahre getSetzungAnsparjahre ()
        {
		    return this.setzungAnsparjahre;
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="jahr"></param>
	    /// <returns></returns>
	    public decimal getSparleistungMaximalFoerderbarBasisrente (int jahr)
        {
		    // Resolves the value for the given year from the BetragDatum list through ListHelper.
		    return ListHelper.getJahresWertBetragDatum (getSparleistungMaximalFoerderbarBasisrente (), jahr);
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="jahr"></param>
	    /// <returns></returns>
	    public decimal getSparleistungAbzugsgfaehigBasisrente (int jahr)
        {
		    // Resolves the deductible amount for the given year from the BetragDatum list through
		    // ListHelper.
		    return ListHelper.getJahresWertBetragDatum (getSparleistungAbzugsgfaehigBasisrente (), jahr);
	    }
	    /// <summary>
	    ///
	    /// </summary>
	    /// <returns></returns>
	    public UnterjaehrigeVerzinsungsart getUnterjaehrigeVerzinsungsart ()
        {
            return this.unterjaehrigeVerzinsungsart;
	    }

	    /// <summary>
	    ///
	    /// </summary>
	    /// <param name="unterjaehrigeVerzinsungsart1"></param>
	    public void setUnterjaehrigeVerzinsungsart (UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart1)
        {
		    this.unterjaehrigeVerzinsungsart = unterjaehrigeVerzinsungsart1;
	    }
    }
}
