/*
 * Holds one customer's data for the calculation: the insured person, an optional spouse, children,
 * tax, calculation and pension settings, address and contact data, plus the active scenario and
 * program module. Each part object passed to a setter that links it gets a back link through
 * setKunde and has this customer's doDataChangedEvent registered on it, so a change inside a part
 * reaches this customer's own listeners as one DataChanged notification. Setters for simple values
 * raise that notification only when the stored value actually differs from the previous one. A
 * caller creates the object and then calls init, which creates the insured person, calculation
 * parameters, pension situation and tax data that many methods dereference without a null check.
 * The path helpers build a folder layout of customer folder, program folder and scenario folder
 * under the configured customer data root, creating folders only when the application context asks
 * for it.
 */
using System;
using Common_Base.Application;
using Common_Base.Config.Entities.Types;
using Common_Base.Delegates;

using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten.Interfaces;

using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using EvraRia.IO;

using Common_Base_Calc.Types.Enums;
using Common_Base.Config;
using Common_Base_Calc.Types.Personendaten.Comparer;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Basisklassen.Interfaces;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// repräsentiert eine Datenstruktur für Personendaten
    /// </summary>
    /// <verlauf>
    /// [17.02.2016] - Created;
    /// </verlauf>
    [Serializable()]
    public class Kunde : IBaseKunde
    {
        /// <summary>
        /// Combined multicast delegate of all registered listeners; it is changed through the
        /// lock-free add and remove accessors of DataChangedEvent and invoked by
        /// doDataChangedEvent.
        /// </summary>
        private DataChanged dataChangedHandler;
        /// <summary>
        /// The list instance is fixed for the object's lifetime; addKind, insertKind and removeKind
        /// keep the back link and event registration of each child in step with it, while the
        /// Kinder property exposes this same instance.
        /// </summary>
        private readonly ListJN<Kind> kinder;
        private string guid = String.Empty;
        /// <summary>
        /// Initial state before anything is set; setBundesland also accepts null, which counts as a
        /// different value from this default.
        /// </summary>
        private Bundesland? bundesland = Common_Base_Calc.Types.Enums.Bundesland.BaWue;
        private String notiz = string.Empty;
        /// <summary>
        /// Starts at 1; setFaktorF raises a change notification only when the new decimal differs.
        /// </summary>
        private decimal faktorF = 1;

        /// <summary>
        /// Created once in the constructor; it receives its link to this customer when
        /// setSteuerdatenAllgemein runs.
        /// </summary>
        private readonly GrunddatenOutputs grunddatenOutputs;

        private ProgrammModul aktuellesProgramm = null;
        private ISzenario szenario = null;
        private SzenarioInformationen szenarioInformationen = null;
        private Berechnungsparameter berechnungsparameter = null;

        /// <summary>
        /// Stays null until init or setInteressent runs; setDefaultLohnsteuerklasse,
        /// getStatusFoerderfaehig_VI and others dereference it without a check.
        /// </summary>
        private Person interessent = null;

        /// <summary>
        /// Null while unmarried; setVerheiratet(true) creates it when missing and
        /// setVerheiratet(false) clears it.
        /// </summary>
        private Person ehegatte = null;

        private bool isUnternehmen = false;

        private Versorgungssituation versorgungssituation = null;

        /// <summary>
        /// Plain flag without a change notification.
        /// </summary>
        private bool hasSetGGF = false;

        private bool verheiratet = false;
        private bool geheiratetVor01012002 = false;

        private Adresse adresse = null;

        private Kontaktdaten kontaktdaten = null;

        /// <summary>
        /// While true, doDataChangedEvent returns without notifying anyone; set by
        /// SuspendDataChange and cleared by ResumeDataChange.
        /// </summary>
        private bool isSuspendDataChange = false;

        private bool detaillierteErfassungKVPVBeitraege = false;

        private SteuerdatenAllgemein steuerdatenAllgemein;

        /// <summary>
        /// Konstruktor
        /// </summary>
        public Kunde()
        {
            // Each new customer gets a fresh GUID, which getKundendatenPath also uses as the name
            // of its data folder and data file.
            setGuid(EvraRia.Util.GuidUtilJN.getNewGuid());

            // Address and contact data are created eagerly here, unlike the persons and settings,
            // which wait for init.
            adresse = new Adresse();
            kontaktdaten = new Kontaktdaten();

            //Kinder
            kinder = new ListJN<Kind>();

            grunddatenOutputs = new GrunddatenOutputs();
        }

        /// <summary>
        /// Sonderfunktion um sicherstellen zu können, dass das Kundenobjekt 
        /// vollständig initialisiert ist.
        /// </summary>
        public virtual void init()
        {
            // The insured person must exist before setDefaultsInteressent runs, because that step
            // reads and writes its tax class.
            setInteressent(new Person(VIPA.Versicherter));
            getInteressent().init();

            setDefaultsInteressent();

            setBerechnungsparameter(new Berechnungsparameter());

            setVersorgungssituation(new Versorgungssituation());

            // Besides linking the tax data, setSteuerdatenAllgemein gives grunddatenOutputs its
            // link to this customer.
            setSteuerdatenAllgemein(new SteuerdatenAllgemein());
        }

        public DateTimeJN getDatumDatenStand()
        {
            // Read from the application context on every call and not stored per customer.
            return AppContextProvider.DatumDatenStand;
        }

        public void setGuid(String value)
        {
            this.guid = value;
        }

        public String getGuid()
        {
            return this.guid;
        }

        private void setDefaultsInteressent()
        {
            setDefaultLohnsteuerklasse();
        }

        /// <summary>
        /// Empty hook that setVerheiratet calls after creating and initialising a new spouse, so a
        /// subclass can preset spouse values.
        /// </summary>
        protected virtual void setDefaultsEhegatte()
        {
        }

        /// <summary>
        /// Funktion liefert den Interessenten oder den Ehegatten
        /// </summary>
        /// <param name="vipa">VIPA</param>
        public IPerson getPerson(VIPA? vipa)
        {
            // Any value other than Versicherter, including null, selects the spouse, which is null
            // while the customer is unmarried.
            if (vipa == VIPA.Versicherter)
            {
                return getInteressent();
            }
            else
            {
                return getEhegatte();
            }
        }

        /// <summary>
        /// Funktion liefert das aktuell gewählte Programm
        /// </summary>
        public ProgrammModul getAktuellesProgramm()
        {
            return aktuellesProgramm;
        }

        /// <summary>
        /// Funktion setzt das aktuell gewählte Programm
        /// </summary>
        /// <param name="value">ProgrammModul</param>
        public void setAktuellesProgramm(ProgrammModul value)
        {
            this.aktuellesProgramm = value;
        }

        /// <summary>
        /// Funktion liefert die Grunddatenoutputs zurück
        /// </summary>
        public GrunddatenOutputs getGrunddatenOutputs()
        {
            return this.grunddatenOutputs;
        }

        /// <summary>
        /// Funktion setzt den Interessenten
        /// </summary>
        /// <param name="value">Person</param>
        public void setInteressent(Person value)
        {
            // The old person's registration is removed first, so a replaced person no longer
            // notifies this customer; passing the same person again first deregisters and then
            // re-registers it, so it is not registered twice.
            if (interessent != null)
            {
                interessent.deregisterDataChangedEvent(doDataChangedEvent);
                interessent = null;
            }

            interessent = value;
            // The new person gets its back link to this customer and then forwards its changes
            // through doDataChangedEvent.
            interessent.setKunde(this);

            this.interessent.registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Funktion liefert den Interessenten
        /// </summary>
        /// <returns>Person</returns>
        public Person getInteressent()
        {
            return interessent;
        }

        /// <summary>
        /// Funktion setzt den Ehegatten
        /// </summary>
        /// <param name="value">Person</param>
        public void setEhegatte(Person value)
        {
            // Same replace pattern as setInteressent: deregister the old spouse, then link and
            // register the new one.
            if (ehegatte != null)
            {
                ehegatte.deregisterDataChangedEvent(doDataChangedEvent);
                ehegatte = null;
            }

            ehegatte = value;
            ehegatte.setKunde(this);

            this.ehegatte.registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Funktion liefert den Ehegatten
        /// </summary>
        /// <returns>Person</returns>
        public Person getEhegatte()
        {
            return ehegatte;
        }

        /// <summary>
        /// Funktion setzt die Berechnungsparameter
        /// </summary>
        /// <param name="value">Berechnungsparameter</param>
        public void setBerechnungsparameter(Berechnungsparameter value)
        {
            // Links the parameters back to this customer and forwards their changes to this
            // customer's listeners.
            this.berechnungsparameter = value;
            this.berechnungsparameter.setKunde(this);
            this.berechnungsparameter.registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Funktion liefert die Berechnungsparameter
        /// </summary>
        /// <returns>Berechnungsparameter</returns>
        public Berechnungsparameter getBerechnungsparameter()
        {
            return berechnungsparameter;
        }

        /// <summary>
        ///  Funktion setzt die Versorgungssituation
        /// </summary>
        /// <param name="value">Versorgungssituation</param>
        public void setVersorgungssituation(Versorgungssituation value)
        {
            // Same replace pattern as the person setters, so a replaced pension situation stops
            // notifying this customer.
            if (versorgungssituation != null)
            {
                versorgungssituation.deregisterDataChangedEvent(doDataChangedEvent);
                versorgungssituation = null;
            }

            versorgungssituation = value;
            versorgungssituation.setKunde(this);
            versorgungssituation.registerDataChangedEvent(doDataChangedEvent);

            // The capital annuity sub-object is linked and registered separately, so its changes
            // reach this customer's listeners directly.
            versorgungssituation.getKapitalverrentung().setKunde(this);
            versorgungssituation.getKapitalverrentung().registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Funktion liefert die Versorgungssituation
        /// </summary>
        /// <returns>Versorgungssituation</returns>
        public Versorgungssituation getVersorgungssituation()
        {
            return versorgungssituation;
        }

        /// <summary>
        /// Funktion ob das Programm so gestartet wurde, das No Tax fuer Unternehmen angezeigt wird.
        /// </summary>
        public void setIsUnternehmen(bool value)
        {
            this.isUnternehmen = value;
        }

        /// <summary>
        /// Funktion ob das Programm so gestartet wurde, das No Tax fuer Unternehmen angezeigt wird.
        /// </summary>
        public bool getIsUnternehmen()
        {
            return this.isUnternehmen;
        }

        /// <summary>
        /// Funktion setzt ob das GGF bereits gesetzt wurde (FW/RFB)
        /// </summary>
        public void setHasSetGGF(bool value)
        {
            this.hasSetGGF = value;
        }

        /// <summary>
        /// Funktion liefert die den Status ob das GGF gesetzt wurde
        /// </summary>
        public bool isHasSetGGF()
        {
            return this.hasSetGGF;
        }

        public void setVerheiratet(bool value)
        {
            // Keeps the previous flag so the final notification fires only on an actual switch.
            bool isDataChanged = verheiratet;
            verheiratet = value;

            // Marrying without an existing spouse creates a partner; an existing spouse object is
            // kept unchanged.
            if (value && this.ehegatte == null)
            {
                setEhegatte(new Person(VIPA.Partner));

                if (getInteressent() != null)
                {
                    // The spouse's gender is set opposite to the insured person's; any value other
                    // than Maennlich yields a male spouse, and with no insured person the gender
                    // is left as created.
                    if (getInteressent().getGeschlecht() == Geschlecht.Maennlich)
                    {
                        ehegatte.setGeschlecht(Geschlecht.Weiblich);
                    }
                    else
                    {
                        ehegatte.setGeschlecht(Geschlecht.Maennlich);
                    }
                }

                // The spouse is initialised after its gender is set, and the subclass hook runs
                // last so it can overwrite those defaults.
                getEhegatte().init();
                this.setDefaultsEhegatte();
            }
            else if (!value)
            {
                // Unmarrying drops the spouse and sets every child's allowance factor for the
                // second person to 0, so getSummeKinderFreibetraege(VIPA.Partner) then returns 0.
                ehegatte = null;

                if (isHatKinder())
                {
                    foreach (IKind kind in getKinder())
                    {
                        kind.setKinderfreibetragFaktorP2(0);
                    }
                }
            }

            // Setting the spouse may already notify through its registration; this adds one
            // notification only when the married flag itself flipped.
            if (isDataChanged != verheiratet)
            {
                doDataChangedEvent();
            }
        }

        public bool isVerheiratet()
        {
            return verheiratet;
        }

        public void setGeheiratetVor01012002(bool value)
        {
            bool isDataChanged = geheiratetVor01012002;
            geheiratetVor01012002 = value;

            if (isDataChanged != geheiratetVor01012002)
            {
                doDataChangedEvent();
            }
        }

        public bool isGeheiratetVor01012002()
        {
            return geheiratetVor01012002;
        }

        public void setAdresse(Adresse value)
        {
            adresse = value;
        }

        public Adresse getAdresse()
        {
            return adresse;
        }

        public void setKontaktdaten(Kontaktdaten value)
        {
            kontaktdaten = value;
        }

        public Kontaktdaten getKontaktdaten()
        {
            return kontaktdaten;
        }

        /// <summary>
        /// Funktion setzt das ausgewählte Bundesland
        /// </summary>
        /// <param name="value">Bundesland</param>
        public void setBundesland(Bundesland? value)
        {
            // Comparison of nullable values: BaWue to null counts as a change, null to null does
            // not.
            Bundesland? isDataChanged = bundesland;
            bundesland = value;

            if (isDataChanged != bundesland)
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Funktion liefert das ausgewählte Bundesland
        /// </summary>
        /// <returns>Bundesland</returns>
        public Bundesland? getBundesland()
        {
            return bundesland;
        }

        public void setDetaillierteErfassungKVPVBeitraege(bool value)
        {
            bool isDataChanged = detaillierteErfassungKVPVBeitraege;
            detaillierteErfassungKVPVBeitraege = value;

            if (isDataChanged != detaillierteErfassungKVPVBeitraege)
            {
                doDataChangedEvent();
            }
        }

        public bool isDetaillierteErfassungKVPVBeitraege()
        {
            return detaillierteErfassungKVPVBeitraege;
        }

        /// <summary>
        /// Funktion setzt die Persönlichen Notizen
        /// </summary>
        /// <param name="value">String</param>
        public void setNotiz(String value)
        {
            notiz = value;
        }

        /// <summary>
        /// Funktion liefert die Persönlichen Notizen
        /// </summary>
        /// <returns>String</returns>
        public String getNotiz()
        {
            return notiz;
        }

        /// <summary>
        /// Funktion setzt den Faktor F
        /// </summary>
        /// <param name="value">decimal</param>
        public void setFaktorF(decimal value)
        {
            // Decimal comparison: changing 1 to 1.0m compares equal, so no notification is raised.
            decimal isDataChanged = faktorF;
            faktorF = value;

            if (isDataChanged != faktorF)
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Funktion liefert den Faktor F
        /// </summary>
        /// <returns>decimal</returns>
        public decimal getFaktorF()
        {
            return faktorF;
        }

        public void setSteuerdatenAllgemein(SteuerdatenAllgemein value)
        {
            // Same replace pattern as the other setters: the old tax data is deregistered before
            // the new one is linked and registered.
            if (this.steuerdatenAllgemein != null)
            {
                this.steuerdatenAllgemein.deregisterDataChangedEvent(doDataChangedEvent);
                this.steuerdatenAllgemein = null;
            }

            this.steuerdatenAllgemein = value;
            this.steuerdatenAllgemein.setKunde(this);
            this.steuerdatenAllgemein.registerDataChangedEvent(doDataChangedEvent);
            // This is where grunddatenOutputs gets its customer link, so init must have run before
            // it is used with one.
            this.grunddatenOutputs.setKunde(this);
        }

        public SteuerdatenAllgemein getSteuerdatenAllgemein()
        {
            return this.steuerdatenAllgemein;
        }

        /// <summary>
        /// Funktion setzt das Szenario
        /// </summary>
        /// <param name="value">ISzenario</param>
        /// <returns>void</returns>
        public virtual void setSzenario(ISzenario value)
        {
            // The old scenario is detached, losing its customer and this customer's handler, only
            // when null is passed.
            if (value == null && szenario != null)
            {
                szenario.removeKunde();
                szenario.deregisterDataChangedEvent(doDataChangedEvent);
            }

            this.szenario = value;

            if (value != null)
            {
                // The scenario is linked, gets its events and initialises the customer, and this
                // customer's handler is registered on it only after initKunde.
                szenario.setKunde(this);
                szenario.addEvents();
                szenario.initKunde();
                szenario.registerDataChangedEvent(doDataChangedEvent);
            }
        }

        /// <summary>
        /// Funktion liefert das Szenario
        /// </summary>
        /// <returns>ISzenario</returns>
        public virtual ISzenario getSzenario()
        {
            return this.szenario;
        }

        public void setSzenarioInformationen(SzenarioInformationen value)
        {
            szenarioInformationen = value;
        }

        public SzenarioInformationen getSzenarioInformationen()
        {
            return szenarioInformationen;
        }

        public String getKundendatenPath()
        {
            // Example: with root R and GUID G the result is R followed by G and a separator; the
            // folder is created only when CreateFolders is set, otherwise the path is just
            // returned.
            String path = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + getGuid() + FileUtilJN.SEPARATOR;

            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(path);
            }

            return path;
        }

        public String getKundendatenFilePath()
        {
            // Data file named after the customer GUID with ".xml" inside the customer folder.
            return getKundendatenPath() + getGuid() + ".xml";
        }

        public String getSzenarienVerwaltungPath()
        {
            // Requires a current program module to be set, since its identifier names the program
            // folder under the customer folder.
            String path = getKundendatenPath() + FileUtilJN.SEPARATOR + getAktuellesProgramm().getProgrammIdentifier() + FileUtilJN.SEPARATOR;

            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(path);
            }

            return path;
        }

        public String getSzenarienVerwaltungFilePath()
        {
            // Scenario list file named after the customer GUID with the suffix "_sl.xml" inside
            // the program folder.
            return getSzenarienVerwaltungPath() + FileUtilJN.SEPARATOR + getGuid() + "_sl.xml";
        }

        public String getSzenarioPath(String szenarioGUID)
        {
            // One subfolder per scenario GUID inside the program folder, created under the same
            // CreateFolders rule.
            String path = getSzenarienVerwaltungPath() + FileUtilJN.SEPARATOR + szenarioGUID + FileUtilJN.SEPARATOR;

            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(path);
            }

            return path;
        }

        public String getSzenarioFilePath(String szenarioGUID)
        {
            // Scenario file named after the scenario GUID with the suffix "_s.xml" inside that
            // scenario's folder.
            return getSzenarioPath(szenarioGUID) + FileUtilJN.SEPARATOR + szenarioGUID + "_s.xml";
        }

        /// <summary>
        /// Methode setzt die detaillierte Erfassung der Einnahmen der Person zurück
        /// </summary>
        public void resetEinkuenfte(VIPA vipa)
        {
            // The cast needs the person's income object to be the concrete Einnahmen type; only
            // the detailed-entry flag is turned off here.
            Einnahmen einnahmen = (Einnahmen)getPerson(vipa).getEinnahmen();
            einnahmen.setEinkommenDetailliert(false);
        }

        /// <summary>
        /// Only two states are derived: Verheiratet when the flag is set, otherwise Ledig.
        /// </summary>
        public Familienstand getFamilienstand()
        {
            if (isVerheiratet())
            {
                return Familienstand.Verheiratet;
            }
            return Familienstand.Ledig;
        }

        public bool isHatKinder()
        {
            // Goes through getKinder, so each call builds a fresh copy of the list just to read
            // its size.
            if (getKinder().size() > 0)
            {
                return true;
            }
            return false;
        }

        public IListJN<IKind> getKinder()
        {
            // Returns a new list of interface references; adding to or removing from it does not
            // change this customer's children, though the Kind objects themselves are shared.
            IListJN<IKind> iKinder = new ListJN<IKind>();

            foreach (Kind k in this.kinder)
            {
                iKinder.add(k);
            }

            return iKinder;
        }

        /// <summary>
        /// Methode fügt ein Kind hinzu und registriert das DataChanged Event.
        /// </summary>
        /// <param name="k">Kind</param>
        public void addKind(Kind k)
        {
            // The child is linked and registered before it is added, and one notification follows
            // the addition.
            k.setKunde(this);
            k.registerDataChangedEvent(doDataChangedEvent);

            kinder.add(k);

            doDataChangedEvent();
        }

        /// <summary>
        /// Methode entfernt ein Kind und deregistriert das DataChanged Event.
        /// </summary>
        /// <param name="k">Kind</param>
        public void removeKind(Kind k)
        {
            // Deregistering first keeps a removed child from notifying this customer afterwards.
            k.deregisterDataChangedEvent(doDataChangedEvent);
            kinder.remove(k);

            doDataChangedEvent();
        }

        public void removeAllKinder()
        {
            // Always removes the head through removeKind and rereads the size, so every child is
            // deregistered; with three children this raises three notifications.
            int size = kinder.size();

            while (size > 0)
            {
                removeKind(kinder.get(0));
                size = kinder.size();
            }
        }

        public void insertKind(int index, Kind k)
        {
            // Same linking and registration as addKind, but the child is placed at the given
            // position.
            k.setKunde(this);
            k.registerDataChangedEvent(doDataChangedEvent);

            kinder.insert(index, k);
            doDataChangedEvent();
        }

        /// <summary>
        /// Methode updatet einen Eintrag aus der Kind-Tabelle
        /// </summary>
        /// <param name="kindOld">Kind</param>
        /// <param name="kindNew">Kind</param>
        public void updateKind(Kind kindOld, Kind kindNew)
        {
            // Values are copied into the existing child, so its registration stays in place and
            // kindNew is not added; if kindOld is not found nothing changes and no notification is
            // raised.
            int index = kinder.indexOf(kindOld);

            if (index >= 0)
            {
                kinder.get(index).setAnrede(kindNew.getAnrede());
                kinder.get(index).setVorname(kindNew.getVorname());
                kinder.get(index).setName(kindNew.getName());
                kinder.get(index).setGeburtsdatum(kindNew.getGeburtsdatum());
                kinder.get(index).setAusbildungsende(kindNew.getAusbildungsende());
                kinder.get(index).setAnrede(kindNew.getAnrede());
                kinder.get(index).setKinderfreibetragFaktorP1(kindNew.getKinderfreibetragFaktorP1());
                kinder.get(index).setKinderfreibetragFaktorP2(kindNew.getKinderfreibetragFaktorP2());

                // One notification after all copies; the child's own setters may also notify
                // through its registration.
                doDataChangedEvent();
            }
        }

        public void setDefaultLohnsteuerklasse()
        {
            // Married: if both persons pay wage tax both get IV/IV, if only one does that one gets
            // III/V, and if neither does nothing is changed; this branch needs an existing spouse.
            if (isVerheiratet())
            {
                //Verheiratet
                if (getInteressent().isLohnsteuerpflichtig() && getEhegatte().isLohnsteuerpflichtig())
                {
                    getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.IV_IV);
                    getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.IV_IV);
                }
                else if (getInteressent().isLohnsteuerpflichtig() && !getEhegatte().isLohnsteuerpflichtig())
                {
                    getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.III_V);
                }
                else if (!getInteressent().isLohnsteuerpflichtig() && getEhegatte().isLohnsteuerpflichtig())
                {
                    getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.III_V);
                }
            }
            else
            {
                //Ledig
                if (getSummeKinderFreibetraege(VIPA.Versicherter) > 0)
                {
                    getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.II);
                }
                else
                {
                    getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.I);
                }
            }
        }

        public decimal getSummeKinderFreibetraege()
        {
            // Adds each child's combined allowance factors, as returned by
            // getSummeKinderfreibetragFaktoren.
            decimal summeKinderFreibetraege = 0;

            foreach (IKind k in this.getKinder())
            {
                summeKinderFreibetraege = summeKinderFreibetraege + k.getSummeKinderfreibetragFaktoren();
            }

            return summeKinderFreibetraege;
        }

        public decimal getSummeKinderFreibetraege(VIPA vipa)
        {
            decimal summeKinderFreibetraege = 0;

            foreach (IKind k in this.getKinder())
            {
                // Versicherter sums the P1 factors; any other value sums the P2 factors.
                if (vipa == VIPA.Versicherter)
                {
                    summeKinderFreibetraege = summeKinderFreibetraege + k.getKinderfreibetragFaktorP1();
                }
                else
                {
                    summeKinderFreibetraege = summeKinderFreibetraege + k.getKinderfreibetragFaktorP2();
                }
            }

            return summeKinderFreibetraege;
        }

        /// <summary>
        /// Funktion liefert den aktuelle markierten Ehegatten als vorrangige Grösse
        /// </summary>
        /// <returns>StatusFoerderfaehig</returns>
        public StatusFoerderfaehig getStatusFoerderfaehig_VI()
        {
            // Alle remains when no one qualifies, including an unmarried customer whose insured
            // person does not qualify.
            StatusFoerderfaehig vorrangigeBerechtigung = StatusFoerderfaehig.Alle;

            if (isVerheiratet())
            {
                // The insured person takes priority; the spouse is reported only when the insured
                // person does not qualify.
                if (getInteressent().isFoerderfaehig())
                {
                    vorrangigeBerechtigung = StatusFoerderfaehig.Versicherter;
                }
                else if (getEhegatte().isFoerderfaehig())
                {
                    vorrangigeBerechtigung = StatusFoerderfaehig.Partner;
                }
            }
            else if (getInteressent().isFoerderfaehig())
            {
                vorrangigeBerechtigung = StatusFoerderfaehig.Versicherter;
            }

            return vorrangigeBerechtigung;
        }

        /// <summary>
        /// Funktion liefert den aktuelle markierten Ehegatten als vorrangige Grösse
        /// </summary>
        /// <returns>StatusFoerderfaehig</returns>
        public StatusFoerderfaehig getStatusFoerderfaehig_PA()
        {
            // Mirrors the check from the spouse's side: a qualifying spouse is reported as
            // Versicherter and a qualifying insured person as Partner; an unmarried customer
            // always gets Alle.
            StatusFoerderfaehig vorrangigeBerechtigung = StatusFoerderfaehig.Alle;

            if (isVerheiratet())
            {
                if (getEhegatte().isFoerderfaehig())
                {
                    vorrangigeBerechtigung = StatusFoerderfaehig.Versicherter;
                }
                else if (getInteressent().isFoerderfaehig())
                {
                    vorrangigeBerechtigung = StatusFoerderfaehig.Partner;
                }
            }

            return vorrangigeBerechtigung;
        }

        /// <summary>
        /// Folgende Methoden implementieren einen Ereignisslistener in das
        /// Kundenobjekt hinein. Andere Objekte können sich dann registrieren, übergeben einen Delegaten
        /// der aufgerufen wird um sicherzustellen, dass wenn Kundendaten geändert werden nach dem
        /// EventManagement Pattern reagiert wird. Im Gegensatz zum OBServer Pattern wird hier also kein
        /// Objekttyp in die Liste der Listener eingetragen und ein Observer bzw. Listner Interface 
        /// angesprochen.
        /// </summary>
        public event DataChanged DataChangedEvent
        {
            // Reads the current delegate, combines the new one and swaps it in with
            // CompareExchange only if the field still holds what was read; otherwise it retries
            // with the newer value, so concurrent registrations are not lost.
            add
            {
                DataChanged handler = dataChangedHandler;
                DataChanged eventDataChanged;

                do
                {
                    eventDataChanged = handler;
                    DataChanged eventHandler = (DataChanged)Delegate.Combine(eventDataChanged, value);
                    handler = System.Threading.Interlocked.CompareExchange<DataChanged>(ref dataChangedHandler, eventHandler, eventDataChanged);
                }
                while ((Object)handler != (Object)eventDataChanged);
            }
            // Same retry loop with Delegate.Remove; removing a delegate that is not present leaves
            // the chain unchanged, and removing the last one leaves null.
            remove
            {
                DataChanged handler = dataChangedHandler;
                DataChanged eventDataChanged;

                do
                {
                    eventDataChanged = handler;
                    DataChanged eventHandler = (DataChanged)Delegate.Remove(eventDataChanged, value);
                    handler = System.Threading.Interlocked.CompareExchange<DataChanged>(ref dataChangedHandler, eventHandler, eventDataChanged);
                }
                while ((Object)handler != (Object)eventDataChanged);
            }
        }

        /// <summary>
        /// Funktion zum temporären aussetzen aller DataChanged Events
        /// </summary>
        public void SuspendDataChange()
        {
            // Suspensions do not nest: one ResumeDataChange re-enables notifications however many
            // times this was called.
            isSuspendDataChange = true;
        }

        /// <summary>
        /// Funktion zum aktivieren aller DataChanged Events
        /// </summary>
        /// <param name="fireDataChangeEvent">boolean</param>
        public void ResumeDataChange(bool fireDataChangeEvent)
        {
            isSuspendDataChange = false;

            // Changes made while suspended are not queued; passing true raises one notification to
            // cover them.
            if (fireDataChangeEvent)
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Funktion triggert den Listener und fordert die registrierten Objekte auf das
        /// Objekt neu zu erzeuegn.
        /// </summary>
        public void doDataChangedEvent()
        {
            //Weder Objekt noch Delegate noetig
            if (isSuspendDataChange || AppContextProvider.getApplicationContext() == null || AppContextProvider.getApplicationContext().isDisableDataChange() || dataChangedHandler == null)
            {
                // Returns without notifying when suspended, when no application context exists,
                // when that context disables data change, or when no listener is registered.
                return;
            }

            //Objekt und Delegate vorhanden
            dataChangedHandler();
        }

        /// <summary>
        /// Funktion liefert, ob kein DataChanged Event gesetzt ist
        /// </summary>
        /// <returns>bool</returns>
        public bool isDataChangedEventNULL
        {
            // True when no listener is registered.
            get { return (dataChangedHandler == null); }
        }

        /// <summary>
        /// Funktion registriert ein DataChanged Event
        /// </summary>
        /// <param name="dataChanged">DataChanged</param>
        public void registerDataChangedEvent(DataChanged dataChanged)
        {
            // Goes through the lock-free add accessor.
            this.DataChangedEvent += dataChanged;
        }

        /// <summary>
        /// Funktion deregistriert ein DataChanged Event
        /// </summary>
        /// <param name="dataChanged">DataChanged</param>
        public void deregisterDataChangedEvent(DataChanged dataChanged)
        {
            this.DataChangedEvent -= dataChanged;
        }

        /// <summary>
        /// The properties from here on delegate to the get and set methods, so back links and
        /// change notifications apply through either form.
        /// </summary>
        public String GUID
        {
            get { return getGuid(); }
            set { setGuid(value);}
        }

        public Person Interessent
        {
            get { return getInteressent();}
            set { setInteressent(value);}
        }

        public Person Ehegatte
        {
            get { return getEhegatte();}
            set { setEhegatte(value);}
        }

        public Berechnungsparameter Berechnungsparameter
        {
            get { return getBerechnungsparameter();}
            set { setBerechnungsparameter(value);}
        }

        public Versorgungssituation Versorgungssituation
        {
            get { return getVersorgungssituation(); }
            set { setVersorgungssituation(value); }
        }

        public bool IsUnternehmen
        {
            get { return getIsUnternehmen(); }
            set { setIsUnternehmen(value); }
        }

        public bool HasSetGGF
        {
            get { return isHasSetGGF(); }
            set { setHasSetGGF(value); }
        }

        public bool Verheiratet
        {
            get { return isVerheiratet(); }
            set { setVerheiratet(value); }
        }

        public bool GeheiratetVor01012002
        {
            get { return isGeheiratetVor01012002(); }
            set { setGeheiratetVor01012002(value); }
        }

        public Adresse Adresse
        {
            get { return getAdresse(); }
            set { setAdresse(value); }
        }

        public Kontaktdaten Kontaktdaten
        {
            get { return getKontaktdaten(); }
            set { setKontaktdaten(value); }
        }

        public Bundesland? Bundesland
        {
            get { return getBundesland(); }
            set { setBundesland(value); }
        }

        public bool DetaillierteErfassungKVPVBeitraege
        {
            get { return isDetaillierteErfassungKVPVBeitraege(); }
            set { setDetaillierteErfassungKVPVBeitraege(value); }
        }

        public String Notiz
        {
            get { return getNotiz(); }
            set { setNotiz(value); }
        }

        public decimal FaktorF
        {
            get { return getFaktorF(); }
            set { setFaktorF(value); }
        }

        public SteuerdatenAllgemein SteuerdatenAllgemein
        {
            get { return getSteuerdatenAllgemein(); }
            set { setSteuerdatenAllgemein(value); }
        }

        /// <summary>
        /// Funktion liefert die Kinder
        /// </summary>
        public ListJN<Kind> Kinder
        {
            // Returns the internal list itself; children added or removed through it get no back
            // link, no registration and no notification.
            get { return this.kinder; }
        }

        public DateTimeJN DatumDatenStand
        {
            get { return AppContextProvider.DatumDatenStand; }
            // The assigned value is ignored; the date always comes from the application context.
            set { }
        }

        /// <summary>
        /// Compares only birth years: the last child after sorting with KindComparer is taken; born
        /// 2010 with jahr 2027 gives 17, so true, while jahr 2028 gives 18, so false.
        /// </summary>
        public bool isKindUnter18(int jahr)
        {
            // With no children the result is false.
            if (getKinder().size() > 0)
            {
                //Sortiere Kinderliste
                IListJN<IKind> iKinder = getKinder();
                iKinder.sort(new KindComparer(SortDirection.Aufsteigend));

                //Bestimme das juengste Kind
                DateTimeJN juengstesKindGeburtstdatum = iKinder.get(iKinder.size() - 1).getGeburtsdatum();

                //Berechne Kindesalter bzw. prüfe
                if ((jahr - juengstesKindGeburtstdatum.getYear()) < 18)
                {
                    return true;
                }
            }

            return false;
        }
    }
}
