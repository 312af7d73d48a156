/*
 * Models one person of a customer, with personal, wage-tax and social-insurance values plus five
 * sub-objects: Grunddaten, Einnahmen, Sozialversicherungsdaten, Steuerdaten and Biometriedaten.
 * The public constructor creates those five through their setters. Each setter gives the
 * sub-object the current Kunde and registers doDataChangedEvent with it, so its changes are
 * forwarded through this object. After construction, init prepares the Einnahmen and then
 * overwrites several fields with defaults from the application and user configuration. setKunde
 * later passes a new Kunde down to the five sub-objects. The eligibility checks derive their
 * answers only from Berufsgruppe and Pflichtversorgung, and the properties at the end route
 * through the get/set methods.
 */
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Personendaten.Lohndaten;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base;
using Common_Base.Delegates;
using EvraRia.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.UserConfig;
using Common_Core.Model.Kundendaten;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Personendaten;

namespace Common_Core.Model.Personendaten
{
    public class Person : AbstractBaseObject, IPerson
    {
        /// <summary>
        /// Anrede and geschlecht are kept in step by setAnrede and setGeschlecht, but only for
        /// Herr/Frau and male/female; any other value changes one field and leaves the other as it
        /// was.
        /// </summary>
        private Anrede anrede = default(Anrede);
        private Geschlecht geschlecht = default(Geschlecht);
        private string vorname = string.Empty;
        private string name = string.Empty;
        private string titel = string.Empty;
        private string nationalitaet = string.Empty;
        private string geburtsland = string.Empty;
        /// <summary>
        /// Starts as the date of construction; setDefaults replaces it only when the configuration
        /// enables a default birth date.
        /// </summary>
        private DateTimeJN geburtsdatum = DateTimeJN.today();
        private Lohnsteuerklasse lohnsteuerklasse = default(Lohnsteuerklasse);
        private decimal lohnsteuerfreibetrag = default(decimal);
        private decimal lohnsteuerhinzurechnungsbetrag = default(decimal);
        /// <summary>
        /// Both nullable defaults are overwritten by the configured values when init runs
        /// setDefaults.
        /// </summary>
        private Berufsgruppe? berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe.Angestellter_gesetzlich_krankenversichert;
        private bool kirchensteuerpflichtig = true;
        private Pflichtversorgung? pflichtversorgung = Common_Base_Calc.Types.Enums.Pflichtversorgung.Gesetzliche_Rentenversicherung;
        private bool raucher = true;
        private string personalnummer = "";
        /// <summary>
        /// These five stay null until a setter assigns them, so the protected constructor leaves
        /// them null and setKunde must not run before they are set.
        /// </summary>
        private Grunddaten grunddaten = default(Grunddaten);
        private Einnahmen einnahmen = default(Einnahmen);
        private Sozialversicherungsdaten sozialversicherungsdaten = default(Sozialversicherungsdaten);
        private Steuerdaten steuerdaten = default(Steuerdaten);
        private Biometriedaten biometriedaten = default(Biometriedaten);
        /// <summary>
        /// Bankverbindung and Lohndaten are created here and replaced by plain assignment, without
        /// events or a Kunde.
        /// </summary>
        private IBankverbindung bankverbindung = new Bankverbindung();
        private Lohndaten lohndaten = new Lohndaten();

        /// <summary>
        /// Creates no sub-objects, so every sub-object field keeps its null default until a setter
        /// is called.
        /// </summary>
        protected Person()
        {
        }

        /// <summary>
        /// Each setter here also tries to deregister the previous sub-object, finds null and skips
        /// that, then sets the Kunde and registers the change handler. The vipa value goes only to
        /// Grunddaten and Sozialversicherungsdaten.
        /// </summary>
        public Person(VIPA vipa)
        {
            this.setGrunddaten(new Grunddaten(vipa));
            this.setEinnahmen(new Einnahmen());
            this.setSozialversicherungsdaten(new Sozialversicherungsdaten(vipa));
            this.setSteuerdaten(new Steuerdaten());
            this.setBiometriedaten(new Biometriedaten());
        }
        
        /// <summary>
        /// Einnahmen is initialised first, and setDefaults then writes the salary increase into its
        /// Bruttogehalt. Each default passes through a setter, so data-changed events fire for
        /// them.
        /// </summary>
        public void init()
        {
            this.getEinnahmen().init();
            this.setDefaults();
        }

        /// <summary>
        /// The base class receives the Kunde first, then the five sub-objects in turn;
        /// bankverbindung and lohndaten are not given it.
        /// </summary>
        public override void setKunde(Kunde k)
        {
            base.setKunde(k);

            this.grunddaten.setKunde(k);
            this.einnahmen.setKunde(k);
            this.sozialversicherungsdaten.setKunde(k);
            this.steuerdaten.setKunde(k);
            this.biometriedaten.setKunde(k);
        }

        /// <summary>
        /// Only the Anrede change is reported; the matching change to geschlecht made in the switch
        /// raises no event of its own.
        /// </summary>
        public void setAnrede(Anrede value)
        {
            Anrede old = this.anrede;
            this.anrede = value;
            switch (this.anrede)
            {
                case Anrede.Herr:
                    this.geschlecht = Geschlecht.Mensch_maennlich;
                    break;
                case Anrede.Frau:
                    this.geschlecht = Geschlecht.Mensch_weiblich;
                    break;
            }

            this.doDataChangedEvent(old, this.anrede);
        }
        public Anrede getAnrede()
        {
            return this.anrede;
        }
        /// <summary>
        /// Unlike most setters here, this one raises no data-changed event, neither for geschlecht
        /// nor for the anrede it may adjust.
        /// </summary>
        public void setGeschlecht(Geschlecht value)
        {
            this.geschlecht = value;

            switch (this.geschlecht)
            {
                case Geschlecht.Mensch_maennlich:
                    this.anrede = Anrede.Herr;
                    break;
                case Geschlecht.Mensch_weiblich:
                    this.anrede = Anrede.Frau;
                    break;
            }
        }
        public Geschlecht getGeschlecht()
        {
            return this.geschlecht;
        }
        /// <summary>
        /// The name is cleaned with replaceInvalidCharacters both when stored and when read, so a
        /// value written straight into the field is still cleaned on output.
        /// </summary>
        public string getName()
        {
            return StringUtilJN.replaceInvalidCharacters(name);
        }
        public void setName(string value)
        {
            this.name = StringUtilJN.replaceInvalidCharacters(value);
        }
        /// <summary>
        /// The title is stored and returned as given, without the character cleaning used for name
        /// and vorname.
        /// </summary>
        public void setTitel(string value)
        {
            this.titel = value;
        }
        public string getTitel()
        {
            return this.titel;
        }
        public void setVorname(string value)
        {
            this.vorname = StringUtilJN.replaceInvalidCharacters(value);
        }
        public string getVorname()
        {
            return StringUtilJN.replaceInvalidCharacters(this.vorname);
        }
        /// <summary>
        /// Like the other tracked setters, this keeps the old value, assigns the new one and
        /// reports both. It does so even when they are equal.
        /// </summary>
        public void setGeburtsdatum(DateTimeJN value)
        {
            DateTimeJN old = this.geburtsdatum;
            this.geburtsdatum = value;

            this.doDataChangedEvent(old, this.geburtsdatum);
        }
        public DateTimeJN getGeburtsdatum()
        {
            return this.geburtsdatum;
        }
        public void setBerufsgruppe(Berufsgruppe? value)
        {
            Berufsgruppe? old = this.berufsgruppe;
            this.berufsgruppe = value;

            this.doDataChangedEvent(old, this.berufsgruppe);
        }
        public Berufsgruppe? getBerufsgruppe()
        {
            return this.berufsgruppe;
        }
        public void setKirchensteuerpflichtig(bool value)
        {
            bool old = this.kirchensteuerpflichtig;
            this.kirchensteuerpflichtig = value;

            this.doDataChangedEvent(old, this.kirchensteuerpflichtig);
        }
        public bool isKirchensteuerpflichtig()
        {
            return this.kirchensteuerpflichtig;
        }
        public void setPflichtversorgung(Pflichtversorgung? value)
        {
            Pflichtversorgung? old = this.pflichtversorgung;
            this.pflichtversorgung = value;

            this.doDataChangedEvent(old, this.pflichtversorgung);
        }
        public Pflichtversorgung? getPflichtversorgung()
        {
            return this.pflichtversorgung;
        }
        public void setLohnsteuerklasse(Lohnsteuerklasse value)
        {
            Lohnsteuerklasse old = this.lohnsteuerklasse;
            this.lohnsteuerklasse = value;

            this.doDataChangedEvent(old, this.lohnsteuerklasse);
        }
        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            return this.lohnsteuerklasse;
        }
        public void setLohnsteuerfreibetrag(decimal value)
        {
            decimal old = this.lohnsteuerfreibetrag;
            this.lohnsteuerfreibetrag = value;

            this.doDataChangedEvent(old, this.lohnsteuerfreibetrag);
        }
        public decimal getLohnsteuerfreibetrag()
        {
            return this.lohnsteuerfreibetrag;
        }
        public void setLohnsteuerhinzurechnungsbetrag(decimal value)
        {
            decimal old = this.lohnsteuerhinzurechnungsbetrag;
            this.lohnsteuerhinzurechnungsbetrag = value;

            this.doDataChangedEvent(old, this.lohnsteuerhinzurechnungsbetrag);
        }
        public decimal getLohnsteuerhinzurechnungsbetrag()
        {
            return this.lohnsteuerhinzurechnungsbetrag;
        }
        public void setRaucher(bool value)
        {
            bool old = this.raucher;
            this.raucher = value;

            this.doDataChangedEvent(old, this.raucher);
        }
        public bool isRaucher()
        {
            return this.raucher;
        }
        public void setPersonalnummer(string value)
        {
            string old = this.personalnummer;
            this.personalnummer = value;

            this.doDataChangedEvent(old, this.personalnummer);
        }
        public string getPersonalnummer()
        {
            return this.personalnummer;
        }
        public IGrunddaten getGrunddaten()
        {
            return this.grunddaten;
        }
        /// <summary>
        /// The old sub-object is deregistered first so it no longer forwards its events here. The
        /// cast requires the concrete Grunddaten type and throws InvalidCastException for another
        /// IGrunddaten. A null value passes the cast and then fails at setKunde with a
        /// NullReferenceException.
        /// </summary>
        public void setGrunddaten(IGrunddaten value)
        {
            if (this.grunddaten != null)
            {
                this.grunddaten.deregisterDataChangedEvent(doDataChangedEvent);
                this.grunddaten = null;
            }
            this.grunddaten = (Grunddaten)value;
            this.grunddaten.setKunde(this.getKunde());
            this.grunddaten.registerDataChangedEvent(doDataChangedEvent);
        }
        public IEinnahmen getEinnahmen()
        {
            return this.einnahmen;
        }
        /// <summary>
        /// Same replace, set-Kunde and register sequence as setGrunddaten, applied to the
        /// Einnahmen.
        /// </summary>
        public void setEinnahmen(IEinnahmen value)
        {
            if (this.einnahmen != null)
            {
                this.einnahmen.deregisterDataChangedEvent(doDataChangedEvent);
                this.einnahmen = null;
            }
            this.einnahmen = (Einnahmen)value;
            this.einnahmen.setKunde(this.getKunde());
            this.einnahmen.registerDataChangedEvent(doDataChangedEvent);
        }
        public ISozialversicherungsdaten getSozialversicherungsdaten()
        {
            return this.sozialversicherungsdaten;
        }
        /// <summary>
        /// Same sequence as setGrunddaten; the replacement must be the concrete
        /// Sozialversicherungsdaten type.
        /// </summary>
        public void setSozialversicherungsdaten(ISozialversicherungsdaten value)
        {
            if (this.sozialversicherungsdaten != null)
            {
                this.sozialversicherungsdaten.deregisterDataChangedEvent(doDataChangedEvent);
                this.sozialversicherungsdaten = null;
            }
            this.sozialversicherungsdaten = (Sozialversicherungsdaten)value;
            this.sozialversicherungsdaten.setKunde(this.getKunde());
            this.sozialversicherungsdaten.registerDataChangedEvent(doDataChangedEvent);
        }
        public ISteuerdaten getSteuerdaten()
        {
            return this.steuerdaten;
        }
        /// <summary>
        /// Same sequence as setGrunddaten; the replacement must be the concrete Steuerdaten type.
        /// </summary>
        public void setSteuerdaten(ISteuerdaten value)
        {
            if (this.steuerdaten != null)
            {
                this.steuerdaten.deregisterDataChangedEvent(doDataChangedEvent);
                this.steuerdaten = null;
            }
            this.steuerdaten = (Steuerdaten)value;
            this.steuerdaten.setKunde(this.getKunde());
            this.steuerdaten.registerDataChangedEvent(doDataChangedEvent);
        }
        public IBiometriedaten getBiometriedaten()
        {
            return this.biometriedaten;
        }
        /// <summary>
        /// Same sequence as setGrunddaten; the replacement must be the concrete Biometriedaten
        /// type.
        /// </summary>
        public void setBiometriedaten(IBiometriedaten value)
        {
            if (this.biometriedaten != null)
            {
                this.biometriedaten.deregisterDataChangedEvent(doDataChangedEvent);
                this.biometriedaten = null;
            }
            this.biometriedaten = (Biometriedaten)value;
            this.biometriedaten.setKunde(this.getKunde());
            this.biometriedaten.registerDataChangedEvent(doDataChangedEvent);
        }
        /// <summary>
        /// Forwards to setAnrede, so geschlecht is adjusted and the event fires exactly as there.
        /// </summary>
        public void setAnreden(Anrede value)
        {
            setAnrede(value);
        }

        public IBankverbindung getBankverbindung()
        {
            return this.bankverbindung;
        }

        /// <summary>
        /// Plain assignment: no event, no Kunde and no cast, so any IBankverbindung or null is
        /// accepted.
        /// </summary>
        public void setBankverbindung(IBankverbindung value)
        {
            this.bankverbindung = value;
        }

        public string getNationalitaet()
        {
            return this.nationalitaet;
        }

        public void setNationalitaet(string value)
        {
            this.nationalitaet = value;
        }

        public string getGeburtsland()
        {
            return this.geburtsland;
        }

        public void setGeburtsland(string value)
        {
            this.geburtsland = value;
        }

        public ILohndaten getLohndaten()
        {
            return this.lohndaten;
        }

        /// <summary>
        /// Requires the concrete Lohndaten type; unlike the five sub-object setters it neither
        /// registers for events nor sets a Kunde.
        /// </summary>
        public void setLohndaten(ILohndaten value)
        {
            this.lohndaten = (Lohndaten)value;
        }

        /// <summary>
        /// True unless the group is Azubi_ohne_Mindestverguetung or the pension provision is
        /// Industrielle_Versorgungseinrichtung or Berufsständische_Versorgungseinrichtung. A null
        /// Berufsgruppe or Pflichtversorgung compares unequal to every value, so it counts as
        /// eligible. For example, Beamter with Gesetzliche_Rentenversicherung gives true.
        /// </summary>
        public bool isFoerderfaehig()
        {
            if (this.getBerufsgruppe() != Common_Base_Calc.Types.Enums.Berufsgruppe.Azubi_ohne_Mindestverguetung
                && this.getPflichtversorgung() != Common_Base_Calc.Types.Enums.Pflichtversorgung.Industrielle_Versorgungseinrichtung
                && this.getPflichtversorgung() != Common_Base_Calc.Types.Enums.Pflichtversorgung.Berufsständische_Versorgungseinrichtung)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Only the four listed groups give true; Beamter, Soldat, Azubi_ohne_Mindestverguetung and
        /// a null Berufsgruppe all give false. Pflichtversorgung plays no part here.
        /// </summary>
        public bool isBAVfaehig()
        {
            if (this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Angestellter_privat_krankenversichert
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Azubi_mit_Mindestverguetung
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Angestellter_gesetzlich_krankenversichert
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Geschaeftsfuehrer)
                return true;
            return false;
        }

        /// <summary>
        /// The six listed groups give true. Of the values named in this class, only
        /// Azubi_ohne_Mindestverguetung and a null group give false.
        /// </summary>
        public bool isLohnsteuerpflichtig()
        {
            if (this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Beamter
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Soldat
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Azubi_mit_Mindestverguetung
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Angestellter_privat_krankenversichert
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Angestellter_gesetzlich_krankenversichert
                || this.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Geschaeftsfuehrer)
                return true;
            return false;
        }

        /// <summary>
        /// Every default goes through its setter, so each one raises a data-changed event. The
        /// birth date is copied only when the global isDefaultGeburtsdatum flag is set. The growth
        /// rates come from the user presets for new customers and are applied only to sub-objects
        /// that exist.
        /// </summary>
        private void setDefaults()
        {
            this.setBerufsgruppe(ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().getDefaultsKundeVI().getBerufsgruppe());
            this.setPflichtversorgung(ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().getDefaultsKundeVI().getPflichtversorgung());
            this.setKirchensteuerpflichtig(ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().getDefaultsKundeVI().isKirchensteuerpflichtig());

            if (ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isDefaultGeburtsdatum())
                this.setGeburtsdatum(ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().getDefaultsKundeVI().getGeburtsdatum());

            Common_Core.Model.Basisdaten.AllgemeineDaten ad = UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten();
            // The null checks let setDefaults run on an instance whose Einnahmen or
            // Sozialversicherungsdaten were never assigned.
            if (this.einnahmen != null)
                this.einnahmen.getBruttogehalt().setGehaltssteigerung(ad.getGehaltsSteigerung());
            if (this.sozialversicherungsdaten != null)
            {
                this.sozialversicherungsdaten.setSteigerungPrivateKrankenPflegeVersicherung(ad.getSteigerungPrivateKrankenversicherung());
                this.sozialversicherungsdaten.setSteigerungGesetzlicheRente(ad.getSteigerungGesetzlicheRente());
            }
        }
        /// <summary>
        /// Subtracts the birth year from the year of the calculation date and ignores month and
        /// day. A person whose birthday falls later in that year is therefore already counted with
        /// the full year difference.
        /// </summary>
        public int getAlter()
        {
            return AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - this.getGeburtsdatum().getYear();
        }
        /// <summary>
        /// The day-exact age is left to DateUtil.determineAlterExakt, with the reference date
        /// passed first and the birth date second.
        /// </summary>
        public int getAlterExakt(DateTimeJN datum)
        {
            return DateUtil.determineAlterExakt(datum, this.getGeburtsdatum());
        }
        /// <summary>
        /// Builds this year's birthday by combining the year of the calculation date with the birth
        /// month and day, through the validating DateTimeJN factory.
        /// </summary>
        public DateTimeJN getGeburtstag()
        {
            DateTimeJN geburtstagsdatum = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                this.getGeburtsdatum().getMonth(), this.getGeburtsdatum().getDay());
            return geburtstagsdatum;
        }
        /// <summary>
        /// Overrides the base clean-up with no action, so the sub-objects stay registered.
        /// </summary>
        protected override void cleanUp()
        {
        }

        /// <summary>
        /// The properties call the get/set methods, so name cleaning, the Anrede sync and the
        /// data-changed events all apply to property access as well.
        /// </summary>
        public Geschlecht Geschlecht
        {
            get { return this.getGeschlecht(); }
            set { this.setGeschlecht(value); }
        }

        public string Name
        {
            get { return this.getName(); }
            set { this.setName(value); }
        }

        public string Titel
        {
            get { return this.getTitel(); }
            set { this.setTitel(value); }
        }

        public string Nationalitaet
        {
            get { return this.getNationalitaet(); }
            set { this.setNationalitaet(value); }
        }

        public string Geburtsland
        {
            get { return this.getGeburtsland(); }
            set { this.setGeburtsland(value); }
        }

        public string Vorname
        {
            get { return this.getVorname(); }
            set { this.setVorname(value); }
        }

        public DateTimeJN Geburtsdatum
        {
            get { return this.getGeburtsdatum(); }
            set { this.setGeburtsdatum(value); }
        }

        public Berufsgruppe? Berufsgruppe
        {
            get { return this.getBerufsgruppe(); }
            set { this.setBerufsgruppe(value); }
        }

        public bool Kirchensteuerpflichtig
        {
            get { return this.isKirchensteuerpflichtig(); }
            set { this.setKirchensteuerpflichtig(value); }
        }

        public Pflichtversorgung? Pflichtversorgung
        {
            get { return this.getPflichtversorgung(); }
            set { this.setPflichtversorgung(value); }
        }

        public Lohnsteuerklasse Lohnsteuerklasse
        {
            get { return this.getLohnsteuerklasse(); }
            set { this.setLohnsteuerklasse(value); }
        }

        public decimal Lohnsteuerfreibetrag
        {
            get { return this.getLohnsteuerfreibetrag(); }
            set { this.setLohnsteuerfreibetrag(value); }
        }

        public decimal Lohnsteuerhinzurechnungsbetrag
        {
            get { return this.getLohnsteuerhinzurechnungsbetrag(); }
            set { this.setLohnsteuerhinzurechnungsbetrag(value); }
        }

        public bool Raucher
        {
            get { return this.isRaucher(); }
            set { this.setRaucher(value); }
        }

        public string Personalnummer
        {
            get { return this.getPersonalnummer(); }
            set { this.setPersonalnummer(value); }
        }

        /// <summary>
        /// The sub-object properties cast to the concrete types; their setters still go through
        /// deregister, set-Kunde and register.
        /// </summary>
        public Steuerdaten Steuerdaten
        {
            get { return (Steuerdaten)this.getSteuerdaten(); }
            set { this.setSteuerdaten(value); }
        }
        public Grunddaten Grunddaten
        {
            get { return (Grunddaten)this.getGrunddaten(); }
            set { this.setGrunddaten(value); }
        }
        public Einnahmen Einnahmen
        {
            get { return (Einnahmen)this.getEinnahmen(); }
            set { this.setEinnahmen(value); }
        }
        public Sozialversicherungsdaten Sozialversicherungsdaten
        {
            get { return (Sozialversicherungsdaten)this.getSozialversicherungsdaten(); }
            set { this.setSozialversicherungsdaten(value); }
        }
        public Biometriedaten Biometriedaten
        {
            get { return (Biometriedaten)this.getBiometriedaten(); }
            set { this.setBiometriedaten(value); }
        }

        /// <summary>
        /// A null bankverbindung is returned as null; a non-null value of another IBankverbindung
        /// type makes the cast throw InvalidCastException. The setter assigns the field directly.
        /// </summary>
        public Bankverbindung Bankverbindung
        {
            get { return this.bankverbindung == null ? null : (Bankverbindung)this.bankverbindung; }
            set { this.bankverbindung = value; }
        }
        /// <summary>
        /// Reads through getLohndaten and casts, and writes through setLohndaten, so only the
        /// concrete Lohndaten type is accepted in either direction.
        /// </summary>
        public Lohndaten Lohndaten
        {
            get { return (Lohndaten)this.getLohndaten(); }
            set { this.setLohndaten(value); }
        }
    }
}
