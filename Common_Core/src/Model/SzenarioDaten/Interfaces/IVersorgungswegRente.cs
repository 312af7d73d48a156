using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Interfaces
{
    /// <summary>
    /// One pension savings route within a scenario: contributions, subsidies, returns and pension
    /// values, for VI and PA.
    /// </summary>
    public interface IVersorgungswegRente
    {
        /// <summary>
        /// Der bis zum Zeitpunkt der Berechnung unter Berücksichtigung von Zinsen und Sofortsteuern angesammelte Betrag.
        /// </summary>
        decimal getAngespartesKapital();

        /// <summary>
        /// Marks a contribution as entered by the user, so that it is kept apart from computed
        /// values.
        /// </summary>
        void setBeitragDurchUserGeaendert(bool value);

        bool isBeitragDurchUserGeaendert();

        void setBeitragsDynamik(decimal value);

        decimal getBeitragsDynamik();

        /// <summary>
        /// Contribution growth for PA, next to the general value.
        /// </summary>
        void setBeitragsDynamikPA(decimal value);

        decimal getBeitragsDynamikPA();

        decimal getBruttobeitrag();

        decimal getBruttorente();

        void setEignung(Eignung value);

        Eignung getEignung();

        /// <summary>
        /// This factor applies to all income, but can still be reduced by the allowance.
        /// </summary>
        void setFaktorSofortSteuerabschlag(decimal value); //Der Faktor mit dem der Bezugspreis und die LV-Ertragsanteile bei der Berechnung 
        // der Abgeltungssteuer multipliziert werden. Er wirkt für alle Einkünfte, wird aber ggf. noch um den Freibetrag korrigiert.

        decimal getFaktorSofortSteuerabschlag();

        decimal getFoerderungGesamt();

        void setIgnore(bool value);

        bool isIgnore();

        string getInfo();

        void setSupported(bool value);

        bool isSupported();

        /// <summary>
        /// Maximum saving amount, for routes where isHatMaximaleSparleistung is true.
        /// </summary>
        decimal getMaximaleSparleistung();

        decimal getMaximaleSparleistungPA();

        bool isHatMaximaleSparleistung();

        /// <summary>
        /// Tells whether values are shown monthly or yearly.
        /// </summary>
        void setMonatswerte(bool value);

        bool isMonatswerte();

        string getName();

        decimal getNettoBeitraege();

        decimal getNettoBeitraegeProzent();

        decimal getNettobeitrag();

        decimal getNettorendite();

        decimal getNettorenditeAnsparphase();

        decimal getNettorente();

        string getProdukt();

        string getProduktDruckName();

        string getProduktShortName();

        /// <summary>
        /// A nullable product variant; a variant change resets the FENTATIA fund share to its default.
        /// </summary>
        void setProduktVariante(ProduktVariante? value);

        ProduktVariante? getProduktVariante();

        void setProduktVarianteIsDefault(bool value);

        bool isProduktVarianteIsDefault();

        void setAnlageform(Anlageform? value);

        Anlageform? getAnlageform();

        decimal getGesamtProzentProduktfoerderung();

        /// <summary>
        /// Percentages depend on the tax saving passed in, so they change when that input changes.
        /// </summary>
        decimal getProzentRealbeitrag(decimal steuerersparnisAlterseinkuenftegesetz);

        decimal getProzentSteuerersparnisAlterseinkuenftegesetz(decimal steuerersparnisAlterseinkuenftegesetz);

        /// <summary>
        /// Rank used when routes are compared and sorted.
        /// </summary>
        int getRang();

        void setRang(int value);

        void setRententyp(Rententyp value);

        Rententyp getRententyp();

        decimal getSchnittGesamtfoerderung();

        decimal getSchnittNettobeitrag();

        decimal getSchnittRealbeitragNull();

        decimal getSchnittSparleistung();

        decimal getSonstigeFoerderung();

        decimal getSozialVersicherungsBelastungErstesJahrRente();

        void setSparleistungAktuellesJahr(decimal value);

        /// <summary>
        /// Savings for the current year, with a PA value alongside.
        /// </summary>
        decimal getSparleistungAktuellesJahr();

        void setSparleistungAktuellesJahrPA(decimal value);

        decimal getSparleistungAktuellesJahrPA();

        /// <summary>
        /// Setzt den aktuellen laufenden Einmalbeitrag
        /// </summary>
        /// <param name="value"></param>
        void setEinmalBeitrag(decimal value);

        /// <summary>
        /// Liefert den letzt gesetzten Einmalbeitrag
        /// </summary>
        decimal getEinmalBeitrag();

        decimal getZinsAnsparphase();

        decimal getZinsLeistungsphase();

        decimal getRentensteigerung();

        decimal getSparleistungAlleJahre();

        /// <summary>
        /// The savings amount in the first year depends on all four savings inputs.
        /// </summary>
        decimal getSparleistungBeginnJahr(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt);

        decimal getSparleistungGesamt();

        decimal getSteuerBelastungErstesJahrRente();

        decimal getSteuerErsparnis();

        decimal getSteuerErsparnisErstesJahrAnsparphase();

        decimal getSteuerErsparnisProzent();
        
        decimal getSummeSonstigeFoerderung();

        /// <summary>
        /// Umsetzung der Versorgungslücke
        /// </summary>
        /// <param name="value"></param>
        void setUmsetzung(bool value);

        bool isUmsetzung();

        VersorgungswegeOutput getVersorgungsweg();

        decimal getZinsen();

        decimal getZinsenProzent();

        /// <summary>
        /// Das Szenario muss neu geladen werden, bzw. alle Eingaben 
        /// müssen gespeichert werden, bevor das Szenario geladen werden kann bzw. weitergegeben 
        /// werden kann.
        /// </summary>
        void setDirty(bool value);

        bool isDirty();

        void setRentenbeginnJahr(DateTimeJN value);

        DateTimeJN getRentenbeginnJahr();

        /// <summary>
        /// Marks the pension start year as set by the user, so it is kept apart from computed
        /// values.
        /// </summary>
        void setRentenbeginnJahrDurchUserGeaendert(bool value);

        bool isRentenbeginnJahrDurchUserGeaendert();

        /// <summary>
        /// SV-Ersparnis über alle Jahre
        /// </summary>
        decimal getSummeSozialVersicherungsersparnis();

        /// <summary>
        /// SV-Ersparnis (Vorteil) in der Ansparphase
        /// </summary>
        decimal getSozialVersicherungsersparnisProzent();

        bool isAusgewaehlt();

        void setSelektiert(bool value);

        bool isSelektiert();

        /// <summary>
        /// A known gross pension given by the user, used together with its flag.
        /// </summary>
        void setIstBruttoRenteEingegeben(bool value);

        bool isIstBruttoRenteEingegeben();

        void setBruttorenteEingegeben(decimal value);

        decimal getBruttorenteEingegeben();

        decimal getWirkungsgrad();

        /// <summary>
        /// A known capital value at pension start, given by the user, used together with its flag.
        /// </summary>
        void setIstKapitalwertRentenBeginnjahrEingegeben(bool value);

        bool isIstKapitalwertRentenBeginnjahrEingegeben();

        void setKapitalwertRentenBeginnjahrBekannt(decimal value);

        decimal getKapitalwertRentenBeginnjahrBekannt();

        decimal getGesamtfoerderungAktuellesJahr();

        /// <summary>
        /// Zahlungsweise des VI und PA ist die gleiche und wird nur einmalig gesetzt.
        /// </summary>
        void setZahlungsweise(Zahlungsweise value);

        Zahlungsweise getZahlungsweise();

        /// <summary>
        /// Compares with another route, for example when routes are ranked.
        /// </summary>
        int CompareTo(VersorgungswegRente weg);

        /// <summary>
        /// Liefert die maximal fördervbare Sparleistung eines Versogungsprodukts.
        /// Die Klasse konkrete Versorgungsweg muss diese Methode implementieren, auch nachdem sie diese Schnittstelle implementiert.
        /// </summary>
        decimal getMaximalFoerderbareSparleistung(VIPA vipa);

        /// <summary>
        /// Checks a savings amount against the limits for VI or PA.
        /// </summary>
        bool istValideSparleistung(decimal sparleistung, VIPA vipa);

        /// <summary>
        /// Sets several values at once; mitDataChange decides whether DataChangedEvent fires.
        /// </summary>
        void setValues(bool beitragDurchUserGeandert, Beitragsvorgabe? beitragsvorgabe, decimal sparleistungAktJahr, decimal beitragsDynamik,
                ProduktVariante? produktVariante, bool mitDataChange); 
        
        void setValues(decimal sparleistungAktJahr, ProduktVariante? produktVariante, bool mitDataChange);
        
        /// <summary>
        /// This overload takes a contribution end year instead of a data-change flag.
        /// </summary>
        void setValues(bool beitragDurchUserGeandert, Beitragsvorgabe? beitragsvorgabe, decimal sparleistungAktJahr, decimal beitragsDynamik,
            ProduktVariante? produktVariante, DateTimeJN beitragsEndjahr);

        decimal getSparleistungAktuellesJahrGesamt();

        /// <summary>
        /// Pension for a given year index.
        /// </summary>
        decimal getBruttoRenteJahrI(int jahr);

        decimal getNettoRenteJahrI(int jahr);

        decimal getRealbeitragNull(BerechnungsBasis basis);

        void setVersicherungsbeginnVI(DateTimeJN value);

        DateTimeJN getVersicherungsbeginnVI();

        void setVersicherungsbeginnPA(DateTimeJN value);

        DateTimeJN getVersicherungsbeginnPA();

        void setKunde(Kunde kunde);


        /// <summary>
        /// True when no handler is registered.
        /// </summary>
        bool isDataChangedEventNULL();

        event DataChanged DataChangedEvent;

        void deregisterDataChangedEvent(DataChanged dataChanged);

        void registerDataChangedEvent(DataChanged dataChanged);

        /// <summary>
        /// Sets the product variant without firing DataChangedEvent.
        /// </summary>
        void setProduktVarianteOhneDataChange(ProduktVariante? value);

        void setAnteilFENTATIAFondsDefault(decimal value); //wird beim Wechsel der Produktvariante immer wieder auf Defaultwert gesetzt.

        /// <summary>
        /// Contribution periods can be shortened separately for VI and PA.
        /// </summary>
        bool isBeitragsZahlungsdauerKuerzenVI();

        int getBeitragsZahlungsdauerVI();

        void setBeitragsZahlungsdauerVI(int value);

        bool isBeitragsZahlungsdauerKuerzenPA();

        int getBeitragsZahlungsdauerPA();

        void setBeitragsZahlungsdauerPA(int value);

        Beitragsvariante getBeitragsvariante();

        /// <summary>
        /// Sets whether FENTATIA funds exist without firing DataChangedEvent.
        /// </summary>
        void setFENTATIAFondsVorhandenOhneDataChange(bool value);

        decimal getAnteilFENTATIAFonds();

        /// <summary>
        /// Savings that count for the given VIPA.
        /// </summary>
        decimal getRelevanteErparnis(VIPA vipa, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, decimal gesamtersparnisZuVersicherungsbeginn);
    }
}
