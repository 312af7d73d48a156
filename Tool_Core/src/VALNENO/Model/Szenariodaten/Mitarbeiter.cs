using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Types.Personendaten;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Personendaten.Lohndaten;
using Common_Base_Calc.Util;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Types;
namespace Tool_Core.VALNENO.Model.Szenariodaten
{
    /// <summary>
    /// Definiert Informationen zu einem Mitarbeiter
    /// </summary>
    public class Mitarbeiter : IMitarbeiter
    {
        private int id = 0;
        private string personalnummer = string.Empty;
        private Anrede anrede = Anrede.HERR;
        private string vorname = string.Empty;
        private string name = string.Empty;
        private DateTimeJN geburtsdatum = new DateTimeJN(1980, 1, 1);
        private Adresse adresse = new Adresse();
        /// <summary>
        /// The default is a concrete state, not null. Null is only possible when it is set
        /// explicitly or deserialized that way, so readers of getBundesland must still handle null.
        /// </summary>
        private Bundesland? bundesland = Common_Base_Calc.Types.Enums.Bundesland.MECKLENBURG_VORPOMMERN;
        private bool kirchensteuerpflichtig = false;
        private Lohnsteuerklasse lohnsteuerklasse = Lohnsteuerklasse.STKL_I_IV;
        /// <summary>
        /// 1 is the neutral default for the factor.
        /// </summary>
        private decimal faktorF = 1m;
        private decimal bruttogehalt = 0.00m;
        /// <summary>
        /// There is no default, so getKrankenversicherung returns null until it is set or
        /// deserialized.
        /// </summary>
        private Krankenversicherung krankenversicherung;
        private decimal beitragPKV = 0.00m;
        private decimal abzugsfaehigPKV = 0.0m;
        /// <summary>
        /// The default retirement age is 62 years, used until it is set or imported.
        /// </summary>
        private int rentenbeginnalter = 62;
        private bool umwandlungVL = false;
        private decimal arbeitgeberzuschussInProzent = 0.0m;
        private decimal fixerArbeitgeberzuschuss = 0.0m;
        private decimal entgeltumwandlungV1 = 0.0m;
        private decimal entgeltumwandlungV2 = 0.0m;
        private decimal entgeltumwandlungV3 = 0.0m;
        /// <summary>
        /// New employees start selected, so they count as selected until setSelected(false) is
        /// called.
        /// </summary>
        private bool selected = true;
        private decimal freibetrag = 0.0M;
        private decimal hinzurechnungsbetrag = 0.0M;
        /// <summary>
        /// This stays null until error fields are set, and an empty string is not assumed anywhere
        /// here.
        /// </summary>
        private string errorFields;
        private string guid;
        /// <summary>
        /// This stays null until setKundenGuid is called.
        /// </summary>
        private string kundenGuid;
        private bool agBeitragSVErsparnis = false;
        /// <summary>
        /// The field initializer leaves this null, but the constructor then sets P2.
        /// </summary>
        private ProduktVariante? produktVariante;
        /// <summary>
        /// This is always assigned in the constructor from the calculation date.
        /// </summary>
        private DateTimeJN versicherungsbeginn;
        private decimal beitragsDynamik = 0.0M;
        private bool investitionErsparnisVL;
        /// <summary>
        /// This is always assigned in the constructor to 1 January of the calculation year.
        /// </summary>
        private DateTimeJN dienstbeginn;
        /// <summary>
        /// The default nationality is the literal "Deutsch". Readers that compare this value depend
        /// on the exact spelling.
        /// </summary>
        private string nationalitaet = "Deutsch";
        private Lohndaten lohndaten = new Lohndaten();
        private ProzentAGZuschussArt prozentAGZuschussArt = ProzentAGZuschussArt.KEINE;
        private VorgabeAngebote vorgabeAngebot = VorgabeAngebote.VORSCHLAG1;
        /// <summary>
        /// This is always assigned in the constructor from the core parameters of the calculation
        /// year.
        /// </summary>
        private decimal zusatzBeitragGKV;
        private Versorgungssituation versorgungssituation;
        private VLUmwidmung vlUmwidmung = VLUmwidmung.AUSZAHLUNG;
        /// <summary>
        /// The three Beitragsvorgabe fields have no default and stay null until set.
        /// </summary>
        private Beitragsvorgabe beitragsVorgabe1;
        private Beitragsvorgabe beitragsVorgabe2;
        private Beitragsvorgabe beitragsVorgabe3;
        /// <summary>
        /// Transfer is on by default.
        /// </summary>
        private bool uebertragung = true;

        public Mitarbeiter()
        {
            // A new GUID is drawn for every construction. On deserialization the stored value then
            // replaces it through the Guid property, which is the only outside route to the
            // private setGuid. Code that expects a stable identity across save and load must read
            // the GUID after loading, not after construction.
            guid = GuidUtilJN.getNewGuid();
            // Every new instance reads the calculation date and the insurance-start settings from
            // the application context and the ConfigManager. Both must therefore be set up before
            // any Mitarbeiter is created, and that includes instances that XmlSerializer creates
            // through this parameterless constructor. DateUtil.getVersicherungsbeginn derives the
            // start date from the calculation date, the use-insurance-start flag and the day
            // threshold for the next month. A later setVersicherungsbeginn or a deserialized value
            // replaces the result.
            versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
            // The default service start is 1 January of the calculation year. For example, a
            // calculation date of 15.06. of year N gives 01.01. of year N. It does not depend on
            // geburtsdatum or versicherungsbeginn.
            dienstbeginn = new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 1,1);
            // produktVariante is nullable, but a new instance always starts with P2. It is null
            // only when it is set so explicitly or deserialized that way.
            produktVariante = Common_Base_Calc.Types.Enums.ProduktVariante.P2;
            // This repeats the field initializer value VORSCHLAG1, so both places must change
            // together.
            vorgabeAngebot = VorgabeAngebote.VORSCHLAG1;
            // This repeats the field initializer value KEINE, so both places must change together.
            prozentAGZuschussArt = ProzentAGZuschussArt.KEINE;
            // The default GKV additional contribution comes from the core parameters of the
            // calculation year, not of the insurance start or the current date. For example, a
            // calculation date in year N takes the rate for year N. An explicit
            // setZusatzBeitragGKV or a deserialized value overrides it.
            zusatzBeitragGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getZusatzBeitragGKV();
            // Each instance gets its own Versorgungssituation. Without this,
            // getVersorgungssituation would return null for every newly created employee.
            versorgungssituation = new Versorgungssituation();
        }

        /// <summary>
        /// Die Id des Mitarbeiters lt. Schnittstelle
        /// </summary>
        /// <returns></returns>
        public int getId()
        {
            return id;
        }

        /// <summary>
        /// Die Personalnummer des Mitarbeiters lt. Schnittstelle
        /// </summary>
        /// <returns></returns>
        public string getPersonalnummer()
        {
            return personalnummer;
        }

        /// <summary>
        /// Die Anrede des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setAnrede(Anrede value)
        {
            this.anrede = value;
        }

        /// <summary>
        /// Die Anrede des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Anrede getAnrede()
        {
            return anrede;
        }

        /// <summary>
        /// Das Geschlecht des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Geschlecht getGeschlecht()
        {
            // Only Anrede.HERR maps to MAENNLICH. Every other Anrede value, including any added
            // later, yields WEIBLICH. A new salutation that should count as male needs this
            // expression changed.
            return getAnrede() == Anrede.HERR ? Geschlecht.MAENNLICH : Geschlecht.WEIBLICH;
        }

        /// <summary>
        /// Der Vorname des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setVorname(string value)
        {
            this.vorname = value;
        }

        /// <summary>
        /// Der Vorname des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public string getVorname()
        {
            return vorname;
        }

        /// <summary>
        /// Der Nachname des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setName(string value)
        {
            this.name = value;
        }

        /// <summary>
        /// Der Nachname des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public string getName()
        {
            return name;
        }

        /// <summary>
        /// Das Geburtsdatum des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setGeburtsdatum(DateTimeJN value)
        {
            this.geburtsdatum = value;
        }

        /// <summary>
        /// Das Geburtsdatum des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getGeburtsdatum()
        {
            return geburtsdatum;
        }

        /// <summary>
        /// Die Adresse des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setAdresse(Adresse value)
        {
            this.adresse = value;
        }

        /// <summary>
        /// Die Adresse des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Adresse getAdresse()
        {
            return adresse;
        }

        /// <summary>
        /// Das Bundesland des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setBundesland(Bundesland? value)
        {
            this.bundesland = value;
        }

        /// <summary>
        /// Das Bundesland des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Bundesland? getBundesland()
        {
            return bundesland;
        }

        /// <summary>
        /// Der Mitarbeiter ist kirchensteuerpflichtig?
        /// </summary>
        /// <param name="value"></param>
        public void setKirchensteuerpflichtig(bool value)
        {
            this.kirchensteuerpflichtig = value;
        }

        /// <summary>
        /// Der Mitarbeiter ist kirchensteuerpflichtig?
        /// </summary>
        /// <returns></returns>
        public bool isKirchensteuerpflichtig()
        {
            return kirchensteuerpflichtig;
        }

        /// <summary>
        /// Die Lohnsteuerklasse des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setLohnsteuerklasse(Lohnsteuerklasse value)
        {
            this.lohnsteuerklasse = value;
        }

        /// <summary>
        /// Die Lohnsteuerklasse des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            return lohnsteuerklasse;
        }

        /// <summary>
        /// Der Faktor F des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setFaktorF(decimal value)
        {
            this.faktorF = value;
        }

        /// <summary>
        /// Der Faktor F des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getFaktorF()
        {
            return faktorF;
        }

        /// <summary>
        /// Das Bruttogehalt des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setBruttogehalt(decimal value)
        {
            this.bruttogehalt = value;
        }

        /// <summary>
        /// Das Bruttogehalt des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getBruttogehalt()
        {
            return bruttogehalt;
        }

        /// <summary>
        /// Die Krankenversicherung des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setKrankenversicherung(Krankenversicherung value)
        {
            this.krankenversicherung = value;
        }

        /// <summary>
        /// Die Krankenversicherung des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Krankenversicherung getKrankenversicherung()
        {
            return krankenversicherung;
        }

        /// <summary>
        /// Die Pflichtversorgung
        /// </summary>
        private Pflichtversorgung? pflichtversorgung;

        /// <summary>
        /// Setzt Pflichtversorgung
        /// </summary>
        /// <param name="value"></param>
        public void setPflichtversorgung(Pflichtversorgung? value)
        {
            pflichtversorgung = value;
        }

        /// <summary>
        /// Gibt die Pflichtversorgung im Kundenfile zurück
        /// </summary>
        /// <returns></returns>
        public Pflichtversorgung? getPflichtversorgung()
        {
            return pflichtversorgung;
        }

        /// <summary>
        /// Der Beitrag zur PKV des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setBeitragPKV(decimal value)
        {
            this.beitragPKV = value;
        }

        /// <summary>
        /// Der Beitrag zur PKV des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getBeitragPKV()
        {
            return beitragPKV;
        }

        /// <summary>
        /// Die PKV-Beiträge abzgl. PKV-Bestandteilen für Beihilfe, Beitragszuschüsse oder Ähnlichem des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setAbzugsfaehigPKV(decimal value)
        {
            this.abzugsfaehigPKV = value;
        }

        /// <summary>
        /// Die PKV-Beiträge abzgl. PKV-Bestandteilen für Beihilfe, Beitragszuschüsse oder Ähnlichem des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getAbzugsfaehigPKV()
        {
            return abzugsfaehigPKV;
        }

        /// <summary>
        /// Das Rentenbeginnalter des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setRentenbeginnalter(int value)
        {
            this.rentenbeginnalter = value;
        }

        /// <summary>
        /// Das Rentenbeginnalter des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public int getRentenbeginnalter()
        {
            return rentenbeginnalter;
        }

        /// <summary>
        /// Wandelt der Mitarbeiter seine VL um?
        /// </summary>
        /// <param name="value"></param>
        public void setUmwandlungVL(bool value)
        {
            this.umwandlungVL = value;
        }

        /// <summary>
        /// Wandelt der Mitarbeiter seine VL um?
        /// </summary>
        /// <returns></returns>
        public bool isUmwandlungVL()
        {
            return umwandlungVL;
        }

        /// <summary>
        /// Der Prozentwert des AG-Zuschusses zur bAV des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setArbeitgeberzuschussInProzent(decimal value)
        {
            this.arbeitgeberzuschussInProzent = value;
        }

        /// <summary>
        /// Der Prozentwert des AG-Zuschusses zur bAV des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getArbeitgeberzuschussInProzent()
        {
            return arbeitgeberzuschussInProzent;
        }

        /// <summary>
        /// Der Geldwert des AG-Zuschusses zur bAV des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setFixerArbeitgeberzuschuss(decimal value)
        {
            this.fixerArbeitgeberzuschuss = value;
        }

        /// <summary>
        /// Der Geldwert des AG-Zuschusses zur bAV des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getFixerArbeitgeberzuschuss()
        {
            return fixerArbeitgeberzuschuss;
        }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 1
        /// </summary>
        /// <param name="value"></param>
        public void setEntgeltumwandlungV1(decimal value)
        {
            this.entgeltumwandlungV1 = value;
        }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 1
        /// </summary>
        /// <returns></returns>
        public decimal getEntgeltumwandlungV1()
        {
            return entgeltumwandlungV1;
        }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 2
        /// </summary>
        /// <param name="value"></param>
        public void setEntgeltumwandlungV2(decimal value)
        {
            this.entgeltumwandlungV2 = value;
        }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 2
        /// </summary>
        /// <returns></returns>
        public decimal getEntgeltumwandlungV2()
        {
            return entgeltumwandlungV2;
        }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 3
        /// </summary>
        /// <param name="value"></param>
        public void setEntgeltumwandlungV3(decimal value)
        {
            this.entgeltumwandlungV3 = value;
        }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 3
        /// </summary>
        /// <returns></returns>
        public decimal getEntgeltumwandlungV3()
        {
            return entgeltumwandlungV3;
        }

        /// <summary>
        /// Ist der Mitarbeiter selektiert?
        /// </summary>
        /// <returns></returns>
        public bool isSelected()
        {
            return selected;
        }

        /// <summary>
        /// Setzt den Freibetrag des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setFreibetrag(decimal value)
        {
            this.freibetrag = value;
        }

        /// <summary>
        /// Gibt den Freibetrag des Mitarbeiters zurück
        /// </summary>
        /// <returns></returns>
        public decimal getFreibetrag()
        {
            return freibetrag;
        }

        /// <summary>
        /// Setzt den Hinzurechnungsbetrag des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setHinzurechnungsbetrag(decimal value)
        {
            this.hinzurechnungsbetrag = value;
        }

        /// <summary>
        /// Gibt den Hinzurechnungsbetrag des Mitarbeiters zurück
        /// </summary>
        /// <returns></returns>
        public decimal getHinzurechnungsbetrag()
        {
            return hinzurechnungsbetrag;
        }

        /// <summary>
        /// Ist die Investition in Bruttoentgeltumwandlung (entgangene Zins- und Tilgungszahlungen) auf die Fremdfinanzierungskosten in der Schnellkampagne VL bei der Beitragsberechnung zu berücksichtigen?
        /// </summary>
        /// <param name="value"></param>
        public void setInvestitionErsparnisVL(bool value)
        {
            this.investitionErsparnisVL = value;
        }

        /// <summary>
        /// Ist die Investition in Bruttoentgeltumwandlung (entgangene Zins- und Tilgungszahlungen) auf die Fremdfinanzierungskosten in der Schnellkampagne VL bei der Beitragsberechnung zu berücksichtigen?
        /// </summary>
        /// <returns></returns>
        public bool isInvestitionErsparnisVL()
        {
            return investitionErsparnisVL;
        }


        /// <summary>
        /// GUID des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public string getGuid()
        {
            return guid;
        }

        /// <summary>
        /// GUID des Kunden
        /// </summary>
        /// <returns></returns>
        public string getKundenGuid()
        {
            return kundenGuid;
        }

        /// <summary>
        /// Gibt an, ob der AG-Anteil an der SVErsparnis an den MA weitergegeben wird
        /// </summary>
        /// <returns></returns>
        public bool isAGBeitragSVErsparnis()
        {
            return agBeitragSVErsparnis;
        }

        /// <summary>
        /// Setzt ob der AG-Anteil an der SVErsparnis an den MA weitergegeben
        /// </summary>
        /// <param name="isWeitergabeAgErsparnis"></param>
        public void setAGBeitragSVErsparnis(bool isWeitergabeAgErsparnis)
        {
            this.agBeitragSVErsparnis = isWeitergabeAgErsparnis;
        }

        /// <summary>
        /// Setzt die Produktvariante
        /// </summary>
        /// <param name="value"></param>
        public virtual void setProduktVariante(ProduktVariante? value)
        {
            // This is virtual, so subclasses can intercept it. The ProduktVariante property also
            // goes through this method, so an override applies there as well.
            this.produktVariante = value;
        }

        /// <summary>
        /// Gibt die gewünschte Produktvariante zurück
        /// </summary>
        /// <returns></returns>
        public ProduktVariante? getProduktVariante()
        {
            return produktVariante;
        }

        /// <summary>
        /// Gibt den Termin des Versicherungsbeginns zurück
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getVersicherungsbeginn()
        {
            return versicherungsbeginn;
        }

        /// <summary>
        /// Setzt den Termin des Versicherungsbeginns
        /// </summary>
        /// <param name="value"></param>
        public void setVersicherungsbeginn(DateTimeJN value)
        {
            this.versicherungsbeginn = value;
        }

        /// <summary>
        /// Gibt die Beitragsdynamik im Beratungsgespräch zurück
        /// </summary>
        /// <returns></returns>
        public decimal getBeitragsDynamik()
        {
            return beitragsDynamik;
        }

        /// <summary>
        /// Setzt die Beitragsdynamik im Beratungsgespräch
        /// </summary>
        /// <param name="value"></param>
        public void setBeitragsDynamik(decimal value)
        {
            this.beitragsDynamik = value;
        }

        /// <summary>
        /// Der Dienstbeginn des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setDienstbeginn(DateTimeJN value)
        {
            this.dienstbeginn = value;
        }

        /// <summary>
        /// Der Dienstbeginn des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getDienstbeginn()
        {
            return dienstbeginn;
        }

        /// <summary>
        /// Die Nationalität des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setNationalitaet(string value)
        {
            this.nationalitaet = value;
        }

        /// <summary>
        /// Die Nationalität des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public string getNationalitaet()
        {
            return nationalitaet;
        }

        /// <summary>
        /// Die Lohndaten des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public ILohndaten getLohndaten()
        {
            return lohndaten;
        }

        /// <summary>
        /// Die Lohndaten des Mitarbeiters
        /// </summary>
        /// <param name="value"></param>
        public void setLohndaten(ILohndaten value)
        {
            // The value is cast to the concrete Lohndaten type. Any other ILohndaten
            // implementation throws InvalidCastException here, and null is stored as null. The
            // Lohndaten property depends on this concrete type, because its getter casts back
            // without a check.
            this.lohndaten = (Lohndaten)value;
        }

        /// <summary>
        /// Setzt Art des Prozent AGZuschuss
        /// </summary>
        /// <param name="prozentAGZuschussArt"></param>
        public void setProzentAGZuschussArt(ProzentAGZuschussArt prozentAGZuschussArt)
        {
            // The ProzentAGZuschussArt property setter writes the field directly and does not call
            // this method. An override or added logic here is therefore not reached through the
            // property, for example during XML deserialization.
            this.prozentAGZuschussArt = prozentAGZuschussArt;
        }

        /// <summary>
        /// Gibt Art des Prozent AGZuschuss zurück
        /// </summary>
        /// <returns></returns>
        public ProzentAGZuschussArt getProzentAGZuschussArt()
        {
            return this.prozentAGZuschussArt;
        }

        /// <summary>
        /// Gibt das Angebot auf das der MA geht zurück
        /// </summary>
        /// <returns></returns>
        public VorgabeAngebote getVorgabeAngebot()
        {
            return vorgabeAngebot;
        }

        /// <summary>
        /// Setzt das Angebot auf welches der MA geht
        /// </summary>
        /// <param name="value"></param>
        public void setVorgabeAngebot(VorgabeAngebote value)
        {
            this.vorgabeAngebot = value;
        }

        /// <summary>
        /// Zusatzbeitrag der Krankenkasse in % des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public void setZusatzBeitragGKV(decimal value)
        {
            this.zusatzBeitragGKV = value;
        }

        /// <summary>
        /// Zusatzbeitrag der Krankenkasse in % des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public decimal getZusatzBeitragGKV()
        {
            return zusatzBeitragGKV;
        }

        /// <summary>
        /// Die Versorgungssituation des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public void setVersorgungssituation(Versorgungssituation versorgungssituation)
        {
            this.versorgungssituation = versorgungssituation;
        }

        /// <summary>
        /// Die Versorgungssituation des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Versorgungssituation getVersorgungssituation()
        {
            return versorgungssituation;
        }

        /// <summary>
        /// Gibt die Umwidmung des VL Auszahlungswertes im Kunden zurück
        /// </summary>
        /// <returns></returns>
        public VLUmwidmung getVLUmwidmung()
        {
            return vlUmwidmung;
        }

        /// <summary>
        /// Setzt den VLUmwidmung im Kunden
        /// </summary>
        /// <param name="umwidmung"></param>
        public void setVLUmwidmung(VLUmwidmung umwidmung)
        {
            vlUmwidmung = umwidmung;
        }

        /// <summary>
        /// Die Beitragsvorgabe des Mitarbeiters
        /// </summary>
        /// <returns></returns>
        public Beitragsvorgabe getBeitragsvorgabeV1()
        {
            // This returns null until a Beitragsvorgabe for variant 1 has been set or
            // deserialized.
            return beitragsVorgabe1;
        }

        /// <summary>
        /// This returns the contribution target for variant 2, which is null until it is set.
        /// </summary>
        public Beitragsvorgabe getBeitragsvorgabeV2()
        {
            return beitragsVorgabe2;
        }

        /// <summary>
        /// This returns the contribution target for variant 3, which is null until it is set.
        /// </summary>
        public Beitragsvorgabe getBeitragsvorgabeV3()
        {
            return beitragsVorgabe3;
        }

        /// <summary>
        /// This stores the contribution target for variant 1. Null is accepted, and it resets the
        /// target.
        /// </summary>
        public void setBeitragsvorgabeV1(Beitragsvorgabe beitragsvorgabe)
        {
            beitragsVorgabe1 = beitragsvorgabe;
        }

        /// <summary>
        /// This stores the contribution target for variant 2. Null is accepted.
        /// </summary>
        public void setBeitragsvorgabeV2(Beitragsvorgabe beitragsvorgabe)
        {
            beitragsVorgabe2 = beitragsvorgabe;
        }

        /// <summary>
        /// This stores the contribution target for variant 3. Null is accepted.
        /// </summary>
        public void setBeitragsvorgabeV3(Beitragsvorgabe beitragsvorgabe)
        {
            beitragsVorgabe3 = beitragsvorgabe;
        }

        #region Setter für die DataSchnittstelle

        /// <summary>
        /// Setzt die Id des Mitarbeiters lt. Schnittstelle
        /// </summary>
        /// <param name="value"></param>
        public void setId(int value)
        {
            // This sets the external interface id. The default is 0 until the import assigns one.
            this.id = value;
        }

        /// <summary>
        /// Setzt die Personalnummer des Mitarbeiters lt. Schnittstelle
        /// </summary>
        /// <param name="value"></param>
        public void setPersonalnummer(string value)
        {
            // This sets the personnel number from the interface. The default is an empty string,
            // not null.
            this.personalnummer = value;
        }

        /// <summary>
        /// Setzt ob der Mitarbeiter selektiert ist
        /// </summary>
        /// <param name="value"></param>
        public void setSelected(bool value)
        {
            this.selected = value;
        }

        /// <summary>
        /// Setzt die FehlerFelder
        /// </summary>
        /// <param name="value"></param>
        public void setErrorFields(string value)
        {
            // This stores the error fields as a single string. No format is enforced here.
            this.errorFields = value;
        }

        /// <summary>
        /// Gibt die FehlerFelder zurück
        /// </summary>
        /// <returns></returns>
        public string getErrorFields()
        {
            return errorFields;
        }

        #endregion

        /// <summary>
        /// GUID des Mitarbeiters setzen
        /// </summary>
        /// <returns></returns>
        private void setGuid(string value)
        {
            // This is private, so the employee GUID can only be replaced from outside through the
            // Guid property. That path is what XmlSerializer uses to restore the stored GUID.
            guid = value;
        }

        /// <summary>
        /// GUID des Kunden setzen
        /// </summary>
        /// <returns></returns>
        public void setKundenGuid(string value)
        {
            kundenGuid = value;
        }

        /// <summary>
        /// This sets whether the employee is transferred. The default is true.
        /// </summary>
        public void setUebertragung(bool value)
        {
            uebertragung = value;
        }

        /// <summary>
        /// This returns the transfer flag. It is true unless it has been switched off.
        /// </summary>
        public bool isUebertragung()
        {
            return uebertragung;
        }

       /// <summary>
       /// Die Id des Mitarbeiters lt. Schnittstelle
       /// </summary>
        public int Id { get { return this.getId(); } set { this.setId(value); } }

        /// <summary>
        /// Die Personalnummer des Mitarbeiters lt. Schnittstelle
        /// </summary>
        public string Personalnummer { get { return this.getPersonalnummer(); } set { this.setPersonalnummer(value); } }

        /// <summary>
        /// Die Anrede des Mitarbeiters
        /// </summary>
        public Anrede Anrede { get { return this.getAnrede(); } set { this.setAnrede(value); } }

        /// <summary>
        /// Der Vorname des Mitarbeiters
        /// </summary>
        public string Vorname { get { return this.getVorname(); } set { this.setVorname(value); } }

        /// <summary>
        /// Der Nachname des Mitarbeiters
        /// </summary>
        public string Name { get { return this.getName(); } set { this.setName(value); } }

        /// <summary>
        /// Das Geburtsdatum des Mitarbeiters
        /// </summary>
        public DateTimeJN Geburtsdatum { get { return this.getGeburtsdatum(); } set { this.setGeburtsdatum(value); } }

        /// <summary>
        /// Die Adresse des Mitarbeiters
        /// </summary>
        public Adresse Adresse { get { return this.getAdresse(); } set { this.setAdresse(value); } }

        /// <summary>
        /// Das Bundesland des Mitarbeiters
        /// </summary>
        public Bundesland? Bundesland { get { return this.getBundesland(); } set { this.setBundesland(value); } }

        /// <summary>
        /// Der Mitarbeiter ist kirchensteuerpflichtig?
        /// </summary>
        public bool Kirchensteuerpflichtig { get { return this.isKirchensteuerpflichtig(); } set { this.setKirchensteuerpflichtig(value); } }

        /// <summary>
        /// Die Lohnsteuerklasse des Mitarbeiters
        /// </summary>
        public Lohnsteuerklasse Lohnsteuerklasse { get { return this.getLohnsteuerklasse(); } set { this.setLohnsteuerklasse(value); } }

        /// <summary>
        /// Der Faktor F des Mitarbeiters
        /// </summary>
        public decimal FaktorF { get { return this.getFaktorF(); } set { this.setFaktorF(value); } }

        /// <summary>
        /// Das Bruttogehalt des Mitarbeiters
        /// </summary>
        public decimal Bruttogehalt { get { return this.getBruttogehalt(); } set { this.setBruttogehalt(value); } }

        /// <summary>
        /// Die Krankenversicherung des Mitarbeiters
        /// </summary>
        public Krankenversicherung Krankenversicherung { get { return this.getKrankenversicherung(); } set { this.setKrankenversicherung(value); } }

        /// <summary>
        /// Der Beitrag zur PKV des Mitarbeiters
        /// </summary>
        public decimal BeitragPKV { get { return this.getBeitragPKV(); } set { this.setBeitragPKV(value); } }

        /// <summary>
        /// Die PKV-Beiträge abzgl. PKV-Bestandteilen für Beihilfe, Beitragszuschüsse oder Ähnlichem des Mitarbeiters
        /// </summary>
        public decimal AbzugsfaehigPKV { get { return this.getAbzugsfaehigPKV(); } set { this.setAbzugsfaehigPKV(value); } }

        /// <summary>
        /// Das Rentenbeginnalter des Mitarbeiters
        /// </summary>
        public int Rentenbeginnalter { get { return this.getRentenbeginnalter(); } set { this.setRentenbeginnalter(value); } }
        
        /// <summary>
        /// Wandelt der Mitarbeiter seine VL um?
        /// </summary>
        public bool VLUmwandlung { get { return this.isUmwandlungVL(); } set { this.setUmwandlungVL(value); } }

        /// <summary>
        /// Der Prozentwert des AG-Zuschusses zur bAV des Mitarbeiters
        /// </summary>
        public decimal ArbeitgeberzuschussInProzent { get { return this.getArbeitgeberzuschussInProzent(); } set { this.setArbeitgeberzuschussInProzent(value); } }

        /// <summary>
        /// Der Geldwert des AG-Zuschusses zur bAV des Mitarbeiters
        /// </summary>
        public decimal FixerArbeitgeberzuschuss { get { return this.getFixerArbeitgeberzuschuss(); } set { this.setFixerArbeitgeberzuschuss(value); } }
        
        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 1
        /// </summary>
        public decimal EntgeltumwandlungV1 { get { return this.getEntgeltumwandlungV1(); } set { this.setEntgeltumwandlungV1(value); } }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 2
        /// </summary>
        public decimal EntgeltumwandlungV2 { get { return this.getEntgeltumwandlungV2(); } set { this.setEntgeltumwandlungV2(value); } }

        /// <summary>
        /// Der Wert der Entgeltumwandlung in Variante 3
        /// </summary>
        public decimal EntgeltumwandlungV3 { get { return this.getEntgeltumwandlungV3(); } set { this.setEntgeltumwandlungV3(value); } }

        /// <summary>
        /// Ist der Mitarbeiter selektiert?
        /// </summary>
        public bool Selected { get { return this.isSelected(); } set { this.setSelected(value); } }
        
        /// <summary>
        /// Setzt den Freibetrag des Mitarbeiters
        /// </summary>
        public decimal Freibetrag { get { return this.getFreibetrag(); } set { this.setFreibetrag(value); } }
    
        /// <summary>
        /// Gibt den Hinzurechnungsbetrag des Mitarbeiters zurück
        /// </summary>
        public decimal Hinzurechnungsbetrag { get { return this.getHinzurechnungsbetrag(); } set{ this.setHinzurechnungsbetrag(value);} }
    
        /// <summary>
        /// Die FehlerFelder
        /// </summary>
        public string ErrorFields { get { return this.getErrorFields(); } set { this.setErrorFields(value); } }

        /// <summary>
        /// GUID des Mitarbeiters
        /// </summary>
        public string Guid { get { return this.getGuid(); } set { this.setGuid(value); } }

        /// <summary>
        /// GUID des Kunden
        /// </summary>
        public string KundenGuid { get { return this.getKundenGuid(); } set { this.setKundenGuid(value); } }

        /// <summary>
        /// Gibt die gewünschte Produktvariante zurück
        /// </summary>
        public ProduktVariante? ProduktVariante { get { return getProduktVariante(); } set { setProduktVariante(value); } }

        /// <summary>
        /// Gibt den Termin des Versicherungsbeginns zurück
        /// </summary>
        public DateTimeJN Versicherungsbeginn { get { return this.getVersicherungsbeginn(); } set { this.setVersicherungsbeginn(value); } }

        /// <summary>
        /// Ist die Investition in Bruttoentgeltumwandlung (entgangene Zins- und Tilgungszahlungen) auf die Fremdfinanzierungskosten in der Schnellkampagne VL bei der Beitragsberechnung zu berücksichtigen?
        /// </summary>
        public bool InvestitionErsparnisVL { get { return this.isInvestitionErsparnisVL(); } set { this.setInvestitionErsparnisVL(value); } }

        /// <summary>
        /// Die Beitragsdynamik
        /// </summary>
        public decimal BeitragsDynamik { get { return this.getBeitragsDynamik(); } set { this.setBeitragsDynamik(value); } }

        /// <summary>
        /// Der Dienstbeginn des Mitarbeiters
        /// </summary>
        public DateTimeJN Dienstbeginn { get { return this.getDienstbeginn(); } set { this.setDienstbeginn(value); } }

        /// <summary>
        /// Die Nationalität des Mitarbeiters
        /// </summary>
        public string Nationalitaet { get { return this.getNationalitaet(); } set { this.setNationalitaet(value); } }

        /// <summary>
        /// Wird der AG-Anteil an die SVErsparnis weitergegeben?
        /// </summary>
        public bool AGBeitragSVErsparnis { get { return this.isAGBeitragSVErsparnis(); } set { this.setAGBeitragSVErsparnis(value); } }

        /// <summary>
        /// Die Lohndaten des Mitarbeiters
        /// </summary>
        public Lohndaten Lohndaten { get { return (Lohndaten)this.getLohndaten(); } set { this.setLohndaten(value); } }

        /// <summary>
        /// Gibt den Anrechnungstypen zurück
        /// </summary>
        public ProzentAGZuschussArt ProzentAGZuschussArt { get { return this.getProzentAGZuschussArt(); } set { this.prozentAGZuschussArt = value; } }

        /// <summary>
        /// Das gewünschte Angebot des Mitarbeiters
        /// </summary>
        public VorgabeAngebote VorgabeAngebot { get { return this.getVorgabeAngebot(); } set { this.setVorgabeAngebot(value); } }

        /// <summary>
        /// Zusatzbeitrag der Krankenkasse in % des Mitarbeiters
        /// </summary>
        public decimal ZusatzBeitragGKV { get { return this.getZusatzBeitragGKV(); } set { this.setZusatzBeitragGKV(value); } }

        /// <summary>
        /// Die Versorgungssituation des Mitarbeiters
        /// </summary>
        public Versorgungssituation Versorgungssituation { get { return this.getVersorgungssituation(); } set { this.setVersorgungssituation(value); } }

        /// <summary>
        /// Gibt die Umwidmung aus dem VL-Wert zurück
        /// </summary>
        public VLUmwidmung VLUmwidmung { get { return getVLUmwidmung(); } set { setVLUmwidmung(value); } }

        /// <summary>
        /// Die Beitragsvorgabe des Mitarbeiters
        /// </summary>
        public Beitragsvorgabe BeitragsvorgabeV1 { get { return getBeitragsvorgabeV1(); } set { setBeitragsvorgabeV1(value); } }
        /// <summary>
        /// This public read-write property exposes the variant 2 contribution target to
        /// XmlSerializer. Without it, the value would not be saved.
        /// </summary>
        public Beitragsvorgabe BeitragsvorgabeV2 { get { return getBeitragsvorgabeV2(); } set { setBeitragsvorgabeV2(value); } }
        /// <summary>
        /// This public read-write property exposes the variant 3 contribution target to
        /// XmlSerializer. Without it, the value would not be saved.
        /// </summary>
        public Beitragsvorgabe BeitragsvorgabeV3 { get { return getBeitragsvorgabeV3(); } set { setBeitragsvorgabeV3(value); } }

    }
}
