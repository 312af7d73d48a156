namespace Common_Base.Config.Entities
{
    #region Using-Direktiven

    using System;
    using System.IO;

    using Common_Base.Application;
    using Common_Base.Config.Entities.Types;

    using Common_Base_Calc.Types.Enums;

    using EvraRia.IO;
    using EvraRia.Logging;
    using EvraRia.Util;

    #endregion

    /// <summary>
    /// Die Applikations-Settings (Konfigurationseinstellungen für die Applikation).
    /// </summary>
    [Serializable()]
    public class ApplicationSettings
    {
        #region Felder

        /// <summary>
        /// Flag regelt, ob nach der Basisrente-Beitragstabelle die
        /// zukünftige Ersparnis von AE8242 auf AE10242 erhöht werden soll.
        /// <para />
        /// Wirkung in BasisrenteBerechnungsModell.berechnungBasisrenteBeitragAE()
        /// </summary>
        private bool basisrenteMitZukuenftigeErsparnisAltEinkG;

        /// <summary>
        /// Flag regelt, ob die sonstigen Vorsorgeaufwendungen für geschützte Berufsgruppen 
        /// als Abzugsbetrag (von der Einkommenssteuer) behandelt werden soll.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.berechneVersorgungsaufwendungenJaehrlich()
        /// </summary>
        private bool beitragSonstigeVorsorgeaufwendungenBerufsgruppen;

        /// <summary>
        /// Flag regelt, ob die Rendite als nachschüssig oder als vorschüssig behandelt werden soll.
        /// </summary>
        private bool berechnungNachschuessig;

        /// <summary>
        /// Flag regelt, ob der BAV-AG-Zuschuss auf die jeweilige Höhe begrenzt wird.
        /// </summary>
        private bool begrenzungBAVAGZuschussProzentAufMaxSVBeitrag;

        /// <summary>
        /// Flag regelt, ob der Absenkungsbetrag bei BAV-Deckungskapital
        /// und private Vorsorgeaufwendungen bewertet wird.
        /// </summary>
        private bool beruecksichtigungAbsenkungVorsorgeaufwendungen;

        /// <summary>
        /// Flag regelt, ob die Sparleistung auf den Höchstbeitrag beschränkt wird.
        /// </summary>
        private bool beschraenkungSparleistungAufHoechstbeitrag;

        /// <summary>
        /// Flag regelt, ob unterjährig über den Bruttobetrag gerechnet wird.
        /// </summary>
        private bool bioViaBrutto;

        /// <summary>
        /// Klassenreferenz des Chart-Service.
        /// </summary>
        private ClassReference chartService;

        /// <summary>
        /// Klassenreferenz des Mappers für Kapitalprodukte.
        /// </summary>
        private ClassReference classCalcKapitalprodukteMapper;

        /// <summary>
        /// Klassenreferenz des Mappers für den Versorgungsweg Basisrente.
        /// </summary>
        private ClassReference classCalcVersorgungswegBasisrenteMapper;

        /// <summary>
        /// Klassenreferenz des Mappers für den Versorgungsweg BAV.
        /// </summary>
        private ClassReference classCalcVersorgungswegBavMapper;

        /// <summary>
        /// Klassenreferenz des Mappers für den Versorgungsweg Beitragsentlastung.
        /// </summary>
        private ClassReference classCalcVersorgungswegBeitragsentlastungMapper;

        /// <summary>
        /// Klassenreferenz des Mappers für den Versorgungsweg KlassRV.
        /// </summary>
        private ClassReference classCalcVersorgungswegKlassRVMapper;

        /// <summary>
        /// Klassenreferenz des Mappers für den Versorgungsweg Riester.
        /// </summary>
        private ClassReference classCalcVersorgungswegRiesterMapper;

        /// <summary>
        /// Klassenreferenz des RentenbedarfProviders.
        /// </summary>
        private ClassReference classRentenbedarfProvider;

        /// <summary>
        /// Flag regelt, ob nach negativen Werten bei den Gesetzlichen Beiträge geprüft wird.
        /// </summary>
        private bool ermittlungNegativerWert;

        /// <summary>
        /// Flag regelt, ob die Software nur ein einzelnes Programmmodul hat.
        /// </summary>
        private bool hasSingleProgramModul;

        /// <summary>
        /// Flag regelt, ob die Software einen "Internen Update"-Vorgang macht.
        /// </summary>
        private bool hatInternesUpdate;

        /// <summary>
        /// Flag regelt, ob die Software das Modul Kundenverwaltung einblendet.
        /// </summary>
        private bool hatKundenverwaltung;

        /// <summary>
        /// Flag regelt, ob die Software den TarifFinder einblendet.
        /// </summary>
        private bool hatTarifFinder;

        /// <summary>
        /// Flag regelt, ob die Software das Modul Unternehmen einblendet.
        /// </summary>
        private bool hatUnternehmensverwaltung;

        /// <summary>
        /// Mindestlaufzeit bei Basisrente.
        /// </summary>
        private int minLaufzeitBasisrente;

        /// <summary>
        /// Mindestlaufzeit bei BAV.
        /// </summary>
        private int minLaufzeitBAV;

        /// <summary>
        /// Programmkennung der Software.
        /// </summary>
        private Programmkennung programmkennung;

        /// <summary>
        /// Setzung der Ansparjahre.
        /// </summary>
        private SetzungAnsparjahre setzungAnsparjahre;

        /// <summary>
        /// Flag regelt, ob die Software im Standalone-Unternehmen-Modus läuft.
        /// </summary>
        private bool standaloneUnternehmen;

        /// <summary>
        /// Die Update-Einstellungen.
        /// </summary>
        private UpdateSettings updateSettings;

        /// <summary>
        /// Flag regelt, ob Immobilienfonds bei Variante 3 verwendet werden.
        /// </summary>
        private bool useImmoFondsBeiVariante3;

        /// <summary>
        /// Flag regelt, ob der InvestmentFonds3_AST verwendet werden soll.
        /// </summary>
        private bool useInvestmentFonds3AST;

        /// <summary>
        /// Flag regelt, ob der InvestmentFonds4_AST verwendet werden soll.
        /// </summary>
        private bool useInvestmentFonds4AST;

        /// <summary>
        /// Flag zur Nutzung des Versicherungsbeginns.
        /// </summary>
        private bool useVersicherungsbeginn;

        /// <summary>
        /// Flag regelt, ob die Beiträge zur Krankenversicherung auf die BAV-Rente geschätzt werden.
        /// </summary>
        private bool beitraegeKvAufBavRenteGeschaetzt;

        /// <summary>
        /// Die Zahlungsweise.
        /// </summary>
        private Zahlungsweise zahlungsweise;

        /// <summary>
        /// Zusätzlicher Text für Rentenfonds AST.
        /// </summary>
        private string zusatzTextRentenfondsAst;

        /// <summary>
        /// Anwendungsdatenpfad für alle Benutzer.
        /// </summary>
        private string specialFolderApplDataPathAllUsers = FileUtilJN.SPECIALFOLDER_COMMON_APP_DATA;

        /// <summary>
        /// Anwendungsdatenpfad für den aktuellen Benutzer.
        /// </summary>
        private string specialFolderApplDataPathThisUser = FileUtilJN.SPECIALFOLDER_LOCAL_APP_DATA;

        /// <summary>
        /// Absoluter Pfad des Applikationskontexts.
        /// </summary>
        private string applicationContextBasePath = string.Empty;

        /// <summary>
        /// Gesetzter applikationsunabhängiger Common-Pfad.
        /// </summary>
        private string commonPathApplicationData = string.Empty;

        /// <summary>
        /// Der Applikationsname.
        /// </summary>
        private string applicationName = string.Empty;

        /// <summary>
        /// Flag regelt, ob das Maximum der Beiträge bei den sonstigen Vorsorgeaufwendungen,
        /// die auf der Grundlage der Defaultwerte im SVAufwendungModel berechnet wird, als kritischer
        /// Wert im SVAufwendung-Anwendungsfall angezeigt werden soll. Dies betrifft nur den
        /// SVAufwendung-Anwendungsfall ohne Kapitallebensversicherung.
        /// </summary>
        private bool beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert = true;

        /// <summary>
        /// Flag regelt, ob die Rendite in der Ansparphase vom Bruttobetrag einzurechnen ist
        /// oder nicht.
        /// </summary>
        private bool berechnungBruttoRenditeAnsparphase = true;

        /// <summary>
        /// Flag regelt, ob Riester-Berufseinsteigerbonus gewährt werden soll.
        /// <para />
        /// Wirkung in RiesterBerechnungsModell.getGewaehrungBIB()
        /// </summary>
        private bool gewaehrungRiesterBerufseinsteigerbonus = true;

        /// <summary>
        /// Basis der Berechnung (Berufssparte) der Vorsorgeaufwendungen (Defaultwert).
        /// </summary>
        private BerechnungsBasis berechnungsBasis = BerechnungsBasis.AText23;

        /// <summary>
        /// Berechnungsvariante der Vorsorgeaufwendungen (Defaultwert).
        /// </summary>
        private BerechnungsVariante berechnungsVariante = BerechnungsVariante.BText25d2;

        /// <summary>
        /// Flag regelt die Berechnung des Unterschiedsbetrages unterjährig oder jährlich.
        /// </summary>
        private bool berechnungUnterjaehrig = true;

        /// <summary>
        /// Flag, ob die Fonttypgrösse in der Version 
        /// 32-Bit vs. 64-Bit zu prüfen ist.
        /// </summary>
        private bool checkFontSize = true;

        /// <summary>
        /// Absoluter Root-Pfad für die Common-Ordner (Anwendungsunabhängig).
        /// Standardmässig im Benutzer-Ordner. Ist in der XML-commonApplication.conf
        /// ein Pfad gesetzt, wird dieser verwendet.
        /// </summary>
        private string commonPathAbsolute = string.Empty;

        /// <summary>
        /// Applikationsunabhängiger Root-Pfad für die Common-Ordner (Anwendungsunabhängig).
        /// Standardmässig, zusammengesetzt aus den anwendungs-konfigurierten
        /// Strings (*.conf.conf):
        /// AllgemeineVorgaben.Core.ApplicationSettings.CommonPathRelative
        /// </summary>
        private string commonPathRelative = "Musterhaus" + FileUtilJN.SEPARATOR + "Common" + FileUtilJN.SEPARATOR;

        /// <summary>
        /// Count der Spalten mit BAV-Kürzungsmodellbasiswerte Startwert für das Einlesen. 
        /// Wird beim Laden der Datei gefüllt.  
        /// </summary>
        private int countColumnsToReadVALNENO = 38;

        /// <summary>
        /// Das Datum des aktuell gültigen Rechtsstand von BAAT etc.
        /// </summary>
        private DateTimeJN datumRechtsstand = new DateTimeJN(2019, 07, 01);

        /// <summary>
        /// Das Datum des neuen Rechtsstands von BAAT etc.
        /// </summary>
        private DateTimeJN datumRechtsstandNeu = new DateTimeJN(2020, 01, 01);

        /// <summary>
        /// Standard-Produktvariante.
        /// </summary>
        private int defaultProduktVariante = 1; // Hybrid 70-30-0

        /// <summary>
        /// Default Voreinstellungen.
        /// </summary>
        private DefaultSettings defaultSettings = new DefaultSettings();

        /// <summary>
        /// Dateiname vom zu verwendenden Beratungsprotokoll (Vorlage).
        /// </summary>
        private string filenameBeratunsgprotokollVorlage = "Beratungsprotokoll.doc";

        /// <summary>
        /// Dateiname vom zu verwendenden Erstinformationen (Vorlage).
        /// </summary>
        private string filenameErstinformationenVorlage = "Erstinformationen.doc";

        /// <summary>
        /// Dateiname vom der zu verwendenden Hilfedatei.
        /// </summary>
        private string filenameHilfe = "Hilfe.chm";

        /// <summary>
        /// Flag regelt, ob die Navigation angezeigt wird oder nicht.
        /// </summary>
        private bool hasNavigation = true;

        /// <summary>
        /// Flag regelt, ob das Modul BAV Ehegattenbeitratung zur Verfügung steht.
        /// </summary>
        private bool hatBavEheGattenBeratung = true;

        /// <summary>
        /// Flag regelt, ob die Buttons für den Detail-Info-Frame angezeigt werden oder nicht.
        /// </summary>
        private bool hatDetailInfoButtons = true;

        /// <summary>
        /// Text für die Einfügung im Dokument.
        /// </summary>
        private string impressumText = "ImpressumSoftware";

        /// <summary>
        /// InfoButtonText.
        /// </summary>
        private string infoButtonText = "Technischer und fachlicher\nSupport";

        /// <summary>
        /// InfoButtonText2.
        /// </summary>
        private string infoButtonText2 = "Technischer und fachlicher Support";

        /// <summary>
        /// Text für die Einfügung im Dokument.
        /// </summary>
        private string infoLaufzeitende = "Die Lizenz für diese Version des {0} ist leider abgelaufen." + "\n\n" +
                                              "Hat Ihnen die Anwendung gefallen und sind Sie an einer " + 
                                              "erneuten Nutzung des {0} ab dem {2} mit den nötigen gesetzlichen Änderungen " +
                                              "interessiert?" + "\n\n" + "Wenden Sie sich bitte einfach an die " +
                                              "Musterhaus GmbH." + "\n\n" + "Telefon:   01234/ 567 890 0" +
                                              "\n\n" + "Mail:\tinfo@musterhaus.example" + "\n\n" + "Home:      http://www.musterhaus.example";

        /// <summary>
        /// Text für die Einfügung im Dokument.
        /// </summary>
        private string infoLaufzeitOK = "Diese Version des {0} können Sie bis zum {1} nutzen.";

        /// <summary>
        /// Flag regelt, ob die Applikation als "Online-Shop-Variante" ausgelegt ist.
        /// </summary>
        private bool isOnlineShop = true;

        /// <summary>
        /// Gibt an, ob alle TextControls als readonly gesetzt werden sollen.
        /// </summary>
        private bool isTextControlReadOnly = false;

        /// <summary>
        /// Flag regelt, ob die Applikation als im Modul "Voreinstellungen / Allgemein"
        /// gestartet wurde.
        /// </summary>
        private bool isVoreinstellungenAllgemein = false;

        /// <summary>
        /// Flag regelt, ob ein Standardsatz (Sterbetafel = Starr, Rechnungs-
        /// zins=1,75%, Gehaltssteigerung=0) verwendet werden soll.
        /// </summary>
        private bool lebenserwartungDefaultStarr;

        /// <summary>
        /// Lizenz-Majorversion.
        /// </summary>
        private int licenseAppMajorVersion = 0;

        /// <summary>
        /// Lizenz-Minorversion.
        /// </summary>
        private int licenseAppMinorVersion = 0;

        /// <summary>
        /// LicenseEvalKey.
        /// </summary>
        private string licenseEvalKey = "<LICENSE_EVAL_KEY>";

        /// <summary>
        /// LicenseGUID.
        /// </summary>
        private string licenseGuid = "<LICENSE_GUID>";

        /// <summary>
        /// LicenseKey.
        /// </summary>
        private string licenseKey = "12345";

        /// <summary>
        /// LizenzProductID.
        /// </summary>
        private int licenseProductId = 1;

        /// <summary>
        /// Flag regelt, ob die Versionsnummer in der Unternehmenslizenz verwendet werden 
        /// soll. Ansonsten wird die Majorversion und Minorversion nicht verwendet.
        /// </summary>
        private bool lizenzUseVersionNumber;

        /// <summary>
        /// Flag regelt, ob die Mindestauszahlung des Kapitalwertes ausgewiesen soll.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.ermittleVersorgungsaufwendungen()
        /// </summary>
        private bool mindestauszahlungKapitalwert;

        /// <summary>
        /// Applikationsname für den Lizenzprüfungshinweis.
        /// </summary>
        private string lizenzApplicationName = string.Empty;

        /// <summary>
        /// LizenzLaufzeitEnde.
        /// </summary>
        private DateTimeJN lizenzLaufzeitEnde = AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-36);

        /// <summary>
        /// Flag regelt, ob die Jahreszahl explizit bei Rechtslage und
        /// Berechnungsdatum ausgewiesen wird.
        /// </summary>
        private bool lizenzShowYear = true;

        /// <summary>
        /// Maximale Anzahl von Tagen für die Bewertungslizenz.
        /// </summary>
        private int maxNrOfDaysForEvaluation = 30;

        /// <summary>
        /// Produktbezeichnung für die Basisrente.
        /// </summary>
        private string nameBasisrente = "Basisrente";

        /// <summary>
        /// URL des Anbieters (NavLogoLink).
        /// </summary>
        private string navLogoLink = "http://www.musterhaus.example";

        /// <summary>
        /// Hinweistext für die Pflichtfelder.
        /// </summary>
        private string pflichtfelderText = "Bitte füllen Sie alle blau markierten Felder aus!";

        /// <summary>
        /// Pfad der Proxy-Einstellungsdatei.
        /// </summary>
        private string proxySettingsFilePath = string.Empty;

        /// <summary>
        /// Stand der Ratingdaten Basisrente.
        /// </summary>
        private DateTimeJN standRatingDatenBasisrente = new DateTimeJN(2009, 12, 01);

        /// <summary>
        /// Stand der Ratingdaten BAV.
        /// </summary>
        private DateTimeJN standRatingDatenBAV = new DateTimeJN(2010, 09, 01);

        /// <summary>
        /// Stand der Ratingdaten Privat.
        /// </summary>
        private DateTimeJN standRatingDatenPrivat = new DateTimeJN(2010, 03, 01);

        /// <summary>
        /// Stand der Ratingdaten Riester.
        /// </summary>
        private DateTimeJN standRatingDatenRiester = new DateTimeJN(2010, 06, 01);

        /// <summary>
        /// Die UI-Einstellungen.
        /// </summary>
        private UISettings uiSettings = new UISettings();

        /// <summary>
        /// URL des Anbieters.
        /// </summary>
        private string urlVorsorge = "http://www.musterhaus.example";

        /// <summary>
        /// URL des Anlegerprofilfinders.
        /// </summary>
        private string urlAPF = "https://software.musterhaus.example/anlegerprofilfinder";

        /// <summary>
        /// URL des Garantieschiebers.
        /// </summary>
        private string urlGarantieschieber = "https://software.musterhaus.example/anlegerprofilfinder";

        /// <summary>
        /// URL FAO.
        /// </summary>
        private string urlFAO = "https://software.musterhaus.example/anlegerprofilfinder";

        /// <summary>
        /// URL SRR.
        /// </summary>
        private string urlSRR = "https://software.musterhaus.example";

        /// <summary>
        /// URL des Lockers.
        /// </summary>
        private string urlLocker = "https://api.musterhaus.example/locker-1.0/";

        /// <summary>
        /// Flag regelt, ob der Anwendungsdatenpfad für alle Benutzer verwendet wird.
        /// </summary>
        private bool useAllUsersPath = true;

        /// <summary>
        /// Flag, ob bei der Berechnung der Gesetztem Versorgungsaufwendungen 
        /// die Maximalsparleistung von der Basisrente subtrahiert werden soll.
        /// </summary>
        private bool useHatMaximaleSparleistungBasisrente = true;

        /// <summary>
        /// Flag, ob bei der Bedarfsberechnung die Maximalsparleistung von BAV 
        /// subtrahiert werden soll.
        /// </summary>
        private bool useHatMaximaleSparleistungBAV = true;

        /// <summary>
        /// Flag regelt, ob der InvestmentFonds1_AST verwendet werden soll.
        /// </summary>
        private bool useInvestmentFonds1AST = true;

        /// <summary>
        /// Flag regelt, ob der InvestmentFonds2_AST verwendet werden soll.
        /// </summary>
        private bool useInvestmentFonds2AST = true;

        /// <summary>
        /// Schwellwert in Tagen für den Versicherungsbeginn im nächsten Monat.
        /// </summary>
        private int versicherungsbeginnThresholdDaysNextMonth = 3;

        /// <summary>
        /// Flag regelt, ob die Minimumauszahlung in der Anzeige und im Report enthalten ist.
        /// </summary>
        private bool useRuhestandsbedarfDetailliert;

        /// <summary>
        /// Flag regelt, ob der alternativ gegebene Rentenbedarf (in Prozent)
        /// aus ApplicationSettings verwendet werden soll? (Nötig für Vergleich
        /// der Produktanbieter).
        /// </summary>
        private bool useOnlyGivenRentenbedarfInProzent = false;

        /// <summary>
        /// Flag regelt, ob die unisex Rentenende für den Riester-Bestand ignoriert wird.
        /// </summary>
        private bool ignoreUnisexRentenEndeDatumRiesterBestand = false;

        /// <summary>
        /// Flag, ob die Anrede, Vorname und Name separat angezeigt werden, wenn
        /// ein Kunde selektiert wird.
        /// </summary>
        private bool anredeVornameNameAnzeigen = true;

        /// <summary>
        /// Flag regelt, ob der Erhöhungsbetrag Grundfreibetrag in voller Höhe verwendet wird.
        /// <para />
        /// Wird verwendet bei Variante1 Kompatibilität.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.ermittleVersorgungsaufwendungen()
        /// </summary>
        private bool useErhoehungGrundfreibetrag = true;

        /// <summary>
        /// Flag regelt, ob die Versorgungslücke ausgewertet wird.
        /// </summary>
        private bool useVersorgungsluecke = true;

        /// <summary>
        /// Annahme des Arbeitgebers Anteils zu den Krankenkassen im Vergleich zu Arbeitnehmer.
        /// </summary>
        private decimal faktorBeitraegeKvAufBavRenteGeschaetzt = 0.5M;

        #endregion

        #region Konstruktoren

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public ApplicationSettings()
        {
            // Initialisieren der Transferklassen.
            this.classCalcVersorgungswegBasisrenteMapper = new ClassReference();
            // Each mapper is referenced by assembly file name and full class name, so renaming or
            // moving one of these classes breaks it at run time, not at compile time. The
            // configuration can replace these references through the setters.
            this.classCalcVersorgungswegBasisrenteMapper.setAssemblyName("Common_Core.dll");
            this.classCalcVersorgungswegBasisrenteMapper.setClassName("Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper");

            this.classCalcVersorgungswegKlassRVMapper = new ClassReference();
            this.classCalcVersorgungswegKlassRVMapper.setAssemblyName("Common_Core.dll");
            this.classCalcVersorgungswegKlassRVMapper.setClassName("Common_Core.Model.Calc_Mapper.Calc_VersorgungswegKlassRV_Mapper");

            this.classCalcVersorgungswegBavMapper = new ClassReference();
            this.classCalcVersorgungswegBavMapper.setAssemblyName("Common_Core.dll");
            this.classCalcVersorgungswegBavMapper.setClassName("Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBAV_Mapper");

            this.classCalcVersorgungswegRiesterMapper = new ClassReference();
            this.classCalcVersorgungswegRiesterMapper.setAssemblyName("Common_Core.dll");
            this.classCalcVersorgungswegRiesterMapper.setClassName("Common_Core.Model.Calc_Mapper.Calc_VersorgungswegRiester_Mapper");

            this.classCalcKapitalprodukteMapper = new ClassReference();
            this.classCalcKapitalprodukteMapper.setAssemblyName("Common_Core.dll");
            this.classCalcKapitalprodukteMapper.setClassName("Common_Core.Model.Calc_Mapper.Calc_Kapitalprodukte_Mapper");

            this.classCalcVersorgungswegBeitragsentlastungMapper = new ClassReference();
            this.classCalcVersorgungswegBeitragsentlastungMapper.setAssemblyName("Common_Core.dll");
            this.classCalcVersorgungswegBeitragsentlastungMapper.setClassName("Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBeitragsentlastung_Mapper");

            // The RentenbedarfProvider lives in a different namespace from the mappers, though in
            // the same assembly.
            this.classRentenbedarfProvider = new ClassReference();
            this.classRentenbedarfProvider.setAssemblyName("Common_Core.dll");
            this.classRentenbedarfProvider.setClassName("Common_Core.Model.SzenarioDaten.RentenbedarfProvider");
        }

        #endregion

        #region Methoden

        /// <summary>
        /// Liefert den Konfigurations-Ordner der Applikation (für ExeUpdate 
        /// und Konfigurationsdateien).
        /// </summary>
        /// <returns>getApplicationPath() + "conf" + FileUtilJN.SEPARATOR.</returns>
        public string getApplicationConfPath()
        {
            // Every application-relative folder (conf, help, licenses, Datenschutzerklaerung)
            // depends on getApplicationPath, so a web app resolves them under WEB-INF/internal/.
            return this.getApplicationPath() + "conf" + FileUtilJN.SEPARATOR;
        }

        /// <summary>
        /// Der Pfad zu den HilfeInfoBoxTexten-Vorlagen.
        /// </summary>
        /// <returns>getApplicationHelpPath() + "infoboxtexte" + FileUtilJN.SEPARATOR.</returns>
        public string getApplicationHelpInfoBoxTextePath()
        {
            // This nests below the help folder. Example: on the desktop the result is the parent
            // of the startup folder + "help\infoboxtexte\".
            return this.getApplicationHelpPath() + "infoboxtexte" + FileUtilJN.SEPARATOR;
        }

        /// <summary>
        /// Liefert den Hilfe-Ordner der Applikation.
        /// </summary>
        /// <returns>getApplicationPath() + "help" + FileUtilJN.SEPARATOR.</returns>
        public string getApplicationHelpPath()
        {
            return this.getApplicationPath() + "help" + FileUtilJN.SEPARATOR;
        }

        /// <summary>
        /// Liefert den Lizenzdatei-Ordner der Applikation.
        /// </summary>
        /// <returns>getApplicationPath() + "licenses" + FileUtilJN.SEPARATOR.</returns>
        public string getApplicationLicensesPath()
        {
            return this.getApplicationPath() + "licenses" + FileUtilJN.SEPARATOR;
        }

        /// <summary>
        /// Liefert den Ordner der Datenschutzerklärung der Applikation.
        /// </summary>
        /// <returns>getApplicationPath() + "Datenschutzerklaerung" + FileUtilJN.SEPARATOR.</returns>
        public string getApplicationDatenschutzerklaerungPath()
        {
            return this.getApplicationPath() + "Datenschutzerklaerung" + FileUtilJN.SEPARATOR;
        }

        /// <summary>
        /// Liefert den Applikationsnamen.
        /// </summary>
        /// <returns>Applikationsname.</returns>
        public string getApplicationName()
        {
            return this.applicationName;
        }

        /// <summary>
        /// Gibt den aktuellen Anwendungspfad an und ermittelt diesen.
        /// Für Web-Applikationen ist dies der interne Pfad des Applikationskontexts,
        /// ansonsten das übergeordnete Verzeichnis des Anwendungsstartpfads.
        /// </summary>
        /// <returns>Textstring des Anwendungspfads.</returns>
        public string getApplicationPath()
        {
            // The application type is read from the context on every call, so the path follows any
            // change of type that happens after the settings were loaded.
            ApplicationType applicationType = AppContextProvider.AppType;

            if (applicationType == ApplicationType.WebApp)
            {
                // Web apps resolve every application-relative folder (conf, help, licenses and so
                // on) under WEB-INF/internal/ of the context base path.
                return this.getApplicationContextInternalPath();
            }
            else
            {
                // Desktop apps use the parent of the startup folder, so conf, help and licenses
                // are siblings of the folder that holds the executable.
                return FileUtilJN.getParentDirectory(this.getApplicationStartupPath());
            }
        }

        /// <summary>
        /// Liefert den Resources-Ordner der Applikation (für Webapp).
        /// </summary>
        /// <returns>Pfad des Applikationskontexts ohne "webapp" + "resources" + FileUtilJN.SEPARATOR.</returns>
        public string getApplicationResourcesPath()
        {
            // Every occurrence of separator + "webapp" in the context base path is removed, so
            // resources sit next to the webapp folder, not inside it.
            string tempPath = StringUtilJN.replaceAll(this.getApplicationContextBasePath(), FileUtilJN.SEPARATOR + "webapp", string.Empty);
            // This assumes the base path still ends in a separator after the replacement. If the
            // base path ended in "webapp" plus a separator, the resources folder is appended
            // directly after the remaining separator.
            tempPath = tempPath + "resources" + FileUtilJN.SEPARATOR;
            return tempPath;
        }

        /// <summary>
        /// Gibt den aktuellen Anwendungsstartpfad an und ermittelt diesen.
        /// </summary>
        /// <returns>Textstring des Anwendungsstartpfads.</returns>
        public string getApplicationStartupPath()
        {
            // Whether the bin folder is included depends on the application context flag
            // UseBinPath, which in turn decides which parent getApplicationPath returns.
            return FileUtilJN.getApplicationStartupPath(AppContextProvider.UseBinPath);
        }

        /// <summary>
        /// Liefert die Basis der Berechnung (Berufssparte) der Vorsorgeaufwendungen.
        /// </summary>
        /// <returns>Berechnungsbasis.</returns>
        public BerechnungsBasis getBerechnungsBasis()
        {
            return this.berechnungsBasis;
        }

        /// <summary>
        /// Liefert die Berechnungsvariante der Vorsorgeaufwendungen.
        /// </summary>
        /// <returns>Berechnungsvariante.</returns>
        public BerechnungsVariante getBerechnungsVariante()
        {
            return this.berechnungsVariante;
        }

        /// <summary>
        /// GetChartService.
        /// </summary>
        /// <returns>GetChartService.</returns>
        public ClassReference getChartService()
        {
            // There is no default in the constructor, so this is null until the configuration sets
            // it.
            return this.chartService;
        }

        /// <summary>
        /// GetKlasse_Calc_Kapitalprodukte_Mapper.
        /// </summary>
        /// <returns>GetKlasse_Calc_Kapitalprodukte_Mapper.</returns>
        public ClassReference getClassCalcKapitalprodukteMapper()
        {
            return this.classCalcKapitalprodukteMapper;
        }

        /// <summary>
        /// GetKlasse_Calc_VersorgungswegBasisrente_Mapper.
        /// </summary>
        /// <returns>GetKlasse_Calc_VersorgungswegBasisrente_Mapper.</returns>
        public ClassReference getClassCalcVersorgungswegBasisrenteMapper()
        {
            return this.classCalcVersorgungswegBasisrenteMapper;
        }

        /// <summary>
        /// GetKlasse_Calc_VersorgungswegBAV_Mapper.
        /// </summary>
        /// <returns>GetKlasse_Calc_VersorgungswegBAV_Mapper.</returns>
        public ClassReference getClassCalcVersorgungswegBavMapper()
        {
            return this.classCalcVersorgungswegBavMapper;
        }

        /// <summary>
        /// GetKlasse_Calc_VersorgungswegKlassRV_Mapper.
        /// </summary>
        /// <returns>GetKlasse_Calc_VersorgungswegKlassRV_Mapper.</returns>
        public ClassReference getClassCalcVersorgungswegKlassRVMapper()
        {
            return this.classCalcVersorgungswegKlassRVMapper;
        }

        /// <summary>
        /// GetKlasse_Calc_VersorgungswegRiester_Mapper.
        /// </summary>
        /// <returns>GetKlasse_Calc_VersorgungswegRiester_Mapper.</returns>
        public ClassReference getClassCalcVersorgungswegRiesterMapper()
        {
            return this.classCalcVersorgungswegRiesterMapper;
        }

        /// <summary>
        /// getKlasseRentenbedarfProvider.
        /// </summary>
        /// <returns>getKlasseRentenbedarfProvider.</returns>
        public ClassReference getClassRentenbedarfProvider()
        {
            return this.classRentenbedarfProvider;
        }

        /// <summary>
        /// Gibt den absoluten Common-Pfad der applikationsunabhängigen Konfigurations-
        /// Einstellungen an.
        /// <para />
        /// Ist kein Pfad gesetzt und läuft die Anwendung als Web-Applikation, wird der
        /// interne Pfad des Applikationskontexts geliefert.
        /// </summary>
        /// <returns>Textstring des absoluten Common-Pfades.</returns>
        public string getCommonPathAbsolute()
        {
            // Only an empty absolute path combined with a web app falls back to the internal
            // context path. A desktop app with no absolute path gets the empty string, and callers
            // check its length to choose the special folders.
            if (StringUtilJN.isNullOrEmpty(this.commonPathAbsolute) && AppContextProvider.AppType == ApplicationType.WebApp)
            {
                // The web fallback ends in WEB-INF/internal/ with a trailing separator, so adding
                // the relative common path gives a valid nested folder.
                return this.getApplicationContextInternalPath();
            }
            else
            {
                return this.commonPathAbsolute;
            }
        }

        /// <summary>
        /// Setzt den applikationsunabhängigen Common-Pfad der Konfigurations-
        /// Einstellungen.
        /// </summary>
        /// <param name="value">Text.</param>
        public void setCommonPathApplicationData(string value)
        {
            this.commonPathApplicationData = value;
        }

        /// <summary>
        /// Gibt den applikationsunabhängigen Common-Pfad der Konfigurations-
        /// Einstellungen an und richtet diesen, falls erforderlich ein. 
        /// <para />
        /// Unterordner sind Config, Vertragsdateien, Logging, Masken, Unternehmen, Formulare.
        /// <para />
        /// Ist ein Pfad gesetzt, wird dieser verwendet, ansonsten wird er berechnet.
        /// </summary>
        /// <returns>Textstring des Common-Base-Pfades aus den Anwendungsparametern.</returns>
        public string getCommonPathApplicationData()
        {
            String tempCPA = string.Empty;

            // A value set through setCommonPathApplicationData is returned exactly as given. It is
            // not checked for a trailing separator and no folder is created, so the caller has to
            // supply a complete folder path that ends in a separator.
            if (!StringUtilJN.isNullOrEmpty(this.commonPathApplicationData))
            {
                tempCPA = this.commonPathApplicationData;
            }
            else
            {
                // Es ist für den RentenPlaner nötig (Headless, Startparameter)
                // um beim ersten Aufstarten ohne Verzeichnisse die Lizenzdatei zu finden.
                ApplicationType applicationType = AppContextProvider.AppType;

                // RentenPlaner takes its own branch. Its path is built from the application base
                // directory only, without going through getCommonPathAbsolute or the special
                // folders, so on a first start with no folders in place it lands on the same
                // location that the static license-path lookup expects.
                if (applicationType == ApplicationType.SWT_RentenPlaner)
                {
                    // Es ist kein Aufeinanderaufbauen möglich, da dieser Pfad in der
                    // statischen Methode FileUtilJN.getCommonLicensePath() ohne
                    // ConfigManagerJN aufgerufen wird.
                    tempCPA = FileUtilJN.getApplicationBaseDirectory();
                    // Every occurrence of the separator followed by "bin" is removed, not just a
                    // trailing one. Example: "C:\App\bin" + separator becomes "C:\App" +
                    // separator, which then gets "conf" and the relative common path appended.
                    tempCPA = StringUtilJN.replaceAll(tempCPA, FileUtilJN.SEPARATOR + "bin", string.Empty);
                    tempCPA = tempCPA + "conf" + FileUtilJN.SEPARATOR + this.getCommonPathRelative();
                }
                else
                {
                    // The order of precedence is an explicitly set absolute path first, then the
                    // all-users folder, then the current user's folder. In a web app an empty
                    // absolute path still counts as set here, because getCommonPathAbsolute then
                    // returns the internal context path.
                    if (StringUtilJN.length(this.getCommonPathAbsolute()) > 0)
                    {
                        tempCPA = this.getCommonPathAbsolute() + this.getCommonPathRelative();
                    }
                    else
                    {
                        if (this.isUseAllUsersPath())
                        {
                            tempCPA = this.getSpecialFolderApplDataPathAllUsers() + this.getCommonPathRelative();
                        }
                        else
                        {
                            tempCPA = this.getSpecialFolderApplDataPathThisUser() + this.getCommonPathRelative();
                        }
                    }

                    // Only the non-RentenPlaner branch creates the folder. The RentenPlaner path
                    // under "conf" is returned without being created here.
                    FileUtilJN.createFolder(tempCPA);
                }

                // The trailing separator is added after createFolder, so callers can always append
                // a subfolder name directly, even if the configured relative path has no trailing
                // separator.
                if (!tempCPA.EndsWith(FileUtilJN.SEPARATOR))
                {
                    tempCPA = tempCPA + FileUtilJN.SEPARATOR;
                }
            }

            return tempCPA;
        }

        /// <summary>
        /// Gibt den Pfad der Berater an (angelegt, falls Ordner erstellt werden sollen).
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathBerater()
        {
            // Depends on getCommonPathThisUser, so Berater folders are per user even when
            // useAllUsersPath is true.
            String tempPath = this.getCommonPathThisUser() + "Berater" + FileUtilJN.SEPARATOR;

            // Wird für Masken benötigt, jedoch nicht für Angebotspflege.
            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(tempPath);
            }

            return tempPath;
        }

        /// <summary>
        /// Gibt den Pfad der Config an (angelegt).
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathConfig()
        {
            // Every call creates the Config folder if it is missing, so callers can write there
            // immediately.
            String tempPath = this.getCommonPathApplicationData() + "Config" + FileUtilJN.SEPARATOR;
            FileUtilJN.createFolder(tempPath);
            return tempPath;
        }

        /// <summary>
        /// Gibt den Pfad der Formulare an.
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathFormulare()
        {
            String tempPath = string.Empty;

            // Only RentenPlaner keeps forms under the common application data path. Every other
            // type reads them from CommonApplicationData under the application path, and that
            // folder is never created here.
            if (AppContextProvider.AppType == ApplicationType.SWT_RentenPlaner)
            {
                tempPath = this.getCommonPathApplicationData() + "Formulare" + FileUtilJN.SEPARATOR;
            }
            else
            {
                // The path is taken through the global ConfigManager instance, not through this
                // object. If this instance is not the one registered there, the result is based on
                // the registered settings.
                tempPath = ConfigManager.getInstance().getApplicationSettings().getApplicationPath()
                                        + "CommonApplicationData" + FileUtilJN.SEPARATOR + "Formulare" + FileUtilJN.SEPARATOR;
            }

            return tempPath;
        }

        /// <summary>
        /// Gibt den Pfad der Kundendaten an (angelegt, falls Ordner erstellt werden sollen).
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathKundendaten()
        {
            // Customer data sits under "Data", not under a folder named Kundendaten. Renaming it
            // would hide existing customer files.
            String tempPath = this.getCommonPathApplicationData() + "Data" + FileUtilJN.SEPARATOR;

            // Wird für Masken benötigt, jedoch nicht für Angebotspflege.
            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(tempPath);
            }

            return tempPath;
        }

        /// <summary>
        /// Gibt den Pfad vom Common-Logging an (angelegt).
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathLogging()
        {
            // The folder is created on every call, so logging can be set up before any other
            // folder exists.
            String tempPath = this.getCommonPathApplicationData() + "Logging" + FileUtilJN.SEPARATOR;
            FileUtilJN.createFolder(tempPath);
            return tempPath;
        }

        /// <summary>
        /// Gibt den Pfad vom Common-Proxy-Ordner an (angelegt).
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathProxy()
        {
            String tempPath = string.Empty;

            // With no proxy settings file path configured, the proxy folder is the Config folder
            // under the common application data path, and that folder is created.
            if (StringUtilJN.isNullOrEmpty(this.getProxySettingsFilePath()))
            {
                tempPath = this.getCommonPathApplicationData() + "Config" + FileUtilJN.SEPARATOR;
                FileUtilJN.createFolder(tempPath);
            }
            else
            {
                ApplicationType applicationType = AppContextProvider.AppType;

                if (applicationType == ApplicationType.SWT_RentenPlaner)
                {
                    tempPath = FileUtilJN.getApplicationBaseDirectory();
                    tempPath = StringUtilJN.replaceAll(tempPath, FileUtilJN.SEPARATOR + "bin", string.Empty);
                    // Unlike the common path, the configured proxy path replaces the relative
                    // common path here rather than being added to it, so it is resolved relative
                    // to the "conf" folder, the absolute path or the special folder.
                    tempPath = tempPath + "conf" + FileUtilJN.SEPARATOR + this.getProxySettingsFilePath();
                }
                else
                {
                    if (StringUtilJN.length(this.getCommonPathAbsolute()) > 0)
                    {
                        tempPath = this.getCommonPathAbsolute() + this.getProxySettingsFilePath();
                    }
                    else
                    {
                        if (this.isUseAllUsersPath())
                        {
                            tempPath = this.getSpecialFolderApplDataPathAllUsers() + this.getProxySettingsFilePath();
                        }
                        else
                        {
                            tempPath = this.getSpecialFolderApplDataPathThisUser() + this.getProxySettingsFilePath();
                        }
                    }

                    // createFolder is given the configured proxy path itself, so that value is
                    // treated as a folder, not a file name.
                    FileUtilJN.createFolder(tempPath);
                }

                // A separator is appended only on the branch that uses a configured proxy path.
                // The Config-folder branch already ends in one.
                if (!tempPath.EndsWith(FileUtilJN.SEPARATOR))
                {
                    tempPath = tempPath + FileUtilJN.SEPARATOR;
                }
            }

            return tempPath;
        }

        /// <summary>
        /// Gibt den relativen applikationsunabhängigen Common-Pfad der Konfigurations-
        /// Einstellungen an.
        /// </summary>
        /// <returns>Textstring des Common-Base-Pfades relative aus den statischen Anwendungsparametern.</returns>
        public string getCommonPathRelative()
        {
            // The default is "Musterhaus" + separator + "Common" + separator. It is appended to
            // several roots, so it should stay relative and end in a separator.
            return this.commonPathRelative;
        }

        /// <summary>
        /// Gibt den Pfad der Templates an.
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public string getCommonPathTemplates()
        {
            String tempPath = string.Empty;

            // Only RentenPlaner keeps templates under the common application data path.
            if (AppContextProvider.AppType == ApplicationType.SWT_RentenPlaner)
            {
                tempPath = this.getCommonPathApplicationData() + "Templates" + FileUtilJN.SEPARATOR;
            }
            else
            {
                // As with the forms, templates come from the settings registered in the
                // ConfigManager, not necessarily from this instance. The folder is not created.
                tempPath = ConfigManager.getInstance().getApplicationSettings().getApplicationPath()
                                        + "CommonApplicationData" + FileUtilJN.SEPARATOR + "Templates" + FileUtilJN.SEPARATOR;
            }

            return tempPath;
        }

        /// <summary>
        /// Gibt den applikationsunabhängigen Common-Pfad der Konfigurations-
        /// Einstellungen für den aktuellen Benutzer an und richtet diesen, falls 
        /// erforderlich ein.
        /// </summary>
        /// <returns>Textstring des Common-Pfades des aktuellen Benutzers.</returns>
        public string getCommonPathThisUser()
        {
            // This path always uses the current user's folder when no absolute path is set,
            // whatever useAllUsersPath says. This keeps advisor data per user even when shared
            // data goes to the all-users folder.
            String tempPath = string.Empty;

            if (StringUtilJN.length(this.getCommonPathAbsolute()) > 0)
            {
                tempPath = this.getCommonPathAbsolute() + this.getCommonPathRelative();
            }
            else
            {
                tempPath = this.getSpecialFolderApplDataPathThisUser() + this.getCommonPathRelative();
            }

            // The folder is created only when the application context asks for folder creation.
            // Otherwise the path is only computed and may not exist.
            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(tempPath);
            }

            // The separator check comes after folder creation, so a relative path without a
            // trailing separator still yields a usable base for appending subfolders.
            if (!tempPath.EndsWith(FileUtilJN.SEPARATOR))
            {
                tempPath = tempPath + FileUtilJN.SEPARATOR;
            }

            return tempPath;
        }

        /// <summary>
        /// Setzt CountColumnsToReadVALNENO.
        /// </summary>
        /// <param name="value">CountColumnsToReadVALNENO.</param>
        public void getCountColumnsToReadVALNENO(int value)
        {
            // This stores the value even though the method is named like a getter. The value is
            // the column count read from the BAV Kuerzungsmodell file, starting at 38.
            this.countColumnsToReadVALNENO = value;
        }

        /// <summary>
        /// GetCountColumnsToReadVALNENO.
        /// </summary>
        /// <returns>GetCountColumnsToReadVALNENO.</returns>
        public int getCountColumnsToReadVALNENO()
        {
            return this.countColumnsToReadVALNENO;
        }

        /// <summary>
        /// Das Datum des aktuell gültigen Rechtsstands.
        /// </summary>
        /// <returns>Datum des Rechtsstands.</returns>
        public DateTimeJN getDatumRechtsstand()
        {
            // The default is 1 July 2019, and getDatumRechtsstandNeu defaults to 1 January 2020.
            // The configuration normally overrides both.
            return this.datumRechtsstand;
        }

        /// <summary>
        /// Das Datum des neuen Rechtsstands.
        /// </summary>
        /// <returns>Datum des neuen Rechtsstands.</returns>
        public DateTimeJN getDatumRechtsstandNeu()
        {
            return this.datumRechtsstandNeu;
        }

        /// <summary>
        /// Liefert die Standard-Produktvariante als int.
        /// </summary>
        /// <returns>Standard-Produktvariante.</returns>
        public int getDefaultProduktVariante()
        {
            // The default is 1, which getDefaultProduktVariante_Enum maps to Hybrid_70_30_0.
            return this.defaultProduktVariante;
        }

        /// <summary>
        /// Liefert die Standard-Produktvariante (als Enum).
        /// </summary>
        /// <returns>Standard-Produktvariante.</returns>
        public ProduktVariante getDefaultProduktVariante_Enum()
        {
            // Hybrid_70_30_0 is the default result. Any stored number outside 1 to 6, including 0
            // or a negative value, maps to it silently instead of raising an error.
            ProduktVariante tempEnum = ProduktVariante.Hybrid_70_30_0;

            // The integer codes here have to match the values accepted by
            // setDefaultProduktVariante and stored in the configuration. Renumbering the enum does
            // not change this mapping.
            switch (this.getDefaultProduktVariante())
            {
                case 1:
                    tempEnum = ProduktVariante.Hybrid_70_30_0;
                    break;
                case 2:
                    tempEnum = ProduktVariante.Hybrid_90_0_10;
                    break;
                case 3:
                    tempEnum = ProduktVariante.Fondspolice100;
                    break;
                case 4:
                    tempEnum = ProduktVariante.Hybrid_90_0_10_63;
                    break;
                case 5:
                    tempEnum = ProduktVariante.Hybrid_100_0_0;
                    break;
                case 6:
                    tempEnum = ProduktVariante.Hybrid_95_5_0;
                    break;
            }

            return tempEnum;
        }

        /// <summary>
        /// GetDefaultSettings.
        /// </summary>
        /// <returns>GetDefaultSettings.</returns>
        public DefaultSettings getDefaultSettings()
        {
            return this.defaultSettings;
        }

        /// <summary>
        /// Liefert den Dateinamen vom zu verwendenden Beratungsprotokoll (Vorlage).
        /// </summary>
        /// <returns>Der Dateiname des zu verwendenden Beratungsprotokoll (Vorlage).</returns>
        public string getFilenameBeratunsgprotokollVorlage()
        {
            return this.filenameBeratunsgprotokollVorlage;
        }

        /// <summary>
        /// Liefert den Dateinamen vom zu verwendenden Erstinformationen (Vorlage).
        /// </summary>
        /// <returns>Der Dateiname des zu verwendenden Erstinformationen (Vorlage).</returns>
        public string getFilenameErstinformationenVorlage()
        {
            return this.filenameErstinformationenVorlage;
        }

        /// <summary>
        /// Liefert den Dateinamen vom zu verwendenden Hilfedatei.
        /// </summary>
        /// <returns>Der Dateiname der zu verwendenden Hilfedatei.</returns>
        public string getFilenameHilfe()
        {
            return this.filenameHilfe;
        }

        /// <summary>
        /// Beispieltext des zu verwendenden Impressums (Vorlage).
        /// </summary>
        /// <returns>Beispieltext des zu verwendenden Impressums (Vorlage).</returns>
        public string getImpressumText()
        {
            return this.impressumText;
        }

        /// <summary>
        /// Liefert den InfoButtonText.
        /// </summary>
        /// <returns>InfoButtonText.</returns>
        public string getInfoButtonText()
        {
            return this.infoButtonText;
        }

        /// <summary>
        /// Liefert den InfoButtonText2.
        /// </summary>
        /// <returns>InfoButtonText2.</returns>
        public string getInfoButtonText2()
        {
            return this.infoButtonText2;
        }

        /// <summary>
        /// Beispieltext des zu verwendenden Laufzeitendehinweis (Vorlage).
        /// </summary>
        /// <returns>Beispieltext des zu verwendenden Laufzeitendehinweises (Vorlage).</returns>
        public string getInfoLaufzeitende()
        {
            // The text has placeholders {0} and {2}, and infoLaufzeitOK has {0} and {1}. Callers
            // format them with the application name and the dates in those positions, so a changed
            // text must keep the same indices.
            return this.infoLaufzeitende;
        }

        /// <summary>
        /// Beispieltext des zu verwendenden Laufzeithinweises (Vorlage).
        /// </summary>
        /// <returns>Beispieltext des zu verwendenden Laufzeithinweises (Vorlage).</returns>
        public string getInfoLaufzeitOK()
        {
            // {0} is the application name and {1} the date until which this version can be used.
            return this.infoLaufzeitOK;
        }

        /// <summary>
        /// Flag regelt, ob die Applikation als "Online-Shop-Variante" ausgelegt ist.
        /// </summary>
        /// <returns>ApplicationSettings.isOnlineShop.</returns>
        public bool getIsOnlineShop()
        {
            return this.isOnlineShop;
        }

        /// <summary>
        /// GetIsTextControlReadOnly.
        /// </summary>
        /// <returns>GetIsTextControlReadOnly.</returns>
        public bool getIsTextControlReadOnly()
        {
            return this.isTextControlReadOnly;
        }

        /// <summary>
        /// GetIsVoreinstellungenAllgemein.
        /// </summary>
        /// <returns>GetIsVoreinstellungenAllgemein.</returns>
        public bool getIsVoreinstellungenAllgemein()
        {
            return this.isVoreinstellungenAllgemein;
        }

        /// <summary>
        /// getKlasseCalc_VersorgungswegBeitragsentlastung_ Mapper.
        /// </summary>
        /// <returns>getKlasseCalc_VersorgungswegBeitragsentlastung_ Mapper.</returns>
        public ClassReference getKlasse_Calc_VersorgungswegBeitragsentlastung_Mapper()
        {
            return this.classCalcVersorgungswegBeitragsentlastungMapper;
        }

        /// <summary>
        /// Gibt die Major-Version für die Testlizenz zurück.
        /// </summary>
        /// <returns>Lizenzmajorversion.</returns>
        public int getLicenseAppMajorVersion()
        {
            return this.licenseAppMajorVersion;
        }

        /// <summary>
        /// Gibt die Minor-Version für die Testlizenz zurück (z.B. 0 für xxx.0.0.0).
        /// </summary>
        /// <returns>Lizenzminorversion.</returns>
        public int getLicenseAppMinorVersion()
        {
            return this.licenseAppMinorVersion;
        }

        /// <summary>
        /// Die EVAL-Eval-Lizensschlüssel.
        /// </summary>
        /// <returns>EVAL-Eval-Lizensschlüssel.</returns>
        public string getLicenseEvalKey()
        {
            return this.licenseEvalKey;
        }

        /// <summary>
        /// Die eindeutige Lizenz-GUID.
        /// </summary>
        /// <returns>Lizenz-GUID.</returns>
        public string getLicenseGUID()
        {
            return this.licenseGuid;
        }

        /// <summary>
        /// Der Lizenzschlüssel.
        /// </summary>
        /// <returns>Lizenzschlüssel.</returns>
        public string getLicenseKey()
        {
            return this.licenseKey;
        }

        /// <summary>
        /// Gibt die eindeutige Lizenz-Produkt-ID zurück.
        /// </summary>
        /// <returns>Lizenzproduktid.</returns>
        public int getLicenseProductID()
        {
            return this.licenseProductId;
        }

        /// <summary>
        /// Liefert den Applikationsnamen für den Lizenzprüfungshinweis zurück.
        /// <para />
        /// Ist keiner gesetzt, wird "des " + Applikationsname geliefert.
        /// </summary>
        /// <returns>Applikationsname für den Lizenzprüfungshinweis .</returns>
        public string getLizenzApplicationName()
        {
            // Only the exact empty string triggers the fallback. A null value is returned
            // unchanged. Example: with applicationName "RentenPlaner" and nothing set, the result
            // is "des RentenPlaner".
            if (this.lizenzApplicationName == string.Empty)
            {
                return "des " + this.applicationName;
            }
            else
            {
                return this.lizenzApplicationName;
            }
        }

        /// <summary>
        /// Das Ende der Lizenzlaufzeit.
        /// </summary>
        /// <returns>Lizenzlaufzeitende.</returns>
        public DateTimeJN getLizenzLaufzeitEnde()
        {
            // The default end date is 36 months before the calculation date of the application
            // context, fixed when the object is created. Without a configured end date, the
            // licence therefore counts as expired.
            return this.lizenzLaufzeitEnde;
        }

        /// <summary>
        /// Gibt die maximale Anzahl von Tagen der Bewertungslizenz zurück.
        /// </summary>
        /// <returns>Anzahl von Tagen für die Bewertungslizenz.</returns>
        public int getMaxNrOfDaysForEvaluation()
        {
            // The default evaluation period is 30 days.
            return this.maxNrOfDaysForEvaluation;
        }

        /// <summary>
        /// Gibt die Mindestlaufzeit bei Basisrente zurück (normalerweise 2 von 12 Jahren,
        /// auf Wunsch auch 12 von 12 Jahren).
        /// </summary>
        /// <returns>MinLaufzeitBasisrente.</returns>
        public int getMinLaufzeitBasisrente()
        {
            // There is no default; the field stays at 0 until the configuration sets it.
            return this.minLaufzeitBasisrente;
        }

        /// <summary>
        /// Gibt die Mindestlaufzeit bei BAV zurück (normalerweise 4 Jahre,
        /// auf Wunsch auch 3 Jahre).
        /// </summary>
        /// <returns>MinLaufzeitBAV.</returns>
        public int getMinLaufzeitBAV()
        {
            // There is no default; the field stays at 0 until the configuration sets it.
            return this.minLaufzeitBAV;
        }

        /// <summary>
        /// Gibt des Produktbezeichnung für die Basisrente - 
        /// auf Wunsch auch anders, z.B. Rürup-Rente - zurück.
        /// </summary>
        /// <returns>Bezeichnung für die Basisrente - default 'Basisrente'.</returns>
        public string getNameBasisrente()
        {
            return this.nameBasisrente;
        }

        /// <summary>
        /// Liefert den Beispiel NavLogoLink als Referenz.
        /// <para />
        /// Beispiel-NavLogoLink.
        /// </summary>
        /// <returns>URL des Anbieters.</returns>
        public string getNavLogoLink()
        {
            return this.navLogoLink;
        }

        /// <summary>
        /// Der Pfad einer Auswertungstabellen-Vorlage.
        /// </summary>
        /// <returns>Pfad der Auswertungstabellen-Vorlage.</returns>
        public string getPathAuswertungTabellenVorlage(string fileName)
        {
            // fileName is appended directly to the templates folder. It must not start with a
            // separator and may include subfolders.
            string fileNameAuswertungTabelle = this.getCommonPathTemplates() + fileName;

            return fileNameAuswertungTabelle;
        }

        /// <summary>
        /// Der Ausgabepfad des Beratungsprotokolls.
        /// </summary>
        /// <returns>Beratungsprotokoll-Ausgabepfad.</returns>
        public string getPathBeratunsgprotokollVorlage()
        {
            // The file name comes from the configured template name, so changing
            // filenameBeratunsgprotokollVorlage changes which template file is read.
            string filenameBeratungsprotokoll = this.getCommonPathTemplates() + this.getFilenameBeratunsgprotokollVorlage();

            return filenameBeratungsprotokoll;
        }

        /// <summary>
        /// Der Ausgabepfad der Erstinformationen.
        /// </summary>
        /// <returns>Erstinformationen-Ausgabepfad.</returns>
        public string getPathErstinformationenVorlage()
        {
            string filenameErstinformationen = this.getCommonPathTemplates() + this.getFilenameErstinformationenVorlage();

            return filenameErstinformationen;
        }

        /// <summary>
        /// PflichtfelderText.
        /// </summary>
        /// <returns>PflichtfelderText.</returns>
        public string getPflichtfelderText()
        {
            return this.pflichtfelderText;
        }

        /// <summary>
        /// Gibt die Programmkennung (der Software) an.
        /// </summary>
        /// <returns>Programmkennung der Software.</returns>
        public Programmkennung getProgrammkennung()
        {
            // There is no default; it keeps the type's default value until set.
            return this.programmkennung;
        }

        /// <summary>
        /// Der Pfad der Proxy-Einstellungsdatei.
        /// </summary>
        /// <returns>ProxySettingsFilePath.</returns>
        public string getProxySettingsFilePath()
        {
            return this.proxySettingsFilePath;
        }

        /// <summary>
        /// GetSetzungAnsparjahre.
        /// </summary>
        /// <returns>GetSetzungAnsparjahre.</returns>
        public SetzungAnsparjahre getSetzungAnsparjahre()
        {
            return this.setzungAnsparjahre;
        }

        /// <summary>
        /// Liefert den Anwendungsdatenpfad für alle Benutzer,
        /// <para />
        /// welcher normalerweise den Windows-All-Users-Anwendungsdatenpfad 
        /// repräsentiert. Bsp. "%DOCUMENTS_AND_SETTINGS%\All Users\Anwendungsdaten"
        /// </summary>
        /// <returns>Anwendungsdatenpfad für alle Benutzer.</returns>
        public string getSpecialFolderApplDataPathAllUsers()
        {
            // The default is the FileUtilJN common application-data folder. The common path is
            // appended to it directly, so the value must end in a separator.
            return this.specialFolderApplDataPathAllUsers;
        }

        /// <summary>
        /// Setzt den Anwendungsdatenpfad für alle Benutzer.
        /// </summary>
        /// <param name="value">Anwendungsdatenpfad für alle Benutzer.</param>
        public void setSpecialFolderApplDataPathAllUsers(string value)
        {
            this.specialFolderApplDataPathAllUsers = value;
        }

        /// <summary>
        /// Liefert den Anwendungsdatenpfad für den aktuellen Benutzer,
        /// <para />
        /// welcher normalerweise den lokalen Windows-Anwendungsdatenpfad 
        /// des Benutzers repräsentiert.
        /// </summary>
        /// <returns>Anwendungsdatenpfad für den aktuellen Benutzer.</returns>
        public string getSpecialFolderApplDataPathThisUser()
        {
            // The default is the FileUtilJN local application-data folder. Like the all-users
            // path, it must end in a separator.
            return this.specialFolderApplDataPathThisUser;
        }

        /// <summary>
        /// Setzt den Anwendungsdatenpfad für den aktuellen Benutzer.
        /// </summary>
        /// <param name="value">Anwendungsdatenpfad für den aktuellen Benutzer.</param>
        public void setSpecialFolderApplDataPathThisUser(string value)
        {
            this.specialFolderApplDataPathThisUser = value;
        }

        /// <summary>
        /// Der Stand der Ratingdaten Basisrente.
        /// </summary>
        /// <returns>StandRatingDatenBasisrente.</returns>
        public DateTimeJN getStandRatingDatenBasisrente()
        {
            return this.standRatingDatenBasisrente;
        }

        /// <summary>
        /// Der Stand der Ratingdaten BAV.
        /// </summary>
        /// <returns>StandRatingDatenBAV.</returns>
        public DateTimeJN getStandRatingDatenBAV()
        {
            return this.standRatingDatenBAV;
        }

        /// <summary>
        /// Der Stand der Ratingdaten Privat.
        /// </summary>
        /// <returns>StandRatingDatenPrivat.</returns>
        public DateTimeJN getStandRatingDatenPrivat()
        {
            return this.standRatingDatenPrivat;
        }

        /// <summary>
        /// Der Stand der Ratingdaten Riester.
        /// </summary>
        /// <returns>StandRatingDatenRiester.</returns>
        public DateTimeJN getStandRatingDatenRiester()
        {
            return this.standRatingDatenRiester;
        }

        /// <summary>
        /// Gibt den Pfad des Temp-Ordners an (angelegt).
        /// </summary>
        /// <returns>Textstring des Ordners.</returns>
        public String getTempPath()
        {
            // The Temp folder is created on every call, under the same root as Config and Logging.
            String tempPath = this.getCommonPathApplicationData() + "Temp" + FileUtilJN.SEPARATOR;
            FileUtilJN.createFolder(tempPath);
            return tempPath;
        }

        /// <summary>
        /// Liefert die UI-Einstellungen zurück.
        /// </summary>
        /// <returns>UiSettings.</returns>
        public UISettings getUiSettings()
        {
            return this.uiSettings;
        }

        /// <summary>
        /// Liefert den Updatesettings zurück.
        /// </summary>
        /// <returns>Updatesettings.</returns>
        public UpdateSettings getUpdateSettings()
        {
            // There is no default, so this is null until the configuration supplies it.
            return this.updateSettings;
        }

        /// <summary>
        /// Liefert die URL des Anbieters zurück.
        /// </summary>
        /// <returns>URLVorsorge.</returns>
        public string getURLVorsorge()
        {
            return this.urlVorsorge;
        }

        /// <summary>
        /// Liefert die URL des Anlegerprofilfinders.
        /// </summary>
        /// <returns>UrlAPF.</returns>
        public string getUrlAPF()
        {
            return this.urlAPF;
        }

        /// <summary>
        /// Liefert die URL des Garantieschiebers.
        /// </summary>
        /// <returns>UrlGarantieschieber.</returns>
        public string getUrlGarantieschieber()
        {
            return this.urlGarantieschieber;
        }

        /// <summary>
        /// Liefert den ApplicationSettings.urlFAO als Referenz.
        /// <para />
        /// URL.
        /// </summary>
        /// <returns>ApplicationSettings.urlFAO.</returns>
        public string getUrlFAO()
        {
            return this.urlFAO;
        }

        /// <summary>
        /// Liefert die URL SRR.
        /// </summary>
        /// <returns>UrlSRR.</returns>
        public string getUrlSRR()
        {
            return this.urlSRR;
        }

        /// <summary>
        /// Liefert die URL des Lockers.
        /// </summary>
        /// <returns>UrlLocker.</returns>
        public string getUrlLocker()
        {
            return this.urlLocker;
        }

        /// <summary>
        /// GetZahlungsweise.
        /// </summary>
        /// <returns>GetZahlungsweise.</returns>
        public Zahlungsweise getZahlungsweise()
        {
            return this.zahlungsweise;
        }

        /// <summary>
        /// Liefert den zusätzlichen Text für Rentenfonds AST.
        /// </summary>
        /// <returns>ZusatzTextRentenfondsAST.</returns>
        public string getZusatzTextRentenfondsAST()
        {
            return this.zusatzTextRentenfondsAst;
        }

        /// <summary>
        /// IsAnredeVornameNameAnzeigen.
        /// </summary>
        /// <returns>IsAnredeVornameNameAnzeigen.</returns>
        public bool isAnredeVornameNameAnzeigen()
        {
            return this.anredeVornameNameAnzeigen;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob nach der Basisrente-Beitragstabelle die
        /// zukünftige Ersparnis von AE8242 auf AE10242 erhöht werden soll.
        /// <para />
        /// Wirkung in BasisrenteBerechnungsModell.berechnungBasisrenteBeitragAE()
        /// </summary>
        /// <returns>
        /// basisrenteMitZukuenftigeErsparnisAltEinkG-Flag (Aktiv / Inaktiv).
        /// </returns>
        public bool isBasisrenteMitZukuenftigeErsparnisAltEinkG()
        {
            return this.basisrenteMitZukuenftigeErsparnisAltEinkG;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die sonstigen Vorsorgeaufwendungen für geschützte 
        /// Berufsgruppen als Absetzbetrag behandelt werden soll.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.berechneVersorgungsaufwendungenJaehrlich()
        /// </summary>
        /// <returns>beitragSonstigeVorsorgeaufwendungenBerufsgruppen-Flag (Aktiv / Inaktiv).</returns>
        public bool isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen()
        {
            return this.beitragSonstigeVorsorgeaufwendungenBerufsgruppen;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob das Maximum der Beiträge bei den sonstigen Vorsorgeaufwendungen,
        /// die auf der Grundlage der Defaultwerte im SVAufwendungModel berechnet wird, als kritischer
        /// Wert im SVAufwendung-Anwendungsfall angezeigt werden soll. Dies betrifft nur den
        /// SVAufwendung-Anwendungsfall ohne Kapitallebensversicherung.
        /// </summary>
        /// <returns>ApplicationSettings.beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert-Flag.</returns>
        public bool isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert()
        {
            return this.beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Rendite in der Ansparphase vom Bruttobetrag einzurechnen ist
        /// oder nicht.
        /// </summary>
        /// <returns>berechnungBruttoRenditeAnsparphase-Flag (Aktiv / Inaktiv).</returns>
        public bool isBerechnungBruttoRenditeAnsparphase()
        {
            return this.berechnungBruttoRenditeAnsparphase;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Rendite als nachschüssig oder als
        /// vorschüssig behandelt werden soll.
        /// </summary>
        /// <returns>berechnungNachschuessig-Flag (Aktiv / Inaktiv).</returns>
        public bool isBerechnungNachschuessig()
        {
            return this.berechnungNachschuessig;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob der Riester-Berufseinsteiger-
        /// bonus gewährt wird.
        /// </summary>
        /// <returns>Berufseinsteigerbonus-Flag (Aktiv / Inaktiv).</returns>
        public bool isGewaehrungRiesterBerufseinsteigerbonus()
        {
            return this.gewaehrungRiesterBerufseinsteigerbonus;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob der BAV-AG-Zuschuss auf die jeweilige
        /// Höhe begrenzt wird.
        /// </summary>
        /// <returns>begrenzungBAVAGZuschussProzentAufMaxSVBeitrag-Flag (Aktiv / Inaktiv).</returns>
        public bool isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag()
        {
            return this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
        }

        /// <summary>
        /// Flag zur Überprüfung der Berechnungsart von Beiträgen (unterjährig oder jährig).
        /// </summary>
        /// <returns>BerechnungUnterjaehrig.</returns>
        public bool isBerechnungUnterjaehrig()
        {
            return this.berechnungUnterjaehrig;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob der Absenkungsbetrag bei BAV-Deckungskapital
        /// und private Vorsorgeaufwendungen bewertet wird.
        /// </summary>
        /// <returns>beruecksichtigungAbsenkungVorsorgeaufwendungen-Flag (Aktiv / Inaktiv).</returns>
        public bool isBeruecksichtigungAbsenkungVorsorgeaufwendungen()
        {
            return this.beruecksichtigungAbsenkungVorsorgeaufwendungen;
        }

        /// <summary>
        /// Gets beschraenkungSparleistungAufHoechstbeitrag.
        /// </summary>
        /// <returns>hasBeschraenkungSparleistungAufHoechstbeitrag-Flag (Aktiv / Inaktiv).</returns>
        public bool isBeschraenkungSparleistungAufHoechstbeitrag()
        {
            return this.beschraenkungSparleistungAufHoechstbeitrag;
        }

        /// <summary>
        /// Flag to calculate unterjährig over Bruttobetrag.
        /// </summary>
        /// <returns>BIOViaBrutto.</returns>
        public bool isBIOViaBrutto()
        {
            return this.bioViaBrutto;
        }

        /// <summary>
        /// IsCheckFontSize.
        /// </summary>
        /// <returns>IsCheckFontSize.</returns>
        public bool isCheckFontSize()
        {
            return this.checkFontSize;
        }

        /// <summary>
        /// Flag regelt, ob nach negativen Werten bei den Gesetzlichen Beiträge geprüft wird.
        /// <para />
        /// Wirkung in BasisrenteVorsorgeaufwendungenGesetzlichBerechnungsModell.
        /// BasisrenteVorsorgeaufwendungenGesetzlichBerechnungsModell()
        /// </summary>
        /// <returns>
        /// Boolean.
        /// </returns>
        public bool isErmittlungNegativerWert()
        {
            return this.ermittlungNegativerWert;
        }

        /// <summary>
        /// IsHasNavigation.
        /// </summary>
        /// <returns>HasNavigation.</returns>
        public bool isHasNavigation()
        {
            return this.hasNavigation;
        }

        /// <summary>
        /// IsHasSingleProgramModul.
        /// </summary>
        /// <returns>HasSingleProgramModul.</returns>
        public bool isHasSingleProgramModul()
        {
            return this.hasSingleProgramModul;
        }

        /// <summary>
        /// IsHatBAVEheGattenBeratung.
        /// </summary>
        /// <returns>HatBAVEheGattenBeratung.</returns>
        public bool isHatBAVEheGattenBeratung()
        {
            return this.hatBavEheGattenBeratung;
        }

        /// <summary>
        /// IsHatDetailInfoButtons.
        /// </summary>
        /// <returns>IsHatDetailInfoButtons.</returns>
        public bool isHatDetailInfoButtons()
        {
            return this.hatDetailInfoButtons;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Software einen "Internen Update"-Vorgang macht
        /// (normalerweise deaktiviert für Produktivsysteme).
        /// </summary>
        /// <returns>hatInternesUpdate-Flag (Aktiv / Inaktiv).</returns>
        public bool isHatInternesUpdate()
        {
            return this.hatInternesUpdate;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Software das Modul Kundenverwaltung einblendet
        /// (normalerweise deaktiviert für Produktivsysteme).
        /// </summary>
        /// <returns>hatKundenverwaltung-Flag (Aktiv / Inaktiv).</returns>
        public bool isHatKundenverwaltung()
        {
            return this.hatKundenverwaltung;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Software den TarifFinder einblendet
        /// (normalerweise deaktiviert für Produktivsysteme).
        /// </summary>
        /// <returns>hatTarifFinder-Flag (Aktiv / Inaktiv).</returns>
        public bool isHatTarifFinder()
        {
            return this.hatTarifFinder;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Software das Modul Unternehmen einblendet
        /// (normalerweise deaktiviert für reine Offline-Systeme).
        /// </summary>
        /// <returns>hatUnternehmensverwaltung-Flag (Aktiv / Inaktiv).</returns>
        public bool isHatUnternehmensverwaltung()
        {
            return this.hatUnternehmensverwaltung;
        }

        /// <summary>
        /// IsIgnoreUnisexRentenEndeDatumRiesterBestand.
        /// </summary>
        /// <returns>IsIgnoreUnisexRentenEndeDatumRiesterBestand.</returns>
        public bool isIgnoreUnisexRentenEndeDatumRiesterBestand()
        {
            return this.ignoreUnisexRentenEndeDatumRiesterBestand;
        }

        /// <summary>
        /// Wird kein Datum bestätigt, wird der Standardsatz 
        /// <li>Sterbetafel = Starr
        /// <li>Rechnungszins=1,75%
        /// <li>Gehaltssteigerung=0 verwendet.
        /// </summary>
        /// <returns>True oder False.</returns>
        public bool isLebenserwartungDefaultStarr()
        {
            return this.lebenserwartungDefaultStarr;
        }

        /// <summary>
        /// IsLizenzShowYear.
        /// </summary>
        /// <returns>LizenzShowYear.</returns>
        public bool isLizenzShowYear()
        {
            return this.lizenzShowYear;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Versionsnummer in der Unternehmenslizenz verwendet werden 
        /// soll. Ansonsten wird die Majorversion und Minorversion nicht verwendet.
        /// </summary>
        /// <returns>true oder false.</returns>
        public bool isLizenzUseVersionNumber()
        {
            return this.lizenzUseVersionNumber;
        }

        /// <summary>
        /// Flag regelt, ob die Mindestauszahlung des Kapitalwertes ausgewiesen werden soll.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.ermittleVersorgungsaufwendungen()
        /// </summary>
        /// <returns>
        /// mindestauszahlungKapitalwert-Flag (Aktiv / Inaktiv).
        /// </returns>
        public bool isMindestauszahlungKapitalwert()
        {
            return this.mindestauszahlungKapitalwert;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Software (PortableVersion, Single-Gesellschaft) 
        /// im Standalone-Unternehmen-Modus läuft.
        /// </summary>
        /// <returns>VorgabenModel.standaloneUnternehmen.</returns>
        public bool isStandaloneUnternehmen()
        {
            return this.standaloneUnternehmen;
        }

        /// <summary>
        /// IsUseAllUsersPath.
        /// </summary>
        /// <returns>UseAllUsersPath.</returns>
        public bool isUseAllUsersPath()
        {
            return this.useAllUsersPath;
        }

        /// <summary>
        /// Flag regelt, ob der Erhöhungsbetrag Grundfreibetrag in voller Höhe verwendet wird.
        /// <para />
        /// Wird verwendet bei Variante1 Kompatibilität.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.ermittleVersorgungsaufwendungen()
        /// </summary>
        /// <returns>
        /// useErhoehungGrundfreibetrag-Flag (Aktiv / Inaktiv).
        /// </returns>
        public bool isUseErhoehungGrundfreibetrag()
        {
            return this.useErhoehungGrundfreibetrag;
        }

        /// <summary>
        /// IsUseHatMaximaleSparleistungBasisrente.
        /// </summary>
        /// <returns>UseHatMaximaleSparleistungBasisrente.</returns>
        public bool isUseHatMaximaleSparleistungBasisrente()
        {
            return this.useHatMaximaleSparleistungBasisrente;
        }

        /// <summary>
        /// IsUseHatMaximaleSparleistungBAV.
        /// </summary>
        /// <returns>UseHatMaximaleSparleistungBAV.</returns>
        public bool isUseHatMaximaleSparleistungBAV()
        {
            return this.useHatMaximaleSparleistungBAV;
        }

        /// <summary>
        /// IsUseImmoFondsBeiVariante3.
        /// </summary>
        /// <returns>UseImmoFondsBeiVariante3.</returns>
        public bool isUseImmoFondsBeiVariante3()
        {
            return this.useImmoFondsBeiVariante3;
        }

        /// <summary>
        /// IsUseInvestmentFonds1_AST.
        /// </summary>
        /// <returns>UseInvestmentFonds1_AST.</returns>
        public bool isUseInvestmentFonds1_AST()
        {
            return this.useInvestmentFonds1AST;
        }

        /// <summary>
        /// IsUseInvestmentFonds2_AST.
        /// </summary>
        /// <returns>UseInvestmentFonds2_AST.</returns>
        public bool isUseInvestmentFonds2_AST()
        {
            return this.useInvestmentFonds2AST;
        }

        /// <summary>
        /// IsUseInvestmentFonds3_AST.
        /// </summary>
        /// <returns>UseInvestmentFonds3_AST.</returns>
        public bool isUseInvestmentFonds3_AST()
        {
            return this.useInvestmentFonds3AST;
        }

        /// <summary>
        /// IsUseInvestmentFonds4_AST.
        /// </summary>
        /// <returns>UseInvestmentFonds4_AST.</returns>
        public bool isUseInvestmentFonds4_AST()
        {
            return this.useInvestmentFonds4AST;
        }

        /// <summary>
        /// IsUseOnlyGivenRentenbedarfInProzent.
        /// </summary>
        /// <returns>UseOnlyGivenRentenbedarfInProzent.</returns>
        public bool isUseOnlyGivenRentenbedarfInProzent()
        {
            return this.useOnlyGivenRentenbedarfInProzent;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Minimumauszahlung in der Anzeige und im 
        /// Report enthalten ist.
        /// </summary>
        /// <returns>useRuhestandsbedarfDetailliert-Flag (Aktiv / Inaktiv).</returns>
        public bool isUseRuhestandsbedarfDetailliert()
        {
            return this.useRuhestandsbedarfDetailliert;
        }

        /// <summary>
        /// Flag zur Nutzung des Versicherungsbeginn.
        /// </summary>
        /// <returns>ApplicationSettings.useVersicherungsbeginn.</returns>
        public bool isUseVersicherungsbeginn()
        {
            return this.useVersicherungsbeginn;
        }

        /// <summary>
        /// ApplicationSettings.versicherungsbeginnThresholdDaysNextMonth.
        /// </summary>
        /// <returns>ApplicationSettings.versicherungsbeginnThresholdDaysNextMonth.</returns>
        public int getVersicherungsbeginnThresholdDaysNextMonth()
        {
            // The default is 3 days.
            return this.versicherungsbeginnThresholdDaysNextMonth;
        }

        /// <summary>
        /// Gibt das Flag zurück, ob die Versorgungslücke ausgewertet wird.
        /// </summary>
        /// <returns>useVersorgungsluecke-Flag (Aktiv / Inaktiv).</returns>
        public bool isUseVersorgungsluecke()
        {
            return this.useVersorgungsluecke;
        }

        /// <summary>
        /// Annahme des Arbeitgebers Anteils zu den Krankenkassen im Vergleich zu Arbeitnehmer.
        /// </summary>
        /// <returns>IsBeitraegeKvAufBavRenteGeschaetzt.</returns>
        public bool isBeitraegeKvAufBavRenteGeschaetzt()
        {
            // This flag decides whether the factor returned by
            // getFaktorBeitraegeKvAufBavRenteGeschaetzt is applied.
            return this.beitraegeKvAufBavRenteGeschaetzt;
        }

        /// <summary>
        /// Annahme des Arbeitgebers Anteils zu den Krankenkassen im Vergleich zu Arbeitnehmer.
        /// </summary>
        /// <returns>getFaktorBeitraegeKvAufBavRenteGeschaetzt.</returns>
        public decimal getFaktorBeitraegeKvAufBavRenteGeschaetzt()
        {
            // The default is 0.5, which means the employer's health insurance share is taken as
            // half of the employee's. Example: an employee share of 200 gives 100.
            return faktorBeitraegeKvAufBavRenteGeschaetzt;
        }

        /// <summary>
        /// Setzt das Flag, ob Anrede, Vorname und Name separat angezeigt werden.
        /// </summary>
        /// <param name="value">Boolean-Flag.</param>
        public void setAnredeVornameNameAnzeigen(bool value)
        {
            this.anredeVornameNameAnzeigen = value;
        }

        /// <summary>
        /// Setzt die Applikationsbezeichnung.
        /// </summary>
        /// <param name="value">Applikationsbezeichnung.</param>
        public void setApplicationName(string value)
        {
            this.applicationName = value;
        }

        /// <summary>
        /// Setzt die Anwendung vom Flag ab, ob nach der Basisrente-Beitragstabelle die
        /// zukünftige Ersparnis von AE8242 auf AE10242 erhöht werden soll.
        /// <para />
        /// Wirkung in BasisrenteBerechnungsModell.berechnungBasisrenteBeitragAE()
        /// </summary>
        /// <param name="value">
        /// Flag regelt, ob nach der Basisrente-Beitragstabelle die
        /// zukünftige Ersparnis von AE8242 auf AE10242 erhöht werden soll.
        /// </param>
        public void setBasisrenteMitZukuenftigeErsparnisAltEinkG(bool value)
        {
            this.basisrenteMitZukuenftigeErsparnisAltEinkG = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die sonstigen Vorsorgeaufwendungen für geschützte 
        /// Berufsgruppen als Absetzbetrag behandelt werden soll.
        /// </summary>
        /// <param name="value">beitragSonstigeVorsorgeaufwendungenBerufsgruppen-Flag (Aktiv / Inaktiv).</param>
        public void setBeitragSonstigeVorsorgeaufwendungenBerufsgruppen(bool value)
        {
            this.beitragSonstigeVorsorgeaufwendungenBerufsgruppen = value;
        }

        /// <summary>
        /// Setzt das Flag, ob das Maximum der Beiträge bei den sonstigen 
        /// Vorsorgeaufwendungen, die auf der Grundlage der Defaultwerte im 
        /// SVAufwendungModel berechnet wird, als kritischer Wert im 
        /// SVAufwendung-Anwendungsfall angezeigt werden soll oder nicht.
        /// </summary>
        /// <param name="value">
        /// ApplicationSettings.beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert-Flag.
        /// </param>
        public void setBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert(bool value)
        {
            this.beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Rendite in der Ansparphase vom Bruttobetrag einzurechnen ist
        /// oder nicht.
        /// </summary>
        /// <param name="value">berechnungBruttoRenditeAnsparphase-Flag (Aktiv / Inaktiv).</param>
        public void setBerechnungBruttoRenditeAnsparphase(bool value)
        {
            this.berechnungBruttoRenditeAnsparphase = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Rendite als nachschüssig
        /// oder als vorschüssig behandelt werden soll.
        /// </summary>
        /// <param name="value">Flag.</param>
        public void setBerechnungNachschuessig(bool value)
        {
            this.berechnungNachschuessig = value;
        }

        /// <summary>
        /// Setzt das Flag, ob der Riester-Berufseinsteigerbonus gewährt wird.
        /// <para />
        /// Wirkung in RiesterBerechnungsModell.getGewaehrungBIB()
        /// </summary>
        /// <param name="value">Flag.</param>
        public void setGewaehrungRiesterBerufseinsteigerbonus(bool value)
        {
            this.gewaehrungRiesterBerufseinsteigerbonus = value;
        }

        /// <summary>
        /// Setzt das Flag, ob der BAV-AG-Zuschuss auf die jeweilige Höhe begrenzt wird.
        /// </summary>
        /// <param name="value">Flag.</param>
        public void setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(bool value)
        {
            this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = value;
        }

        /// <summary>
        /// Setzt die Berechnungsbasis.
        /// </summary>
        /// <param name="value">Berechnungsbasis.</param>
        public void setBerechnungsBasis(BerechnungsBasis value)
        {
            this.berechnungsBasis = value;
        }

        /// <summary>
        /// Setzt die Berechnungsvariante.
        /// </summary>
        /// <param name="value">Berechnungsvariante.</param>
        public void setBerechnungsVariante(BerechnungsVariante value)
        {
            this.berechnungsVariante = value;
        }

        /// <summary>
        /// Flag zur Überprüfung der Berechnungsart von Beiträgen (unterjärig oder jährig).
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setBerechnungUnterjaehrig(bool value)
        {
            this.berechnungUnterjaehrig = value;
        }

        /// <summary>
        /// Setzt das Flag, ob der Absenkungsbetrag bei BAV-Deckungskapital
        /// und private Vorsorgeaufwendungen bewertet wird.
        /// </summary>
        /// <param name="value">
        /// beruecksichtigungAbsenkungVorsorgeaufwendungen-Flag (Aktiv / Inaktiv).
        /// </param>
        public void setBeruecksichtigungAbsenkungVorsorgeaufwendungen(bool value)
        {
            this.beruecksichtigungAbsenkungVorsorgeaufwendungen = value;
        }

        /// <summary>
        /// Setzt das SetterHasBeschraenkungSparleistungAufHoechstbeitrag.
        /// </summary>
        /// <param name="value">hasBeschraenkungSparleistungAufHoechstbeitrag-Flag (Aktiv / Inaktiv).</param>
        public void setBeschraenkungSparleistungAufHoechstbeitrag(bool value)
        {
            this.beschraenkungSparleistungAufHoechstbeitrag = value;
        }

        /// <summary>
        /// Flag to calculate unterjährig over Bruttobetrag.
        /// </summary>
        /// <param name="value">BIOViaBrutto.</param>
        public void setBIOViaBrutto(bool value)
        {
            this.bioViaBrutto = value;
        }

        /// <summary>
        /// SetChartService.
        /// </summary>
        /// <param name="value">SetChartService.</param>
        public void setChartService(ClassReference value)
        {
            this.chartService = value;
        }

        /// <summary>
        /// Wenn das Flag gesetzt ist, wird geprüft, ob die Fontgröße für Bildschirm
        /// noch in Ordnung ist.
        /// </summary>
        /// <param name="value">Flag, ob die Fontgröße für Bildschirm noch in Ordnung ist.</param>
        public void setCheckFontSize(bool value)
        {
            this.checkFontSize = value;
        }

        /// <summary>
        /// SetKlasse_Calc_Kapitalprodukte_Mapper.
        /// </summary>
        /// <param name="value">GetKlasse_Calc_Kapitalprodukte.</param>
        public void setClassCalcKapitalprodukteMapper(ClassReference value)
        {
            this.classCalcKapitalprodukteMapper = value;
        }

        /// <summary>
        /// SetKlasse_Calc_VersorgungswegBasisrente_Mapper.
        /// </summary>
        /// <param name="value">GetKlasse_Calc_VersorgungswegBasisrente.</param>
        public void setClassCalcVersorgungswegBasisrenteMapper(ClassReference value)
        {
            this.classCalcVersorgungswegBasisrenteMapper = value;
        }

        /// <summary>
        /// SetKlasse_Calc_VersorgungswegBAV_Mapper.
        /// </summary>
        /// <param name="value">GetKlasse_Calc_VersorgungswegBAV.</param>
        public void setClassCalcVersorgungswegBavMapper(ClassReference value)
        {
            this.classCalcVersorgungswegBavMapper = value;
        }

        /// <summary>
        /// SetKlasse_Calc_VersorgungswegKlassRV_Mapper.
        /// </summary>
        /// <param name="value">GetKlasse_Calc_VersorgungswegKlassRV.</param>
        public void setClassCalcVersorgungswegKlassRVMapper(ClassReference value)
        {
            this.classCalcVersorgungswegKlassRVMapper = value;
        }

        /// <summary>
        /// SetKlasse_Calc_VersorgungswegRiester_Mapper.
        /// </summary>
        /// <param name="value">GetKlasse_Calc_VersorgungswegRiester.</param>
        public void setClassCalcVersorgungswegRiesterMapper(ClassReference value)
        {
            this.classCalcVersorgungswegRiesterMapper = value;
        }

        /// <summary>
        /// SetKlasseRentenbedarfProvider.
        /// </summary>
        /// <param name="value">SetKlasseRentenbedarfProvider.</param>
        public void setClassRentenbedarfProvider(ClassReference value)
        {
            this.classRentenbedarfProvider = value;
        }

        /// <summary>
        /// Setzt den absoluten applikationsunabhängigen Pfad der Common-Ordner.
        /// Enthaltene Umgebungsvariablen werden aufgelöst.
        /// </summary>
        /// <param name="value">Der neue Wert für CommonPathAbsolute.</param>
        public void setCommonPathAbsolute(string value)
        {
            // Environment variables are expanded when the value is stored, not when it is read.
            // Changing a variable afterwards does not affect a value that has already been stored.
            this.commonPathAbsolute = FileUtilJN.resolveEnvironmentVariable(value);
        }

        /// <summary>
        /// Setzt den relativen applikationsunabhängigen Pfad zu den Common-Ordnern.
        /// </summary>
        /// <param name="value">Der neue Wert für CommonPathRelative.</param>
        public void setCommonPathRelative(string value)
        {
            this.commonPathRelative = value;
        }

        /// <summary>
        /// Setzt das aktuelle Datum des aktuell gültigen Rechtsstands von BAAT etc.
        /// </summary>
        /// <param name="value">Testdatum.</param>
        public void setDatumRechtsstand(DateTimeJN value)
        {
            this.datumRechtsstand = value;
        }

        /// <summary>
        /// Setzt das Datum des neuen Rechtsstands von BAAT etc.
        /// </summary>
        /// <param name="value">Testdatum.</param>
        public void setDatumRechtsstandNeu(DateTimeJN value)
        {
            this.datumRechtsstandNeu = value;
        }

        /// <summary>
        /// Setzt die Default-Produktvariante.
        /// </summary>
        /// <param name="value">Default-Produktvariante.</param>
        public void setDefaultProduktVariante(int value)
        {
            this.defaultProduktVariante = value;
        }

        /// <summary>
        /// SetDefaultSettings.
        /// </summary>
        /// <param name="value">SetDefaultSettings.</param>
        public void setDefaultSettings(DefaultSettings value)
        {
            this.defaultSettings = value;
        }

        /// <summary>
        /// Setzt das Flag, ob nach negativen Werten bei den Gesetzlichen Beiträge geprüft wird.
        /// <para />
        /// Wirkung in BasisrenteVorsorgeaufwendungenGesetzlichBerechnungsModell.
        /// BasisrenteVorsorgeaufwendungenGesetzlichBerechnungsModell()
        /// </summary>
        /// <param name="value">Flag, ob der Wert geprüft wird.</param>
        public void setErmittlungNegativerWert(bool value)
        {
            this.ermittlungNegativerWert = value;
        }

        /// <summary>
        /// Setzt den Dateinamen des zu verwendenden Beratungsprotokoll.
        /// </summary>
        /// <param name="value">Der Dateiname des zu verwendenden Beratungsprotokoll.</param>
        public void setFilenameBeratunsgprotokollVorlage(string value)
        {
            this.filenameBeratunsgprotokollVorlage = value;
        }

        /// <summary>
        /// Setzt den Dateinamen des zu verwendenden Erstinformationen.
        /// </summary>
        /// <param name="value">Der Dateiname des zu verwendenden Erstinformationen.</param>
        public void setFilenameErstinformationenVorlage(string value)
        {
            this.filenameErstinformationenVorlage = value;
        }

        /// <summary>
        /// Setzt den Dateinamen der zu verwendenden Hilfedatei.
        /// </summary>
        /// <param name="value">Der Dateiname der zu verwendenden Hilfedatei.</param>
        public void setFilenameHilfe(string value)
        {
            this.filenameHilfe = value;
        }

        /// <summary>
        /// SetHasNavigation.
        /// </summary>
        /// <param name="value">SetHasNavigation.</param>
        public void setHasNavigation(bool value)
        {
            this.hasNavigation = value;
        }

        /// <summary>
        /// SetHasSingleProgramModul.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setHasSingleProgramModul(bool value)
        {
            this.hasSingleProgramModul = value;
        }

        /// <summary>
        /// SetHatBAVEheGattenBeratung.
        /// </summary>
        /// <param name="value">SetHatBAVEheGattenBeratung.</param>
        public void setHatBAVEheGattenBeratung(bool value)
        {
            this.hatBavEheGattenBeratung = value;
        }

        /// <summary>
        /// SetHatDetailInfoButtons.
        /// </summary>
        /// <param name="value">SetHatDetailInfoButtons.</param>
        public void setHatDetailInfoButtons(bool value)
        {
            this.hatDetailInfoButtons = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Software einen "Internen Update"-Vorgang macht
        /// (normalerweise deaktiviert für Produktivsysteme).
        /// </summary>
        /// <param name="value">hatInternesUpdate-Flag (Aktiv / Inaktiv).</param>
        public void setHatInternesUpdate(bool value)
        {
            this.hatInternesUpdate = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Software das Modul KUndenverwaltung einblendet
        /// (normalerweise deaktiviert für Produktivsysteme).
        /// </summary>
        /// <param name="value">hatKundenverwaltung-Flag.</param>
        public void setHatKundenverwaltung(bool value)
        {
            this.hatKundenverwaltung = value;
        }

        /// <summary>
        /// SetHatTarifFinder.
        /// </summary>
        /// <param name="value">SetHatTarifFinder.</param>
        public void setHatTarifFinder(bool value)
        {
            this.hatTarifFinder = value;
        }

        /// <summary>
        /// SetHatUnternehmensverwaltung.
        /// </summary>
        /// <param name="value">SetHatUnternehmensverwaltung.</param>
        public void setHatUnternehmensverwaltung(bool value)
        {
            this.hatUnternehmensverwaltung = value;
        }

        /// <summary>
        /// SetIgnoreUnisexRentenEndeDatumRiesterBestand.
        /// </summary>
        /// <param name="value">SetIgnoreUnisexRentenEndeDatumRiesterBestand.</param>
        public void setIgnoreUnisexRentenEndeDatumRiesterBestand(bool value)
        {
            this.ignoreUnisexRentenEndeDatumRiesterBestand = value;
        }

        /// <summary>
        /// Setzt den Text für die Einfügung im Dokument.
        /// </summary>
        /// <param name="value">Der Text für die Einfügung im Dokument.</param>
        public void setImpressumText(string value)
        {
            this.impressumText = value;
        }

        /// <summary>
        /// Setzt den InfoButtonText.
        /// </summary>
        /// <param name="value">InfoButtonText.</param>
        public void setInfoButtonText(string value)
        {
            this.infoButtonText = value;
        }

        /// <summary>
        /// Setzt den InfoButtonText2.
        /// </summary>
        /// <param name="value">InfoButtonText2.</param>
        public void setInfoButtonText2(string value)
        {
            this.infoButtonText2 = value;
        }

        /// <summary>
        /// Setzt den Text für die Einfügung im Dokument.
        /// </summary>
        /// <param name="value">Der Text für die Einfügung im Dokument.</param>
        public void setInfoLaufzeitende(string value)
        {
            this.infoLaufzeitende = value;
        }

        /// <summary>
        /// Setzt den Text für die Einfügung im Dokument.
        /// </summary>
        /// <param name="value">Der Text für die Einfügung im Dokument.</param>
        public void setInfoLaufzeitOK(string value)
        {
            this.infoLaufzeitOK = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Applikation als "Online-Shop-Variante" ausgelegt ist.
        /// </summary>
        /// <param name="value">ApplicationSettings.isOnlineShop-Flag.</param>
        public void setIsOnlineShop(bool value)
        {
            this.isOnlineShop = value;
        }

        /// <summary>
        /// Gibt an, ob alle TextControls als readonly gesetzt werden sollen.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setIsTextControlReadOnly(bool value)
        {
            this.isTextControlReadOnly = value;
        }

        /// <summary>
        /// Setzt das Flag setIsVoreinstellungenAllgemein.
        /// </summary>
        /// <param name="value">setIsVoreinstellungenAllgemein-Flag.</param>
        public void setIsVoreinstellungenAllgemein(bool value)
        {
            this.isVoreinstellungenAllgemein = value;
        }

        /// <summary>
        /// SetKlasse_Calc_VersorgungswegBeitragsentlastung_Mapper.
        /// </summary>
        /// <param name="value">SetKlasse_Calc_VersorgungswegBeitragsentlastung_Mapper.</param>
        public void setKlasse_Calc_VersorgungswegBeitragsentlastung_Mapper(ClassReference value)
        {
            this.classCalcVersorgungswegBeitragsentlastungMapper = value;
        }

        /// <summary>
        /// Wird kein Datum bestätigt, wird der Standardsatz 
        /// <li>Sterbetafel = Starr
        /// <li>Rechnungszins=1,75%
        /// <li>Gehaltssteigerung=0 verwendet.
        /// </summary>
        /// <param name="value">True oder False - Flag.</param>
        public void setLebenserwartungDefaultStarr(bool value)
        {
            this.lebenserwartungDefaultStarr = value;
        }

        /// <summary>
        /// Setzt die Major-Version für die Testlizenz.
        /// </summary>
        /// <param name="value">Lizenzmajorversion.</param>
        public void setLicenseAppMajorVersion(int value)
        {
            this.licenseAppMajorVersion = value;
        }

        /// <summary>
        /// Setzt die Minor-Version für die Testlizenz (z.B. 0 für xxx.0.0.0).
        /// </summary>
        /// <param name="value">Lizenzminorversion.</param>
        public void setLicenseAppMinorVersion(int value)
        {
            this.licenseAppMinorVersion = value;
        }

        /// <summary>
        /// Setzt den Eval-Lizensschlüssel.
        /// </summary>
        /// <param name="value">Eval-Lizensschlüssel.</param>
        public void setLicenseEvalKey(string value)
        {
            this.licenseEvalKey = value;
        }

        /// <summary>
        /// Setzt den eindeutigen Lizenz-GUID.
        /// </summary>
        /// <param name="value">Lizenz-GUID.</param>
        public void setLicenseGUID(string value)
        {
            this.licenseGuid = value;
        }

        /// <summary>
        /// Setzt den Lizenzschlüssel.
        /// </summary>
        /// <param name="value">Lizenzschlüssel.</param>
        public void setLicenseKey(string value)
        {
            this.licenseKey = value;
        }

        /// <summary>
        /// Setzt die eindeutige Lizenz-Produkt-ID.
        /// </summary>
        /// <param name="value">Lizenzproduktid.</param>
        public void setLicenseProductID(int value)
        {
            this.licenseProductId = value;
        }

        /// <summary>
        /// Setzt den Applikationsnamen für den Lizenzprüfungshinweis.
        /// </summary>
        /// <param name="value">Applikationsname für den Lizenzprüfungshinweis.</param>
        public void setLizenzApplicationName(string value)
        {
            this.lizenzApplicationName = value;
        }

        /// <summary>
        /// Setzt das Ende der Lizenzlaufzeit.
        /// </summary>
        /// <param name="value">Lizenzlaufzeitende.</param>
        public void setLizenzLaufzeitEnde(DateTimeJN value)
        {
            this.lizenzLaufzeitEnde = value;
        }

        /// <summary>
        /// Setzt die Flag, ob die Jahreszahl explizit bei Rechtslage und
        /// Berechnungsdatum ausgewiesen wird.
        /// </summary>
        /// <param name="value">Flag.</param>
        public void setLizenzShowYear(bool value)
        {
            this.lizenzShowYear = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Versionsnummer in der Unternehmenslizenz verwendet werden 
        /// soll. Ansonsten wird die Majorversion und Minorversion nicht verwendet.
        /// </summary>
        /// <param name="value">true oder false.</param>
        public void setLizenzUseVersionNumber(bool value)
        {
            this.lizenzUseVersionNumber = value;
        }

        /// <summary>
        /// Setzt die maximale Anzahl von Tagen der Bewertungslizenz.
        /// </summary>
        /// <param name="value">Anzahl von Tagen für die Bewertungslizenz.</param>
        public void setMaxNrOfDaysForEvaluation(int value)
        {
            this.maxNrOfDaysForEvaluation = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Mindestauszahlung des Kapitalwertes ausgewiesen werden soll.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.ermittleVersorgungsaufwendungen()
        /// </summary>
        /// <param name="value">mindestauszahlungKapitalwert-Flag (Aktiv / Inaktiv).</param>
        public void setMindestauszahlungKapitalwert(bool value)
        {
            this.mindestauszahlungKapitalwert = value;
        }

        /// <summary>
        /// Setzt die Mindestlaufzeit bei der Basisrente (normalerweise 2 von 12 Jahren,
        /// auf Wunsch auch 12 von 12 Jahren).
        /// </summary>
        /// <param name="value">MinLaufzeitBasisrente.</param>
        public void setMinLaufzeitBasisrente(int value)
        {
            this.minLaufzeitBasisrente = value;
        }

        /// <summary>
        /// Setzt die Mindestlaufzeit für BAV (normalerweise 4 Jahre,
        /// auf Wunsch auch 3 Jahre).
        /// </summary>
        /// <param name="value">MinLaufzeitBAV.</param>
        public void setMinLaufzeitBAV(int value)
        {
            this.minLaufzeitBAV = value;
        }

        /// <summary>
        /// Setzt die Produktbezeichnung für die Basisrente.
        /// </summary>
        /// <param name="value">Bezeichnung für die Basisrente - default 'Basisrente'.</param>
        public void setNameBasisrente(string value)
        {
            this.nameBasisrente = value;
        }

        /// <summary>
        /// Setzt die URL des Anbieters.
        /// <para />
        /// Beispiel-NavLogoLink.
        /// </summary>
        /// <param name="value">URL des Anbieters.</param>
        public void setNavLogoLink(string value)
        {
            this.navLogoLink = value;
        }

        /// <summary>
        /// SetPflichtfelderText.
        /// </summary>
        /// <param name="value">SetPflichtfelderText.</param>
        public void setPflichtfelderText(string value)
        {
            this.pflichtfelderText = value;
        }

        /// <summary>
        /// Setzt die Programmkennung (der Software).
        /// </summary>
        /// <param name="value">Programmkennung der Software.</param>
        public void setProgrammkennung(Programmkennung value)
        {
            this.programmkennung = value;
        }

        /// <summary>
        /// Setzung der ProxySettingsFilePath.
        /// </summary>
        /// <param name="value">ProxySettingsFilePath.</param>
        public void setProxySettingsFilePath(string value)
        {
            this.proxySettingsFilePath = value;
        }

        /// <summary>
        /// SetSetzungAnsparjahre.
        /// </summary>
        /// <param name="value">SetSetzungAnsparjahre.</param>
        public void setSetzungAnsparjahre(SetzungAnsparjahre value)
        {
            this.setzungAnsparjahre = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Software (PortableVersion, Single-Gesellschaft) 
        /// im Standalone-Unternehmen-Modus läuft.
        /// </summary>
        /// <param name="value">VorgabenModel.standaloneUnternehmen.</param>
        public void setStandaloneUnternehmen(bool value)
        {
            this.standaloneUnternehmen = value;
        }

        /// <summary>
        /// Setzt das aktuelle Datum des RatingStandBasisrente.
        /// </summary>
        /// <param name="value">Testdatum.</param>
        public void setStandRatingDatenBasisrente(DateTimeJN value)
        {
            this.standRatingDatenBasisrente = value;
        }

        /// <summary>
        /// Setzt das aktuelle Datum des RatingStandBAV.
        /// </summary>
        /// <param name="value">Testdatum.</param>
        public void setStandRatingDatenBAV(DateTimeJN value)
        {
            this.standRatingDatenBAV = value;
        }

        /// <summary>
        /// Setzt das aktuelle Datum des RatingStandPrivat.
        /// </summary>
        /// <param name="value">Testdatum.</param>
        public void setStandRatingDatenPrivat(DateTimeJN value)
        {
            this.standRatingDatenPrivat = value;
        }

        /// <summary>
        /// Setzt das aktuelle Datum des RatingStandRiester.
        /// </summary>
        /// <param name="value">Testdatum.</param>
        public void setStandRatingDatenRiester(DateTimeJN value)
        {
            this.standRatingDatenRiester = value;
        }

        /// <summary>
        /// Setzt die UI-Einstellungen.
        /// </summary>
        /// <param name="value">UiSettings.</param>
        public void setUiSettings(UISettings value)
        {
            this.uiSettings = value;
        }

        /// <summary>
        /// Setzt den updatesettings.
        /// </summary>
        /// <param name="value">updatesettings.</param>
        public void setUpdateSettings(UpdateSettings value)
        {
            this.updateSettings = value;
        }

        /// <summary>
        /// Setzt URLVorsorge.
        /// </summary>
        /// <param name="value">URLVorsorge.</param>
        public void setURLVorsorge(string value)
        {
            this.urlVorsorge = value;
        }

        /// <summary>
        /// SetUrlAPF.
        /// </summary>
        /// <param name="value">SetUrlAPF.</param>
        public void setUrlNEU(string value)
        {
            this.urlAPF = value;
        }

        /// <summary>
        /// SetUrlGarantieschieber.
        /// </summary>
        /// <param name="value">SetUrlGarantieschieber.</param>
        public void setUrlGarantieschieber(string value)
        {
            this.urlGarantieschieber = value;
        }

        /// <summary>
        /// Setzt den ApplicationSettings.urlFAO als Referenz.
        /// <para />
        /// URL.
        /// </summary>
        /// <param name="value">ApplicationSettings.urlFAO.</param>
        public void setUrlFAO(string value)
        {
            this.urlFAO = value;
        }

        /// <summary>
        /// SetUrlLocker.
        /// </summary>
        /// <param name="value">SetUrlLocker.</param>
        public void setUrlLocker(string value)
        {
            this.urlLocker = value;
        }

        /// <summary>
        /// Das Flag, wann UseAllUsersPath verwendet wird.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setUseAllUsersPath(bool value)
        {
            this.useAllUsersPath = value;
        }

        /// <summary>
        /// Flag regelt, ob der Erhöhungsbetrag Grundfreibetrag in voller Höhe verwendet wird.
        /// <para />
        /// Wird verwendet bei Variante1 Kompatibilität.
        /// <para />
        /// Wirkung in SonstigeVorsorgeaufwendungenBerechnungsModell.ermittleVersorgungsaufwendungen()
        /// </summary>
        /// <param name="value">
        /// useErhoehungGrundfreibetrag-Flag (Aktiv / Inaktiv).
        /// </param>
        public void setUseErhoehungGrundfreibetrag(bool value)
        {
            this.useErhoehungGrundfreibetrag = value;
        }

        /// <summary>
        /// Das Flag, wann UseHatMaximaleSparleistungBasisrente verwendet wird.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setUseHatMaximaleSparleistungBasisrente(bool value)
        {
            this.useHatMaximaleSparleistungBasisrente = value;
        }

        /// <summary>
        /// Das Flag, wann UseHatMaximaleSparleistungBAV verwendet wird.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setUseHatMaximaleSparleistungBAV(bool value)
        {
            this.useHatMaximaleSparleistungBAV = value;
        }

        /// <summary>
        /// Setzt das Flag, wann die in VerwendetImmfondsBeiVariante3 verwendet wird.
        /// </summary>
        /// <param name="value">VerwendetImmfondsBeiVariante3.</param>
        public void setUseImmoFondsBeiVariante3(bool value)
        {
            this.useImmoFondsBeiVariante3 = value;
        }

        /// <summary>
        /// Setzt das Flag, ob der InvestmentFonds1_AST verwendet werden soll.
        /// </summary>
        /// <param name="value">InvestmentFonds1_AST-Flag.</param>
        public void setUseInvestmentFonds1_AST(bool value)
        {
            this.useInvestmentFonds1AST = value;
        }

        /// <summary>
        /// Das Flag, wann UseInvestmentFonds2_AST verwendet wird.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setUseInvestmentFonds2_AST(bool value)
        {
            this.useInvestmentFonds2AST = value;
        }

        /// <summary>
        /// Das Flag, wann UseInvestmentFonds3_AST verwendet wird.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setUseInvestmentFonds3_AST(bool value)
        {
            this.useInvestmentFonds3AST = value;
        }

        /// <summary>
        /// Das Flag, wann UseInvestmentFonds4_AST verwendet wird.
        /// </summary>
        /// <param name="value">Boolean.</param>
        public void setUseInvestmentFonds4_AST(bool value)
        {
            this.useInvestmentFonds4AST = value;
        }

        /// <summary>
        /// SetUseOnlyGivenRentenbedarfInProzent.
        /// </summary>
        /// <param name="value">SetUseOnlyGivenRentenbedarfInProzent.</param>
        public void setUseOnlyGivenRentenbedarfInProzent(bool value)
        {
            this.useOnlyGivenRentenbedarfInProzent = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Minimumauszahlung in der Anzeige und im Report enthalten ist.
        /// </summary>
        /// <param name="value">useRuhestandsbedarfDetailliert-Flag (Aktiv / Inaktiv).</param>
        public void setUseRuhestandsbedarfDetailliert(bool value)
        {
            this.useRuhestandsbedarfDetailliert = value;
        }

        /// <summary>
        /// Flag zur Nutzung des Versicherungsbeginn.
        /// </summary>
        /// <param name="value">ApplicationSettings.useVersicherungsbeginn.</param>
        public void setUseVersicherungsbeginn(bool value)
        {
            this.useVersicherungsbeginn = value;
        }

        /// <summary>
        /// ApplicationSettings.versicherungsbeginnThresholdDaysNextMonth.
        /// </summary>
        /// <param name="value">ApplicationSettings.versicherungsbeginnThresholdDaysNextMonth.</param>
        public void setVersicherungsbeginnThresholdDaysNextMonth(int value)
        {
            this.versicherungsbeginnThresholdDaysNextMonth = value;
        }

        /// <summary>
        /// Setzt das Flag, ob die Versorgungslücke ausgewertet wird.
        /// </summary>
        /// <param name="value">useVersorgungsluecke-Flag (Aktiv / Inaktiv).</param>
        public void setUseVersorgungsluecke(bool value)
        {
            this.useVersorgungsluecke = value;
        }

        /// <summary>
        /// Annahme des Arbeitgebers Anteils zu den Krankenkassen im Vergleich zu Arbeitnehmer.
        /// </summary>
        /// <param name="value">value.</param>
        public void setBeitraegeKvAufBavRenteGeschaetzt(bool value)
        {
            this.beitraegeKvAufBavRenteGeschaetzt = value;
        }

        /// <summary>
        /// Annahme des Arbeitgebers Anteils zu den Krankenkassen im Vergleich zu Arbeitnehmer.
        /// </summary>
        /// <param name="value">value.</param>
        public void setFaktorBeitraegeKvAufBavRenteGeschaetzt(decimal value)
        {
            this.faktorBeitraegeKvAufBavRenteGeschaetzt = value;
        }

        /// <summary>
        /// SetZahlungsweise.
        /// </summary>
        /// <param name="value">SetZahlungsweise.</param>
        public void setZahlungsweise(Zahlungsweise value)
        {
            this.zahlungsweise = value;
        }

        /// <summary>
        /// Setzt den zusätzlichen Text.
        /// </summary>
        /// <param name="value">value.</param>
        public void setZusatzTextRentenfondsAST(string value)
        {
            this.zusatzTextRentenfondsAst = value;
        }

        /// <summary>
        /// Liefert den absoluten Pfad des Applikationskontexts.
        /// </summary>
        /// <returns>Pfad des Applikationskontexts.</returns>
        public string getApplicationContextBasePath()
        {
            return this.applicationContextBasePath;
        }

        /// <summary>
        /// Setzt den absoluten Pfad des Applikationskontexts.
        /// </summary>
        /// <param name="value">Der neue Pfad des Applikationskontexts.</param>
        public void setApplicationContextBasePath(string value)
        {
            this.applicationContextBasePath = value;
        }

        /// <summary>
        /// Gibt den Web-Lib-Pfad zurück.
        /// <para />
        /// Pfad des Applikationskontexts + "WEB-INF\lib\".
        /// </summary>
        /// <returns>Textstring des Web-Lib-Pfades.</returns>
        public string getApplicationContextLibPath()
        {
            // The context base path is expected to end in a separator, because "WEB-INF" is
            // appended without one.
            string webLibPath = getApplicationContextBasePath() + "WEB-INF" + FileUtilJN.SEPARATOR + "lib" + FileUtilJN.SEPARATOR;

            return webLibPath;
        }
        
        /// <summary>
        /// Gibt den Web-Classes-Pfad zurück.
        /// <para />
        /// Pfad des Applikationskontexts + "WEB-INF\classes\".
        /// </summary>
        /// <returns>Textstring des Web-Classes-Pfades.</returns>
        public string getApplicationContextClassesPath()
        {
            string webClassesPath = getApplicationContextBasePath() + "WEB-INF" + FileUtilJN.SEPARATOR + "classes" + FileUtilJN.SEPARATOR;

            return webClassesPath;
        }

        /// <summary>
        /// Gibt den Internal-Pfad zurück.
        /// <para />
        /// Pfad des Applikationskontexts + "WEB-INF\internal\".
        /// </summary>
        /// <returns>Textstring des Application-Internal-Path.</returns>
        public string getApplicationContextInternalPath()
        {
            // This is also the root for getApplicationPath and the web fallback of
            // getCommonPathAbsolute. Changing it moves conf, help, licenses and the common data of
            // web installations.
            string webInternalPath = getApplicationContextBasePath() + "WEB-INF" + FileUtilJN.SEPARATOR + "internal" + FileUtilJN.SEPARATOR;
            
            return webInternalPath;
        }

        /// <summary>
        /// Gibt den Pfad der Report-Bilder zurück.
        /// <para />
        /// Pfad des Applikationskontexts + "style\images\report\".
        /// </summary>
        /// <returns>Textstring des Pfades der Report-Bilder.</returns>
        public string getApplicationContextStyleImagesReportPath()
        {
            // The report images sit directly under the context base path, outside WEB-INF.
            string webClassesPath = getApplicationContextBasePath() + "style" + FileUtilJN.SEPARATOR + "images" + FileUtilJN.SEPARATOR + "report" + FileUtilJN.SEPARATOR;

            return webClassesPath;
        }
        #endregion

        #region Eigenschaften

        /// <summary>
        /// BeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert.
        /// </summary>
        public bool BeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert
        {
            get { return this.beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert; }
            set { this.beitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert = value; }
        }

        /// <summary>
        /// HatKundenverwaltung.
        /// </summary>
        public bool HatKundenverwaltung
        {
            get { return this.hatKundenverwaltung; }
            set { this.hatKundenverwaltung = value; }
        }

        /// <summary>
        /// IsTextControlReadOnly.
        /// </summary>
        public bool IsTextControlReadOnly
        {
            get { return this.isTextControlReadOnly; }
            set { this.isTextControlReadOnly = value; }
        }

        /// <summary>
        /// UseAllUsersPath.
        /// </summary>
        public bool UseAllUsersPath
        {
            get { return this.useAllUsersPath; }
            set { this.useAllUsersPath = value; }
        }

        /// <summary>
        /// ApplicationName.
        /// </summary>
        public string ApplicationName
        {
            get { return this.applicationName; }
            set { this.applicationName = value; }
        }

        /// <summary>
        /// CommonPathAbsolute.
        /// </summary>
        public string CommonPathAbsolute
        {
            // The property goes through the getter and setter methods, so it shows the web
            // fallback path and expands environment variables, unlike reading or writing the field
            // directly.
            get { return this.getCommonPathAbsolute(); }
            set { this.setCommonPathAbsolute(value); }
        }

        /// <summary>
        /// CommonPathRelative.
        /// </summary>
        public string CommonPathRelative
        {
            get { return this.commonPathRelative; }
            set { this.commonPathRelative = value; }
        }

        /// <summary>
        /// ProxySettingsFilePath.
        /// </summary>
        public string ProxySettingsFilePath
        {
            get { return this.proxySettingsFilePath; }
            set { this.proxySettingsFilePath = value; }
        }

        /// <summary>
        /// FilenameHilfe.
        /// </summary>
        public string FilenameHilfe
        {
            get { return this.filenameHilfe; }
            set { this.filenameHilfe = value; }
        }

        /// <summary>
        /// URLVorsorge.
        /// </summary>
        public string URLVorsorge
        {
            get { return this.urlVorsorge; }
            set { this.urlVorsorge = value; }
        }

        /// <summary>
        /// UrlNEU (URL des Anlegerprofilfinders).
        /// </summary>
        public string UrlNEU
        {
            get { return this.urlAPF; }
            set { this.urlAPF = value; }
        }

        /// <summary>
        /// UrlGarantieschieber.
        /// </summary>
        public string UrlGarantieschieber
        {
            get { return this.urlGarantieschieber; }
            set { this.urlGarantieschieber = value; }
        }

        /// <summary>
        /// UrlFAO.
        /// </summary>
        public string UrlFAO
        {
            get { return this.urlFAO; }
            set { this.urlFAO = value; }
        }

        /// <summary>
        /// UrlSRR.
        /// </summary>
        public string UrlSRR
        {
            get { return this.urlSRR; }
            set { this.urlSRR = value; }
        }

        /// <summary>
        /// UrlLocker.
        /// </summary>
        public string UrlLocker
        {
            get { return this.urlLocker; }
            set { this.urlLocker = value; }
        }

        /// <summary>
        /// FilenameBeratunsgprotokollVorlage.
        /// </summary>
        public string FilenameBeratunsgprotokollVorlage
        {
            get { return this.filenameBeratunsgprotokollVorlage; }
            set { this.filenameBeratunsgprotokollVorlage = value; }
        }

        /// <summary>
        /// FilenameErstinformationenVorlage.
        /// </summary>
        public string FilenameErstinformationenVorlage
        {
            get { return this.filenameErstinformationenVorlage; }
            set { this.filenameErstinformationenVorlage = value; }
        }

        /// <summary>
        /// MaxNrOfDaysForEvaluation.
        /// </summary>
        public int MaxNrOfDaysForEvaluation
        {
            get { return this.maxNrOfDaysForEvaluation; }
            set { this.maxNrOfDaysForEvaluation = value; }
        }

        /// <summary>
        /// LizenzLaufzeitEnde.
        /// </summary>
        public DateTimeJN LizenzLaufzeitEnde
        {
            get { return this.lizenzLaufzeitEnde; }
            set { this.lizenzLaufzeitEnde = value; }
        }

        /// <summary>
        /// DefaultSettings.
        /// </summary>
        public DefaultSettings DefaultSettings
        {
            get { return this.defaultSettings; }
            set { this.defaultSettings = value; }
        }

        /// <summary>
        /// UISettings.
        /// </summary>
        public UISettings UISettings
        {
            get { return this.uiSettings; }
            set { this.uiSettings = value; }
        }

        /// <summary>
        /// LicenseKey.
        /// </summary>
        public string LicenseKey
        {
            get { return this.licenseKey; }
            set { this.licenseKey = value; }
        }

        /// <summary>
        /// LicenseGUID.
        /// </summary>
        public string LicenseGUID
        {
            get { return this.licenseGuid; }
            set { this.licenseGuid = value; }
        }

        /// <summary>
        /// LicenseProductID.
        /// </summary>
        public int LicenseProductID
        {
            get { return this.licenseProductId; }
            set { this.licenseProductId = value; }
        }

        /// <summary>
        /// LicenseEvalKey.
        /// </summary>
        public string LicenseEvalKey
        {
            get { return this.licenseEvalKey; }
            set { this.licenseEvalKey = value; }
        }

        /// <summary>
        /// LicenseAppMajorVersion.
        /// </summary>
        public int LicenseAppMajorVersion
        {
            get { return this.licenseAppMajorVersion; }
            set { this.licenseAppMajorVersion = value; }
        }

        /// <summary>
        /// LicenseAppMinorVersion.
        /// </summary>
        public int LicenseAppMinorVersion
        {
            get { return this.licenseAppMinorVersion; }
            set { this.licenseAppMinorVersion = value; }
        }

        /// <summary>
        /// PflichtfelderText.
        /// </summary>
        public string PflichtfelderText
        {
            get { return this.pflichtfelderText; }
            set { this.pflichtfelderText = value; }
        }

        /// <summary>
        /// ImpressumText.
        /// </summary>
        public string ImpressumText
        {
            get { return this.impressumText; }
            set { this.impressumText = value; }
        }

        /// <summary>
        /// InfoLaufzeitende.
        /// </summary>
        public string InfoLaufzeitende
        {
            get { return this.infoLaufzeitende; }
            set { this.infoLaufzeitende = value; }
        }

        /// <summary>
        /// InfoLaufzeitOK.
        /// </summary>
        public string InfoLaufzeitOK
        {
            get { return this.infoLaufzeitOK; }
            set { this.infoLaufzeitOK = value; }
        }

        /// <summary>
        /// LizenzApplicationName.
        /// </summary>
        public string LizenzApplicationName
        {
            // The getter applies the "des " + application name fallback, so what you read back can
            // differ from what was set.
            get { return this.getLizenzApplicationName(); }
            set { this.lizenzApplicationName = value; }
        }

        /// <summary>
        /// Programmkennung.
        /// </summary>
        public Programmkennung Programmkennung
        {
            get { return this.programmkennung; }
            set { this.programmkennung = value; }
        }

        /// <summary>
        /// NameBasisrente.
        /// </summary>
        public string NameBasisrente
        {
            get { return this.nameBasisrente; }
            set { this.nameBasisrente = value; }
        }

        /// <summary>
        /// LizenzUseVersionNumber.
        /// </summary>
        public bool LizenzUseVersionNumber
        {
            get { return this.lizenzUseVersionNumber; }
            set { this.lizenzUseVersionNumber = value; }
        }

        /// <summary>
        /// IsOnlineShop.
        /// </summary>
        public bool IsOnlineShop
        {
            get { return this.isOnlineShop; }
            set { this.isOnlineShop = value; }
        }

        /// <summary>
        /// LebenserwartungDefaultStarr.
        /// </summary>
        public bool LebenserwartungDefaultStarr
        {
            get { return this.lebenserwartungDefaultStarr; }
            set { this.lebenserwartungDefaultStarr = value; }
        }

        /// <summary>
        /// BerechnungNachschuessig.
        /// </summary>
        public bool BerechnungNachschuessig
        {
            get { return this.berechnungNachschuessig; }
            set { this.berechnungNachschuessig = value; }
        }

        /// <summary>
        /// GewaehrungRiesterBerufseinsteigerbonus.
        /// </summary>
        public bool GewaehrungRiesterBerufseinsteigerbonus
        {
            get { return this.gewaehrungRiesterBerufseinsteigerbonus; }
            set { this.gewaehrungRiesterBerufseinsteigerbonus = value; }
        }

        /// <summary>
        /// BegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.
        /// </summary>
        public bool BegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
        {
            get { return this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag; }
            set { this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = value; }
        }

        /// <summary>
        /// Zahlungsweise.
        /// </summary>
        public Zahlungsweise Zahlungsweise
        {
            get { return this.zahlungsweise; }
            set { this.zahlungsweise = value; }
        }

        /// <summary>
        /// BerechnungUnterjaehrig.
        /// </summary>
        public bool BerechnungUnterjaehrig
        {
            get { return this.berechnungUnterjaehrig; }
            set { this.berechnungUnterjaehrig = value; }
        }

        /// <summary>
        /// ErmittlungNegativerWert.
        /// </summary>
        public bool ErmittlungNegativerWert
        {
            get { return this.ermittlungNegativerWert; }
            set { this.ermittlungNegativerWert = value; }
        }

        /// <summary>
        /// LizenzShowYear.
        /// </summary>
        public bool LizenzShowYear
        {
            get { return this.lizenzShowYear; }
            set { this.lizenzShowYear = value; }
        }

        /// <summary>
        /// UseImmoFondsBeiVariante3.
        /// </summary>
        public bool UseImmoFondsBeiVariante3
        {
            get { return this.useImmoFondsBeiVariante3; }
            set { this.useImmoFondsBeiVariante3 = value; }
        }

        /// <summary>
        /// IgnoreUnisexRentenEndeDatumRiesterBestand.
        /// </summary>
        public bool IgnoreUnisexRentenEndeDatumRiesterBestand
        {
            get { return this.ignoreUnisexRentenEndeDatumRiesterBestand; }
            set { this.ignoreUnisexRentenEndeDatumRiesterBestand = value; }
        }

        /// <summary>
        /// BerechnungsBasis.
        /// </summary>
        public BerechnungsBasis BerechnungsBasis
        {
            get { return this.berechnungsBasis; }
            set { this.berechnungsBasis = value; }
        }

        /// <summary>
        /// BerechnungsVariante.
        /// </summary>
        public BerechnungsVariante BerechnungsVariante
        {
            get { return this.berechnungsVariante; }
            set { this.berechnungsVariante = value; }
        }

        /// <summary>
        /// BeschraenkungSparleistungAufHoechstbeitrag.
        /// </summary>
        public bool BeschraenkungSparleistungAufHoechstbeitrag
        {
            get { return this.beschraenkungSparleistungAufHoechstbeitrag; }
            set { this.beschraenkungSparleistungAufHoechstbeitrag = value; }
        }

        /// <summary>
        /// BeitragSonstigeVorsorgeaufwendungenBerufsgruppen.
        /// </summary>
        public bool BeitragSonstigeVorsorgeaufwendungenBerufsgruppen
        {
            get { return this.beitragSonstigeVorsorgeaufwendungenBerufsgruppen; }
            set { this.beitragSonstigeVorsorgeaufwendungenBerufsgruppen = value; }
        }

        /// <summary>
        /// HasNavigation.
        /// </summary>
        public bool HasNavigation
        {
            get { return this.hasNavigation; }
            set { this.hasNavigation = value; }
        }

        /// <summary>
        /// HatTarifFinder.
        /// </summary>
        public bool HatTarifFinder
        {
            get { return this.hatTarifFinder; }
            set { this.hatTarifFinder = value; }
        }

        /// <summary>
        /// HatDetailInfoButtons.
        /// </summary>
        public bool HatDetailInfoButtons
        {
            get { return this.hatDetailInfoButtons; }
            set { this.hatDetailInfoButtons = value; }
        }

        /// <summary>
        /// BeruecksichtigungAbsenkungVorsorgeaufwendungen.
        /// </summary>
        public bool BeruecksichtigungAbsenkungVorsorgeaufwendungen
        {
            get { return this.beruecksichtigungAbsenkungVorsorgeaufwendungen; }
            set { this.beruecksichtigungAbsenkungVorsorgeaufwendungen = value; }
        }

        /// <summary>
        /// StandRatingDatenBasisrente.
        /// </summary>
        public DateTimeJN StandRatingDatenBasisrente
        {
            get { return this.standRatingDatenBasisrente; }
            set { this.standRatingDatenBasisrente = value; }
        }

        /// <summary>
        /// StandRatingDatenRiester.
        /// </summary>
        public DateTimeJN StandRatingDatenRiester
        {
            get { return this.standRatingDatenRiester; }
            set { this.standRatingDatenRiester = value; }
        }

        /// <summary>
        /// StandRatingDatenPrivat.
        /// </summary>
        public DateTimeJN StandRatingDatenPrivat
        {
            get { return this.standRatingDatenPrivat; }
            set { this.standRatingDatenPrivat = value; }
        }

        /// <summary>
        /// StandRatingDatenBAV.
        /// </summary>
        public DateTimeJN StandRatingDatenBAV
        {
            get { return this.standRatingDatenBAV; }
            set { this.standRatingDatenBAV = value; }
        }

        /// <summary>
        /// HatUnternehmensverwaltung.
        /// </summary>
        public bool HatUnternehmensverwaltung
        {
            get { return this.hatUnternehmensverwaltung; }
            set { this.hatUnternehmensverwaltung = value; }
        }

        /// <summary>
        /// HatBAVEheGattenBeratung.
        /// </summary>
        public bool HatBAVEheGattenBeratung
        {
            get { return this.hatBavEheGattenBeratung; }
            set { this.hatBavEheGattenBeratung = value; }
        }

        /// <summary>
        /// Klasse_Calc_VersorgungswegBasisrente_Mapper.
        /// </summary>
        public ClassReference Klasse_Calc_VersorgungswegBasisrente_Mapper
        {
            get { return this.classCalcVersorgungswegBasisrenteMapper; }
            set { this.classCalcVersorgungswegBasisrenteMapper = value; }
        }

        /// <summary>
        /// Klasse_Calc_VersorgungswegKlassRV_Mapper.
        /// </summary>
        public ClassReference Klasse_Calc_VersorgungswegKlassRV_Mapper
        {
            get { return this.classCalcVersorgungswegKlassRVMapper; }
            set { this.classCalcVersorgungswegKlassRVMapper = value; }
        }

        /// <summary>
        /// Klasse_Calc_VersorgungswegBAV_Mapper.
        /// </summary>
        public ClassReference Klasse_Calc_VersorgungswegBAV_Mapper
        {
            get { return this.classCalcVersorgungswegBavMapper; }
            set { this.classCalcVersorgungswegBavMapper = value; }
        }

        /// <summary>
        /// Klasse_Calc_VersorgungswegRiester_Mapper.
        /// </summary>
        public ClassReference Klasse_Calc_VersorgungswegRiester_Mapper
        {
            get { return this.classCalcVersorgungswegRiesterMapper; }
            set { this.classCalcVersorgungswegRiesterMapper = value; }
        }

        /// <summary>
        /// Klasse_Calc_Kapitalprodukte_Mapper.
        /// </summary>
        public ClassReference Klasse_Calc_Kapitalprodukte_Mapper
        {
            get { return this.classCalcKapitalprodukteMapper; }
            set { this.classCalcKapitalprodukteMapper = value; }
        }

        /// <summary>
        /// Klasse_RentenbedarfProvider.
        /// </summary>
        public ClassReference Klasse_RentenbedarfProvider
        {
            get { return this.classRentenbedarfProvider; }
            set { this.classRentenbedarfProvider = value; }
        }

        /// <summary>
        /// MindestauszahlungKapitalwert.
        /// </summary>
        public bool MindestauszahlungKapitalwert
        {
            get { return this.mindestauszahlungKapitalwert; }
            set { this.mindestauszahlungKapitalwert = value; }
        }

        /// <summary>
        /// UseHatMaximaleSparleistungBasisrente.
        /// </summary>
        public bool UseHatMaximaleSparleistungBasisrente
        {
            get { return this.useHatMaximaleSparleistungBasisrente; }
            set { this.useHatMaximaleSparleistungBasisrente = value; }
        }

        /// <summary>
        /// UseHatMaximaleSparleistungBAV.
        /// </summary>
        public bool UseHatMaximaleSparleistungBAV
        {
            get { return this.useHatMaximaleSparleistungBAV; }
            set { this.useHatMaximaleSparleistungBAV = value; }
        }

        /// <summary>
        /// MinLaufzeitBAV.
        /// </summary>
        public int MinLaufzeitBAV
        {
            get { return this.minLaufzeitBAV; }
            set { this.minLaufzeitBAV = value; }
        }

        /// <summary>
        /// MinLaufzeitBasisrente.
        /// </summary>
        public int MinLaufzeitBasisrente
        {
            get { return this.minLaufzeitBasisrente; }
            set { this.minLaufzeitBasisrente = value; }
        }

        /// <summary>
        /// UseVersorgungsluecke.
        /// </summary>
        public bool UseVersorgungsluecke
        {
            get { return this.useVersorgungsluecke; }
            set { this.useVersorgungsluecke = value; }
        }

        /// <summary>
        /// BeitraegeKvAufBavRenteGeschaetzt.
        /// </summary>
        public bool BeitraegeKvAufBavRenteGeschaetzt
        {
            get { return this.beitraegeKvAufBavRenteGeschaetzt; }
            set { this.beitraegeKvAufBavRenteGeschaetzt = value; }
        }

        /// <summary>
        /// FaktorBeitraegeKvAufBavRenteGeschaetzt.
        /// </summary>
        public decimal FaktorBeitraegeKvAufBavRenteGeschaetzt
        {
            get { return this.faktorBeitraegeKvAufBavRenteGeschaetzt; }
            set { this.faktorBeitraegeKvAufBavRenteGeschaetzt = value; }
        }

        /// <summary>
        /// IsVoreinstellungenAllgemein.
        /// </summary>
        public bool IsVoreinstellungenAllgemein
        {
            get { return this.isVoreinstellungenAllgemein; }
            set { this.isVoreinstellungenAllgemein = value; }
        }

        /// <summary>
        /// BerechnungBruttoRenditeAnsparphase.
        /// </summary>
        public bool BerechnungBruttoRenditeAnsparphase
        {
            get { return this.berechnungBruttoRenditeAnsparphase; }
            set { this.berechnungBruttoRenditeAnsparphase = value; }
        }

        /// <summary>
        /// DefaultProduktVariante.
        /// </summary>
        public int DefaultProduktVariante
        {
            get { return this.defaultProduktVariante; }
            set { this.defaultProduktVariante = value; }
        }

        /// <summary>
        /// UpdateSettings.
        /// </summary>
        public UpdateSettings UpdateSettings
        {
            get { return this.updateSettings; }
            set { this.updateSettings = value; }
        }

        /// <summary>
        /// UseInvestmentFonds1_AST.
        /// </summary>
        public bool UseInvestmentFonds1_AST
        {
            get { return this.useInvestmentFonds1AST; }
            set { this.useInvestmentFonds1AST = value; }
        }

        /// <summary>
        /// UseInvestmentFonds2_AST.
        /// </summary>
        public bool UseInvestmentFonds2_AST
        {
            get { return this.useInvestmentFonds2AST; }
            set { this.useInvestmentFonds2AST = value; }
        }

        /// <summary>
        /// UseInvestmentFonds3_AST.
        /// </summary>
        public bool UseInvestmentFonds3_AST
        {
            get { return this.useInvestmentFonds3AST; }
            set { this.useInvestmentFonds3AST = value; }
        }

        /// <summary>
        /// UseInvestmentFonds4_AST.
        /// </summary>
        public bool UseInvestmentFonds4_AST
        {
            get { return this.useInvestmentFonds4AST; }
            set { this.useInvestmentFonds4AST = value; }
        }

        /// <summary>
        /// CheckFontSize.
        /// </summary>
        public bool CheckFontSize
        {
            get { return this.checkFontSize; }
            set { this.checkFontSize = value; }
        }

        /// <summary>
        /// DatumRechtsstand.
        /// </summary>
        public DateTimeJN DatumRechtsstand
        {
            get { return this.datumRechtsstand; }
            set { this.datumRechtsstand = value; }
        }

        /// <summary>
        /// DatumRechtsstandNeu.
        /// </summary>
        public DateTimeJN DatumRechtsstandNeu
        {
            get { return this.datumRechtsstandNeu; }
            set { this.datumRechtsstandNeu = value; }
        }

        /// <summary>
        /// ZusatzTextRentenfondsAST.
        /// </summary>
        public string ZusatzTextRentenfondsAST
        {
            get { return this.zusatzTextRentenfondsAst; }
            set { this.zusatzTextRentenfondsAst = value; }
        }

        /// <summary>
        /// HatInternesUpdate.
        /// </summary>
        public bool HatInternesUpdate
        {
            get { return this.hatInternesUpdate; }
            set { this.hatInternesUpdate = value; }
        }

        /// <summary>
        /// NavLogoLink.
        /// </summary>
        public string NavLogoLink
        {
            get { return this.navLogoLink; }
            set { this.navLogoLink = value; }
        }

        /// <summary>
        /// InfoButtonText.
        /// </summary>
        public string InfoButtonText
        {
            get { return this.infoButtonText; }
            set { this.infoButtonText = value; }
        }

        /// <summary>
        /// InfoButtonText2.
        /// </summary>
        public string InfoButtonText2
        {
            get { return this.infoButtonText2; }
            set { this.infoButtonText2 = value; }
        }

        /// <summary>
        /// HasSingleProgramModul.
        /// </summary>
        public bool HasSingleProgramModul
        {
            get { return this.hasSingleProgramModul; }
            set { this.hasSingleProgramModul = value; }
        }

        /// <summary>
        /// Klasse_Calc_VersorgungswegBeitragsentlastung_Mapper.
        /// </summary>
        public ClassReference Klasse_Calc_VersorgungswegBeitragsentlastung_Mapper
        {
            get { return this.classCalcVersorgungswegBeitragsentlastungMapper; }
            set { this.classCalcVersorgungswegBeitragsentlastungMapper = value; }
        }

        /// <summary>
        /// UseVersicherungsbeginn.
        /// </summary>
        public bool UseVersicherungsbeginn
        {
            get { return this.useVersicherungsbeginn; }
            set { this.useVersicherungsbeginn = value; }
        }

        /// <summary>
        /// VersicherungsbeginnThresholdDaysNextMonth.
        /// </summary>
        public int VersicherungsbeginnThresholdDaysNextMonth
        {
            get { return this.versicherungsbeginnThresholdDaysNextMonth; }
            set { this.versicherungsbeginnThresholdDaysNextMonth = value; }
        }

        /// <summary>
        /// SetzungAnsparjahre.
        /// </summary>
        public SetzungAnsparjahre SetzungAnsparjahre
        {
            get { return this.setzungAnsparjahre; }
            set { this.setzungAnsparjahre = value; }
        }

        /// <summary>
        /// ChartService.
        /// </summary>
        public ClassReference ChartService
        {
            get { return this.getChartService(); }
            set { this.setChartService(value); }
        }

        /// <summary>
        /// UseRuhestandsbedarfDetailliert.
        /// </summary>
        public bool UseRuhestandsbedarfDetailliert
        {
            get { return this.useRuhestandsbedarfDetailliert; }
            set { this.useRuhestandsbedarfDetailliert = value; }
        }

        /// <summary>
        /// UseOnlyGivenRentenbedarfInProzent.
        /// </summary>
        public bool UseOnlyGivenRentenbedarfInProzent
        {
            get { return this.useOnlyGivenRentenbedarfInProzent; }
            set { this.useOnlyGivenRentenbedarfInProzent = value; }
        }

        /// <summary>
        /// StandaloneUnternehmen.
        /// </summary>
        public bool StandaloneUnternehmen
        {
            get { return this.standaloneUnternehmen; }
            set { this.standaloneUnternehmen = value; }
        }

        /// <summary>
        /// CountColumnsToReadVALNENO.
        /// </summary>
        public int CountColumnsToReadVALNENO
        {
            get { return this.countColumnsToReadVALNENO; }
            set { this.countColumnsToReadVALNENO = value; }
        }

        /// <summary>
        /// BIOViaBrutto.
        /// </summary>
        public bool BIOViaBrutto
        {
            get { return this.bioViaBrutto; }
            set { this.bioViaBrutto = value; }
        }

        /// <summary>
        /// BasisrenteMitZukuenftigeErsparnisAltEinkG.
        /// </summary>
        public bool BasisrenteMitZukuenftigeErsparnisAltEinkG
        {
            get { return this.basisrenteMitZukuenftigeErsparnisAltEinkG; }
            set { this.basisrenteMitZukuenftigeErsparnisAltEinkG = value; }
        }

        /// <summary>
        /// AnredeVornameNameAnzeigen.
        /// </summary>
        public bool AnredeVornameNameAnzeigen
        {
            get { return this.anredeVornameNameAnzeigen; }
            set { this.anredeVornameNameAnzeigen = value; }
        }

        /// <summary>
        /// UseErhoehungGrundfreibetrag.
        /// </summary>
        public bool UseErhoehungGrundfreibetrag
        {
            get { return this.useErhoehungGrundfreibetrag; }
            set { this.useErhoehungGrundfreibetrag = value; }
        }

        #endregion
    }
}
