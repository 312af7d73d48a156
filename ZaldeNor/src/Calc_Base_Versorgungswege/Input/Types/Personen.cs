/*
 * Collects every input a person brings into the pension calculations: dates, payment data, health
 * and care insurance rates and status, allowance flags and per-date amount lists. The class only
 * stores values, and no setter validates, derives or links one field to another. The constructor
 * allocates most lists empty so callers can add entries straight through the getters. Each getter
 * hands out the stored reference itself, so additions change this object. Setters store the
 * caller's reference without copying, so later changes through that list show up here too.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_Base_Versorgungswege.Input.Types
{
    // Variablendeklarationen
    public class Personen
    {
        /// <summary>
        /// Defaults to the day the object is created, as berechnungsdatum does, so an instance
        /// whose dates are never set gives results that depend on its creation day.
        /// </summary>
        private DateTimeJN beitragsbeginn = DateTimeJN.today();
        private int anzahlJahreAnsparphase;
        private int anzahlMonateMitSparleistungAnsparEndjahr;
        /// <summary>
        /// One BAVInput per entry. The list starts empty, and nothing here checks that the years
        /// are unique or sorted.
        /// </summary>
        private IListJN<BAVInput> bavInput;
        private int beitragszahlungsDauer;
        private DateTimeJN berechnungsdatum = DateTimeJN.today();
        private bool berechneMitEchterHoeheKonstanterBeitrag;
        /// <summary>
        /// Nullable: it starts as Verwaltungsangestellter, but setBerufsgruppe accepts null, so
        /// readers of getBerufsgruppe must handle a missing value.
        /// </summary>
        private Berufsgruppe? berufsgruppe = Berufsgruppe.Verwaltungsangestellter;
        /// <summary>
        /// Read together with bruttorenteIstBekannt. The two are stored separately, and setting the
        /// amount does not set the flag, so callers must set both.
        /// </summary>
        private decimal bruttorenteBekanntRentenbeginnjahr;
        private bool bruttorenteIstBekannt;
        /// <summary>
        /// Readonly and without a setter, so the list created in the constructor is the only one
        /// this field holds; entries are added or removed through the getter's reference.
        /// </summary>
        private readonly IListJN<BetragDatum> deltaVersorgungsbezuege;
        /// <summary>
        /// The constructor assigns another new instance over this one, so getEinkommen starts with
        /// an EinkommenRiester whose three values are zero until they are set or replaced.
        /// </summary>
        private EinkommenRiester einkommen = new EinkommenRiester();
        private decimal einmalBeitragSparleistung;
        private decimal faktorErtragsanteilBesteuerung;
        private Familienstand familienstand;
        private DateTimeJN geburtsdatum = new DateTimeJN();
        private bool hatKinderzulage;
        /// <summary>
        /// Used alongside berechneMitEchterHoeheKonstanterBeitrag. It has no initializer, so it
        /// keeps its type's default until setHoeheKonstanterBeitrag runs.
        /// </summary>
        private Betrag hoeheKonstanterBeitrag;
        private bool istFoerderfaehig;
        /// <summary>
        /// Paired with kapitalwertRentenBeginnjahrIstBekannt in the same way as the known gross
        /// pension: the value and the flag are independent fields.
        /// </summary>
        private decimal kapitalwertRentenBeginnjahrBekannt;
        private bool kapitalwertRentenBeginnjahrIstBekannt;
        private DateTimeJN rentenbeginnDatum = new DateTimeJN();
        private DateTimeJN rentenEndDatum = new DateTimeJN();
        private decimal rentensteigerung;
        private int rentensteigerungsFreieJahre;
        private Riesterauswahl riesterauswahl;
        private Betrag sparleistung;
        private IListJN<BetragDatum> sparleistungAlleJahre;
        private DateTimeJN startdatumAnsparphaseEndjahr = new DateTimeJN(1, 1, 1);
        private IListJN<StatusGKV> statusGesetzlicheKrankenversicherungList;
        private Krankenversicherung statusKrankenversicherung;
        /// <summary>
        /// The full and reduced (_Ermaessigt) health and care rates are six independent fields. The
        /// class does not derive the combined rate from the separate ones, so the caller must set
        /// all six consistently.
        /// </summary>
        private decimal vollerSatzKrankenPflegeversicherung;
        private decimal vollerSatzKrankenversicherung;
        private decimal vollerSatzPflegeversicherung;
        private decimal vollerSatzKrankenPflegeversicherung_Ermaessigt;
        private decimal vollerSatzKrankenversicherung_Ermaessigt;
        private decimal vollerSatzPflegeversicherung_Ermaessigt;
        private IListJN<BetragDatum> summeBAVRentenBestand;
        /// <summary>
        /// Per-date amount lists, each allocated empty in the constructor. Nothing requires them to
        /// cover the same dates as summeBAVRentenBestand.
        /// </summary>
        private IListJN<BetragDatum> freibetragKV_BAVRente;
        private IListJN<BetragDatum> freigrenzePV_BAVRente;
        /// <summary>
        /// This flag and faktorBeitraegeKvAufBavRenteGeschaetzt are set separately, and the factor
        /// keeps its value when the flag is switched off.
        /// </summary>
        private bool beitraegeKvAufBavRenteGeschaetzt;
        private decimal faktorBeitraegeKvAufBavRenteGeschaetzt;
        private bool sonderzahlungZuBeginn;
        private Zahlungsweise zahlungsweise;
        private IListJN<BetragDatum> zukuenftigeErsparnisAltEinkG;
        private bool riesterBerechnungMitZahlungsfaktor;
        /// <summary>
        /// Stored independently of sparleistungAlleJahre, which starts empty whatever this flag
        /// says. The class does not check that a true flag comes with entries.
        /// </summary>
        private bool sparleistungFuerAlleJahreGegeben;
        /// <summary>
        /// Has no initializer, unlike the other DateTimeJN fields, so getUnisexEnddatum returns the
        /// type's default until setUnisexEnddatum runs.
        /// </summary>
        private DateTimeJN unisexEnddatum;
        /// <summary>
        /// Not allocated by the constructor, so getAnsparphase returns null until setAnsparphase
        /// has stored a list.
        /// </summary>
        private IListJN<Ansparphase> ansparphase;

        /// Initialisierungskonstruktor
        public Personen()
        {
            // The lists are created here rather than on demand, so the list getters backed by
            // these fields return an empty list for a fresh object. This holds only until a setter
            // is given null.
            statusGesetzlicheKrankenversicherungList = new ListJN<StatusGKV>();

            sparleistungAlleJahre = new ListJN<BetragDatum>();

            einkommen = new EinkommenRiester();

            zukuenftigeErsparnisAltEinkG = new ListJN<BetragDatum>();

            bavInput = new ListJN<BAVInput>();

            // As a readonly field without a declaration initializer, deltaVersorgungsbezuege gets
            // its only list from this assignment.
            deltaVersorgungsbezuege = new ListJN<BetragDatum>();

            summeBAVRentenBestand = new ListJN<BetragDatum>();
            freibetragKV_BAVRente = new ListJN<BetragDatum>();
            freigrenzePV_BAVRente = new ListJN<BetragDatum>();
        }

        // set- & get-Methoden
        public int getAnzahlJahreAnsparphase()
        {
            return anzahlJahreAnsparphase;
        }

        public int getAnzahlMonateMitSparleistungAnsparEndjahr()
        {
            return anzahlMonateMitSparleistungAnsparEndjahr;
        }

        /// <summary>
        /// Returns the stored list itself, so entries the caller adds become part of this object's
        /// inputs.
        /// </summary>
        public IListJN<BAVInput> getBAVInput()
        {
            return bavInput;
        }

        public DateTimeJN getBeitragsbeginn()
        {
            return beitragsbeginn;
        }

        public int getBeitragszahlungsDauer()
        {
            return beitragszahlungsDauer;
        }

        public DateTimeJN getBerechnungsdatum()
        {
            return berechnungsdatum;
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return berufsgruppe;
        }

        public decimal getBruttorenteBekanntRentenbeginnjahr()
        {
            return bruttorenteBekanntRentenbeginnjahr;
        }

        /// <summary>
        /// The only way to change these entries, since the field has no setter.
        /// </summary>
        public IListJN<BetragDatum> getDeltaVersorgungsbezuege()
        {
            return deltaVersorgungsbezuege;
        }

        /// <summary>
        /// Returns the live EinkommenRiester, so calling its setters changes this object's salary
        /// data without going through setEinkommen.
        /// </summary>
        public EinkommenRiester getEinkommen()
        {
            return einkommen;
        }

        public decimal getEinmalBeitragSparleistung()
        {
            return einmalBeitragSparleistung;
        }

        public decimal getFaktorErtragsanteilBesteuerung()
        {
            return faktorErtragsanteilBesteuerung;
        }

        public Familienstand getFamilienstand()
        {
            return familienstand;
        }

        public DateTimeJN getGeburtsdatum()
        {
            return geburtsdatum;
        }

        public Betrag getHoeheKonstanterBeitrag()
        {
            return hoeheKonstanterBeitrag;
        }

        public decimal getKapitalwertRentenBeginnjahrBekannt()
        {
            return kapitalwertRentenBeginnjahrBekannt;
        }

        public DateTimeJN getRentenbeginnDatum()
        {
            return rentenbeginnDatum;
        }

        public DateTimeJN getRentenEndDatum()
        {
            return rentenEndDatum;
        }

        public decimal getRentensteigerung()
        {
            return rentensteigerung;
        }

        public int getRentensteigerungsFreieJahre()
        {
            return rentensteigerungsFreieJahre;
        }

        public Riesterauswahl getRiesterauswahl()
        {
            return riesterauswahl;
        }

        /// <summary>
        /// May be read before setSparleistung has run, in which case it returns the Betrag type's
        /// default.
        /// </summary>
        public Betrag getSparleistung()
        {
            return sparleistung;
        }

        public IListJN<BetragDatum> getSparleistungAlleJahre()
        {
            return sparleistungAlleJahre;
        }

        public DateTimeJN getStartdatumAnsparphaseEndjahr()
        {
            return startdatumAnsparphaseEndjahr;
        }

        public IListJN<StatusGKV> getStatusGesetzlicheKrankenversicherungList()
        {
            return statusGesetzlicheKrankenversicherungList;
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return statusKrankenversicherung;
        }

        public decimal getVollerSatzKrankenPflegeversicherung()
        {
            return vollerSatzKrankenPflegeversicherung;
        }

        public decimal getVollerSatzKrankenversicherung()
        {
            return vollerSatzKrankenversicherung;
        }

        public decimal getVollerSatzPflegeversicherung()
        {
            return vollerSatzPflegeversicherung;
        }

        public decimal getVollerSatzKrankenPflegeversicherung_Ermaessigt()
        {
            return vollerSatzKrankenPflegeversicherung_Ermaessigt;
        }

        public decimal getVollerSatzKrankenversicherung_Ermaessigt()
        {
            return vollerSatzKrankenversicherung_Ermaessigt;
        }

        public decimal getVollerSatzPflegeversicherung_Ermaessigt()
        {
            return vollerSatzPflegeversicherung_Ermaessigt;
        }

        public IListJN<BetragDatum> getSummeBAVRentenBestand()
        {
            return summeBAVRentenBestand;
        }

        public IListJN<BetragDatum> getFreibetragKV_BAVRente()
        {
            return freibetragKV_BAVRente;
        }

        public IListJN<BetragDatum> getFreigrenzePV_BAVRente()
        {
            return freigrenzePV_BAVRente;
        }

        public bool isBeitraegeKvAufBavRenteGeschaetzt()
        {
            return beitraegeKvAufBavRenteGeschaetzt;
        }

        public decimal getFaktorBeitraegeKvAufBavRenteGeschaetzt()
        {
            return faktorBeitraegeKvAufBavRenteGeschaetzt;
        }

        public Zahlungsweise getZahlungsweise()
        {
            return zahlungsweise;
        }

        public IListJN<BetragDatum> getZukuenftigeErsparnisAltEinkG()
        {
            return zukuenftigeErsparnisAltEinkG;
        }

        public bool isBerechneMitEchterHoeheKonstanterBeitrag()
        {
            return berechneMitEchterHoeheKonstanterBeitrag;
        }

        public bool isBruttorenteIstBekannt()
        {
            return bruttorenteIstBekannt;
        }

        /// <summary>
        /// Reads istFoerderfaehig; the matching setter is setFoerderfaehig.
        /// </summary>
        public bool isFoerderfaehig()
        {
            return istFoerderfaehig;
        }

        public bool isHatKinderzulage()
        {
            return hatKinderzulage;
        }

        public bool isKapitalwertRentenBeginnjahrIstBekannt()
        {
            return kapitalwertRentenBeginnjahrIstBekannt;
        }

        public bool isRiesterBerechnungMitZahlungsfaktor()
        {
            return riesterBerechnungMitZahlungsfaktor;
        }

        public bool isSonderzahlungZuBeginn()
        {
            return sonderzahlungZuBeginn;
        }

        public bool isSparleistungFuerAlleJahreGegeben()
        {
            return sparleistungFuerAlleJahreGegeben;
        }

        public void setAnzahlJahreAnsparphase(int value)
        {
            anzahlJahreAnsparphase = value;
        }

        public void setAnzahlMonateMitSparleistungAnsparEndjahr(int value)
        {
            anzahlMonateMitSparleistungAnsparEndjahr = value;
        }

        /// <summary>
        /// Replaces the list reference, so the previous list is no longer reachable through this
        /// object. A null argument makes getBAVInput return null.
        /// </summary>
        public void setBAVInput(IListJN<BAVInput> value)
        {
            bavInput = value;
        }

        /// <summary>
        /// Overrides the creation-day default from the field initializer.
        /// </summary>
        public void setBeitragsbeginn(DateTimeJN value)
        {
            beitragsbeginn = value;
        }
        public void setBeitragszahlungsDauer(int value)
        {
            beitragszahlungsDauer = value;
        }

        public void setBerechneMitEchterHoeheKonstanterBeitrag(bool value)
        {
            berechneMitEchterHoeheKonstanterBeitrag = value;
        }

        public void setBerechnungsdatum(DateTimeJN value)
        {
            berechnungsdatum = value;
        }

        public void setBerufsgruppe(Berufsgruppe? value)
        {
            berufsgruppe = value;
        }
        public void setBruttorenteBekanntRentenbeginnjahr(decimal value)
        {
            bruttorenteBekanntRentenbeginnjahr = value;
        }

        public void setBruttorenteIstBekannt(bool value)
        {
            bruttorenteIstBekannt = value;
        }

        public void setEinkommen(EinkommenRiester value)
        {
            einkommen = value;
        }

        public void setEinmalBeitragSparleistung(decimal value)
        {
            einmalBeitragSparleistung = value;
        }

        public void setFaktorErtragsanteilBesteuerung(decimal value)
        {
            faktorErtragsanteilBesteuerung = value;
        }

        public void setFamilienstand(Familienstand value)
        {
            familienstand = value;
        }

        /// <summary>
        /// The one setter whose name differs from its field: it writes istFoerderfaehig.
        /// </summary>
        public void setFoerderfaehig(bool value)
        {
            istFoerderfaehig = value;
        }

        public void setGeburtsdatum(DateTimeJN value)
        {
            geburtsdatum = value;
        }

        public void setHatKinderzulage(bool value)
        {
            hatKinderzulage = value;
        }

        public void setHoeheKonstanterBeitrag(Betrag value)
        {
            hoeheKonstanterBeitrag = value;
        }

        public void setKapitalwertRentenBeginnjahrBekannt(decimal value)
        {
            kapitalwertRentenBeginnjahrBekannt = value;
        }

        public void setKapitalwertRentenBeginnjahrIstBekannt(bool value)
        {
            kapitalwertRentenBeginnjahrIstBekannt = value;
        }

        public void setRentenbeginnDatum(DateTimeJN value)
        {
            rentenbeginnDatum = value;
        }

        public void setRentenEndDatum(DateTimeJN value)
        {
            rentenEndDatum = value;
        }

        public void setRentensteigerung(decimal value)
        {
            rentensteigerung = value;
        }

        public void setRentensteigerungsFreieJahre(int value)
        {
            rentensteigerungsFreieJahre = value;
        }

        public void setRiesterauswahl(Riesterauswahl value)
        {
            riesterauswahl = value;
        }

        public void setRiesterBerechnungMitZahlungsfaktor(bool value)
        {
            riesterBerechnungMitZahlungsfaktor = value;
        }

        public void setSonderzahlungZuBeginn(bool value)
        {
            sonderzahlungZuBeginn = value;
        }

        public void setSparleistung(Betrag value)
        {
            sparleistung = value;
        }

        /// <summary>
        /// Stores the caller's list itself and does not change sparleistungFuerAlleJahreGegeben.
        /// </summary>
        public void setSparleistungAlleJahre(IListJN<BetragDatum> value)
        {
            sparleistungAlleJahre = value;
        }

        public void setSparleistungFuerAlleJahreGegeben(bool value)
        {
            sparleistungFuerAlleJahreGegeben = value;
        }

        public void setStartdatumAnsparphaseEndjahr(DateTimeJN value)
        {
            startdatumAnsparphaseEndjahr = value;
        }

        /// <summary>
        /// Replaces the empty list from the constructor. Passing null leaves
        /// getStatusGesetzlicheKrankenversicherungList returning null.
        /// </summary>
        public void setStatusGesetzlicheKrankenversicherungList(IListJN<StatusGKV> value)
        {
            statusGesetzlicheKrankenversicherungList = value;
        }

        public void setStatusKrankenversicherung(Krankenversicherung value)
        {
            statusKrankenversicherung = value;
        }

        public void setVollerSatzKrankenPflegeversicherung(decimal value)
        {
            vollerSatzKrankenPflegeversicherung = value;
        }

        public void setVollerSatzKrankenversicherung(decimal value)
        {
            vollerSatzKrankenversicherung = value;
        }

        public void setVollerSatzPflegeversicherung(decimal value)
        {
            vollerSatzPflegeversicherung = value;
        }

        public void setVollerSatzKrankenPflegeversicherung_Ermaessigt(decimal value)
        {
            vollerSatzKrankenPflegeversicherung_Ermaessigt = value;
        }

        public void setVollerSatzKrankenversicherung_Ermaessigt(decimal value)
        {
            vollerSatzKrankenversicherung_Ermaessigt = value;
        }

        public void setVollerSatzPflegeversicherung_Ermaessigt(decimal value)
        {
            vollerSatzPflegeversicherung_Ermaessigt = value;
        }

        public void setSummeBAVRentenBestand(IListJN<BetragDatum> value)
        {
            summeBAVRentenBestand = value;
        }

        public void setFreibetragKV_BAVRente(IListJN<BetragDatum> value)
        {
            freibetragKV_BAVRente = value;
        }

        public void setFreigrenzePV_BAVRente(IListJN<BetragDatum> value)
        {
            freigrenzePV_BAVRente = value;
        }

        public void setBeitraegeKvAufBavRenteGeschaetzt(bool value)
        {
            beitraegeKvAufBavRenteGeschaetzt = value;
        }

        public void setFaktorBeitraegeKvAufBavRenteGeschaetzt(decimal value)
        {
            faktorBeitraegeKvAufBavRenteGeschaetzt = value;
        }

        public void setZahlungsweise(Zahlungsweise value)
        {
            zahlungsweise = value;
        }

        /// <summary>
        /// Replaces the list created in the constructor, so entries added earlier through
        /// getZukuenftigeErsparnisAltEinkG are no longer part of this object.
        /// </summary>
        public void setZukuenftigeErsparnisAltEinkG(IListJN<BetragDatum> value)
        {
            zukuenftigeErsparnisAltEinkG = value;
        }

        public void setUnisexEnddatum(DateTimeJN value)
        {
            unisexEnddatum = value;
        }
        public DateTimeJN getUnisexEnddatum()
        {
            return unisexEnddatum;
        }

        public IListJN<Ansparphase> getAnsparphase()
        {
            return ansparphase;
        }
        /// <summary>
        /// The only way to give ansparphase a list. The parameter shadows the field, hence the
        /// this. qualifier.
        /// </summary>
        public void setAnsparphase(IListJN<Ansparphase> ansparphase)
        {
            this.ansparphase = ansparphase;
        }
    }
}
